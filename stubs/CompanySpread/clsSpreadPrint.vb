' Stand-in for the company library pelnodexModComSpread (also named cspModComSpread): clsSpreadPrint, written from the callers in src/.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace pelnodexModComSpread

    ''' <summary>Quick printing of a list sheet, and check-box pictures for printed forms.</summary>
    Public Class clsSpreadPrint

        ''' <summary>Prints one sheet with a title and subtitle above it, footer texts left and right with the page number between,
        ''' in landscape when asked; preview shows the print dialog first.</summary>
        Public Shared Sub SpreadEasyPrint(spr As FpSpread, sheetIndex As Integer, title As String, subTitle As String,
                                          footerLeft As String, footerRight As String, landscape As Boolean,
                                          columnHeader As PrintHeader, rowHeader As PrintHeader, preview As Boolean)
            Dim info = spr.Sheets(sheetIndex).PrintInfo
            info.Header = $"/c/fz""16""/fb1{title}/fb0/fz""10""/n/r{subTitle}"
            info.Footer = $"/l{footerLeft}/c/p / /pc/r{footerRight}"
            info.Orientation = If(landscape, PrintOrientation.Landscape, PrintOrientation.Portrait)
            info.ShowColumnHeader = columnHeader
            info.ShowRowHeader = rowHeader
            info.ShowPrintDialog = preview
            spr.PrintSheet(sheetIndex)
        End Sub

        ''' <summary>Gives the check boxes of the sheet the given pictures (checked, unchecked, and for either when disabled);
        ''' a picture left Nothing is drawn as a plain box, with a tick when checked, so printed forms show the state clearly.</summary>
        Public Shared Sub Change_CheckCellImage(spr As FpSpread, sheetIndex As Integer, checkedImage As Image, uncheckedImage As Image, disabledImage As Image)
            Dim sheet = spr.Sheets(sheetIndex)
            Dim onImg = If(checkedImage, BoxImage(True))
            Dim offImg = If(uncheckedImage, BoxImage(False))
            For r = 0 To sheet.RowCount - 1
                For c = 0 To sheet.ColumnCount - 1
                    Dim chk = TryCast(sheet.Cells(r, c).CellType, CheckBoxCellType)
                    If chk Is Nothing Then Continue For
                    chk.Picture.True = onImg : chk.Picture.TruePressed = onImg
                    chk.Picture.False = offImg : chk.Picture.FalsePressed = offImg
                    chk.Picture.TrueDisabled = If(disabledImage, onImg)
                    chk.Picture.FalseDisabled = If(disabledImage, offImg)
                Next
            Next
        End Sub

        Private Shared Function BoxImage(checked As Boolean) As Image
            Dim bmp As New Bitmap(13, 13)
            Using g = Graphics.FromImage(bmp), pen As New Pen(Color.Black, 1)
                g.Clear(Color.White)
                g.DrawRectangle(pen, 0, 0, 12, 12)
                If checked Then
                    pen.Width = 2
                    g.DrawLines(pen, {New Point(3, 6), New Point(5, 9), New Point(10, 3)})
                End If
            End Using
            Return bmp
        End Function

    End Class

    ''' <summary>Writes values into the cells of a designed sheet found by their tags.</summary>
    Public Class SheetViewTagEditor
        Private ReadOnly _sheet As SheetView

        Public Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        ''' <summary>Sets the value of the cell whose tag is given; a tag the sheet lacks is an error.</summary>
        Public Sub SetValue(tag As String, value As Object)
            Dim cell = _sheet.GetCellFromTag(Nothing, tag)
            If cell Is Nothing Then Throw New ArgumentException($"No cell with the tag '{tag}'.")
            cell.Value = value
        End Sub
    End Class

End Namespace
