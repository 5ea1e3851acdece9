' Loads one stored record or chart form into a FarPoint spread sheet for display. CheopFormDisplay
' reads one record row and hands the sheet to the external cspEMRJiwon component to draw it.
' EMRFormFormDisplay checks the certificate, then fetches the stored form through ecfRead. Scanned
' images are placed by ScanImageInsert, and spread files are written to a temp file, opened and
' swapped into the active sheet. Both display routines keep the caller's active sheet index, and
' EMRFormFormDisplay also restores the sheet's name and tag after the swap.
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports garviLin.modEMRStructure
Imports garviLin.modMainReceive
Imports garviLin.modEMRMedDrug
Imports garviLin.modEMRMedOrder
Imports garviLin.modEMRMedRecord
Imports garviLin.modEMRReKeyInOut
Imports garviLin.modEMRAPI
Imports pelnodexModCommon.Cert

Imports Newtonsoft.Json
Partial Public Class clsSprDisp
    Function CheopFormDisplay(ByVal sprObj As FpSpread, ByVal Ymd As String, ByVal chAuto As Integer) As Boolean
        ' The table name is hch plus the first six characters of Ymd, so rows are split across
        ' tables by that prefix. The row must match chAuto and have ch_dc other than '1'.
        Dim sql As String = " SELECT * FROM hch" & Microsoft.VisualBasic.Left(Ymd, 6)
        sql = sql & ControlChars.Lf & " INNER JOIN hcheopdata "
        sql = sql & ControlChars.Lf & " ON ch_jrauto = cd_jrauto AND ch_jyauto = cd_jyauto AND ch_saup = cd_saup AND ch_ymd = cd_ymd "
        sql = sql & ControlChars.Lf & " WHERE ch_auto = '" & chAuto & "' "
        sql = sql & ControlChars.Lf & " AND ch_dc <> '1' "

        Dim DR As DataTable = My_SELECT(DbConnection, sql, WSREC.DBDir)

        If DR.Rows.Count = 0 Then
            DR.Dispose()
            DR = Nothing

            Return False
        End If

        ' When no spread is given, SpreadMake supplies one and, after loading, that spread is
        ' passed to SpreadPrint.
        Dim isNewSpread As Boolean = sprObj Is Nothing

        If isNewSpread Then
            Call SpreadMake(sprObj)
        End If

        Dim emrJiwon = DllReflection("cspEMRJiwon.dll", "clsEMRJiwon")
        Dim ptHc As pelnodexCalculateStructure.clsCalculateStructure.hCheopDataRecord = emrJiwon.CheopDataReadFromDR(DR.Rows(0))
        ' The active sheet index is saved here so it can be restored after CheopLoad has drawn
        ' into the sheet.
        Dim activeSheetIndex = sprObj.ActiveSheetIndex

        emrJiwon.CheopLoad(sprObj, sprObj.ActiveSheetIndex, ptHc)

        sprObj.ActiveSheetIndex = activeSheetIndex

        emrJiwon = Nothing

        If isNewSpread Then
            Call SpreadPrint(sprObj, "")
        End If

        DR.Dispose()
        DR = Nothing

        Return True
    End Function

    Friend Function EMRFormFormDisplay(ByVal sprObj As FpSpread, ByVal elR As emrListRecord, Optional ByVal OutPutGubun As Integer = 0) As Boolean
        ' At least one ChartInfo is required. Only the first one is used, and its Auto value keys
        ' every later lookup.
        If elR.ciList Is Nothing OrElse elR.ciList.Count = 0 Then
            Return False
        End If

        Dim cI As ChartInfo = elR.ciList(0)

        Dim activeSheetName As String = sprObj.ActiveSheet.SheetName
        Dim tagValue = sprObj.ActiveSheet.Tag
        Dim activeSheetIndex = sprObj.ActiveSheetIndex
        ' The sheet is emptied first, so any early False return leaves a blank sheet rather than
        ' the previous form.
        sprObj.Sheets(activeSheetIndex).RowCount = 0

        Dim cc As New EMRCertCheck(pelnodexModCommon.RequestKind.인증만료) With {
            .code = elR.Code,
            .saup = elR.Saup,
            .chart = elR.Chart,
            .ymd = elR.Ymd,
            .eAuto = cI.Auto
        }

        If cc.CertCheck = False Then
            Return False
        End If

        Dim loadFile As Boolean = True

        ' For these kinds, a stored image is tried first and wins when found. Without an image,
        ' only 동의서 falls through to the file load; the others end with an empty sheet and still
        ' return True.
        Select Case UCase(elR.mrfKind)
            Case "SCAN", "동의서", "차트서식"
                Dim f3 As Byte() = Nothing

                If ecfRead(cI.Auto, elR.Seq, "emrf_image", f3) Then
                    ScanImageInsert(ImgLoad(f3), 0, 0, sprObj, activeSheetIndex)
                    loadFile = False
                Else
                    If elR.mrfKind <> "동의서" Then
                        loadFile = False
                    End If
                End If
        End Select

        If loadFile Then
            ' The temp file name depends on the form code, and any leftover file is deleted before
            ' writing. It is removed again after loading or after a failed conversion.
            Dim fileN As String = BasePath & "\temp\F" & elR.Code & ".ss7"
            Dim f1 As Byte() = Nothing

            If ecfRead(cI.Auto, elR.Seq, "emrf_file", f1) Then
                Dim fInfo As New System.IO.FileInfo(fileN)

                If fInfo.Exists Then
                    fInfo.Delete()
                End If

                IO.File.WriteAllBytes(fileN, f1)

                ' Val gives 0 for empty or non-numeric text, so such values take the converter
                ' path rather than FpSpread.Open.
                If Val(elR.mrfGubun) < 1 Then
                    Dim newViewer = DllReflection("cspEMRNewViewer.dll", "clsEMRNewViewer")

                    Dim retSpd As SheetView = newViewer.axSpreadConvert(fileN)

                    If retSpd Is Nothing Then
                        If IO.File.Exists(fileN) Then
                            IO.File.Delete(fileN)
                        End If

                        Return False
                    End If

                    retSpd.SheetName = activeSheetName

                    sprObj.SuspendLayout()

                    sprObj.Sheets(activeSheetIndex) = retSpd
                    sprObj.ActiveSheetIndex = activeSheetIndex

                    ' ResumeLayout runs only while the control still exists.
                    If sprObj Is Nothing = False AndAlso sprObj.IsDisposed() = False Then
                        sprObj.ResumeLayout()
                    End If
                Else
                    Dim sprD As New FpSpread

                    sprD.SuspendLayout()

                    sprD.Open(fileN)
                    sprD.Sheets(0).SheetName = activeSheetName

                    sprD.ResumeLayout()

                    sprObj.SuspendLayout()
                    sprObj.Sheets(activeSheetIndex) = sprD.Sheets(0)

                    sprObj.ActiveSheetIndex = activeSheetIndex

                    If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then
                        sprObj.ResumeLayout()
                    End If
                End If

                If IO.File.Exists(fileN) Then
                    IO.File.Delete(fileN)
                End If
            End If
        End If

        sprObj.Sheets(activeSheetIndex).Tag = tagValue
        sprObj.Sheets(activeSheetIndex).SheetName = activeSheetName

        Return True
    End Function

    ''' <summary>
    ''' Lookup takes two steps. emrchartforms gives the form code, which names the EMRF table, and a
    ''' compression flag. That table is then read by ecf auto and dup = Seq. A missing row or a null
    ''' field returns False with RetBuffer left as Nothing.
    ''' </summary>
    Private Function ecfRead(ByVal Auto As Integer, ByVal Seq As Integer, ByVal FieldName As String, ByRef RetBuffer As Byte()) As Boolean
        Dim sql As String

        RetBuffer = Nothing

        sql = " SELECT ecf_mrfcode, ecf_etc3 FROM emrchartforms "
        sql = sql & vbLf & " WHERE ecf_auto = " & Auto & " "

        Dim DR As DataTable = My_SELECT(DbConnection, sql, "emr")

        If DR.Rows.Count = 0 Then
            Return False
        End If

        Dim mrfCode As String = Microsoft.VisualBasic.Trim(DR.Rows(0)("ecf_mrfcode") & "")
        Dim mrfZip As String = Microsoft.VisualBasic.Trim(DR.Rows(0)("ecf_etc3") & "")

        sql = " SELECT " & FieldName & " FROM EMRF" & mrfCode
        sql = sql & vbLf & " WHERE emrf_ecfauto = " & Auto & " "
        sql = sql & vbLf & " AND emrf_dup = " & Seq

        DR = My_SELECT(DbConnection, sql, "emr")

        If DR.Rows.Count = 0 Then
            Return False
        End If

        If DR.Rows(0).IsNull(FieldName) = False Then
            RetBuffer = DR.Rows(0)(FieldName)
            ' An ecf_etc3 value of "2" marks the stored bytes as compressed.
            If mrfZip = "2" Then
                RetBuffer = DecompressByte_FromByte(RetBuffer)
            End If
        Else
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The image is placed in a grid of (Row+4) by (Col+4) equal cells, and one span from Row,Col
    ''' stretches the image across that grid.
    ''' </summary>
    Sub ScanImageInsert(ByVal img As Image, ByVal Row As Integer, ByVal Col As Integer, ByVal sprObj As FpSpread, Optional ByVal nSheet As Integer = 0, Optional ByVal fitWidth As Boolean = False)
        Dim sV As SheetView = sprObj.Sheets(nSheet)

        Dim imgRowCnt = Row + 4
        Dim imgColCnt = Col + 4

        sV.RowCount = imgRowCnt
        sV.ColumnCount = imgColCnt

        Dim originalImageHeight As Decimal = img.Height
        Dim originalImageWidth As Decimal = img.Width
        ' The visible area excludes the scroll bars, so the scaled image fits without scrolling.
        Dim viewWidth = sprObj.Width - sprObj.VerticalScrollBar.Size.Width
        Dim viewHeight = sprObj.Height - sprObj.HorizontalScrollBar.Size.Height
        ' With fitWidth only the width ratio counts; otherwise the smaller ratio keeps the whole
        ' image in view.
        Dim scalRate = If(fitWidth, viewWidth / originalImageWidth, Math.Min(viewWidth / originalImageWidth, viewHeight / originalImageHeight))

        ' A cell size is the floor of the total divided by the count, minus 3, and never below 1.
        ' For example, 500 pixels over 4 rows gives 125 - 3 = 122.
        Dim OverCellSize = Function(value As Decimal, count As Integer) Math.Max(Math.Floor(value / count) - 3D, 1D)

        Dim imageHeight, imageWidth As Integer

        ' Only a ratio strictly between 0 and 1 scales the image down; smaller images keep their
        ' original pixel size.
        If (scalRate < 1 AndAlso scalRate > 0) Then
            imageHeight = OverCellSize(originalImageHeight * scalRate, imgRowCnt)
            imageWidth = OverCellSize(originalImageWidth * scalRate, imgColCnt)
        Else
            imageHeight = OverCellSize(originalImageHeight, imgRowCnt)
            imageWidth = OverCellSize(originalImageWidth, imgColCnt)
        End If

        sV.Rows(0, imgRowCnt - 1).Height = imageHeight
        sV.Columns(0, imgColCnt - 1).Width = imageWidth

        sV.Cells(Row, Col).CellType = New FarPoint.Win.Spread.CellType.ImageCellType() With {.Style = FarPoint.Win.RenderStyle.Stretch}
        sV.Cells(Row, Col).Value = img
        sV.AddSpanCell(Row, Col, sV.RowCount, sV.ColumnCount)

        ' With headers hidden, only the image shows.
        sV.RowHeader.Visible = False
        sV.ColumnHeader.Visible = False
    End Sub

End Class
