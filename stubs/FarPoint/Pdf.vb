' Stand-in for FarPoint Spread (PDF output of printed sheets, through the PDFsharp package): written from the
' callers in src/; not the vendor's code.
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' Writes every page of every print job into one PDF through PDFsharp, with each page sized
    ''' from the job's page width and height times 0.72 in points. Each job paints its pages itself
    ''' through PdfSurface, which maps sheet coordinates by a scale and offset and caches one XFont
    ''' per sheet font. On the first Write, FontFiles is installed as the font resolver, but only if
    ''' none is set yet. FontFiles takes the first font file in its fixed lists that exists,
    ''' simulates bold when no bold file is found, and throws when none exists. A clip is saved
    ''' graphics state, which Unclip restores, so clips never nest.
    ''' </summary>
    Friend Module PdfOutput
        Private _fontsReady As Boolean

        ''' <summary>Writes the pages of the jobs to one PDF file.</summary>
        Public Sub Write(jobs As List(Of PrintJob), fileName As String)
            PrepareFonts()
            Using doc As New PdfSharp.Pdf.PdfDocument()
                For Each job In jobs
                    For i = 0 To job.Pages.Count - 1
                        Dim page = doc.AddPage()
                        page.Width = XUnit.FromPoint(job.PageWidth * 0.72)
                        page.Height = XUnit.FromPoint(job.PageHeight * 0.72)
                        Using g = XGraphics.FromPdfPage(page)
                            job.DrawPage(i, Function(k, dx, dy) New PdfSurface(g, k, dx, dy), 0.75F)
                        End Using
                    Next
                Next
                Dim dir = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(fileName))
                If Not System.IO.Directory.Exists(dir) Then System.IO.Directory.CreateDirectory(dir)
                doc.Save(fileName)
            End Using
        End Sub

        Private Sub PrepareFonts()
            If _fontsReady Then Return
            _fontsReady = True
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New FontFiles()
        End Sub

        ''' <summary>Gives PDFsharp a TrueType file with Korean letters for every font the sheets name.</summary>
        Private Class FontFiles
            Implements IFontResolver

            Private Shared ReadOnly Regular As String() = {
                "/usr/share/fonts/truetype/nanum/NanumGothic.ttf", "C:\Windows\Fonts\malgun.ttf", "C:\Windows\Fonts\gulim.ttc",
                "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"}
            Private Shared ReadOnly Bold As String() = {
                "/usr/share/fonts/truetype/nanum/NanumGothicBold.ttf", "C:\Windows\Fonts\malgunbd.ttf"}

            Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
                Dim file = If(isBold, Bold.FirstOrDefault(AddressOf System.IO.File.Exists), Nothing)
                Dim simulateBold = isBold AndAlso file Is Nothing
                If file Is Nothing Then file = Regular.FirstOrDefault(AddressOf System.IO.File.Exists)
                If file Is Nothing Then Throw New InvalidOperationException("No TrueType font for the PDF (install fonts-nanum).")
                Return New FontResolverInfo(file, simulateBold, isItalic)
            End Function

            Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
                Return System.IO.File.ReadAllBytes(faceName)
            End Function
        End Class

        ''' <summary>Drawing on a PDF page, in points.</summary>
        Private Class PdfSurface
            Inherits Surface

            Private ReadOnly _g As XGraphics
            Private ReadOnly _k, _dx, _dy As Single
            Private ReadOnly _fonts As New Dictionary(Of Font, XFont)
            Private _clipped As Boolean

            Public Sub New(g As XGraphics, k As Single, dx As Single, dy As Single)
                _g = g : _k = k : _dx = dx : _dy = dy
            End Sub

            Private Function Map(r As RectangleF) As XRect
                Return New XRect(_dx + r.X * _k, _dy + r.Y * _k, r.Width * _k, r.Height * _k)
            End Function

            Private Function XFontOf(font As Font) As XFont
                Dim xf As XFont = Nothing
                If Not _fonts.TryGetValue(font, xf) Then
                    Dim st = If(font.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular)
                    If font.Italic Then st = st Or XFontStyleEx.Italic
                    ' Sheet fonts are sized for 96 pixels an inch; the page scale shrinks them with the cells.
                    xf = New XFont(font.Name, font.SizeInPoints * _k / 0.75, st)
                    _fonts(font) = xf
                End If
                Return xf
            End Function

            Public Overrides Sub Fill(color As Color, r As RectangleF)
                _g.DrawRectangle(New XSolidBrush(XColor.FromArgb(color.ToArgb())), Map(r))
            End Sub

            Public Overrides Sub Line(color As Color, width As Single, style As FarPoint.Win.ComplexBorderSideStyle, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
                Dim pen As New XPen(XColor.FromArgb(color.ToArgb()), Math.Max(0.3, width * _k))
                If style = FarPoint.Win.ComplexBorderSideStyle.Dotted Then pen.DashStyle = XDashStyle.Dot
                If style = FarPoint.Win.ComplexBorderSideStyle.DashedLine Then pen.DashStyle = XDashStyle.Dash
                _g.DrawLine(pen, _dx + x1 * _k, _dy + y1 * _k, _dx + x2 * _k, _dy + y2 * _k)
            End Sub

            Public Overrides Sub Text(lines As List(Of String), font As Font, color As Color, r As RectangleF, h As StringAlignment, v As StringAlignment)
                Dim xf = XFontOf(font)
                Dim m = Map(r)
                Dim lh = xf.GetHeight()
                Dim total = lh * lines.Count
                Dim y = m.Y
                If v = StringAlignment.Center Then y = m.Y + (m.Height - total) / 2
                If v = StringAlignment.Far Then y = m.Bottom - total
                Dim brush As New XSolidBrush(XColor.FromArgb(color.ToArgb()))
                For Each ln In lines
                    If ln <> "" Then
                        Dim w = _g.MeasureString(ln, xf).Width
                        Dim x = m.X
                        If h = StringAlignment.Center Then x = m.X + (m.Width - w) / 2
                        If h = StringAlignment.Far Then x = m.Right - w
                        _g.DrawString(ln, xf, brush, x, y, XStringFormats.TopLeft)
                    End If
                    y += lh
                Next
            End Sub

            Public Overrides Sub Picture(img As Image, r As RectangleF)
                Using ms As New System.IO.MemoryStream()
                    img.Save(ms, Imaging.ImageFormat.Png)
                    ms.Position = 0
                    Using xi = XImage.FromStream(ms)
                        _g.DrawImage(xi, Map(r))
                    End Using
                End Using
            End Sub

            Public Overrides Function MeasureWidth(s As String, font As Font) As Single
                Return CSng(_g.MeasureString(s, XFontOf(font)).Width / _k)
            End Function

            Public Overrides Function LineHeight(font As Font) As Single
                Return CSng(XFontOf(font).GetHeight() / _k)
            End Function

            Public Overrides Sub Clip(r As RectangleF)
                Unclip()
                _g.Save()
                _g.IntersectClip(Map(r))
                _clipped = True
            End Sub

            Public Overrides Sub Unclip()
                If _clipped Then _g.Restore()
                _clipped = False
            End Sub
        End Class
    End Module

End Namespace
