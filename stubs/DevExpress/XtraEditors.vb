' Stand-in for DevExpress XtraEditors (XtraForm, SimpleButton, LabelControl, GroupControl,
' ButtonEdit, SpinEdit and their Properties/Controls types): written from the callers in src/;
' not the vendor's code.

Imports System.Collections.Generic
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraEditors

    Public Enum ImageAlignToText
        LeftCenter = 1
        TopCenter
    End Enum

    Public Class FormIconOptions
        Public Property Image As Image
    End Class

    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property IconOptions As New FormIconOptions
    End Class

    Public Class ImageOptions
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
    End Class

    ''' <summary>Image settings that are applied to the owning button.</summary>
    Public Class SimpleButtonImageOptions
        Private ReadOnly _owner As SimpleButton
        Private _alignment As ImageAlignToText

        Friend Sub New(owner As SimpleButton)
            _owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return _owner.Image
            End Get
            Set(value As Image)
                _owner.Image = value
            End Set
        End Property

        Public Property ImageToTextAlignment As ImageAlignToText
            Get
                Return _alignment
            End Get
            Set(value As ImageAlignToText)
                _alignment = value
                _owner.TextImageRelation = If(value = ImageAlignToText.TopCenter, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button

        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions

        Public Sub New()
            ImageOptions = New SimpleButtonImageOptions(Me)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label

        Public Property ImageAlignToText As ImageAlignToText
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.ImageOptions
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A text box with buttons beside it (one per Properties.Buttons entry, shown by
    ''' caption); a pressed button raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits Control

        Private ReadOnly _box As New TextBox With {.Dock = DockStyle.Fill}

        Public ReadOnly Property Properties As New Repository.RepositoryItemButtonEdit

        Public Event ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)

        Public Sub New()
            Controls.Add(_box)
            AddHandler Properties.Changed, AddressOf ApplyProperties
        End Sub

        Public Overrides Property Text As String
            Get
                Return _box.Text
            End Get
            Set(value As String)
                _box.Text = value
            End Set
        End Property

        Private Sub ApplyProperties()
            _box.ReadOnly = Properties.ReadOnly
            For i As Integer = Controls.Count - 1 To 0 Step -1
                If Controls(i) IsNot _box Then Controls(i).Dispose()
            Next
            For Each editorButton In Properties.Buttons
                ' Kind and ImageOptions are not used. Every button shows its caption, or "..."
                ' when it has none. DevExpress instead draws a drop-down arrow for Combo and the
                ' image for Glyph.
                Dim caption As String = If(String.IsNullOrEmpty(editorButton.Caption), "...", editorButton.Caption)
                Dim b As New Button With {.Text = caption, .Dock = DockStyle.Right, .Visible = editorButton.Visible,
                                          .Enabled = editorButton.Enabled, .TabStop = False}
                b.Width = If(editorButton.Width > 0, editorButton.Width, TextRenderer.MeasureText(caption, Font).Width + 12)
                Dim pressed = editorButton
                AddHandler b.Click, Sub() RaiseEvent ButtonClick(Me, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(pressed))
                Controls.Add(b)
            Next
        End Sub
    End Class

    ''' <summary>A number box with up/down buttons.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown

        Public ReadOnly Property Properties As New Repository.RepositoryItemSpinEdit

        Public Sub New()
            Maximum = Integer.MaxValue
            AddHandler Properties.Changed, AddressOf ApplyProperties
        End Sub

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                ' CDec turns Nothing into 0, and AllowNullInput is not consulted, so this editor
                ' never holds a null value. DevExpress's SpinEdit can hold null when null input is
                ' allowed.
                Me.Value = CDec(value)
            End Set
        End Property

        Private Sub ApplyProperties()
            ' A MaxValue of 0 keeps the upper limit at Integer.MaxValue, as DevExpress treats 0 as
            ' no limit. The lower limit stays at NumericUpDown's default of 0, so negative numbers
            ' are refused here, whereas DevExpress allows them when both limits are 0.
            If Properties.MaxValue <> 0 Then Maximum = Properties.MaxValue
            DecimalPlaces = If(Properties.IsFloatValue, 2, 0)
            [ReadOnly] = Properties.ReadOnly
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph = 1
        Combo
    End Enum

    Public Class EditorButtonImageOptions
        Inherits DevExpress.XtraEditors.ImageOptions
    End Class

    Public Class EditorButton
        Public ReadOnly Property Caption As String = ""
        Friend ReadOnly Kind As ButtonPredefines
        Friend ReadOnly Width As Integer = -1
        Friend ReadOnly Enabled As Boolean = True
        Friend ReadOnly Visible As Boolean = True
        Friend ReadOnly ImageOptions As EditorButtonImageOptions

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' isLeft, shortcut, the four appearances, toolTip, tag, superTip and toolTipAnchor are
        ''' dropped here. Every button is docked on the right, and no tip or shortcut is set up,
        ''' unlike DevExpress, which applies them.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean,
                       isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As DevExpress.Utils.KeyShortcut,
                       appearance As DevExpress.Utils.SerializableAppearanceObject,
                       appearanceHovered As DevExpress.Utils.SerializableAppearanceObject,
                       appearancePressed As DevExpress.Utils.SerializableAppearanceObject,
                       appearanceDisabled As DevExpress.Utils.SerializableAppearanceObject,
                       toolTip As String, tag As Object, superTip As Object, toolTipAnchor As DevExpress.Utils.ToolTipAnchor)
            Me.Kind = kind
            Me.Caption = If(caption, "")
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.ImageOptions = imageOptions
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)

        Friend Event Changed()

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
            ' Only AddRange raises Changed. Calling Add, Remove or Clear on this collection leaves
            ' the editor's buttons unchanged until some later change, whereas DevExpress updates
            ' the editor on any change to its buttons.
            RaiseEvent Changed()
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Button As EditorButton

        Friend Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Named mask settings; kept only.</summary>
    Public Class MaskSettings
        Private ReadOnly _values As New Dictionary(Of String, Object)

        Public Sub [Set](name As String, value As Object)
            _values(name) = value
        End Sub
    End Class

    ''' <summary>The settings of a ButtonEdit; a change is applied to the editor.</summary>
    Public Class RepositoryItemButtonEdit
        Implements System.ComponentModel.ISupportInitialize

        Private _readOnly As Boolean
        Private _initializing As Boolean

        Public ReadOnly Property Buttons As New DevExpress.XtraEditors.Controls.EditorButtonCollection

        Friend Event Changed()

        Public Sub New()
            AddHandler Buttons.Changed, AddressOf OnChanged
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            If Not _initializing Then RaiseEvent Changed()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            _initializing = False
            OnChanged()
        End Sub
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Private _maxValue As Decimal
        Private _isFloatValue As Boolean = True

        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean
        Public ReadOnly Property MaskSettings As New MaskSettings

        Public Property MaxValue As Decimal
            Get
                Return _maxValue
            End Get
            Set(value As Decimal)
                _maxValue = value
                OnChanged()
            End Set
        End Property

        Public Property IsFloatValue As Boolean
            Get
                Return _isFloatValue
            End Get
            Set(value As Boolean)
                _isFloatValue = value
                OnChanged()
            End Set
        End Property
    End Class

End Namespace
