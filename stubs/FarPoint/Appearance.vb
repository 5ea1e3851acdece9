' Stand-in for FarPoint Spread (skins, renderers, named styles, scroll bars, tab strip): written from the callers in src/;
' not the vendor's code. These keep the values callers set and do nothing more.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Public Class NamedStyle
        Inherits StyleInfo
        Public ReadOnly Property Name As String
        Public Property CellType As BaseCellType

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class NamedStyleCollection
        Private ReadOnly _list As New List(Of NamedStyle)

        Public Sub AddRange(styles As NamedStyle())
            _list.AddRange(styles)
        End Sub
    End Class

    Public Class SpreadSkin
        Public Property Name As String
        Public Property DefaultStyle As NamedStyle
        Public Property ColumnHeaderDefaultStyle As NamedStyle
        Public Property ColumnFooterDefaultStyle As NamedStyle
        Public Property RowHeaderDefaultStyle As NamedStyle
        Public Property CornerDefaultStyle As NamedStyle
        Public Property FilterBarDefaultStyle As NamedStyle
        Public Property FilterBarHeaderDefaultStyle As NamedStyle
        Public Property FocusRenderer As Object
        Public Property InterfaceRenderer As Object
        Public Property ScrollBarRenderer As Object
        Public Property SelectionRenderer As Object
        Public Property StatusBarSkin As StatusBarSkin
    End Class

    Public Class StatusBarSkin
        Public Property Name As String
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property ZoomButtonHoverColor As Color
        Public Property ZoomSliderColor As Color
        Public Property ZoomSliderHoverColor As Color
        Public Property ZoomSliderTrackColor As Color
    End Class

    Public NotInheritable Class DefaultSkins
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Each skin here carries only its name, with every style and renderer left Nothing,
        ''' whereas Spread's built-in skins come with their styles and renderers filled in.
        ''' </summary>
        Public Shared ReadOnly Property [Default] As New SpreadSkin With {.Name = "Default"}
    End Class

    Public NotInheritable Class DefaultSpreadSkins
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Office2007 As New SpreadSkin With {.Name = "Office2007"}
        Public Shared ReadOnly Property Office2016Colorful As New SpreadSkin With {.Name = "Office2016Colorful"}
        Public Shared ReadOnly Property Office2016White As New SpreadSkin With {.Name = "Office2016White"}
    End Class

    Public Class FlatFocusIndicatorRenderer
        Public Property Thickness As Integer = 1
        Public Property Color As Color
        Public Property BackColor As Color

        Public Sub New()
        End Sub

        Public Sub New(thickness As Integer, color As Color, backColor As Color)
            Me.Thickness = thickness
            Me.Color = color
            Me.BackColor = backColor
        End Sub
    End Class

    Public Class EnhancedFocusIndicatorRenderer
    End Class

    Public Class FlatSelectionRenderer
    End Class

    Public Class FlatInterfaceRenderer
        Public Property ArrowColorDisabled As Color
        Public Property ArrowColorEnabled As Color
        Public Property SplitBarBackgroundColor As Color
    End Class

    Public Class FlatScrollBarRenderer
        Public Property ArrowColor As Color
        Public Property BackColor As Color
        Public Property BorderActiveColor As Color
        Public Property TrackBarBackColor As Color
    End Class

    Public Class EnhancedScrollBarRenderer
    End Class

    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Names As String

        Public Sub New(names As String)
            Me.Names = names
        End Sub
    End Class

    Public Class TabStrip
        Public Property ButtonPolicy As TabStripButtonPolicy
    End Class

    ''' <summary>Tip settings: only imported by the callers.</summary>
    Public Class TipAppearance
    End Class

    ''' <summary>A scroll bar of the spread: a real Windows Forms scroll bar inside.</summary>
    Public Class FpScrollBar
        Inherits Control

        Friend ReadOnly Bar As ScrollBar
        ''' <summary>
        ''' Buttons and Renderer are only stored, and the inner Windows Forms bar ignores both.
        ''' Spread's scroll bar, by contrast, draws itself with its renderer and button layout.
        ''' </summary>
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Renderer As Object

        Friend Sub New(vertical As Boolean)
            If vertical Then
                Bar = New VScrollBar()
                Width = SystemInformation.VerticalScrollBarWidth
            Else
                Bar = New HScrollBar()
                Height = SystemInformation.HorizontalScrollBarHeight
            End If
            Bar.Dock = DockStyle.Fill
            Controls.Add(Bar)
        End Sub
    End Class

End Namespace
