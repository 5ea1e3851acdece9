' Stand-in for the plug-in pelnodexEMRNewViewer.dll (also named cspEMRNewViewer.dll), class clsEMRNewViewer: written from the callers in src/.
Imports FarPoint.Win.Spread

Namespace pelnodexEMRNewViewer

    Public Class clsEMRNewViewer

        ''' <summary>Loads a saved form file and returns its first sheet, or Nothing when the file is missing.</summary>
        Public Function axSpreadConvert(fileName As String) As SheetView
            If Not IO.File.Exists(fileName) Then Return Nothing
            Dim spr As New FpSpread
            spr.Open(fileName)
            Return If(spr.Sheets.Count = 0, Nothing, spr.Sheets(0))
        End Function

        ''' <summary>Shows the image in a window, scaled to fit.</summary>
        Public Sub ImgViewer(img As Image)
            If img Is Nothing Then Exit Sub
            Dim area = Screen.PrimaryScreen.WorkingArea
            Using frm As New Form With {.Text = "이미지", .StartPosition = FormStartPosition.CenterScreen,
                                        .ClientSize = New Size(Math.Min(img.Width, area.Width - 40), Math.Min(img.Height, area.Height - 60))}
                frm.Controls.Add(New PictureBox With {.Dock = DockStyle.Fill, .Image = img, .SizeMode = PictureBoxSizeMode.Zoom})
                frm.ShowDialog()
            End Using
        End Sub

        ''' <summary>Print settings of one sheet: header text, print dialog, smart printing, no row or column headers and, when a file name is given, PDF output to it.</summary>
        Public Sub PrintInfoSetting(spr As FpSpread, sheetIndex As Integer, header As String, showPrintDialog As Boolean, useSmartPrint As Boolean, pdfFileName As String)
            Dim info = spr.Sheets(sheetIndex).PrintInfo
            If header <> "" Then info.Header = header
            info.ShowPrintDialog = showPrintDialog
            info.UseSmartPrint = useSmartPrint
            ' The printed record leaves out the row and column headers, as the screen does.
            info.ShowRowHeader = PrintHeader.Hide
            info.ShowColumnHeader = PrintHeader.Hide
            info.PrintToPdf = pdfFileName <> ""
            info.PdfFileName = pdfFileName
        End Sub

    End Class

End Namespace
