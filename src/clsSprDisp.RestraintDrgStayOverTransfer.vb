' Renders several chart documents into a FarPoint FpSpread control: a nursing-record header,
' restraint and restraint-monitoring forms, DRG, stay-over and transfer-note sheets, a stored
' image, and a Toosuk form. Sheets come from database rows, from classes loaded by reflection from
' cspPsyTheraphy.dll and cspDRG.dll, or from print-model classes. When the caller passes Nothing,
' most methods create the control with SpreadMake and then send it to SpreadPrint. When an
' existing control is passed, the new sheet takes the old active sheet's name and Tag. Layout is
' suspended while the sheets are built or swapped, and it is resumed only if the control still
' exists and is not disposed.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Imports 외출외박신청서 = ChartPrint.SPrint.외출외박.외출외박신청서
Imports 전과기록지 = ChartPrint.SPrint.전과.전과기록지

Imports pelnodexModels.Cs2002
Imports pelnodexChPrint.SPrint
Imports pelnodexChPrint.SPrint.Controller
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels
Imports pelnodexModels.cs3012
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Builds an 8-row header on the active sheet over a grid of 18-wide columns: a title in rows
    ''' 0–1, patient and period fields in rows 3–4, and column captions in rows 6–7. The title span
    ''' reaches column 49, so the sheet must already have at least 50 columns. The method sets the
    ''' width of existing columns but never adds columns.
    ''' </summary>
    Private Sub InsulinFormHeaderDisplay(ByVal sprObj As FpSpread, ByVal Symd As String, ByVal Eymd As String, ByVal TblName As String)
        sprObj.SuspendLayout()

        Dim F10BF As New System.Drawing.Font("돋움", 9, FontStyle.Bold)

        With sprObj.ActiveSheet

            .Columns(0, .ColumnCount - 1).Width = 18

            .RowCount = 8
            ' Freezing all 8 header rows keeps the title and the column captions visible while the
            ' rows below scroll.
            .FrozenRowCount = 8

            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)

            .PrintInfo.Margin.Left = 0
            .PrintInfo.Margin.Right = 0
            .PrintInfo.Margin.Top = 0
            .PrintInfo.Margin.Bottom = 0
            .PrintInfo.Orientation = PrintOrientation.Portrait

            .AddSpanCell(0, 0, 2, 50)
            ' Only the "nso" table name adds the bracketed suffix to the title. Every other value
            ' gives the bare title.
            .Cells(0, 0).Value = "간 호 기 록 지" + If(TblName = "nso", " (외래)", "")
            .Cells(0, 0).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(0, 0).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(0, 0).Font = New Font("돋움", 16, FontStyle.Underline Or FontStyle.Bold)
            .Rows(0).Height = 20
            .Rows(1).Height = 20
            .AddSpanCell(3, 1, 1, 4)
            .Cells(3, 1).Value = "차트번호 :"
            .Cells(3, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 1).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(3, 1).Font = F10BF
            .AddSpanCell(3, 5, 1, 6)
            .Cells(3, 5).Value = PatientRecord.Chart
            .Cells(3, 5).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 5).HorizontalAlignment = CellHorizontalAlignment.Left
            .AddSpanCell(3, 13, 1, 4)
            .Cells(3, 13).Value = "수진자명 :"
            .Cells(3, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 13).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(3, 13).Font = F10BF
            .AddSpanCell(3, 17, 1, 5)
            .Cells(3, 17).Value = PatientRecord.CSuname
            .Cells(3, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .AddSpanCell(3, 22, 1, 3)
            .Cells(3, 22).Value = "성/나이 :"
            .Cells(3, 22).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 22).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(3, 22).Font = F10BF
            .AddSpanCell(3, 25, 1, 3)
            .Cells(3, 25).Value = PatientRecord.Sex & " / " & PatientRecord.Age
            .Cells(3, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 25).HorizontalAlignment = CellHorizontalAlignment.Left
            .AddSpanCell(3, 31, 1, 4)
            .Cells(3, 31).Value = "병실 :"
            .Cells(3, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 31).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(3, 31).Font = F10BF
            .AddSpanCell(3, 35, 1, 6)
            ' The room code and the dates are passed through vbFormat with digit masks, so they
            ' print as grouped text rather than raw values.
            .Cells(3, 35).Value = vbFormat(PatientRecord.bsCode, "000/0000/00")
            .Cells(3, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 35).HorizontalAlignment = CellHorizontalAlignment.Left
            .AddSpanCell(4, 1, 1, 4)
            .Cells(4, 1).Value = "입원일자 :"
            .Cells(4, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 1).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(4, 1).Font = F10BF
            .AddSpanCell(4, 5, 1, 8)
            .Cells(4, 5).Value = vbFormat(PatientRecord.Ibymd, "0000년 00월 00일")
            .Cells(4, 5).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 5).HorizontalAlignment = CellHorizontalAlignment.Left
            .AddSpanCell(4, 13, 1, 4)
            .Cells(4, 13).Value = "기록기간 :"
            .Cells(4, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 13).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(4, 13).Font = F10BF
            .AddSpanCell(4, 17, 1, 14)
            ' The record period joins Symd and Eymd with the same date mask. The print date on the
            ' next field comes from the current clock, not from either argument.
            .Cells(4, 17).Value = vbFormat(Symd, "0000년 00월 00일") & " ~ " & vbFormat(Eymd, "0000년 00월 00일")
            .Cells(4, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .AddSpanCell(4, 31, 1, 4)
            .Cells(4, 31).Value = "출력일자 :"
            .Cells(4, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 31).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(4, 31).Font = F10BF
            .AddSpanCell(4, 35, 1, 6)
            .Cells(4, 35).Value = Format(Date.Now, "yyyy년 MM월 dd일")
            .Cells(4, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 35).HorizontalAlignment = CellHorizontalAlignment.Left

            .AddSpanCell(6, 1, 2, 4)
            .Cells(6, 1).Value = "간호일자"
            .Cells(6, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 1).Font = F10BF
            .AddSpanCell(6, 5, 2, 3)
            .Cells(6, 5).Value = "시간"
            .Cells(6, 5).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 5).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 5).Font = F10BF
            ' The single-caption layout is chosen when the table is "nso" or when the leading
            ' character of WSREC.GanhoGubun has the numeric value 1. The caption spans 34 columns
            ' from column 8, so it ends at column 41 and the nurse column starts at 42. The other
            ' layout uses two 17-column spans (8–24 and 25–41), which also ends at 41, so columns
            ' 42–48 line up either way.
            If TblName = "nso" Or Val(Left$(WSREC.GanhoGubun, 1)) = 1 Then
                AddSpanSet(sprObj.ActiveSheet, 6, 8, 2, 34, "간호내용", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                .Cells(6, 8).Font = F10BF
            Else
                .AddSpanCell(6, 8, 2, 17)
                .Cells(6, 8).Value = "간호문제(진단 및 처치)"
                .Cells(6, 8).VerticalAlignment = CellVerticalAlignment.Center
                .Cells(6, 8).HorizontalAlignment = CellHorizontalAlignment.Center
                .Cells(6, 8).Font = F10BF
                .AddSpanCell(6, 25, 2, 17)
                .Cells(6, 25).Value = "간 호 활 동"
                .Cells(6, 25).VerticalAlignment = CellVerticalAlignment.Center
                .Cells(6, 25).HorizontalAlignment = CellHorizontalAlignment.Center
                .Cells(6, 25).Font = F10BF
            End If
            .AddSpanCell(6, 42, 2, 4)
            .Cells(6, 42).Value = "담당간호사"
            .Cells(6, 42).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 42).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 42).Font = F10BF
            .AddSpanCell(6, 46, 2, 3)
            .Cells(6, 46).Value = "Sign"
            .Cells(6, 46).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 46).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 46).Font = F10BF

            ' Draws a full box around rows 6–7, columns 1–48. The calls that follow add a
            ' right-hand line at columns 4, 7, 24, 41 and 45, which are the last columns of the
            ' caption spans.
            BorderSet(sprObj.ActiveSheet, 6, 1, 7, 48, Nothing, True, True, True, True)
            BorderSet(sprObj.ActiveSheet, 6, 4, 7, 4, Nothing, False, False, True, False)
            BorderSet(sprObj.ActiveSheet, 6, 7, 7, 7, Nothing, False, False, True, False)
            BorderSet(sprObj.ActiveSheet, 6, 24, 7, 24, Nothing, False, False, True, False)
            BorderSet(sprObj.ActiveSheet, 6, 41, 7, 41, Nothing, False, False, True, False)
            BorderSet(sprObj.ActiveSheet, 6, 45, 7, 45, Nothing, False, False, True, False)

        End With
        If (sprObj Is Nothing) = True OrElse sprObj.IsDisposed = True Then
        Else
            sprObj.ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Seq 1 loads the restraint record for Auto, skipping rows with rr_dc = '1', and returns False
    ''' when none exists. Seq 2 loads the monitoring rows for the same Auto. If there are none, it
    ''' still renders a blank monitoring form and returns True. Any other Seq changes nothing and
    ''' returns True.
    ''' </summary>
    Public Function RRDisplay(ByVal sprObj As FpSpread, ByVal Auto As Integer, ByVal Seq As Integer) As Boolean
        Select Case Seq
            Case 1
                Dim sql As String = " SELECT * FROM restraint WHERE rr_auto = '" & Auto & "' and rr_dc <> '1' "
                Dim dt As DataTable = My_SELECT(DbConnection, sql, WSREC.DBDir)

                If dt.Rows.Count() = 0 Then
                    dt.Dispose()
                    dt = Nothing
                    Return False
                End If

                ' The control is created only after a row is found. With Seq 1, a missing record
                ' therefore returns False without creating anything.
                If sprObj Is Nothing = True Then SpreadMake(sprObj)

                Dim dr As DataRow = dt.Rows(0)
                dt.Dispose()

                ' The object is late-bound, so psyRDataReadFromDR and PsyTheraphyFormLoad are
                ' resolved at run time. This relies on Option Strict Off at the top of the file.
                Dim psytheraphyObje : psytheraphyObje = DllReflection("cspPsyTheraphy.dll", "clsPsyTheraphy")
                Dim rr As RestraintRecord = psytheraphyObje.psyRDataReadFromDR(dr)
                psytheraphyObje.PsyTheraphyFormLoad(sprObj, sprObj.ActiveSheetIndex, rr)

                ' Layout is suspended after the form has loaded. The matching ResumeLayout after
                ' End Select runs for Seq 1 and Seq 2 alike.
                sprObj.SuspendLayout()

                psytheraphyObje = Nothing
            Case 2
                Dim sql As String = " SELECT * FROM restraintmonitoring WHERE rrm_rrauto = '" & Auto & "' AND rrm_dc <> '1' "
                Dim dt As DataTable = My_SELECT(DbConnection, sql, WSREC.DBDir)

                ' With no monitoring rows, the form loader is called without a record, so the form
                ' appears empty.
                If dt.Rows.Count() = 0 Then
                    If sprObj Is Nothing = True Then SpreadMake(sprObj)
                    Dim emptyFormObje : emptyFormObje = DllReflection("cspPsyTheraphy.dll", "clsPsyTheraphy")
                    emptyFormObje.PsyTheraphyMonitoringFormLoad(sprObj, sprObj.ActiveSheetIndex)

                    sprObj.SuspendLayout()

                    ' Leaving the Select goes straight to ResumeLayout and the optional print, so
                    ' the empty form is treated as a success.
                    Exit Select
                End If

                If sprObj Is Nothing = True Then SpreadMake(sprObj)
                Dim dr As DataRow = dt.Rows(0)
                dt.Dispose()

                Dim psytheraphyObje : psytheraphyObje = DllReflection("cspPsyTheraphy.dll", "clsPsyTheraphy")
                Dim rrm As RestraintRecordMonitoring = psytheraphyObje.psyRMdataReadFromDR(dr)
                psytheraphyObje.PsyTheraphyMonitoringFormLoad(sprObj, sprObj.ActiveSheetIndex, rrm)

                sprObj.SuspendLayout()

                psytheraphyObje = Nothing

        End Select

        If (sprObj Is Nothing) = True OrElse sprObj.IsDisposed = True Then
        Else
            sprObj.ResumeLayout()
        End If

        ' Printing here depends only on DirectPrint. Unlike the methods below, it does not depend
        ' on whether the control was newly created.
        If DirectPrint = True Then
            SpreadPrint(sprObj, "")
        End If
        Return True
    End Function

    ''' <summary>
    ''' The DRG sheet is fetched for Auto through cspDRG.dll, and SetSpread puts it in place of the
    ''' active sheet. SetSpread returns False when no sheet comes back. SetSpread reads the active
    ''' sheet, so sprObj must already exist here.
    ''' </summary>
    Public Function DRGDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal Auto As Integer) As Boolean
        Dim sv As SheetView = DllReflection("cspDRG.dll", "clsDRG").GetSheetView_DRG(Auto)
        Return SetSpread(sprObj, sv)
    End Function

    ''' <summary>
    ''' Shows the stay-over sheet for solAuto. An existing control gets the sheet in place of its
    ''' active one, and a newly created control is printed. It returns True even when no sheet is
    ''' produced.
    ''' </summary>
    Public Function StayOverListDisplay(ByVal sprObj As FpSpread, ByVal solAuto As Long) As Boolean
        Dim flagNewSpread As Boolean = sprObj Is Nothing
        If (flagNewSpread) Then SpreadMake(sprObj)


        ' The name and Tag are captured before the sheet is replaced, so the new sheet can carry
        ' them over.
        Dim sheetName As String = Nothing, sheetTag As Object = Nothing
        If Not flagNewSpread Then
            sheetName = sprObj.ActiveSheet.SheetName
            sheetTag = sprObj.ActiveSheet.Tag
        End If

        Dim 외출외박클래스 As New 외출외박신청서
        Dim sv = 외출외박클래스.GetSheetView(solAuto)

        ' With no sheet, the method returns True before any change. In that case a newly created
        ' control is never printed.
        If sv Is Nothing Then Return True

        sprObj.SuspendLayout()

        If Not flagNewSpread Then

            sv.SheetName = sheetName
            sv.Tag = sheetTag
        End If

        ' The old active sheet is removed and the new one is added, so the new sheet goes to the
        ' end of the collection. With several sheets its position changes, unlike SetSpread, which
        ' keeps the index.
        sprObj.Sheets.Remove(sprObj.ActiveSheet)

        sprObj.Sheets.Add(sv)
        sprObj.ActiveSheet = sv

        ' The check on the control's state matches the other methods, so ResumeLayout is skipped
        ' for a disposed control.
        If (sprObj Is Nothing) = False AndAlso sprObj.IsDisposed = False Then
            sprObj.ResumeLayout()
        End If

        If flagNewSpread Then
            SpreadPrint(sprObj, "")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Uses the same flow as StayOverListDisplay, but builds the transfer-note sheet for bshAuto.
    ''' </summary>
    Function TransferNoteDisplay(ByVal sprObj As FpSpread, ByVal bshAuto As Long) As Boolean
        Dim flagNewSpread As Boolean = sprObj Is Nothing
        If (flagNewSpread) Then SpreadMake(sprObj)

        Dim sheetName As String = Nothing, sheetTag As Object = Nothing
        If Not flagNewSpread Then
            sheetName = sprObj.ActiveSheet.SheetName
            sheetTag = sprObj.ActiveSheet.Tag
        End If

        Dim 전과기록지클래스 As New 전과기록지
        Dim sv = 전과기록지클래스.GetSheetView(bshAuto)

        If sv Is Nothing Then Return True

        sprObj.SuspendLayout()

        If Not flagNewSpread Then

            sv.SheetName = sheetName
            sv.Tag = sheetTag
        End If

        sprObj.Sheets.Remove(sprObj.ActiveSheet)

        sprObj.Sheets.Add(sv)
        sprObj.ActiveSheet = sv

        If (sprObj Is Nothing) = False AndAlso sprObj.IsDisposed = False Then
            sprObj.ResumeLayout()
        End If

        If flagNewSpread Then
            SpreadPrint(sprObj, "")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Reads a single image blob from appimages in the "emr" database, decompresses it, and places
    ''' it at cell (0,0) of the active sheet. It returns False when no row exists. A row whose image
    ''' is null still returns True, with nothing inserted.
    ''' </summary>
    Public Function appimagesDisplay(ByVal sprObj As FpSpread, ByVal Auto As Integer) As Boolean
        Dim sql As String = $"
            SELECT ai_image FROM appimages 
            WHERE ai_auto = {Auto} "
        Dim dt As DataTable = My_SELECT(DbConnection, sql, "emr")

        If dt.Rows.Count() = 0 Then
            dt.Dispose()
            dt = Nothing
            Return False
        End If

        ' The control is created only after a row is found, so a missing image leaves the caller's
        ' argument untouched.
        Dim flagNewSpread = sprObj Is Nothing
        If flagNewSpread Then SpreadMake(sprObj)

        Dim dr As DataRow = dt.Rows(0)
        If Not dr.IsNull("ai_image") Then
            Dim imgb As Byte() = dr("ai_image")
            imgb = DecompressByte_FromByte(imgb)
            ScanImageInsert(ImgLoad(imgb), 0, 0, sprObj, sprObj.ActiveSheetIndex, False)
        End If
        dt.Dispose()

        If flagNewSpread Then
            SpreadPrint(sprObj, "")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Swaps sv into the slot of the active sheet, keeping that slot's index, name and Tag. For
    ''' example, with active index 2, the sheet at index 2 is replaced and index 2 stays active.
    ''' </summary>
    Private Function SetSpread(ByVal spread As FarPoint.Win.Spread.FpSpread, ByVal sv As SheetView) As Boolean

        If sv Is Nothing Then Return False

        sv.SheetName = spread.ActiveSheet.SheetName
        sv.Tag = spread.ActiveSheet.Tag

        Dim i = spread.ActiveSheetIndex
        ' Assigning through the indexer replaces the sheet in place. Setting ActiveSheetIndex
        ' again makes the new sheet the active one.
        spread.Sheets(i) = sv
        spread.ActiveSheetIndex = i

        Return True
    End Function

    ''' <summary>
    ''' Builds the Toosuk form from the record linked to elR.Auto, falling back to an empty
    ''' TooRecord so the form still renders. The method returns False when the controller produces
    ''' no sheets.
    ''' </summary>
    Friend Function ToosukGumsaDisplay(sprObj As FpSpread, elR As emrListRecord, delgSheetAdd As frmEMRViewer.DelgSheetAdd) As Boolean
        Dim ToosukRecord = ToorecordRepository.FindByGdAuto(elR.Auto)
        If ToosukRecord Is Nothing Then
            ToosukRecord = New TooRecord
        End If
        Dim sp As New SprPrintController(eSprPrint.Tooskuk)
        ' The SetPirntData call reads c's fields without a check, so ciList must contain an entry
        ' whose Seq equals elR.ciSeq.Seq.
        Dim c = elR.ciList.Where(Function(e) e.Seq = elR.ciSeq.Seq).FirstOrDefault

        With sp.toosuk
            .SetPirntData(elR.Ymd, c.Chart, c.Saup, elR.Suname, elR.Sex, elR.Age, c.Jinchal, c.Weibgu, c.Yuhyung, ToosukRecord)
        End With
        Dim lastsht = sp.GetSheets
        If lastsht.Length = 0 Then
            Return False
        End If
        ' Each sheet is written into the same active index and takes that slot's name. If there
        ' are several sheets, each one replaces the previous, and only the last remains in the
        ' control.
        For Each sht In lastsht
            Dim sheetname = sht.SheetName
            Dim al = sprObj.ActiveSheetIndex
            sht.SheetName = sprObj.Sheets(al).SheetName
            sprObj.Sheets(al) = sht
            sprObj.ActiveSheetIndex = al
        Next

        Return True
    End Function
End Class
