' Stand-in for DevExpress Utils and LookAndFeel (appearance objects, SvgImage, StackPanel):
' written from the callers in src/; not the vendor's code.

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        ''' <summary>
        ''' Only False exists here, with 1 as in DevExpress, which also has True and Default.
        ''' </summary>
        [False] = 1
    End Enum

    Public Enum ToolTipAnchor
        [Default]
    End Enum

    Public Class KeyShortcut
        Private ReadOnly _key As Keys

        Public Sub New(key As Keys)
            _key = key
        End Sub
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
    End Class

    Public Class AppearanceObject
        ''' <summary>
        ''' Setting Font leaves UseFont as it was here; in DevExpress it also turns UseFont on.
        ''' </summary>
        Public Property Font As Font
        Public ReadOnly Property Options As New AppearanceOptions
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

End Namespace

Namespace DevExpress.Utils.Svg

    ''' <summary>A vector image read from the form's resources; not drawn here.</summary>
    <System.ComponentModel.TypeConverter(GetType(SvgImageConverter))>
    Public Class SvgImage

        Public Sub New()
        End Sub

        Public Sub New(data As Byte())
            Me.Data = data
        End Sub

        ''' <summary>The SVG document's bytes, as the resources hold them.</summary>
        Public ReadOnly Property Data As Byte()
    End Class

    ''' <summary>Makes an SvgImage from the bytes in the form's resources.</summary>
    Public Class SvgImageConverter
        Inherits System.ComponentModel.TypeConverter

        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(Byte()) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
            Dim bytes = TryCast(value, Byte())
            If bytes IsNot Nothing Then Return New SvgImage(bytes)
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

End Namespace

Namespace DevExpress.Utils.Layout

    Public Enum StackPanelLayoutDirection
        RightToLeft = 1
    End Enum

    ''' <summary>Lays its controls out in one row.</summary>
    Public Class StackPanel
        Inherits FlowLayoutPanel
        Implements System.ComponentModel.ISupportInitialize

        Private _direction As StackPanelLayoutDirection

        Public Sub New()
            WrapContents = False
        End Sub

        Public Property LayoutDirection As StackPanelLayoutDirection
            Get
                Return _direction
            End Get
            Set(value As StackPanelLayoutDirection)
                _direction = value
                FlowDirection = If(value = StackPanelLayoutDirection.RightToLeft, FlowDirection.RightToLeft, FlowDirection.LeftToRight)
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Class UserLookAndFeel
        ''' <summary>
        ''' SkinName is only stored here; DevExpress applies that skin when UseDefaultLookAndFeel is
        ''' False.
        ''' </summary>
        Public Property SkinName As String = ""
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

End Namespace
