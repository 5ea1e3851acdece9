' Stand-in for FarPoint Spread (printing a sheet: pages, header/footer codes, PrintDocument and PDF output):
' written from the callers in src/; not the vendor's code.
Imports System.Drawing.Printing

Namespace FarPoint.Win.Spread

    ''' <summary>One run of header or footer text (or an image) with its font.</summary>
    Friend Class HeaderRun
        Public Text As String
        Public Font As Font
        Public ImageIndex As Integer = -1
    End Class

    ''' <summary>The pages of a sheet on paper, and how each is drawn.</summary>
    Friend Class PrintJob
        Public ReadOnly Sheet As SheetView
        Public ReadOnly Info As PrintInfo
        ''' <summary>Page size and margins in hundredths of an inch.</summary>
        Public ReadOnly PageWidth, PageHeight As Single
        Public ReadOnly Pages As New List(Of Tuple(Of Integer, Integer))
        ''' <summary>The columns of each page (a sheet wider than the page prints over several, down then over).</summary>
        Private ReadOnly _pageCols As New List(Of Tuple(Of Integer, Integer))
        ''' <summary>
        ''' Page scale: it is 1 unless smart printing shrinks the sheet to the page width.
        ''' PrintInfo.ZoomFactor is never read here, unlike Spread, which scales the printout by
        ''' that zoom factor.
        ''' </summary>
        Public ReadOnly Scale As Single
        Private ReadOnly _lastCol As Integer
        Private ReadOnly _rp, _cp, _hrp, _rhcp As Single()
        Private ReadOnly _showColHdr, _showRowHdr As Boolean
        Private ReadOnly _headerLines, _footerLines As List(Of List(Of List(Of HeaderRun)))
        Private ReadOnly _headerH, _footerH As Single

        Public Sub New(sheet As SheetView)
            Me.Sheet = sheet
            Info = sheet.PrintInfo
            Dim landscape = Info.Orientation = PrintOrientation.Landscape
            ' A4
            PageWidth = If(landscape, 1169, 827)
            PageHeight = If(landscape, 827, 1169)
            _rp = Render.RowPositions(sheet.Data)
            _cp = Render.ColumnPositions(sheet.Data)
            _hrp = Render.RowPositions(sheet.HeaderArea)
            _rhcp = Render.ColumnPositions(sheet.RowHeaderArea)
            _showColHdr = Info.ShowColumnHeader = PrintHeader.Show OrElse (Info.ShowColumnHeader = PrintHeader.Inherit AndAlso sheet.ColumnHeader.Visible)
            _showRowHdr = Info.ShowRowHeader = PrintHeader.Show OrElse (Info.ShowRowHeader = PrintHeader.Inherit AndAlso sheet.RowHeader.Visible)
            Dim lastRow, contentCol As Integer
            UsedRange(sheet, lastRow, _lastCol, contentCol)
            _headerLines = ParseHeader(Info.Header)
            _footerLines = ParseHeader(Info.Footer)
            _headerH = BlockHeight(_headerLines)
            _footerH = BlockHeight(_footerLines)
            Dim m = Info.Margin
            Dim contentW = If(_showRowHdr, _rhcp.Last(), 0) + _cp(_lastCol + 1)
            Dim availW = (PageWidth - m.Left - m.Right) * 0.96F
            ' Smart printing shrinks the sheet to the page width; otherwise it prints at full size.
            Scale = If(Info.UseSmartPrint AndAlso contentW > availW AndAlso contentW > 0, availW / contentW, 1)
            Dim bands As New List(Of Tuple(Of Integer, Integer)) From {Tuple.Create(0, _lastCol)}
            If contentW * Scale > availW + 0.5F Then
                bands.Clear()
                Dim bandStart = 0, room = availW - If(_showRowHdr, _rhcp.Last(), 0)
                For c = 1 To _lastCol
                    If _cp(c + 1) - _cp(bandStart) > room Then bands.Add(Tuple.Create(bandStart, c - 1)) : bandStart = c
                Next
                bands.Add(Tuple.Create(bandStart, _lastCol))
                ' Pages of empty columns only are left out.
                bands.RemoveAll(Function(b) b.Item1 > contentCol)
            End If
            Dim hdrPx = If(_showColHdr, _hrp.Last(), 0)
            Dim availH = ((PageHeight - m.Top - m.Bottom - m.Header - m.Footer) * 0.96F - _headerH - _footerH) / Scale - hdrPx
            availH = Math.Max(availH, 20)
            Dim rows As New List(Of Tuple(Of Integer, Integer))
            Dim start = 0
            For r = 0 To lastRow
                If r > start AndAlso (sheet.Data.RowList(r).PageBreak OrElse _rp(r + 1) - _rp(start) > availH) Then
                    rows.Add(Tuple.Create(start, r - 1))
                    start = r
                End If
            Next
            If lastRow >= 0 Then rows.Add(Tuple.Create(start, lastRow))
            If rows.Count = 0 Then rows.Add(Tuple.Create(0, -1))
            For Each band In bands
                Pages.AddRange(rows)
                _pageCols.AddRange(rows.Select(Function(x) band))
            Next
        End Sub

        ''' <summary>The last row and column that hold anything to print (a value, a border, a colour or a span); contentCol leaves spans out.</summary>
        Private Shared Sub UsedRange(sheet As SheetView, ByRef lastRow As Integer, ByRef lastCol As Integer, ByRef contentCol As Integer)
            lastRow = -1 : lastCol = -1
            Dim colIndex As New Dictionary(Of AxisItem, Integer)
            For c = 0 To sheet.ColumnCount - 1
                colIndex(sheet.Data.ColList(c)) = c
            Next
            For r = 0 To sheet.RowCount - 1
                For Each kv In sheet.Data.RowList(r).Cells
                    Dim cd = kv.Value
                    If SheetView.IsEmptyValue(cd.Value) AndAlso String.IsNullOrEmpty(cd.Formula) AndAlso cd.Style.Border Is Nothing AndAlso
                       cd.Style.BackColor.IsEmpty AndAlso cd.Style.CellType Is Nothing Then Continue For
                    Dim c As Integer
                    If Not colIndex.TryGetValue(kv.Key, c) Then Continue For
                    lastRow = Math.Max(lastRow, r)
                    lastCol = Math.Max(lastCol, c)
                Next
            Next
            contentCol = lastCol
            For Each s In sheet.Data.Spans
                lastRow = Math.Max(lastRow, Math.Min(s.Row + s.RowCount, sheet.RowCount) - 1)
                lastCol = Math.Max(lastCol, Math.Min(s.Column + s.ColumnCount, sheet.ColumnCount) - 1)
            Next
            ' Columns carry the layout of a form: print them all when the sheet has any content.
            If lastRow >= 0 Then lastCol = sheet.ColumnCount - 1
        End Sub

        ''' <summary>
        ''' Draws page index. unit: page units per pixel at scale 1 (0.75 for points, 100/96 for hundredths of an inch).
        ''' </summary>
        Public Sub DrawPage(index As Integer, makeSurface As Func(Of Single, Single, Single, Surface), unit As Single)
            Dim m = Info.Margin
            Dim top = m.Top * unit * 0.96F, left = m.Left * unit * 0.96F
            Dim hf = makeSurface(unit, left, top)
            DrawHeaderBlock(hf, _headerLines, 0, index)
            Dim bodyTop = top + (_headerH + m.Header * 0.96F) * unit
            Dim s = makeSurface(unit * Scale, left, bodyTop)
            Dim page = Pages(index), cols = _pageCols(index)
            Dim rw = If(_showRowHdr, _rhcp.Last(), 0)
            Dim hh = If(_showColHdr, _hrp.Last(), 0)
            Dim showGrid = Info.ShowGrid
            If _lastCol >= 0 Then
                If hh > 0 Then Render.DrawBlock(s, Sheet, Sheet.HeaderArea, _hrp, _cp, 0, Sheet.HeaderArea.RowCount - 1, cols.Item1, cols.Item2, rw, 0, True, True, Info.ShowColor)
                If rw > 0 AndAlso page.Item2 >= page.Item1 Then Render.DrawBlock(s, Sheet, Sheet.RowHeaderArea, _rp, _rhcp, page.Item1, page.Item2, 0, Sheet.RowHeaderArea.ColumnCount - 1, 0, hh, True, True, Info.ShowColor)
                If page.Item2 >= page.Item1 Then Render.DrawBlock(s, Sheet, Sheet.Data, _rp, _cp, page.Item1, page.Item2, cols.Item1, cols.Item2, rw, hh, False, showGrid AndAlso Info.ShowBorder, Info.ShowColor)
            End If
            Dim footTop = (PageHeight - m.Bottom) * unit * 0.96F - _footerH * unit
            Dim ff = makeSurface(unit, left, footTop)
            DrawHeaderBlock(ff, _footerLines, 0, index)
        End Sub

        Private ReadOnly Property ContentWidth As Single
            Get
                Return (PageWidth - Info.Margin.Left - Info.Margin.Right) * 0.96F
            End Get
        End Property

        ''' <summary>Splits header/footer text with its codes into lines of three slots (left, centre, right).</summary>
        Private Shared Function ParseHeader(text As String) As List(Of List(Of List(Of HeaderRun)))
            Dim lines As New List(Of List(Of List(Of HeaderRun)))
            If String.IsNullOrEmpty(text) Then Return lines
            Dim fontName = Render.DefaultFont.Name
            Dim size = 9.0F
            Dim style = FontStyle.Regular
            Dim line = NewLine()
            lines.Add(line)
            Dim slot = 0
            Dim buf As New Text.StringBuilder
            Dim flush = Sub()
                            If buf.Length > 0 Then
                                line(slot).Add(New HeaderRun With {.Text = buf.ToString(), .Font = New Font(fontName, size, style)})
                                buf.Clear()
                            End If
                        End Sub
            Dim i = 0
            While i < text.Length
                Dim ch = text(i)
                If ch <> "/"c OrElse i + 1 >= text.Length Then
                    buf.Append(ch) : i += 1 : Continue While
                End If
                Dim code = text(i + 1)
                Select Case code
                    Case "l"c, "c"c, "r"c
                        flush() : slot = "lcr".IndexOf(code) : i += 2
                    Case "n"c
                        flush() : line = NewLine() : lines.Add(line) : slot = 0 : i += 2
                    Case "p"c
                        flush()
                        Dim isCount = i + 2 < text.Length AndAlso text(i + 2) = "c"c
                        line(slot).Add(New HeaderRun With {.Text = If(isCount, "{PC}", "{P}"), .Font = New Font(fontName, size, style)})
                        i += If(isCount, 3, 2)
                    Case "g"c
                        flush()
                        Dim arg = QuotedArg(text, i + 2)
                        line(slot).Add(New HeaderRun With {.ImageIndex = CInt(Val(arg.Item1)), .Text = ""})
                        i = arg.Item2
                    Case "d"c, "t"c
                        flush()
                        Dim n = If(i + 2 < text.Length AndAlso "sl".IndexOf(text(i + 2)) >= 0, 3, 2)
                        ' The s or l that may follow /d or /t is only skipped, and the date or
                        ' time always takes this one fixed format. In Spread, /ds, /dl, /ts and
                        ' /tl choose the short or long format of the current culture.
                        buf.Append(If(code = "d"c, Date.Now.ToString("yyyy-MM-dd"), Date.Now.ToString("HH:mm")))
                        flush()
                        i += n
                    Case "f"c
                        flush()
                        Dim kind = If(i + 2 < text.Length, text(i + 2), " "c)
                        If kind = "n"c OrElse kind = "z"c Then
                            Dim arg = QuotedArg(text, i + 3)
                            If kind = "n"c Then fontName = arg.Item1 Else size = CSng(Math.Max(1, Val(arg.Item1)))
                            i = arg.Item2
                        Else
                            Dim onOff = i + 3 < text.Length AndAlso text(i + 3) = "1"c
                            Dim flag = If(kind = "b"c, FontStyle.Bold, If(kind = "i"c, FontStyle.Italic, If(kind = "u"c, FontStyle.Underline, If(kind = "k"c, FontStyle.Strikeout, FontStyle.Regular))))
                            style = If(onOff, style Or flag, style And Not flag)
                            i += 4
                        End If
                    Case Else
                        buf.Append(ch) : i += 1
                End Select
            End While
            flush()
            Return lines
        End Function

        Private Shared Function NewLine() As List(Of List(Of HeaderRun))
            Return New List(Of List(Of HeaderRun)) From {New List(Of HeaderRun), New List(Of HeaderRun), New List(Of HeaderRun)}
        End Function

        ''' <summary>The text between quotes at position i, and the position after it.</summary>
        Private Shared Function QuotedArg(text As String, i As Integer) As Tuple(Of String, Integer)
            If i < text.Length AndAlso text(i) = """"c Then
                Dim e = text.IndexOf(""""c, i + 1)
                If e > i Then Return Tuple.Create(text.Substring(i + 1, e - i - 1), e + 1)
            End If
            Return Tuple.Create("", i)
        End Function

        Private Function RunHeight(run As HeaderRun) As Single
            If run.ImageIndex >= 0 Then
                Dim img = RunImage(run)
                Return If(img Is Nothing, 0, img.Height)
            End If
            Return run.Font.GetHeight(96)
        End Function

        Private Function RunImage(run As HeaderRun) As Image
            If Info.Images Is Nothing OrElse run.ImageIndex >= Info.Images.Length Then Return Nothing
            Return Info.Images(run.ImageIndex)
        End Function

        Private Function LineHeight(line As List(Of List(Of HeaderRun))) As Single
            Dim h As Single = 0
            For Each slot In line
                For Each run In slot
                    h = Math.Max(h, RunHeight(run))
                Next
            Next
            Return If(h = 0, Render.DefaultFont.GetHeight(96), h)
        End Function

        Private Function BlockHeight(lines As List(Of List(Of List(Of HeaderRun)))) As Single
            Return lines.Sum(Function(l) LineHeight(l))
        End Function

        Private Sub DrawHeaderBlock(s As Surface, lines As List(Of List(Of List(Of HeaderRun))), y As Single, pageIndex As Integer)
            Dim width = ContentWidth
            For Each line In lines
                Dim lh = LineHeight(line)
                For slot = 0 To 2
                    Dim runs = line(slot)
                    Dim texts = runs.Select(Function(r) r.Text.Replace("{PC}", CStr(Pages.Count)).Replace("{P}", CStr(pageIndex + 1))).ToList()
                    Dim widths As New List(Of Single)
                    For k = 0 To runs.Count - 1
                        Dim img = If(runs(k).ImageIndex >= 0, RunImage(runs(k)), Nothing)
                        widths.Add(If(img IsNot Nothing, img.Width, If(runs(k).ImageIndex >= 0, 0, s.MeasureWidth(texts(k), runs(k).Font))))
                    Next
                    Dim total = widths.Sum()
                    Dim x = If(slot = 0, 0, If(slot = 1, (width - total) / 2, width - total))
                    For k = 0 To runs.Count - 1
                        Dim rh = RunHeight(runs(k))
                        If runs(k).ImageIndex >= 0 Then
                            Dim img = RunImage(runs(k))
                            If img IsNot Nothing Then s.Picture(img, New RectangleF(x, y + lh - rh, img.Width, img.Height))
                        ElseIf texts(k) <> "" Then
                            s.Text(New List(Of String) From {texts(k)}, runs(k).Font, Color.Black, New RectangleF(x, y + lh - rh, widths(k) + 4, rh), StringAlignment.Near, StringAlignment.Near)
                        End If
                        x += widths(k)
                    Next
                Next
                y += lh
            Next
        End Sub
    End Class

    Partial Public Class FpSpread

        ''' <summary>Prints a sheet (-1: every sheet): to the PDF file PrintInfo names, else to the printer device.</summary>
        Public Sub PrintSheet(sheet As Integer)
            Dim list As New List(Of SheetView)
            If sheet < 0 Then
                list.AddRange(Sheets.Cast(Of SheetView)().Where(Function(s) s.Visible))
            ElseIf sheet < Sheets.Count Then
                list.Add(Sheets(sheet))
            End If
            If list.Count = 0 Then Return
            ' Each job holds every page of its sheet, and PrintInfo.PrintType is never read,
            ' unlike Spread, where that setting can limit printing to the current page or a range
            ' of pages.
            Dim jobs = list.Select(Function(s) New PrintJob(s)).ToList()
            Dim info = list(0).PrintInfo
            If info.PrintToPdf AndAlso Not String.IsNullOrEmpty(info.PdfFileName) Then
                PdfOutput.Write(jobs, info.PdfFileName)
            Else
                PrintToDevice(jobs, info)
            End If
        End Sub

        ''' <summary>The number of pages the sheet prints on with its PrintInfo.</summary>
        Public Function GetPrintPageCount(sheet As Integer) As Integer
            Return New PrintJob(Sheets(sheet)).Pages.Count
        End Function

        ''' <summary>Prints a sheet of the given spread.</summary>
        Public Sub SafePrint(spread As FpSpread, sheet As Integer)
            If spread Is Nothing Then spread = Me
            spread.PrintSheet(sheet)
        End Sub

        ''' <summary>The pages go through a PrintDocument; with no printer here they go to a preview controller.</summary>
        Private Shared Sub PrintToDevice(jobs As List(Of PrintJob), info As PrintInfo)
            Dim pages As New List(Of Tuple(Of PrintJob, Integer))
            For Each j In jobs
                For i = 0 To j.Pages.Count - 1
                    pages.Add(Tuple.Create(j, i))
                Next
            Next
            Try
                ' A PreviewPrintController draws the pages into preview page images that nothing
                ' here shows or keeps, so no page reaches a printer, unlike Spread, which sends
                ' the job to the printer.
                PrintPages(pages, info, New PreviewPrintController())
            Catch ex As InvalidPrinterException
                ' No printer installed (Mono asks the printer for its paper): the same pages are drawn on page
                ' images at 100 pixels an inch, in the printer's units.
                For Each p In pages
                    ' Each bitmap is disposed as soon as its page is drawn, so this branch also
                    ' produces no printed or saved output.
                    Using img As New Bitmap(CInt(p.Item1.PageWidth), CInt(p.Item1.PageHeight)), g = Graphics.FromImage(img)
                        g.Clear(Color.White)
                        p.Item1.DrawPage(p.Item2, Function(k, dx, dy) New GdiSurface(g, k, dx, dy, k * 96.0F / 100.0F), 100.0F / 96.0F)
                    End Using
                Next
            End Try
        End Sub

        Private Shared Sub PrintPages(pages As List(Of Tuple(Of PrintJob, Integer)), info As PrintInfo, controller As PrintController)
            Dim nextPage = 0
            Using doc As New PrintDocument
                doc.DocumentName = If(info.JobName = "", pages(0).Item1.Sheet.SheetName, info.JobName)
                If info.Printer <> "" Then doc.PrinterSettings.PrinterName = info.Printer
                doc.PrintController = controller
                doc.DefaultPageSettings.Landscape = info.Orientation = PrintOrientation.Landscape
                AddHandler doc.PrintPage,
                    Sub(sender, e)
                        Dim p = pages(nextPage)
                        e.Graphics.PageUnit = GraphicsUnit.Display
                        p.Item1.DrawPage(p.Item2, Function(k, dx, dy) New GdiSurface(e.Graphics, k, dx, dy, k * 96.0F / 100.0F), 100.0F / 96.0F)
                        nextPage += 1
                        e.HasMorePages = nextPage < pages.Count
                    End Sub
                If info.ShowPrintDialog Then
                    Using dlg As New PrintDialog With {.Document = doc}
                        If dlg.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                doc.Print()
            End Using
        End Sub
    End Class

End Namespace
