' Stand-in for the company library pelnodexModComSpread (also named cspModComSpread): written from the callers in src/.
Imports System.Runtime.CompilerServices
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace pelnodexModComSpread

    ''' <summary>Spread helpers: spans, borders, check boxes, images, tag lookups, tree rows, sorting and export.</summary>
    Public Module modComSpread

        ''' <summary>Merges rowSpan x colSpan cells at (row, col) and writes the value, font and alignment.
        ''' Alignments come positionally or as sHori/sVert (or cellHAlign/cellVAlign), as enum values or their numbers.</summary>
        Public Sub AddSpanSet(sheet As SheetView, row As Integer, col As Integer, rowSpan As Integer, colSpan As Integer, value As Object,
                              Optional font As Font = Nothing, Optional sHori As Object = Nothing, Optional sVert As Object = Nothing,
                              Optional cellHAlign As Object = Nothing, Optional cellVAlign As Object = Nothing)
            If rowSpan > 1 OrElse colSpan > 1 Then sheet.AddSpanCell(row, col, rowSpan, colSpan)
            Dim cell As Cell = sheet.Cells(row, col)
            cell.Value = value
            If font IsNot Nothing Then cell.Font = font
            cell.HorizontalAlignment = ToHAlign(If(cellHAlign, sHori))
            cell.VerticalAlignment = ToVAlign(If(cellVAlign, sVert))
        End Sub

        ''' <summary>Draws the chosen sides of the outline of the range (r1, c1)-(r2, c2); other sides of the cells are kept.</summary>
        <Extension()>
        Public Sub BorderSet(sheet As SheetView, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer,
                             Optional side As ComplexBorderSide = Nothing,
                             Optional left As Boolean = True, Optional top As Boolean = True,
                             Optional right As Boolean = True, Optional bottom As Boolean = True)
            If side Is Nothing Then side = New ComplexBorderSide(ComplexBorderSideStyle.ThinLine, Color.Black)
            Dim rTop = Math.Min(r1, r2), rBottom = Math.Max(r1, r2)
            Dim cLeft = Math.Min(c1, c2), cRight = Math.Max(c1, c2)
            For r = rTop To rBottom
                If left Then SetSide(sheet, r, cLeft, side, 0)
                If right Then SetSide(sheet, r, cRight, side, 2)
            Next
            For c = cLeft To cRight
                If top Then SetSide(sheet, rTop, c, side, 1)
                If bottom Then SetSide(sheet, rBottom, c, side, 3)
            Next
        End Sub

        ''' <summary>Sets one side (0 left, 1 top, 2 right, 3 bottom) of a cell's border, and of the span anchor when the span has that edge there.</summary>
        Private Sub SetSide(sheet As SheetView, row As Integer, col As Integer, side As ComplexBorderSide, which As Integer)
            SetCellSide(sheet.Cells(row, col), side, which)
            Dim span = sheet.GetSpanCell(row, col)
            If span Is Nothing OrElse (span.Row = row AndAlso span.Column = col) Then Exit Sub
            Dim onEdge As Boolean
            Select Case which
                Case 0 : onEdge = span.Column = col
                Case 1 : onEdge = span.Row = row
                Case 2 : onEdge = span.Column + span.ColumnCount - 1 = col
                Case Else : onEdge = span.Row + span.RowCount - 1 = row
            End Select
            If onEdge Then SetCellSide(sheet.Cells(span.Row, span.Column), side, which)
        End Sub

        Private Sub SetCellSide(cell As Cell, side As ComplexBorderSide, which As Integer)
            Dim old As ComplexBorder = cell.Border
            Dim s(3) As ComplexBorderSide
            If old IsNot Nothing Then
                s(0) = old.Left : s(1) = old.Top : s(2) = old.Right : s(3) = old.Bottom
            End If
            s(which) = side
            For i = 0 To 3
                If s(i) Is Nothing Then s(i) = New ComplexBorderSide(ComplexBorderSideStyle.None)
            Next
            cell.Border = New ComplexBorder(s(0), s(1), s(2), s(3))
        End Sub

        ''' <summary>Puts a check box with a caption over the merged range; textPos "L" puts the box left of the caption, "R" right of it.</summary>
        Public Sub CheckBoxSet(sheet As SheetView, row As Integer, col As Integer, rowSpan As Integer, colSpan As Integer, caption As String,
                               Optional font As Font = Nothing, Optional checked As Object = False,
                               Optional hAlign As Object = Nothing, Optional vAlign As Object = Nothing, Optional textPos As String = "L")
            If rowSpan > 1 OrElse colSpan > 1 Then sheet.AddSpanCell(row, col, rowSpan, colSpan)
            Dim cell As Cell = sheet.Cells(row, col)
            cell.CellType = New CheckBoxCellType With {
                .Caption = caption,
                .TextAlign = If(UCase(textPos) = "R", ButtonTextAlign.TextLeftPictureRight, ButtonTextAlign.TextRightPictureLeft)}
            cell.Value = (checked IsNot Nothing AndAlso Not IsDBNull(checked) AndAlso CBool(checked))
            If font IsNot Nothing Then cell.Font = font
            cell.HorizontalAlignment = ToHAlign(hAlign)
            cell.VerticalAlignment = ToVAlign(vAlign)
        End Sub

        ''' <summary>Shows an image stretched over the merged range.</summary>
        Public Sub ImageSet(sheet As SheetView, row As Integer, col As Integer, rowSpan As Integer, colSpan As Integer, img As Image)
            If rowSpan > 1 OrElse colSpan > 1 Then sheet.AddSpanCell(row, col, rowSpan, colSpan)
            Dim cell As Cell = sheet.Cells(row, col)
            cell.CellType = New ImageCellType With {.Style = RenderStyle.StretchAndScale}
            cell.Value = img
        End Sub

        ''' <summary>The cell at row and column, the column given by index or by its tag.</summary>
        <Extension()>
        Public Function CellX(sheet As SheetView, row As Integer, col As Object) As Cell
            Return sheet.Cells(row, ColumnIndex(sheet, col))
        End Function

        ''' <summary>The range of cells (r1, c1)-(r2, c2).</summary>
        <Extension()>
        Public Function CellX(sheet As SheetView, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Cell
            Return sheet.Cells(r1, c1, r2, c2)
        End Function

        Private Function ColumnIndex(sheet As SheetView, col As Object) As Integer
            If TypeOf col Is String Then
                Dim column = sheet.Columns(CStr(col))
                If column Is Nothing Then Throw New ArgumentException($"No column with the tag '{col}'.")
                Return column.Index
            End If
            Return CInt(col)
        End Function

        Private Function ToHAlign(v As Object) As CellHorizontalAlignment
            If v Is Nothing Then Return CellHorizontalAlignment.Center
            Return CType(v, CellHorizontalAlignment)
        End Function

        Private Function ToVAlign(v As Object) As CellVerticalAlignment
            If v Is Nothing Then Return CellVerticalAlignment.Center
            Return CType(v, CellVerticalAlignment)
        End Function

        ''' <summary>Gives every spread on the form the arrow cursor.</summary>
        Public Sub SpreadSetCursor(frm As Control)
            For Each ctl As Control In frm.Controls
                If TypeOf ctl Is FpSpread Then ctl.Cursor = Cursors.Default
                If ctl.HasChildren Then SpreadSetCursor(ctl)
            Next
        End Sub

        ''' <summary>Ticks every check box of the clicked header's column, or clears them all when all are ticked.
        ''' Rows that are hidden or carry a span in that column (group headings) are left alone.</summary>
        Public Sub CheckAll_SpreadHeader(spr As FpSpread, e As CellClickEventArgs)
            Dim sheet = spr.ActiveSheet
            Dim rows As New List(Of Integer)
            Dim allChecked As Boolean = True
            For r = 0 To sheet.RowCount - 1
                If Not sheet.Rows(r).Visible OrElse sheet.GetSpanCell(r, e.Column) IsNot Nothing Then Continue For
                rows.Add(r)
                Dim v = sheet.Cells(r, e.Column).Value
                If Not {"True", "1"}.Contains(Convert.ToString(v), StringComparer.OrdinalIgnoreCase) Then allChecked = False
            Next
            For Each r In rows
                sheet.Cells(r, e.Column).Value = Not allChecked
            Next
        End Sub

        Private _sortSheet As SheetView, _sortColumn As Integer = -1, _sortAscending As Boolean

        ''' <summary>Sorts the rows of the active sheet by the clicked header's column (values and tags move with their row);
        ''' clicking the same header again reverses the order.</summary>
        Public Sub SpreadSort(spr As FpSpread, e As CellClickEventArgs)
            Dim sheet = spr.ActiveSheet
            _sortAscending = Not (sheet Is _sortSheet AndAlso e.Column = _sortColumn AndAlso _sortAscending)
            _sortSheet = sheet : _sortColumn = e.Column
            Dim rows = Enumerable.Range(0, sheet.RowCount).Select(
                Function(r) Enumerable.Range(0, sheet.ColumnCount).Select(Function(c) {sheet.Cells(r, c).Value, sheet.Cells(r, c).Tag}).ToArray()).ToList()
            Dim key = Function(cells As Object()()) As String
                          Dim v = cells(e.Column)(0)
                          Return If(IsNumeric(v) AndAlso Not TypeOf v Is Boolean, CDbl(v).ToString("000000000000000.####"), Convert.ToString(v))
                      End Function
            Dim sorted = If(_sortAscending, rows.OrderBy(key, StringComparer.Ordinal), rows.OrderByDescending(key, StringComparer.Ordinal)).ToList()
            For r = 0 To sorted.Count - 1
                For c = 0 To sheet.ColumnCount - 1
                    sheet.Cells(r, c).Value = sorted(r)(c)(0)
                    sheet.Cells(r, c).Tag = sorted(r)(c)(1)
                Next
            Next
        End Sub

        ''' <summary>What a tree heading remembers: its key, caption and whether its rows are shown.</summary>
        Private Class NodeInfo
            Friend Key As String
            Friend Caption As String
            Friend Expanded As Boolean = True

            ''' <summary>The button text: a minus sign while the rows are shown, a plus sign while hidden.</summary>
            Friend ReadOnly Property Text As String
                Get
                    Return If(Expanded, "[-] ", "[+] ") & Caption
                End Get
            End Property
        End Class

        ''' <summary>Makes (row, col) the button heading of the rows that sNode_SubCreate gives the same key. The button shows
        ''' a minus or plus sign before the caption (this spread's buttons draw text only, so the two pictures are not used).</summary>
        Public Sub sNode_Create(sheet As SheetView, row As Integer, col As Integer, key As String, caption As Object, plusImage As Image, minusImage As Image)
            Dim node As New NodeInfo With {.Key = key, .Caption = CStr(If(caption, ""))}
            Dim cell = sheet.Cells(row, col)
            cell.CellType = New ButtonCellType With {.Text = node.Text}
            cell.Tag = node
        End Sub

        ''' <summary>Marks (row, col) as a row under the heading with this key.</summary>
        Public Sub sNode_SubCreate(sheet As SheetView, row As Integer, col As Integer, key As String, text As String)
            Dim cell = sheet.Cells(row, col)
            cell.Value = text
            cell.Tag = key
        End Sub

        ''' <summary>ButtonClicked handler: a heading's button shows or hides the rows under it.</summary>
        Public Sub sNode_ButtonClickedEvent(sender As Object, e As EditorNotifyEventArgs)
            Dim sheet = DirectCast(sender, FpSpread).ActiveSheet
            Dim node = TryCast(sheet.Cells(e.Row, e.Column).Tag, NodeInfo)
            If node Is Nothing Then Exit Sub
            node.Expanded = Not node.Expanded
            DirectCast(sheet.Cells(e.Row, e.Column).CellType, ButtonCellType).Text = node.Text
            For r = e.Row + 1 To sheet.RowCount - 1
                Dim tag = sheet.Cells(r, e.Column).Tag
                If TypeOf tag Is String AndAlso CStr(tag) = node.Key Then sheet.Rows(r).Visible = node.Expanded
            Next
        End Sub

        ''' <summary>Writes the active sheet to an .xlsx file the user picks, through ClosedXML. withHeader adds the
        ''' column-header labels as the first row.</summary>
        Public Sub SaveExcel(title As String, spr As FpSpread, withHeader As Boolean)
            Dim table = SheetTable(spr.ActiveSheet, withHeader)
            Using dlg As New SaveFileDialog With {
                .Title = title, .FileName = $"{title}_{Date.Now:yyyyMMdd}", .Filter = "Excel 통합 문서 (*.xlsx)|*.xlsx"}
                If dlg.ShowDialog(spr.FindForm()) <> DialogResult.OK Then Exit Sub
                Using wb As New ClosedXML.Excel.XLWorkbook
                    Dim ws = wb.Worksheets.Add(If(title = "", "Sheet1", Left(title, 31)))
                    For r = 0 To table.Count - 1
                        For c = 0 To table(r).Length - 1
                            Dim v = table(r)(c)
                            If v Is Nothing Then Continue For
                            Dim cell = ws.Cell(r + 1, c + 1)
                            If TypeOf v Is String Then cell.Style.NumberFormat.Format = "@"
                            cell.Value = If(TypeOf v Is Boolean OrElse TypeOf v Is Date OrElse IsNumeric(v) AndAlso Not TypeOf v Is String, v, CStr(v))
                        Next
                    Next
                    ws.Columns().AdjustToContents()
                    wb.SaveAs(dlg.FileName)
                End Using
            End Using
        End Sub

        ''' <summary>The visible rows and columns of the sheet as values (images left out).</summary>
        Private Function SheetTable(sheet As SheetView, withHeader As Boolean) As List(Of Object())
            Dim cols As New List(Of Integer)
            For c = 0 To sheet.ColumnCount - 1
                If sheet.Columns(c).Visible Then cols.Add(c)
            Next
            Dim table As New List(Of Object())
            If withHeader Then table.Add(cols.Select(Function(c) CObj(sheet.ColumnHeader.Cells(0, c).Text)).ToArray())
            For r = 0 To sheet.RowCount - 1
                If Not sheet.Rows(r).Visible Then Continue For
                Dim line(cols.Count - 1) As Object
                For i = 0 To cols.Count - 1
                    Dim v = sheet.Cells(r, cols(i)).Value
                    line(i) = If(v Is Nothing OrElse IsDBNull(v) OrElse TypeOf v Is Image, Nothing, v)
                Next
                table.Add(line)
            Next
            Return table
        End Function

    End Module

End Namespace
