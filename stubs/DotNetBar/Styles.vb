' Stand-in for DevComponents DotNetBar and DevComponents.Editors (style objects and enums):
' written from the callers in src/; not the vendor's code. These only keep what is set.

Namespace DevComponents.DotNetBar

    <Flags>
    Public Enum eBorderSide
        Left = 1
        Right = 2
        Bottom = 4
    End Enum

    Public Enum eBorderType
        SingleLine = 1
    End Enum

    Public Enum eButtonColor
        Flat
        OrangeWithBackground
        BlueWithBackground
        MagentaWithBackground
    End Enum

    Public Enum eColorSchemePart
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
        BarBackground
        BarBackground2
        BarDockedBorder
        ItemText
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
        Office2003
        VS2005
        Office2007
        Office2010
        Office2016
    End Enum

    Public Enum eImagePosition
        Top = 1
    End Enum

    Public Enum eProgressItemType
        Marquee = 1
    End Enum

    Public Enum eShortcut
        AltDown = 1
        F2
    End Enum

    Public Enum eStyleBorderType
        Solid = 1
    End Enum

    Public Enum eTabItemColor
        Blue = 1
    End Enum

    Public Enum eTabLayoutType
        FixedWithNavigationBox = 1
    End Enum

    Public Enum eTabStripAlignment
        Top
        Left
    End Enum

    Public Enum eTabStripStyle
        VS2005
        VS2010
        Office2010BackstageBlue
    End Enum

    Public Class ColorEx
        Public Property Color As Color = Color.Empty
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>Border and background settings of a control's box.</summary>
    Public Class ElementStyle
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRight As eStyleBorderType
        Public Property BorderRightWidth As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType

        ''' <summary>Draws the solid borders that are set around the bounds.</summary>
        Friend Sub PaintBorders(g As Graphics, bounds As Rectangle)
            Dim color As Color = If(BorderColor.IsEmpty, SystemColors.ControlDark, BorderColor)
            If BorderLeft = eStyleBorderType.Solid AndAlso BorderLeftWidth > 0 Then
                g.FillRectangle(New SolidBrush(color), bounds.Left, bounds.Top, BorderLeftWidth, bounds.Height)
            End If
            If BorderRight = eStyleBorderType.Solid AndAlso BorderRightWidth > 0 Then
                g.FillRectangle(New SolidBrush(color), bounds.Right - BorderRightWidth, bounds.Top, BorderRightWidth, bounds.Height)
            End If
            If BorderTop = eStyleBorderType.Solid AndAlso BorderTopWidth > 0 Then
                g.FillRectangle(New SolidBrush(color), bounds.Left, bounds.Top, bounds.Width, BorderTopWidth)
            End If
            If BorderBottom = eStyleBorderType.Solid AndAlso BorderBottomWidth > 0 Then
                g.FillRectangle(New SolidBrush(color), bounds.Left, bounds.Bottom - BorderBottomWidth, bounds.Width, BorderBottomWidth)
            End If
        End Sub
    End Class

    ''' <summary>Background, border and text settings of a panel.</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public Property Border As eBorderType
        Public ReadOnly Property BorderColor As New ColorEx
        Public Property BorderSide As eBorderSide
        Public Property Font As Font
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property GradientAngle As Integer
        Public Property MarginLeft As Integer
    End Class

    Public Class RoundRectangleShapeDescriptor
        ''' <summary>
        ''' The corner size is only stored and nothing here draws a shape from it, while in
        ''' DotNetBar this descriptor rounds the corners of the control it is given to.
        ''' </summary>
        Private ReadOnly _cornerSize As Integer

        Public Sub New()
            Me.New(2)
        End Sub

        Public Sub New(cornerSize As Integer)
            _cornerSize = cornerSize
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors

    Public Enum eDateTimePickerFormat
        Custom
    End Enum

    Public Enum eHorizontalAlignment
        Left
        Center
        Near
    End Enum

    Public Enum eTextAlignment
        Right = 2
    End Enum

    ''' <summary>Settings of one of an input control's buttons.</summary>
    Public Class InputButtonSettings
        Public Property Shortcut As DevComponents.DotNetBar.eShortcut
        Public Property Visible As Boolean
    End Class

End Namespace
