' Stand-in for DevComponents DotNetBar tabs (TabStrip, TabControl, TabControlPanel, TabItem,
' SuperTabStrip, SuperTabItem): written from the callers in src/; not the vendor's code.

Imports System.Collections
Imports System.Collections.Generic
Imports System.Linq

Namespace DevComponents.DotNetBar

    Public Class TabStripTabChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property NewTab As TabItem

        Friend Sub New(newTab As TabItem)
            Me.NewTab = newTab
        End Sub
    End Class

    Public Class TabStripActionEventArgs
        Inherits EventArgs

        Public ReadOnly Property TabItem As TabItem
        Public Property Cancel As Boolean

        Friend Sub New(tab As TabItem)
            TabItem = tab
        End Sub
    End Class

    ''' <summary>One tab of a TabStrip or TabControl.</summary>
    Public Class TabItem
        Inherits System.ComponentModel.Component

        Private _text As String = ""
        Private _visible As Boolean = True
        Private _attached As TabControlPanel
        Friend Owner As TabStrip

        Public Property Name As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        ''' <summary>
        ''' PredefinedColor and BackColor2 are only kept. OnPaint fills an unselected tab with
        ''' BackColor alone, and the selected one always with the Window colour. DotNetBar instead
        ''' draws a predefined colour scheme, or a gradient from BackColor to BackColor2.
        ''' </summary>
        Public Property PredefinedColor As eTabItemColor
        Public Property TextColor As Color = Color.Empty

        ''' <summary>Where the tab is drawn on its strip (before scrolling).</summary>
        Public Property DisplayRectangle As Rectangle

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Owner?.LayoutTabs()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Owner?.LayoutTabs()
            End Set
        End Property

        Public Property AttachedControl As TabControlPanel
            Get
                Return _attached
            End Get
            Set(value As TabControlPanel)
                _attached = value
                Owner?.ShowAttachedControls()
            End Set
        End Property
    End Class

    Public Class TabsCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of TabItem)
        Private ReadOnly _owner As TabStrip

        Friend Sub New(owner As TabStrip)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TabItem
            Get
                Return _list(index)
            End Get
        End Property

        ''' <summary>The tab with this Name, or Nothing.</summary>
        Default Public ReadOnly Property Item(name As String) As TabItem
            Get
                Return _list.FirstOrDefault(Function(t) t.Name = name)
            End Get
        End Property

        Public Sub Add(tab As TabItem)
            _list.Add(tab)
            tab.Owner = _owner
            _owner.TabsChanged(Nothing)
        End Sub

        Public Sub Remove(tab As TabItem)
            Dim index As Integer = _list.IndexOf(tab)
            If index < 0 Then Return
            _list.RemoveAt(index)
            tab.Owner = Nothing
            _owner.TabsChanged(tab, index)
        End Sub

        Public Sub Clear()
            For Each t As TabItem In _list
                t.Owner = Nothing
            Next
            _list.Clear()
            _owner.TabsChanged(Nothing)
        End Sub

        Friend Function IndexOf(tab As TabItem) As Integer
            Return _list.IndexOf(tab)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' A strip of tabs along the top or the left edge. Clicking a tab selects it; the close box on
    ''' a tab raises TabItemClose and, unless cancelled, removes the tab. The selected tab's
    ''' AttachedControl is shown and the others' are hidden.
    ''' </summary>
    Public Class TabStrip
        Inherits Control

        Private Const CloseBoxSize As Integer = 12
        Private _selected As TabItem
        Private _pendingIndex As Integer = -1
        Private _alignment As eTabStripAlignment
        Private _selectedTabFont As Font
        Private _scroll As Integer

        Public ReadOnly Property Tabs As TabsCollection
        Public Property AutoHideSystemBox As Boolean
        Public Property AutoSelectAttachedControl As Boolean = True
        ''' <summary>
        ''' CanReorderTabs, CloseButtonVisible, AutoHideSystemBox, Style and TabLayoutType are only
        ''' stored. No tab dragging, system close box, visual style or navigation box exists in this
        ''' stub, unlike DotNetBar's TabStrip, which acts on each of these settings.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property CloseButtonVisible As Boolean
        Public Property Style As eTabStripStyle
        Public Property TabLayoutType As eTabLayoutType

        Public Event SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs)
        Public Event TabItemClose(sender As Object, e As TabStripActionEventArgs)

        Public Sub New()
            Tabs = New TabsCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            Height = 26
        End Sub

        Private _closeOnTabs As Boolean
        Public Property CloseButtonOnTabsVisible As Boolean
            Get
                Return _closeOnTabs
            End Get
            Set(value As Boolean)
                _closeOnTabs = value
                LayoutTabs()
            End Set
        End Property

        Public Property TabAlignment As eTabStripAlignment
            Get
                Return _alignment
            End Get
            Set(value As eTabStripAlignment)
                _alignment = value
                LayoutTabs()
            End Set
        End Property

        Public Property SelectedTabFont As Font
            Get
                Return _selectedTabFont
            End Get
            Set(value As Font)
                _selectedTabFont = value
                LayoutTabs()
            End Set
        End Property

        Public Property SelectedTab As TabItem
            Get
                Return _selected
            End Get
            Set(value As TabItem)
                If value Is _selected Then Return
                _selected = value
                _pendingIndex = -1
                ShowAttachedControls()
                ScrollToSelected()
                Invalidate()
                RaiseEvent SelectedTabChanged(Me, New TabStripTabChangedEventArgs(value))
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return Tabs.IndexOf(_selected)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Tabs.Count Then
                    SelectedTab = Tabs(value)
                Else
                    ' Set before the tabs are added (designer order): applied when they come.
                    _pendingIndex = value
                End If
            End Set
        End Property

        Friend Sub TabsChanged(removed As TabItem, Optional removedIndex As Integer = -1)
            LayoutTabs()
            If removed IsNot Nothing AndAlso removed Is _selected Then
                If Tabs.Count = 0 Then
                    SelectedTab = Nothing
                Else
                    SelectedTab = Tabs(Math.Min(removedIndex, Tabs.Count - 1))
                End If
            ElseIf Tabs.Count = 0 Then
                SelectedTab = Nothing
            ElseIf _pendingIndex >= 0 AndAlso _pendingIndex < Tabs.Count Then
                SelectedTab = Tabs(_pendingIndex)
            ElseIf _selected Is Nothing AndAlso _pendingIndex < 0 Then
                SelectedTab = Tabs(0)
            Else
                ShowAttachedControls()
            End If
        End Sub

        Friend Sub ShowAttachedControls()
            For Each tab As TabItem In Tabs
                If tab.AttachedControl Is Nothing Then Continue For
                tab.AttachedControl.Visible = tab Is _selected
                If tab Is _selected Then tab.AttachedControl.BringToFront()
            Next
        End Sub

        Private ReadOnly Property Vertical As Boolean
            Get
                Return _alignment = eTabStripAlignment.Left
            End Get
        End Property

        Private Function TabFont(tab As TabItem) As Font
            Return If(tab Is _selected AndAlso _selectedTabFont IsNot Nothing, _selectedTabFont, Font)
        End Function

        ''' <summary>Measures every visible tab and sets its DisplayRectangle.</summary>
        Friend Sub LayoutTabs()
            Dim pos As Integer = 0
            For Each tab As TabItem In Tabs
                If Not tab.Visible Then
                    tab.DisplayRectangle = Rectangle.Empty
                    Continue For
                End If
                Dim boldFont As Font = If(_selectedTabFont, Font)
                Dim textSize As Size = TextRenderer.MeasureText(tab.Text, boldFont)
                Dim w As Integer = textSize.Width + 12 + If(_closeOnTabs, CloseBoxSize + 4, 0)
                If Vertical Then
                    Dim h As Integer = Math.Max(textSize.Height, Font.Height) + 8
                    tab.DisplayRectangle = New Rectangle(0, pos, w, h)
                    pos += h
                Else
                    tab.DisplayRectangle = New Rectangle(pos, 0, w, Height)
                    pos += w
                End If
            Next
            ScrollToSelected()
            Invalidate()
        End Sub

        Private Sub ScrollToSelected()
            Dim size As Integer = If(Vertical, Height, Width)
            Dim total As Integer = 0
            For Each tab As TabItem In Tabs
                total = Math.Max(total, If(Vertical, tab.DisplayRectangle.Bottom, tab.DisplayRectangle.Right))
            Next
            If total <= size Then
                _scroll = 0
                Return
            End If
            If _selected IsNot Nothing AndAlso Tabs.IndexOf(_selected) >= 0 Then
                Dim r As Rectangle = _selected.DisplayRectangle
                Dim start As Integer = If(Vertical, r.Top, r.Left)
                Dim [end] As Integer = If(Vertical, r.Bottom, r.Right)
                If start < _scroll Then
                    _scroll = start
                ElseIf [end] - _scroll > size Then
                    _scroll = [end] - size
                End If
            End If
            _scroll = Math.Max(0, Math.Min(_scroll, total - size))
        End Sub

        Private Function OnScreen(tab As TabItem) As Rectangle
            Dim r As Rectangle = tab.DisplayRectangle
            If Vertical Then
                Return New Rectangle(0, r.Top - _scroll, Width, r.Height)
            End If
            Return New Rectangle(r.Left - _scroll, 0, r.Width, Height)
        End Function

        Private Function CloseBox(bounds As Rectangle) As Rectangle
            Return New Rectangle(bounds.Right - CloseBoxSize - 4, bounds.Top + (bounds.Height - CloseBoxSize) \ 2, CloseBoxSize, CloseBoxSize)
        End Function

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutTabs()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            LayoutTabs()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.Control)
            For Each tab As TabItem In Tabs
                If Not tab.Visible Then Continue For
                Dim r As Rectangle = OnScreen(tab)
                Dim isSelected As Boolean = tab Is _selected
                Dim back As Color = If(isSelected, SystemColors.Window, If(tab.BackColor.IsEmpty, SystemColors.ControlLight, tab.BackColor))
                Using brush As New SolidBrush(back)
                    g.FillRectangle(brush, r)
                End Using
                g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim textBounds As New Rectangle(r.X + 6, r.Y, r.Width - 12 - If(_closeOnTabs, CloseBoxSize + 4, 0), r.Height)
                Dim fore As Color = If(tab.TextColor.IsEmpty, ForeColor, tab.TextColor)
                TextRenderer.DrawText(g, tab.Text, TabFont(tab), textBounds, fore,
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis)
                If _closeOnTabs Then
                    Dim box As Rectangle = CloseBox(r)
                    Using pen As New Pen(SystemColors.ControlDarkDark, 1.5F)
                        g.DrawLine(pen, box.Left + 2, box.Top + 2, box.Right - 2, box.Bottom - 2)
                        g.DrawLine(pen, box.Left + 2, box.Bottom - 2, box.Right - 2, box.Top + 2)
                    End Using
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            For Each tab As TabItem In Tabs.Cast(Of TabItem).ToList()
                If Not tab.Visible Then Continue For
                Dim r As Rectangle = OnScreen(tab)
                If Not r.Contains(e.Location) Then Continue For
                If _closeOnTabs AndAlso CloseBox(r).Contains(e.Location) Then
                    Dim args As New TabStripActionEventArgs(tab)
                    RaiseEvent TabItemClose(Me, args)
                    If Not args.Cancel Then Tabs.Remove(tab)
                Else
                    SelectedTab = tab
                End If
                Return
            Next
        End Sub
    End Class

    ''' <summary>Tabs along the top, with the selected tab's panel filling the rest.</summary>
    Public Class TabControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _strip As New TabStrip With {.Dock = DockStyle.Top}

        Public Event SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Controls.Add(_strip)
            AddHandler _strip.SelectedTabChanged, Sub(s, e) RaiseEvent SelectedTabChanged(Me, e)
        End Sub

        Public ReadOnly Property Tabs As TabsCollection
            Get
                Return _strip.Tabs
            End Get
        End Property

        Public Property SelectedTab As TabItem
            Get
                Return _strip.SelectedTab
            End Get
            Set(value As TabItem)
                _strip.SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return _strip.SelectedTabIndex
            End Get
            Set(value As Integer)
                _strip.SelectedTabIndex = value
            End Set
        End Property

        Public Property SelectedTabFont As Font
            Get
                Return _strip.SelectedTabFont
            End Get
            Set(value As Font)
                _strip.SelectedTabFont = value
            End Set
        End Property

        Public Property CanReorderTabs As Boolean
            Get
                Return _strip.CanReorderTabs
            End Get
            Set(value As Boolean)
                _strip.CanReorderTabs = value
            End Set
        End Property

        Public Property TabLayoutType As eTabLayoutType
            Get
                Return _strip.TabLayoutType
            End Get
            Set(value As eTabLayoutType)
                _strip.TabLayoutType = value
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' Docked first, so the filling panels take the space below it.
            If e.Control IsNot _strip Then _strip.SendToBack()
            _strip.ShowAttachedControls()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ' The designer sizes this control with layout suspended; the strip needs a layout.
            PerformLayout()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            _strip.ShowAttachedControls()
        End Sub
    End Class

    Public Class TabControlPanel
        Inherits PanelEx

        Public Property TabItem As TabItem
    End Class

    Public Class SuperTabItem
        Inherits BaseItem

        Public Property Tag As Object
    End Class

    Public Class SuperTabItemCollection
        Inherits List(Of SuperTabItem)
    End Class

    ''' <summary>
    ''' This is a bare control that draws nothing, and its SelectedTabIndex is not tied to Tabs,
    ''' unlike DotNetBar's SuperTabStrip, which draws its tabs and selects one.
    ''' </summary>
    Public Class SuperTabStrip
        Inherits Control

        Public ReadOnly Property Tabs As New SuperTabItemCollection
        Public Property SelectedTabIndex As Integer = -1
    End Class

End Namespace
