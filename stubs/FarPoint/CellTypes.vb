' Stand-in for FarPoint Spread (FarPoint.Win.Spread.CellType): written from the callers in src/; not the vendor's code.
' Cell types carry the settings callers give them; the sheet paints and edits cells by their type.
Imports FarPoint.Win.Spread

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Base of every cell type.</summary>
    Public MustInherit Class BaseCellType
        ''' <summary>The text a cell of this type shows for a value.</summary>
        Friend Overridable Function FormatValue(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse TypeOf value Is Image Then Return ""
            Return Convert.ToString(value)
        End Function
    End Class

    ''' <summary>Base of the cell types that edit text.</summary>
    Public Class EditBaseCellType
        Inherits BaseCellType
        Public Property WordWrap As Boolean
    End Class

    Public Class TextCellType
        Inherits EditBaseCellType
        Public Property MaxLength As Integer = 255
        Public Property Multiline As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property ScrollBars As ScrollBars
        Public Property ShrinkToFit As Boolean
    End Class

    Public Class GeneralCellType
        Inherits EditBaseCellType
    End Class

    Public Class RichTextCellType
        Inherits EditBaseCellType
        Public Property Multiline As Boolean

        ''' <summary>
        ''' An RTF value shows the text it holds (read by Windows Forms' RichTextBox); letters outside
        ''' ASCII are handed on as RTF's \uN escapes, so the reader keeps them.
        ''' </summary>
        Friend Overrides Function FormatValue(value As Object) As String
            Dim s = MyBase.FormatValue(value)
            If Not s.StartsWith("{\rtf") Then Return s
            Using box As New RichTextBox
                box.Rtf = String.Concat(s.Select(Function(ch) If(AscW(ch) > 127, "\u" & BitConverter.ToInt16(BitConverter.GetBytes(AscW(ch)), 0) & "?", CStr(ch))))
                Return box.Text
            End Using
        End Function
    End Class

    Public Class NumberCellType
        Inherits EditBaseCellType
        Public Property DecimalPlaces As Integer = 2
        Public Property MaximumValue As Double = 99999999
        Public Property MinimumValue As Double = -99999999

        Friend Overrides Function FormatValue(value As Object) As String
            Dim d As Double
            If value IsNot Nothing AndAlso Double.TryParse(Convert.ToString(value), d) Then Return d.ToString("N" & DecimalPlaces)
            Return MyBase.FormatValue(value)
        End Function
    End Class

    Public Class FilterBarCellType
        Inherits EditBaseCellType
        Public Property FormatString As String
    End Class

    Public Class ComboBoxCellType
        Inherits EditBaseCellType
    End Class

    ''' <summary>The six pictures of a check box (checked, unchecked, pressed and disabled states).</summary>
    Public Class CheckBoxPicture
        Public Property [True] As Image
        Public Property [False] As Image
        Public Property TruePressed As Image
        Public Property FalsePressed As Image
        Public Property TrueDisabled As Image
        Public Property FalseDisabled As Image
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Property Caption As String = ""
        Public ReadOnly Property Picture As New CheckBoxPicture
        Public Property TextAlign As FarPoint.Win.ButtonTextAlign

        Friend Overrides Function FormatValue(value As Object) As String
            Return Caption
        End Function

        ''' <summary>True when a cell value counts as ticked.</summary>
        Friend Shared Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim s = Convert.ToString(value).Trim()
            Return s = "1" OrElse String.Equals(s, "True", StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class ButtonCellType
        Inherits BaseCellType
        Public Property ButtonColor2 As Color
        Public Property Text As String = ""

        Friend Overrides Function FormatValue(value As Object) As String
            Return Text
        End Function
    End Class

    Public Class ImageCellType
        Inherits BaseCellType
        Public Property Style As FarPoint.Win.RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer
    End Class

    ''' <summary>Colours and fonts of a header renderer: kept, painting uses the header styles.</summary>
    Public MustInherit Class HeaderRendererSettings
        Public Property ActiveFontStyle As FontStyle
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property DarkColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property HorizontalAlignment As FarPoint.Win.HorizontalAlignment
        Public Property LightColor As Color
        Public Property Name As String
        Public Property PictureZoomEffect As Boolean
        Public Property RightToLeft As RightToLeft
        Public Property TextRotationAngle As Double
        Public Property VerticalAlignment As FarPoint.Win.VerticalAlignment
        Public Property ZoomFactor As Single
    End Class

    Public Class EnhancedRowHeaderRenderer
        Inherits HeaderRendererSettings
    End Class

    Public Class FlatColumnFooterRenderer
        Inherits HeaderRendererSettings
    End Class

    Public Class FlatColumnHeaderRenderer
        Inherits HeaderRendererSettings
    End Class

    Public Class FlatFilterBarHeaderRenderer
        Inherits HeaderRendererSettings
    End Class

    Public Class FlatRowHeaderRenderer
        Inherits HeaderRendererSettings
    End Class

    Public Class FlatCornerFooterRenderer
    End Class

    Public Class FlatCornerHeaderRenderer
    End Class

End Namespace
