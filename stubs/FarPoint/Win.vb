' Stand-in for FarPoint Spread (FarPoint.Win: borders, pictures, alignment enums): written from the callers in src/; not the vendor's code.
Namespace FarPoint.Win

    ' Numbers as the designers cast them (0 none, 6 thin, 12 thick); Thin, Double, DashedLine and
    ' ThinDot are the names some callers use for the same lines.
    Public Enum ComplexBorderSideStyle As Short
        None = 0
        HairLine = 1
        Dotted = 2
        DashedLine = 5
        ThinLine = 6
        MediumLine = 11
        DoubleLine = 13
        Thin = 6
        [Double] = 13
        ThinDot = 2
    End Enum

    Public Enum HorizontalAlignment
        General
        Left
        Center
        Right
        NotSet
    End Enum

    Public Enum VerticalAlignment
        General
        Top
        Center
        Bottom
        NotSet
    End Enum

    Public Enum RenderStyle
        Normal
        Stretch
        Tile
        StretchAndScale
    End Enum

    Public Enum VisualStyles
        Auto
        [On]
        Off
    End Enum

    Public Enum ButtonTextAlign
        TextBottomPictureTop
        TextTopPictureBottom
        TextLeftPictureRight
        TextRightPictureLeft
    End Enum

    ''' <summary>One side of a cell border: a line style, colour and width.</summary>
    Public Class ComplexBorderSide
        Public ReadOnly Property Style As ComplexBorderSideStyle
        Public ReadOnly Property Color As Color = Color.Black
        Public ReadOnly Property Width As Integer = 1

        Public Sub New(style As ComplexBorderSideStyle)
            Me.Style = style
        End Sub

        Public Sub New(style As ComplexBorderSideStyle, color As Color)
            Me.Style = style
            Me.Color = color
        End Sub

        Public Sub New(color As Color)
            Me.Style = ComplexBorderSideStyle.ThinLine
            Me.Color = color
        End Sub

        Public Sub New(color As Color, width As Integer)
            Me.Style = ComplexBorderSideStyle.ThinLine
            Me.Color = color
            Me.Width = width
        End Sub

        ''' <summary>True when the side draws a line.</summary>
        Friend ReadOnly Property Visible As Boolean
            Get
                Return Style <> ComplexBorderSideStyle.None
            End Get
        End Property
    End Class

    ''' <summary>The four sides of a cell border (left, top, right, bottom).</summary>
    Public Class ComplexBorder
        Public ReadOnly Property Left As ComplexBorderSide
        Public ReadOnly Property Top As ComplexBorderSide
        Public ReadOnly Property Right As ComplexBorderSide
        Public ReadOnly Property Bottom As ComplexBorderSide

        Public Sub New(side As ComplexBorderSide)
            Me.New(side, side, side, side)
        End Sub

        Public Sub New(left As ComplexBorderSide, top As ComplexBorderSide, right As ComplexBorderSide, bottom As ComplexBorderSide)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public Sub New(left As ComplexBorderSide, top As ComplexBorderSide, right As ComplexBorderSide, bottom As ComplexBorderSide,
                       diagonalUp As ComplexBorderSide, showDiagonalUp As Boolean, showDiagonalDown As Boolean)
            ' The diagonal side and both show flags are dropped in this stub, so only the four
            ' edges are kept; FarPoint Spread's ComplexBorder keeps the diagonal settings as well.
            Me.New(left, top, right, bottom)
        End Sub
    End Class

    ''' <summary>A background picture with its render style.</summary>
    Public Class Picture
        Public ReadOnly Property Image As Image
        Public ReadOnly Property Style As RenderStyle
        Public ReadOnly Property BackColor As Color

        Public Sub New(image As Image, style As RenderStyle, backColor As Color, transparencyTolerance As Integer,
                       alignH As HorizontalAlignment, alignV As VerticalAlignment)
            ' The transparency tolerance and both alignments are ignored in this stub, so only the
            ' image, render style and back colour are kept; FarPoint Spread's Picture keeps those
            ' settings too.
            Me.Image = image
            Me.Style = style
            Me.BackColor = backColor
        End Sub
    End Class

End Namespace

Namespace FarPoint.Excel
    Friend Module ExcelNamespacePlaceholder
    End Module
End Namespace

Namespace FarPoint.CalcEngine
    Friend Module CalcEngineNamespacePlaceholder
    End Module
End Namespace

Namespace FarPoint.Spread
    Friend Module SpreadNamespacePlaceholder
    End Module
End Namespace

Namespace FarPoint.Win.Spread.DrawingSpace
    Friend Module DrawingSpaceNamespacePlaceholder
    End Module
End Namespace

Namespace FarPoint.Win.Spread.UI
    Friend Module UINamespacePlaceholder
    End Module
End Namespace

Namespace GrapeCity.Spreadsheet.Data
    Friend Module SpreadsheetDataNamespacePlaceholder
    End Module
End Namespace

Namespace GrapeCity.Documents
    Friend Module FarPointDocumentsNamespacePlaceholder
    End Module
End Namespace
