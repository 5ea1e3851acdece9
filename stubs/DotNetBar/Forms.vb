' Stand-in for DevComponents DotNetBar (OfficeForm, ButtonX, ButtonItem, LabelX, PanelEx):
' written from the callers in src/; not the vendor's code.

Imports System.Collections.Generic

Namespace DevComponents.DotNetBar

    Public Class OfficeForm
        Inherits Form

        Public Property EnableGlass As Boolean
    End Class

    Public Class BaseItem
        Inherits System.ComponentModel.Component

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property GlobalItem As Boolean
    End Class

    ''' <summary>A menu entry of a ButtonX's drop-down.</summary>
    Public Class ButtonItem
        Inherits BaseItem

        Public Event Click As EventHandler

        ''' <summary>Clicks the entry, as DotNetBar's own RaiseClick does.</summary>
        Public Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class SubItemsCollection
        Inherits List(Of BaseItem)
    End Class

    ''' <summary>A button; with sub items, its right part opens them as a menu.</summary>
    Public Class ButtonX
        Inherits Button

        Private _tooltip As String = ""
        Private _tip As ToolTip
        Private _menu As ContextMenuStrip
        Private _downX As Integer = -1
        Private _symbol As String = ""
        Private _symbolColor As Color = Color.Empty
        Private _symbolSize As Single

        Public Property Style As eDotNetBarStyle
        Public Property ColorTable As eButtonColor
        Public Property Shape As RoundRectangleShapeDescriptor

        ''' <summary>A FontAwesome 4 code point, drawn in SymbolColor (else the text colour) beside the Text.</summary>
        Public Property Symbol As String
            Get
                Return _symbol
            End Get
            Set(value As String)
                _symbol = If(value, "") : UpdateSymbol()
            End Set
        End Property

        Public Property SymbolColor As Color
            Get
                Return _symbolColor
            End Get
            Set(value As Color)
                _symbolColor = value : UpdateSymbol()
            End Set
        End Property

        Public Property SymbolSize As Single
            Get
                Return _symbolSize
            End Get
            Set(value As Single)
                _symbolSize = value : UpdateSymbol()
            End Set
        End Property
        Public Property ImagePosition As eImagePosition
        Public ReadOnly Property SubItems As New SubItemsCollection
        Public Property SubItemsExpandWidth As Integer = 14

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property Tooltip As String
            Get
                Return _tooltip
            End Get
            Set(value As String)
                _tooltip = value
                If _tip Is Nothing Then _tip = New ToolTip()
                _tip.SetToolTip(Me, value)
            End Set
        End Property

        ''' <summary>Shows the Symbol as the button's picture, in the FontAwesome font (Debian's fonts-font-awesome).</summary>
        Private Sub UpdateSymbol()
            Image = Nothing
            If _symbol = "" Then Return
            Using f As New Font("FontAwesome", If(_symbolSize > 0, _symbolSize, Font.SizeInPoints), GraphicsUnit.Point), probe As New Bitmap(1, 1), pg = Graphics.FromImage(probe)
                Dim glyph = Drawing.Size.Ceiling(pg.MeasureString(_symbol, f, PointF.Empty, StringFormat.GenericTypographic))
                Dim bmp As New Bitmap(Math.Max(glyph.Width, 1), Math.Max(glyph.Height, 1))
                Using g = Graphics.FromImage(bmp), brush As New SolidBrush(If(_symbolColor.IsEmpty, ForeColor, _symbolColor))
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    g.DrawString(_symbol, f, brush, 0, 0, StringFormat.GenericTypographic)
                End Using
                Image = bmp
            End Using
            ' The picture always goes before the text, whatever ImagePosition holds. DotNetBar
            ' places the symbol by ImagePosition, for example above the text for Top.
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            If _symbolColor.IsEmpty Then UpdateSymbol()
        End Sub

        Private ReadOnly Property HasSubItems As Boolean
            Get
                Return SubItems.Count > 0
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _downX = e.X
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            Dim onArrow As Boolean = HasSubItems AndAlso _downX >= Width - SubItemsExpandWidth
            _downX = -1
            If onArrow Then
                ShowSubItems()
            Else
                MyBase.OnClick(e)
            End If
        End Sub

        Private Sub ShowSubItems()
            If _menu Is Nothing Then _menu = New ContextMenuStrip()
            _menu.Items.Clear()
            For Each item In SubItems
                If Not item.Visible Then Continue For
                Dim entry = _menu.Items.Add(item.Text)
                Dim button = TryCast(item, ButtonItem)
                If button IsNot Nothing Then AddHandler entry.Click, Sub() button.RaiseClick()
            Next
            _menu.Show(Me, New Point(0, Height))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not HasSubItems Then Return
            Dim x As Integer = Width - SubItemsExpandWidth
            Dim cy As Integer = Height \ 2
            e.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5)
            Dim cx As Integer = x + SubItemsExpandWidth \ 2
            e.Graphics.FillPolygon(New SolidBrush(ForeColor), {New Point(cx - 3, cy - 1), New Point(cx + 4, cy - 1), New Point(cx, cy + 3)})
        End Sub
    End Class

    ''' <summary>A label with a box style; text is vertically centred.</summary>
    Public Class LabelX
        Inherits Label

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' Symbol and SymbolSize are kept but never drawn here. DotNetBar's LabelX shows the symbol
        ''' beside the text.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single

        Public Sub New()
            TextAlign = ContentAlignment.MiddleLeft
        End Sub

        Public Property TextAlignment As StringAlignment
            Get
                Select Case TextAlign
                    Case ContentAlignment.MiddleCenter : Return StringAlignment.Center
                    Case ContentAlignment.MiddleRight : Return StringAlignment.Far
                    Case Else : Return StringAlignment.Near
                End Select
            End Get
            Set(value As StringAlignment)
                Select Case value
                    Case StringAlignment.Center : TextAlign = ContentAlignment.MiddleCenter
                    Case StringAlignment.Far : TextAlign = ContentAlignment.MiddleRight
                    Case Else : TextAlign = ContentAlignment.MiddleLeft
                End Select
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            BackgroundStyle.PaintBorders(e.Graphics, ClientRectangle)
        End Sub
    End Class

    ''' <summary>A panel that paints its style's gradient, border and its Text.</summary>
    Public Class PanelEx
        Inherits Panel

        Public Property CanvasColor As Color = SystemColors.Control
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color = Color.Empty
        Public ReadOnly Property Style As New ItemStyle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Dim c1 As Color = Style.BackColor1.Color
            Dim c2 As Color = Style.BackColor2.Color
            If c1.IsEmpty OrElse c2.IsEmpty OrElse Width <= 0 OrElse Height <= 0 Then
                MyBase.OnPaintBackground(e)
                Return
            End If
            Using brush As New Drawing2D.LinearGradientBrush(ClientRectangle, c1, c2, Style.GradientAngle)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Style.Border = eBorderType.SingleLine Then
                Dim color As Color = If(Style.BorderColor.Color.IsEmpty, SystemColors.ControlDark, Style.BorderColor.Color)
                e.Graphics.DrawRectangle(New Pen(color), 0, 0, Width - 1, Height - 1)
            End If
            If String.IsNullOrEmpty(Text) Then Return
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak
            Select Case Style.Alignment
                Case StringAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case StringAlignment.Far : flags = flags Or TextFormatFlags.Right
            End Select
            Dim bounds As Rectangle = ClientRectangle
            bounds.X += Style.MarginLeft
            bounds.Width -= Style.MarginLeft
            TextRenderer.DrawText(e.Graphics, Text, If(Style.Font, Font), bounds, ForeColor, flags)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class

End Namespace
