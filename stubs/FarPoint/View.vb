' Stand-in for FarPoint Spread (painting, scrolling, mouse and keys of FpSpread): written from the callers in src/;
' not the vendor's code.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread
        Private Const TabHeight As Integer = 22
        Private _topRow, _leftCol As Integer
        Private _editor As TextBox
        Private _editRow, _editCol As Integer
        Private ReadOnly _tabRects As New List(Of Tuple(Of Rectangle, Integer))

        ' What the last paint showed, for hit-testing.
        Private _view As Rectangle
        Private _headerH, _rowHdrW, _frozenH As Single
        Private _frozen, _lastRow, _lastCol As Integer
        Private _rp, _cp As Single()

        Private Sub InitView()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Control
            Controls.Add(HorizontalScrollBar)
            Controls.Add(VerticalScrollBar)
            AddHandler HorizontalScrollBar.Bar.ValueChanged, Sub() ScrollTo(_topRow, HorizontalScrollBar.Bar.Value)
            AddHandler VerticalScrollBar.Bar.ValueChanged, Sub() ScrollTo(VerticalScrollBar.Bar.Value, _leftCol)
        End Sub

        Private Sub ResetScroll()
            EndEdit(True)
            _topRow = 0
            _leftCol = 0
        End Sub

        Private Sub UpdateView()
            If IsDisposed Then Return
            LayoutBars()
            Invalidate()
        End Sub

        Private ReadOnly Property TabsShown As Boolean
            Get
                Return Sheets.Count > 1 AndAlso TabStripRatio > 0
            End Get
        End Property

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutBars()
        End Sub

        ''' <summary>Places the scroll bars and sets their ranges from the active sheet's size.</summary>
        Private Sub LayoutBars()
            Dim sheet = ActiveSheet
            Dim hBar = HorizontalScrollBar, vBar = VerticalScrollBar
            Dim inner = ClientRectangle
            If BorderStyle <> BorderStyle.None Then inner.Inflate(-1, -1)
            Dim needV = False, needH = False
            If sheet IsNot Nothing Then
                Dim rp = Render.RowPositions(sheet.Data), cp = Render.ColumnPositions(sheet.Data)
                Dim hh = If(sheet.ColumnHeader.Visible, Render.RowPositions(sheet.HeaderArea).Last(), 0)
                Dim rw = If(sheet.RowHeader.Visible, Render.ColumnPositions(sheet.RowHeaderArea).Last(), 0)
                Dim bottom = If(TabsShown, TabHeight, 0)
                needV = VerticalScrollBarPolicy <> ScrollBarPolicy.Never AndAlso (VerticalScrollBarPolicy = ScrollBarPolicy.Always OrElse hh + rp.Last() > inner.Height - bottom)
                needH = HorizontalScrollBarPolicy <> ScrollBarPolicy.Never AndAlso (HorizontalScrollBarPolicy = ScrollBarPolicy.Always OrElse rw + cp.Last() > inner.Width - If(needV, vBar.Width, 0))
                If needH AndAlso Not needV AndAlso VerticalScrollBarPolicy <> ScrollBarPolicy.Never Then needV = hh + rp.Last() > inner.Height - Math.Max(bottom, hBar.Height)
                Dim f = Math.Min(sheet.FrozenRowCount, sheet.RowCount)
                Dim viewH = inner.Height - hh - rp(f) - If(needH OrElse TabsShown, hBar.Height, 0)
                Dim viewW = inner.Width - rw - If(needV, vBar.Width, 0)
                SetRange(vBar.Bar, f, sheet.RowCount - 1, CountFitting(rp, f, sheet.RowCount, viewH), _topRow)
                SetRange(hBar.Bar, 0, sheet.ColumnCount - 1, CountFitting(cp, 0, sheet.ColumnCount, viewW), _leftCol)
            End If
            Dim bottomH = If(needH OrElse TabsShown, hBar.Height, 0)
            vBar.Visible = needV
            vBar.Bounds = New Rectangle(inner.Right - vBar.Width, inner.Top, vBar.Width, inner.Height - bottomH)
            Dim tabW = If(TabsShown, CInt(If(needH, (inner.Width - If(needV, vBar.Width, 0)) * Math.Min(1.0, TabStripRatio), inner.Width)), 0)
            hBar.Visible = needH
            hBar.Bounds = New Rectangle(inner.Left + tabW, inner.Bottom - hBar.Height, Math.Max(0, inner.Width - tabW - If(needV, vBar.Width, 0)), hBar.Height)
        End Sub

        Private Shared Function CountFitting(pos As Single(), first As Integer, count As Integer, size As Single) As Integer
            Dim n = 0
            For i = count - 1 To first Step -1
                If pos(count) - pos(i) > size Then Exit For
                n += 1
            Next
            Return Math.Max(1, n)
        End Function

        Private Shared Sub SetRange(bar As ScrollBar, min As Integer, max As Integer, page As Integer, value As Integer)
            max = Math.Max(min, max)
            bar.Minimum = min
            bar.Maximum = max
            bar.LargeChange = Math.Max(1, page)
            bar.SmallChange = 1
            bar.Value = Math.Max(min, Math.Min(value, Math.Max(min, max - bar.LargeChange + 1)))
        End Sub

        Private Sub ScrollTo(row As Integer, col As Integer)
            Dim sheet = ActiveSheet
            If sheet Is Nothing Then Return
            row = Math.Max(Math.Min(sheet.FrozenRowCount, sheet.RowCount), Math.Min(row, sheet.RowCount - 1))
            col = Math.Max(0, Math.Min(col, sheet.ColumnCount - 1))
            If row = _topRow AndAlso col = _leftCol Then Return
            EndEdit(False)
            _topRow = row
            _leftCol = col
            If VerticalScrollBar.Bar.Value <> row AndAlso row >= VerticalScrollBar.Bar.Minimum AndAlso row <= VerticalScrollBar.Bar.Maximum Then VerticalScrollBar.Bar.Value = row
            If HorizontalScrollBar.Bar.Value <> col AndAlso col <= HorizontalScrollBar.Bar.Maximum Then HorizontalScrollBar.Bar.Value = col
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If VerticalScrollBar.Visible Then
                Dim bar = VerticalScrollBar.Bar
                ScrollTo(Math.Min(bar.Maximum - bar.LargeChange + 1, Math.Max(bar.Minimum, _topRow - Math.Sign(e.Delta) * 3)), _leftCol)
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim inner = ClientRectangle
            If BorderStyle <> BorderStyle.None Then
                g.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
                inner.Inflate(-1, -1)
            End If
            Dim sheet = ActiveSheet
            Dim bottomH = If(HorizontalScrollBar.Visible OrElse TabsShown, HorizontalScrollBar.Height, 0)
            _view = New Rectangle(inner.Left, inner.Top, inner.Width - If(VerticalScrollBar.Visible, VerticalScrollBar.Width, 0), inner.Height - bottomH)
            If TabsShown Then PaintTabs(g, New Rectangle(inner.Left, inner.Bottom - bottomH, If(HorizontalScrollBar.Visible, HorizontalScrollBar.Left - inner.Left, inner.Width), bottomH))
            If sheet Is Nothing OrElse _view.Width <= 0 OrElse _view.Height <= 0 Then
                g.FillRectangle(SystemBrushes.ControlDark, _view)
                Return
            End If
            Using back As New SolidBrush(sheet.GrayAreaBackColor)
                g.FillRectangle(back, _view)
            End Using
            g.SetClip(_view)
            Dim s As New GdiSurface(g, 1, _view.X, _view.Y)
            _rp = Render.RowPositions(sheet.Data)
            _cp = Render.ColumnPositions(sheet.Data)
            Dim hrp = Render.RowPositions(sheet.HeaderArea), rhcp = Render.ColumnPositions(sheet.RowHeaderArea)
            _headerH = If(sheet.ColumnHeader.Visible, hrp.Last(), 0)
            _rowHdrW = If(sheet.RowHeader.Visible, rhcp.Last(), 0)
            _frozen = Math.Min(sheet.FrozenRowCount, sheet.RowCount)
            _frozenH = _rp(_frozen)
            _topRow = Math.Max(_frozen, Math.Min(_topRow, sheet.RowCount - 1))
            _leftCol = Math.Max(0, Math.Min(_leftCol, sheet.ColumnCount - 1))
            _lastCol = _leftCol
            While _lastCol < sheet.ColumnCount - 1 AndAlso _rowHdrW + _cp(_lastCol + 1) - _cp(_leftCol) < _view.Width
                _lastCol += 1
            End While
            _lastRow = _topRow
            While _lastRow < sheet.RowCount - 1 AndAlso _headerH + _frozenH + _rp(_lastRow + 1) - _rp(_topRow) < _view.Height
                _lastRow += 1
            End While
            Dim hasCols = sheet.ColumnCount > 0, hasRows = sheet.RowCount > _frozen
            If _headerH > 0 AndAlso _rowHdrW > 0 Then s.Fill(Render.HeaderBack, New RectangleF(0, 0, _rowHdrW, _headerH))
            If _headerH > 0 AndAlso hasCols Then Render.DrawBlock(s, sheet, sheet.HeaderArea, hrp, _cp, 0, sheet.HeaderArea.RowCount - 1, _leftCol, _lastCol, _rowHdrW, 0, True, True, True)
            If _rowHdrW > 0 Then
                If _frozen > 0 Then Render.DrawBlock(s, sheet, sheet.RowHeaderArea, _rp, rhcp, 0, _frozen - 1, 0, sheet.RowHeaderArea.ColumnCount - 1, 0, _headerH, True, True, True)
                If hasRows Then Render.DrawBlock(s, sheet, sheet.RowHeaderArea, _rp, rhcp, _topRow, _lastRow, 0, sheet.RowHeaderArea.ColumnCount - 1, 0, _headerH + _frozenH, True, True, True)
            End If
            If hasCols Then
                If _frozen > 0 Then Render.DrawBlock(s, sheet, sheet.Data, _rp, _cp, 0, _frozen - 1, _leftCol, _lastCol, _rowHdrW, _headerH, False, True, True)
                If hasRows Then Render.DrawBlock(s, sheet, sheet.Data, _rp, _cp, _topRow, _lastRow, _leftCol, _lastCol, _rowHdrW, _headerH + _frozenH, False, True, True)
            End If
            Dim active = CellBounds(sheet.ActiveRowIndex, sheet.ActiveColumnIndex)
            If Focused AndAlso Not active.IsEmpty Then
                Using p As New Pen(Color.FromArgb(33, 115, 70), 2)
                    g.DrawRectangle(p, Rectangle.Round(active))
                End Using
            End If
            g.ResetClip()
        End Sub

        Private Sub PaintTabs(g As Graphics, r As Rectangle)
            g.FillRectangle(SystemBrushes.Control, r)
            _tabRects.Clear()
            Dim x = r.Left + 2
            For i = 0 To Sheets.Count - 1
                Dim sh = Sheets(i)
                If Not sh.Visible Then Continue For
                Dim tabFont = If(i = ActiveSheetIndex, New Font(Me.Font, FontStyle.Bold), Me.Font)
                Dim w = CInt(g.MeasureString(sh.SheetName, tabFont).Width) + 12
                Dim tr As New Rectangle(x, r.Top, w, r.Height - 2)
                g.FillRectangle(If(i = ActiveSheetIndex, Brushes.White, SystemBrushes.ControlLight), tr)
                g.DrawRectangle(Pens.Gray, tr)
                TextRenderer.DrawText(g, sh.SheetName, tabFont, tr, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                _tabRects.Add(Tuple.Create(tr, i))
                x += w
                If x > r.Right Then Exit For
            Next
        End Sub

        ''' <summary>Where a data cell (or the span that holds it) shows on screen; empty when not shown.</summary>
        Private Function CellBounds(row As Integer, col As Integer) As RectangleF
            Dim sheet = ActiveSheet
            If sheet Is Nothing OrElse _rp Is Nothing OrElse row < 0 OrElse col < 0 OrElse row >= sheet.RowCount OrElse col >= sheet.ColumnCount OrElse
               row + 1 >= _rp.Length OrElse col + 1 >= _cp.Length Then Return RectangleF.Empty
            Dim r2 = row, c2 = col
            Dim sp = sheet.Data.SpanAt(row, col)
            If sp IsNot Nothing Then
                row = sp.Row : col = sp.Column
                r2 = Math.Min(sp.Row + sp.RowCount, sheet.RowCount) - 1
                c2 = Math.Min(sp.Column + sp.ColumnCount, sheet.ColumnCount) - 1
            End If
            If c2 < _leftCol OrElse col > _lastCol OrElse (row >= _frozen AndAlso (r2 < _topRow OrElse row > _lastRow)) Then Return RectangleF.Empty
            Dim y = If(row < _frozen, _headerH + _rp(row), _headerH + _frozenH + _rp(row) - _rp(_topRow))
            Dim x = _rowHdrW + _cp(col) - _cp(_leftCol)
            Return New RectangleF(_view.X + x, _view.Y + y, _cp(c2 + 1) - _cp(col), _rp(r2 + 1) - _rp(row))
        End Function

        ''' <summary>The cell under a point: row and column (-1 in a header), and which header was hit.</summary>
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer, ByRef inColHeader As Boolean, ByRef inRowHeader As Boolean) As Boolean
            Dim sheet = ActiveSheet
            row = -1 : col = -1 : inColHeader = False : inRowHeader = False
            If sheet Is Nothing OrElse _rp Is Nothing OrElse Not _view.Contains(pt) Then Return False
            Dim x = pt.X - _view.X, y = pt.Y - _view.Y
            If x < _rowHdrW Then
                inRowHeader = True
            Else
                For c = _leftCol To Math.Min(_lastCol, _cp.Length - 2)
                    Dim left = _rowHdrW + _cp(c) - _cp(_leftCol)
                    If x >= left AndAlso x < left + _cp(c + 1) - _cp(c) Then col = c : Exit For
                Next
                If col < 0 Then Return False
            End If
            If y < _headerH Then
                inColHeader = True
            ElseIf y < _headerH + _frozenH Then
                For r = 0 To _frozen - 1
                    If y >= _headerH + _rp(r) AndAlso y < _headerH + _rp(r + 1) Then row = r : Exit For
                Next
            Else
                For r = _topRow To Math.Min(_lastRow, _rp.Length - 2)
                    Dim top = _headerH + _frozenH + _rp(r) - _rp(_topRow)
                    If y >= top AndAlso y < top + _rp(r + 1) - _rp(r) Then row = r : Exit For
                Next
            End If
            If Not inColHeader AndAlso row < 0 Then Return False
            If row >= 0 AndAlso col >= 0 Then
                Dim sp = sheet.Data.SpanAt(row, col)
                If sp IsNot Nothing Then row = sp.Row : col = sp.Column
            End If
            Return True
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            For Each t In _tabRects
                If t.Item1.Contains(e.Location) Then
                    Dim args As New SheetTabClickEventArgs(t.Item2)
                    RaiseEvent SheetTabClick(Me, args)
                    If Not args.Cancel Then ActiveSheetIndex = t.Item2
                    Return
                End If
            Next
            Dim row, col As Integer, colHdr, rowHdr As Boolean
            If Not HitTest(e.Location, row, col, colHdr, rowHdr) Then Return
            EndEdit(False)
            Dim sheet = ActiveSheet
            Dim ce As New CellClickEventArgs(row, col, e.Button, colHdr, rowHdr)
            RaiseEvent CellClick(Me, ce)
            If ce.Cancel OrElse colHdr OrElse rowHdr OrElse sheet IsNot ActiveSheet Then Return
            ' A click here only moves the active cell. In Spread, a drag or a Shift-click also
            ' selects a range of cells, as far as SelectionPolicy allows.
            sheet.ActiveRowIndex = row
            sheet.ActiveColumnIndex = col
            If e.Button = MouseButtons.Left Then PressCell(sheet, row, col)
            Invalidate()
        End Sub

        ''' <summary>A click or the space key on a cell: ticks a check box, presses a button.</summary>
        Private Sub PressCell(sheet As SheetView, row As Integer, col As Integer)
            Dim st = sheet.Data.Effective(row, col)
            If TypeOf st.CellType Is CheckBoxCellType Then
                If sheet.Protect AndAlso If(st.Locked, False) Then Return
                Dim cell = sheet.Cells(row, col)
                cell.Value = Not CheckBoxCellType.IsChecked(cell.Value)
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(row, col))
            ElseIf TypeOf st.CellType Is ButtonCellType Then
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(row, col))
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim row, col As Integer, colHdr, rowHdr As Boolean
            If Not HitTest(e.Location, row, col, colHdr, rowHdr) Then Return
            Dim ce As New CellClickEventArgs(row, col, e.Button, colHdr, rowHdr)
            RaiseEvent CellDoubleClick(Me, ce)
            If Not ce.Cancel AndAlso Not colHdr AndAlso Not rowHdr AndAlso ActiveSheet IsNot Nothing Then BeginEdit(row, col, Nothing)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sheet = ActiveSheet
            If e.Handled OrElse sheet Is Nothing OrElse sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Return
            Dim r = sheet.ActiveRowIndex, c = sheet.ActiveColumnIndex
            ' Only the arrow keys, Space and F2 act in this stub. Spread's default input maps also
            ' move the active cell on keys such as Tab, Page Up, Page Down, Home and End.
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.Space : PressCell(sheet, r, c) : Return
                Case Keys.F2 : BeginEdit(r, c, Nothing) : Return
                Case Else : Return
            End Select
            sheet.ActiveRowIndex = Math.Max(0, Math.Min(r, sheet.RowCount - 1))
            sheet.ActiveColumnIndex = Math.Max(0, Math.Min(c, sheet.ColumnCount - 1))
            If sheet.ActiveRowIndex >= _frozen AndAlso (sheet.ActiveRowIndex < _topRow OrElse sheet.ActiveRowIndex >= _lastRow) Then
                ScrollTo(If(sheet.ActiveRowIndex < _topRow, sheet.ActiveRowIndex, _topRow + 1), _leftCol)
            End If
            Invalidate()
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim sheet = ActiveSheet
            If e.Handled OrElse sheet Is Nothing OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c Then Return
            BeginEdit(sheet.ActiveRowIndex, sheet.ActiveColumnIndex, e.KeyChar.ToString())
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        ''' <summary>Opens a text box over an editable text cell; replaceWith starts it with typed text.</summary>
        Private Sub BeginEdit(row As Integer, col As Integer, replaceWith As String)
            Dim sheet = ActiveSheet
            If row < 0 OrElse col < 0 OrElse row >= sheet.RowCount OrElse col >= sheet.ColumnCount Then Return
            Dim st = sheet.Data.Effective(row, col)
            If sheet.Protect AndAlso If(st.Locked, False) Then Return
            If st.CellType IsNot Nothing AndAlso Not TypeOf st.CellType Is EditBaseCellType Then Return
            Dim tc = TryCast(st.CellType, TextCellType)
            If tc IsNot Nothing AndAlso tc.ReadOnly Then Return
            Dim bounds = CellBounds(row, col)
            If bounds.IsEmpty Then Return
            EndEdit(False)
            _editRow = row : _editCol = col
            ' Every editable cell type gets a plain TextBox in this stub. Spread instead opens the
            ' editor that belongs to the cell's type.
            _editor = New TextBox With {
                .BorderStyle = BorderStyle.FixedSingle,
                .Font = If(st.Font, Render.DefaultFont),
                .Multiline = (tc IsNot Nothing AndAlso tc.Multiline) OrElse Render.Wraps(st.CellType),
                .Bounds = Rectangle.Round(bounds),
                .Text = If(replaceWith, sheet.Data.TextOf(row, col))}
            If tc IsNot Nothing AndAlso tc.MaxLength > 0 Then _editor.MaxLength = tc.MaxLength
            _editor.WordWrap = _editor.Multiline
            AddHandler _editor.KeyDown, AddressOf EditorKeyDown
            AddHandler _editor.Leave, Sub() EndEdit(False)
            Controls.Add(_editor)
            _editor.BringToFront()
            _editor.Focus()
            _editor.SelectionStart = _editor.TextLength
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then
                EndEdit(True)
                e.Handled = True
            ElseIf e.KeyCode = Keys.Enter AndAlso (Not _editor.Multiline OrElse e.Control) Then
                EndEdit(False)
                e.Handled = True
            End If
        End Sub

        ''' <summary>Closes the editor, writing its text into the cell unless cancelled.</summary>
        Private Sub EndEdit(cancel As Boolean)
            Dim ed = _editor
            If ed Is Nothing Then Return
            _editor = Nothing
            Dim sheet = ActiveSheet
            If Not cancel AndAlso sheet IsNot Nothing AndAlso _editRow < sheet.RowCount AndAlso _editCol < sheet.ColumnCount Then
                If ed.Text <> sheet.Data.TextOf(_editRow, _editCol) Then sheet.Cells(_editRow, _editCol).Value = ed.Text
            End If
            Controls.Remove(ed)
            ed.Dispose()
            If Not IsDisposed Then Focus()
        End Sub
    End Class

End Namespace
