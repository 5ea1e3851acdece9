' Stand-in for DevComponents DotNetBar Controls (TextBoxX, ComboBoxEx, CheckBoxX, ProgressBarX,
' Flyout): written from the callers in src/; not the vendor's code.

Namespace DevComponents.DotNetBar.Controls

    Public Enum eFlyoutDisplayMode
        MouseClick = 1
    End Enum

    Public Enum ePointerSide
        Left = 1
    End Enum

    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle
        Public Property PreventEnterBeep As Boolean

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If PreventEnterBeep AndAlso e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>A combo box that draws its own items when set to owner draw.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor,
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.NoPrefix)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class CheckBoxX
        Inherits CheckBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' CheckValue is only stored here and is not tied to Checked. In DotNetBar's CheckBoxX,
        ''' setting CheckValue checks or unchecks the box, and its value follows Checked.
        ''' </summary>
        Public Property CheckValue As Object
        Public Property Style As eDotNetBarStyle
    End Class

    ''' <summary>
    ''' A progress bar drawn here: the chunk in ChunkColor(2) for Value (or a moving block for
    ''' Marquee), with its Text over it when TextVisible.
    ''' </summary>
    Public Class ProgressBarX
        Inherits ProgressBar

        Private _progressType As eProgressItemType
        Private _timer As Timer
        Private _marqueePos As Integer

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ChunkColor As Color = Color.Empty
        Public Property ChunkColor2 As Color = Color.Empty
        Public Shadows Property Style As eDotNetBarStyle
        Public Property TextVisible As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        ''' <summary>The position; a value past either end stays at that end, as DotNetBar's bar keeps it.</summary>
        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(v As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, v))
            End Set
        End Property

        Public Property ProgressType As eProgressItemType
            Get
                Return _progressType
            End Get
            Set(value As eProgressItemType)
                _progressType = value
                UpdateTimer()
            End Set
        End Property

        Private Sub UpdateTimer()
            Dim run As Boolean = _progressType = eProgressItemType.Marquee AndAlso Visible
            If run AndAlso _timer Is Nothing Then
                _timer = New Timer()
                AddHandler _timer.Tick, Sub()
                                            _marqueePos += 4
                                            Invalidate()
                                        End Sub
            End If
            If _timer Is Nothing Then Return
            _timer.Interval = Math.Max(10, MarqueeAnimationSpeed)
            _timer.Enabled = run
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            UpdateTimer()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            Dim inner As Rectangle = Rectangle.Inflate(ClientRectangle, -1, -1)
            Dim chunk As Rectangle
            If _progressType = eProgressItemType.Marquee Then
                Dim w As Integer = Math.Max(1, inner.Width \ 4)
                Dim x As Integer = inner.Left + _marqueePos Mod (inner.Width + w) - w
                chunk = Rectangle.Intersect(inner, New Rectangle(x, inner.Top, w, inner.Height))
            Else
                Dim range As Integer = Maximum - Minimum
                Dim w As Integer = If(range > 0, CInt(CLng(inner.Width) * (Value - Minimum) \ range), 0)
                chunk = New Rectangle(inner.Left, inner.Top, w, inner.Height)
            End If
            If chunk.Width > 0 AndAlso chunk.Height > 0 Then
                Dim c1 As Color = If(ChunkColor.IsEmpty, SystemColors.Highlight, ChunkColor)
                Dim c2 As Color = If(ChunkColor2.IsEmpty, c1, ChunkColor2)
                Using brush As New Drawing2D.LinearGradientBrush(chunk, c1, c2, 90.0F)
                    g.FillRectangle(brush, chunk)
                End Using
            End If
            If TextVisible AndAlso Not String.IsNullOrEmpty(Text) Then
                TextRenderer.DrawText(g, Text, Font, ClientRectangle, ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _timer IsNot Nothing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' Shows its Content beside its TargetControl when the target is clicked, and hides it on the
    ''' next click of the target or on a click outside both.
    ''' </summary>
    Public Class Flyout
        Inherits System.ComponentModel.Component
        Implements IMessageFilter

        Private Const WM_LBUTTONDOWN As Integer = &H201
        Private _target As Control
        Private _filtering As Boolean

        Public Property Content As Control
        Public Property DisplayMode As eFlyoutDisplayMode
        Public Property PointerSide As ePointerSide

        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property TargetControl As Control
            Get
                Return _target
            End Get
            Set(value As Control)
                If _target IsNot Nothing Then RemoveHandler _target.Click, AddressOf TargetClick
                _target = value
                If _target IsNot Nothing Then AddHandler _target.Click, AddressOf TargetClick
            End Set
        End Property

        Private Sub TargetClick(sender As Object, e As EventArgs)
            If DisplayMode <> eFlyoutDisplayMode.MouseClick OrElse Content Is Nothing Then Return
            If Content.Visible Then
                Hide()
            Else
                Show()
            End If
        End Sub

        Private Sub Show()
            ' Floats on the target's form, out of any (hidden) container the designer put it in.
            Dim host As Control = _target.FindForm()
            If host Is Nothing Then Return
            If Content.Parent IsNot host Then host.Controls.Add(Content)
            ' Beside the target: right of it (the pointer is on the content's left side).
            Dim targetOnScreen As Rectangle = _target.RectangleToScreen(_target.ClientRectangle)
            Dim p As Point = host.PointToClient(New Point(targetOnScreen.Right + 2, targetOnScreen.Top))
            p.X = Math.Max(0, Math.Min(p.X, host.ClientSize.Width - Content.Width))
            p.Y = Math.Max(0, Math.Min(p.Y, host.ClientSize.Height - Content.Height))
            Content.Location = p
            Content.Visible = True
            Content.BringToFront()
            If Not _filtering Then
                Application.AddMessageFilter(Me)
                _filtering = True
            End If
        End Sub

        Private Sub Hide()
            Content.Visible = False
            If _filtering Then
                Application.RemoveMessageFilter(Me)
                _filtering = False
            End If
        End Sub

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg <> WM_LBUTTONDOWN OrElse Content Is Nothing OrElse Not Content.Visible Then Return False
            Dim clicked As Control = Control.FromHandle(m.HWnd)
            If clicked Is Nothing OrElse IsWithin(clicked, Content) OrElse IsWithin(clicked, _target) Then Return False
            Hide()
            Return False
        End Function

        Private Shared Function IsWithin(c As Control, outer As Control) As Boolean
            Do While c IsNot Nothing
                If c Is outer Then Return True
                c = c.Parent
            Loop
            Return False
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If _filtering Then Application.RemoveMessageFilter(Me)
            _filtering = False
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
