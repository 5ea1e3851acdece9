' Stand-in for FarPoint Spread (drawing a sheet's cells, shared by the screen, the printer and the PDF):
' written from the callers in src/; not the vendor's code.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>Where a sheet is drawn: the screen, a printer page or a PDF page. Coordinates are sheet pixels.</summary>
    Friend MustInherit Class Surface
        Public MustOverride Sub Fill(color As Color, r As RectangleF)
        Public MustOverride Sub Line(color As Color, width As Single, style As FarPoint.Win.ComplexBorderSideStyle, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
        ''' <summary>Draws text inside r; lines are already broken.</summary>
        Public MustOverride Sub Text(lines As List(Of String), font As Font, color As Color, r As RectangleF, h As StringAlignment, v As StringAlignment)
        Public MustOverride Sub Picture(img As Image, r As RectangleF)
        Public MustOverride Function MeasureWidth(s As String, font As Font) As Single
        Public MustOverride Function LineHeight(font As Font) As Single
        Public MustOverride Sub Clip(r As RectangleF)
        Public MustOverride Sub Unclip()
    End Class

    ''' <summary>Drawing on a System.Drawing Graphics (screen pixels, or a printer page scaled by Scale).</summary>
    Friend Class GdiSurface
        Inherits Surface

        Private ReadOnly _g As Graphics
        Private ReadOnly _k As Single
        Private ReadOnly _dx, _dy As Single
        Private ReadOnly _baseClip As Region
        Private ReadOnly _fontScale As Single
        Private ReadOnly _fonts As New Dictionary(Of Font, Font)

        ''' <param name="scale">Page units per sheet pixel.</param>
        ''' <param name="fontScale">How much the page shrinks the sheet (fonts shrink with the cells).</param>
        Public Sub New(g As Graphics, scale As Single, dx As Single, dy As Single, Optional fontScale As Single = 1)
            _g = g : _k = scale : _dx = dx : _dy = dy : _fontScale = fontScale
            _g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            _baseClip = g.Clip
        End Sub

        Private Function Scaled(font As Font) As Font
            If Math.Abs(_fontScale - 1) < 0.001 Then Return font
            Dim f As Font = Nothing
            If Not _fonts.TryGetValue(font, f) Then
                f = New Font(font.FontFamily, font.SizeInPoints * _fontScale, font.Style, GraphicsUnit.Point)
                _fonts(font) = f
            End If
            Return f
        End Function

        Private Function Map(r As RectangleF) As RectangleF
            Return New RectangleF(_dx + r.X * _k, _dy + r.Y * _k, r.Width * _k, r.Height * _k)
        End Function

        Public Overrides Sub Fill(color As Color, r As RectangleF)
            Using b As New SolidBrush(color)
                _g.FillRectangle(b, Map(r))
            End Using
        End Sub

        Public Overrides Sub Line(color As Color, width As Single, style As FarPoint.Win.ComplexBorderSideStyle, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            Using p As New Pen(color, Math.Max(1, width * _k))
                If style = FarPoint.Win.ComplexBorderSideStyle.Dotted Then p.DashStyle = Drawing2D.DashStyle.Dot
                If style = FarPoint.Win.ComplexBorderSideStyle.DashedLine Then p.DashStyle = Drawing2D.DashStyle.Dash
                _g.DrawLine(p, _dx + x1 * _k, _dy + y1 * _k, _dx + x2 * _k, _dy + y2 * _k)
            End Using
        End Sub

        Public Overrides Sub Text(lines As List(Of String), font As Font, color As Color, r As RectangleF, h As StringAlignment, v As StringAlignment)
            Dim m = Map(r)
            font = Scaled(font)
            Dim lh = font.GetHeight(_g)
            Dim total = lh * lines.Count
            Dim y = m.Y
            If v = StringAlignment.Center Then y = m.Y + (m.Height - total) / 2
            If v = StringAlignment.Far Then y = m.Bottom - total
            Using b As New SolidBrush(color), sf As New StringFormat(StringFormatFlags.NoWrap)
                sf.Alignment = h
                sf.Trimming = StringTrimming.None
                For Each ln In lines
                    _g.DrawString(ln, font, b, New RectangleF(m.X, y, m.Width, lh + 2), sf)
                    y += lh
                Next
            End Using
        End Sub

        Public Overrides Sub Picture(img As Image, r As RectangleF)
            _g.DrawImage(img, Map(r))
        End Sub

        Public Overrides Function MeasureWidth(s As String, font As Font) As Single
            Using sf As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
                sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                Return _g.MeasureString(s, Scaled(font), PointF.Empty, sf).Width / _k
            End Using
        End Function

        Public Overrides Function LineHeight(font As Font) As Single
            Return Scaled(font).GetHeight(_g) / _k
        End Function

        Public Overrides Sub Clip(r As RectangleF)
            _g.Clip = _baseClip.Clone()
            _g.IntersectClip(Map(r))
        End Sub

        Public Overrides Sub Unclip()
            _g.Clip = _baseClip.Clone()
        End Sub
    End Class

    ''' <summary>Draws blocks of a sheet's cells and headers onto a surface.</summary>
    Friend Module Render
        Friend ReadOnly DefaultFont As New Font("Gulim", 9)
        Friend ReadOnly HeaderBack As Color = Color.FromArgb(240, 240, 240)
        Friend ReadOnly HeaderLine As Color = Color.FromArgb(160, 160, 160)

        ''' <summary>Start positions of each row (index n gives the total).</summary>
        Public Function RowPositions(area As CellArea) As Single()
            Dim p(area.RowCount) As Single
            For i = 0 To area.RowCount - 1
                p(i + 1) = p(i) + area.RowSize(i)
            Next
            Return p
        End Function

        Public Function ColumnPositions(area As CellArea) As Single()
            Dim p(area.ColumnCount) As Single
            For i = 0 To area.ColumnCount - 1
                p(i + 1) = p(i) + area.ColSize(i)
            Next
            Return p
        End Function

        ''' <summary>The text a header cell shows when nothing was written into it.</summary>
        Private Function HeaderText(sheet As SheetView, area As CellArea, r As Integer, c As Integer) As String
            Dim t = area.TextOf(r, c)
            If t <> "" Then Return t
            If area Is sheet.HeaderArea Then
                If r <> area.RowCount - 1 Then Return ""
                Dim lbl = sheet.Data.ColList(c).Label
                If Not String.IsNullOrEmpty(lbl) Then Return lbl
                If sheet.ColumnHeader.AutoText = HeaderAutoText.Numbers Then Return CStr(c + 1)
                If sheet.ColumnHeader.AutoText = HeaderAutoText.Blank Then Return ""
                Return ColumnLetters(c)
            End If
            If area Is sheet.RowHeaderArea AndAlso c = area.ColumnCount - 1 Then Return CStr(r + 1)
            Return ""
        End Function

        Friend Function ColumnLetters(c As Integer) As String
            Dim s = ""
            c += 1
            While c > 0
                Dim m = (c - 1) Mod 26
                s = ChrW(AscW("A"c) + m) & s
                c = (c - 1) \ 26
            End While
            Return s
        End Function

        ''' <summary>
        ''' Draws rows r0..r1 and columns c0..c1 of an area, with the top-left cell (r0, c0) at (x, y).
        ''' Spans that start before r0 or c0 are drawn too, clipped to the block.
        ''' </summary>
        Public Sub DrawBlock(s As Surface, sheet As SheetView, area As CellArea, rp As Single(), cp As Single(),
                             r0 As Integer, r1 As Integer, c0 As Integer, c1 As Integer, x As Single, y As Single,
                             isHeader As Boolean, showGrid As Boolean, showColor As Boolean)
            If r1 < r0 OrElse c1 < c0 Then Return
            Dim clipRect As New RectangleF(x, y, cp(c1 + 1) - cp(c0), rp(r1 + 1) - rp(r0))
            s.Clip(clipRect)
            Dim ox = x - cp(c0), oy = y - rp(r0)
            Dim hLine = sheet.HorizontalGridLine, vLine = sheet.VerticalGridLine
            Dim drawn As New HashSet(Of SpanData)
            Dim borders As New List(Of Tuple(Of RectangleF, FarPoint.Win.ComplexBorder))
            For r = r0 To r1
                If rp(r + 1) = rp(r) Then Continue For
                For c = c0 To c1
                    If cp(c + 1) = cp(c) Then Continue For
                    Dim rr = r, cc = c, rEnd = r, cEnd = c
                    Dim sp = area.SpanAt(r, c)
                    If sp IsNot Nothing Then
                        If drawn.Contains(sp) Then Continue For
                        drawn.Add(sp)
                        rr = sp.Row : cc = sp.Column
                        rEnd = Math.Min(sp.Row + sp.RowCount - 1, area.RowCount - 1)
                        cEnd = Math.Min(sp.Column + sp.ColumnCount - 1, area.ColumnCount - 1)
                    End If
                    Dim rect As New RectangleF(ox + cp(cc), oy + rp(rr), cp(cEnd + 1) - cp(cc), rp(rEnd + 1) - rp(rr))
                    Dim st = area.Effective(rr, cc)
                    Dim back = If(st.BackColor.IsEmpty, If(isHeader, HeaderBack, Color.White), st.BackColor)
                    If Not showColor AndAlso Not isHeader Then back = Color.White
                    s.Fill(back, rect)
                    If isHeader Then
                        s.Line(HeaderLine, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom)
                        s.Line(HeaderLine, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, rect.Left, rect.Bottom - 1, rect.Right, rect.Bottom - 1)
                    ElseIf showGrid Then
                        If vLine IsNot Nothing AndAlso vLine.Type <> GridLineType.None Then s.Line(vLine.Color, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom)
                        If hLine IsNot Nothing AndAlso hLine.Type <> GridLineType.None Then s.Line(hLine.Color, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, rect.Left, rect.Bottom - 1, rect.Right, rect.Bottom - 1)
                    End If
                    DrawContent(s, sheet, area, rr, cc, rect, st, isHeader, showColor)
                    If st.Border IsNot Nothing Then borders.Add(Tuple.Create(rect, st.Border))
                Next
            Next
            ' Borders last, so a neighbour's background does not cover them.
            For Each b In borders
                DrawBorder(s, b.Item1, b.Item2, showColor)
            Next
            s.Unclip()
        End Sub

        Private Sub DrawBorder(s As Surface, r As RectangleF, b As FarPoint.Win.ComplexBorder, showColor As Boolean)
            Dim sides = {b.Left, b.Top, b.Right, b.Bottom}
            For i = 0 To 3
                Dim side = sides(i)
                If side Is Nothing OrElse Not side.Visible Then Continue For
                Dim w As Single = If(CInt(side.Style) >= 11 AndAlso CInt(side.Style) <> 13, 2, side.Width)
                Dim col = If(showColor, side.Color, Color.Black)
                Dim x1 = r.Left, y1 = r.Top, x2 = r.Right - 1, y2 = r.Bottom - 1
                Select Case i
                    Case 0 : DrawSide(s, col, w, side.Style, x1, y1, x1, y2, 1, 0)
                    Case 1 : DrawSide(s, col, w, side.Style, x1, y1, x2, y1, 0, 1)
                    Case 2 : DrawSide(s, col, w, side.Style, x2, y1, x2, y2, -1, 0)
                    Case 3 : DrawSide(s, col, w, side.Style, x1, y2, x2, y2, 0, -1)
                End Select
            Next
        End Sub

        Private Sub DrawSide(s As Surface, col As Color, w As Single, style As FarPoint.Win.ComplexBorderSideStyle,
                             x1 As Single, y1 As Single, x2 As Single, y2 As Single, dx As Integer, dy As Integer)
            s.Line(col, w, style, x1, y1, x2, y2)
            If style = FarPoint.Win.ComplexBorderSideStyle.DoubleLine Then s.Line(col, w, style, x1 + 2 * dx, y1 + 2 * dy, x2 + 2 * dx, y2 + 2 * dy)
        End Sub

        Private Sub DrawContent(s As Surface, sheet As SheetView, area As CellArea, r As Integer, c As Integer, rect As RectangleF,
                                st As StyleData, isHeader As Boolean, showColor As Boolean)
            Dim value = area.ValueOf(r, c)
            Dim ct = st.CellType
            Dim inner = RectangleF.Inflate(rect, -2, -1)
            If TypeOf ct Is CheckBoxCellType Then
                Dim cb = DirectCast(ct, CheckBoxCellType)
                Dim ticked = CheckBoxCellType.IsChecked(value)
                Dim pic = If(ticked, cb.Picture.True, cb.Picture.False)
                Dim box As New RectangleF(inner.X, inner.Y + (inner.Height - 13) / 2, 13, 13)
                If cb.Caption = "" Then box.X = inner.X + (inner.Width - 13) / 2
                If pic IsNot Nothing Then
                    s.Picture(pic, box)
                Else
                    s.Fill(Color.White, box)
                    s.Line(Color.DimGray, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, box.Left, box.Top, box.Right, box.Top)
                    s.Line(Color.DimGray, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, box.Left, box.Bottom, box.Right, box.Bottom)
                    s.Line(Color.DimGray, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, box.Left, box.Top, box.Left, box.Bottom)
                    s.Line(Color.DimGray, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, box.Right, box.Top, box.Right, box.Bottom)
                    If ticked Then
                        s.Line(Color.Black, 2, FarPoint.Win.ComplexBorderSideStyle.ThinLine, box.Left + 3, box.Top + 6, box.Left + 5, box.Top + 10)
                        s.Line(Color.Black, 2, FarPoint.Win.ComplexBorderSideStyle.ThinLine, box.Left + 5, box.Top + 10, box.Left + 10, box.Top + 3)
                    End If
                End If
                If cb.Caption <> "" Then
                    Dim tr As New RectangleF(box.Right + 3, inner.Y, Math.Max(0, inner.Right - box.Right - 3), inner.Height)
                    DrawText(s, cb.Caption, st, tr, False, showColor, CellHorizontalAlignment.Left)
                End If
                Return
            End If
            If TypeOf value Is Image Then
                Dim img = DirectCast(value, Image)
                Dim style = If(TypeOf ct Is ImageCellType, DirectCast(ct, ImageCellType).Style, FarPoint.Win.RenderStyle.Normal)
                s.Picture(img, FitImage(img, rect, style))
                Return
            End If
            If TypeOf ct Is ButtonCellType Then
                s.Fill(SystemColors.Control, inner)
                s.Line(Color.Gray, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, inner.Left, inner.Bottom, inner.Right, inner.Bottom)
                s.Line(Color.Gray, 1, FarPoint.Win.ComplexBorderSideStyle.ThinLine, inner.Right, inner.Top, inner.Right, inner.Bottom)
            End If
            Dim text = If(isHeader, HeaderText(sheet, area, r, c), area.TextOf(r, c))
            If text = "" Then Return
            Dim general = If(isHeader, CellHorizontalAlignment.Center, If(IsNumber(value), CellHorizontalAlignment.Right, CellHorizontalAlignment.Left))
            ' A button's caption keeps the button's own text colour, not the cell's fore colour.
            DrawText(s, text, st, inner, Wraps(ct), showColor AndAlso Not TypeOf ct Is ButtonCellType, general)
        End Sub

        Private Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Integer OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Long OrElse TypeOf v Is Single OrElse TypeOf v Is Short
        End Function

        ''' <summary>True when the cell type breaks long text into lines.</summary>
        Friend Function Wraps(ct As BaseCellType) As Boolean
            Return TypeOf ct Is EditBaseCellType AndAlso DirectCast(ct, EditBaseCellType).WordWrap
        End Function

        Private Sub DrawText(s As Surface, text As String, st As StyleData, r As RectangleF, wrap As Boolean, showColor As Boolean, general As CellHorizontalAlignment)
            Dim font = If(st.Font, DefaultFont)
            Dim lines = BreakLines(text, font, r.Width, wrap, AddressOf s.MeasureWidth)
            Dim ha = If(st.HAlign, CellHorizontalAlignment.General)
            If ha = CellHorizontalAlignment.General OrElse ha = CellHorizontalAlignment.Default Then ha = general
            Dim h = If(ha = CellHorizontalAlignment.Center, StringAlignment.Center, If(ha = CellHorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Near))
            Dim va = If(st.VAlign, CellVerticalAlignment.General)
            Dim v = If(va = CellVerticalAlignment.Top, StringAlignment.Near, If(va = CellVerticalAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
            Dim fore = If(st.ForeColor.IsEmpty OrElse Not showColor, Color.Black, st.ForeColor)
            s.Text(lines, font, fore, r, h, v)
        End Sub

        ''' <summary>Splits text at line ends and, when wrap is set, where a line is wider than width.</summary>
        Friend Function BreakLines(text As String, font As Font, width As Single, wrap As Boolean, measure As Func(Of String, Font, Single)) As List(Of String)
            Dim result As New List(Of String)
            For Each para In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
                If Not wrap OrElse measure(para, font) <= width Then
                    result.Add(para)
                    Continue For
                End If
                Dim line = ""
                Dim i = 0
                While i < para.Length
                    ' Break between words when a space is at hand, else between characters (Korean text).
                    Dim j = i + 1
                    If para(i) <> " "c AndAlso Not IsWide(para(i)) Then
                        While j < para.Length AndAlso para(j) <> " "c AndAlso Not IsWide(para(j))
                            j += 1
                        End While
                    End If
                    Dim piece = para.Substring(i, j - i)
                    If line <> "" AndAlso measure(line & piece, font) > width Then
                        result.Add(line.TrimEnd())
                        line = piece.TrimStart()
                    Else
                        line &= piece
                    End If
                    i = j
                End While
                result.Add(line)
            Next
            Return result
        End Function

        Private Function IsWide(ch As Char) As Boolean
            Return AscW(ch) >= &H1100
        End Function

        Friend Function FitImage(img As Image, r As RectangleF, style As FarPoint.Win.RenderStyle) As RectangleF
            Select Case style
                ' Tile returns the whole cell rectangle, so the image is drawn once, stretched to
                ' fill the cell, unlike Spread, where Tile repeats the image at its own size
                ' across the cell.
                Case FarPoint.Win.RenderStyle.Stretch, FarPoint.Win.RenderStyle.Tile
                    Return r
                Case FarPoint.Win.RenderStyle.StretchAndScale
                    Dim k = Math.Min(r.Width / Math.Max(1, img.Width), r.Height / Math.Max(1, img.Height))
                    Dim w = img.Width * k, h = img.Height * k
                    Return New RectangleF(r.X + (r.Width - w) / 2, r.Y + (r.Height - h) / 2, w, h)
                Case Else
                    Return New RectangleF(r.X + (r.Width - img.Width) / 2, r.Y + (r.Height - img.Height) / 2, img.Width, img.Height)
            End Select
        End Function
    End Module

    ''' <summary>Row heights that fit the cells' text.</summary>
    Friend Module Layout
        Private ReadOnly _measure As Graphics = Graphics.FromImage(New Bitmap(1, 1))

        Public Function PreferredRowHeight(area As CellArea, row As Integer) As Single
            If row < 0 OrElse row >= area.RowCount Then Return area.DefaultRow.Size
            Dim cp = Render.ColumnPositions(area)
            Dim best As Single = 0
            Dim s As New GdiSurface(_measure, 1, 0, 0)
            For c = 0 To area.ColumnCount - 1
                Dim cd = area.GetCell(row, c, False)
                If cd Is Nothing Then Continue For
                Dim st = area.Effective(row, c)
                Dim width = cp(c + 1) - cp(c)
                Dim sp = area.SpanAt(row, c)
                If sp IsNot Nothing Then
                    If sp.Row <> row OrElse sp.Column <> c OrElse sp.RowCount > 1 Then Continue For
                    width = cp(Math.Min(sp.Column + sp.ColumnCount, area.ColumnCount)) - cp(c)
                End If
                If TypeOf cd.Value Is Image Then
                    best = Math.Max(best, DirectCast(cd.Value, Image).Height + 2)
                    Continue For
                End If
                Dim text = area.TextOf(row, c)
                If text = "" Then Continue For
                Dim font = If(st.Font, Render.DefaultFont)
                Dim lines = Render.BreakLines(text, font, width - 4, Render.Wraps(st.CellType), AddressOf s.MeasureWidth)
                best = Math.Max(best, lines.Count * s.LineHeight(font) + 4)
            Next
            Return If(best > 0, CSng(Math.Ceiling(best)), area.DefaultRow.Size)
        End Function
    End Module

End Namespace
