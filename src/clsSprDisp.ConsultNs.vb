' Renders two printable FarPoint Spread forms from patient and record data: a consultation report
' and an inpatient or outpatient nursing record. nsFormDisplay first passes a certificate check,
' queries the nursing rows for the chart and date range, and draws the frozen header through
' nsFormHeaderDisplay. It then groups the rows by day and hands each group to nsFormDisplay_sub.
' Both the header and NeyongRowsCountRead choose between a single content column and two
' side-by-side columns using the same TblName/GanhoGubun test, so the two must change together.
' The patient fields come from the shared PatientRecord and the settings from WSREC.
Imports pelnodexModCommon
Imports pelnodexModels
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class clsSprDisp
#Region "Variable Setting"
#End Region

    ''' <summary>
    ''' Lays out an 11-row consultation sheet on the active sheet of sprObj: title, patient line,
    ''' request line, the two free-text bodies in rows 6 and 8, and the signature line in row 10,
    ''' with the patient fields taken from PatientRecord and the consult fields from oconR.
    ''' </summary>
    Private Sub consultFormDisplay_sub(sprObj As FarPoint.Win.Spread.FpSpread, oconR As emrConsultRecord)
        Dim stdFont As Font = New Font("돋움", 11)
        Dim sv As SheetView
        With sprObj
            sv = .ActiveSheet
            sv.RowCount = 11
            sv.HorizontalGridLine = New GridLine(GridLineType.None)
            sv.VerticalGridLine = New GridLine(GridLineType.None)

            sv.PrintInfo.Margin.Left = 10
            sv.PrintInfo.Margin.Right = 10
            sv.PrintInfo.Margin.Top = 10
            sv.PrintInfo.Margin.Bottom = 10
            sv.PrintInfo.Orientation = PrintOrientation.Portrait

            ' Rows 6 and 8 are overridden after the range settings and made much taller, so the
            ' Request and Consult texts have room to show.
            sv.Rows(1, 4).Height = 25 : sv.Rows(5, 10).Height = 31
            sv.Rows(6).Height = 392 : sv.Rows(8).Height = 651
            sv.Cells(0, 49).Value = " "

            ' A single TextCellType instance is assigned to both body cells, so any change to it
            ' affects both. It is multiline, word-wrapped and read-only with a vertical scrollbar,
            ' and the cells are unlocked, so long text can be scrolled but not edited.
            Dim txtType As New TextCellType With {.MaxLength = 9999999, .Multiline = True}
            txtType.WordWrap = True : txtType.ScrollBars = ScrollBars.Vertical
            txtType.ReadOnly = True
            Dim tCell As TextCellType = txtType

            AddSpanSet(.ActiveSheet, 1, 1, 2, 48, "Consultation Report", New Font("돋움", 20, FontStyle.Bold))
            AddSpanSet(.ActiveSheet, 3, 1, 1, 5, "수진자명 :", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Center)
            AddSpanSet(.ActiveSheet, 3, 6, 1, 5, PatientRecord.CSuname, stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)
            AddSpanSet(.ActiveSheet, 3, 14, 1, 5, "차트번호 :", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Right)
            AddSpanSet(.ActiveSheet, 3, 19, 1, 5, PatientRecord.Chart, stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)
            AddSpanSet(.ActiveSheet, 3, 27, 1, 4, "성/나이 :", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Center)
            AddSpanSet(.ActiveSheet, 3, 31, 1, 3, $"{PatientRecord.Sex} / {PatientRecord.Age}", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)
            AddSpanSet(.ActiveSheet, 3, 37, 1, 3, "병실 :", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Right)
            ' The room code is passed through vbFormat with the mask "000/0000/00"; the nursing
            ' header uses the same mask, so both forms show it alike.
            AddSpanSet(.ActiveSheet, 3, 40, 1, 6, modEMRManagement.vbFormat(PatientRecord.bsCode, "000/0000/00"), stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)

            AddSpanSet(.ActiveSheet, 4, 1, 1, 5, "의뢰일자 :", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Center)
            AddSpanSet(.ActiveSheet, 4, 6, 1, 5, modEMRManagement.vbFormat(oconR.Ymd, "0000-00-00"), stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)
            AddSpanSet(.ActiveSheet, 4, 14, 1, 5, "Consult To :", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Right)
            AddSpanSet(.ActiveSheet, 4, 19, 1, 9, $"{oconR.toDoctorName }({oconR.toKwaMyung })", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)
            AddSpanSet(.ActiveSheet, 4, 37, 1, 3, "From :", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Right)
            AddSpanSet(.ActiveSheet, 4, 40, 1, 9, $"{oconR.fromDoctorName }({oconR.fromKwaMyung })", stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)

            AddSpanSet(.ActiveSheet, 5, 1, 1, 9, "Reason for request :", New Font("돋움", 12, FontStyle.Bold), cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)
            ' The cell type and lock state are set on the anchor cell before AddSpanSet writes the
            ' value and span there.
            sprObj.ActiveSheet.Cells(6, 3).CellType = tCell
            sprObj.ActiveSheet.Cells(6, 3).Locked = False
            AddSpanSet(.ActiveSheet, 6, 3, 1, 45, oconR.Request, stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left, cellVAlign:=FarPoint.Win.Spread.CellVerticalAlignment.Top)

            AddSpanSet(.ActiveSheet, 7, 1, 1, 7, "Consultation :", New Font("돋움", 12, FontStyle.Bold), cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left)
            sprObj.ActiveSheet.Cells(8, 3).CellType = tCell
            sprObj.ActiveSheet.Cells(8, 3).Locked = False
            AddSpanSet(.ActiveSheet, 8, 3, 1, 45, oconR.Consult, stdFont, cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Left, cellVAlign:=FarPoint.Win.Spread.CellVerticalAlignment.Top)

            ' The signature line is built from two name fields of the WorkKwaSuRecords entry
            ' indexed by Val(oconR.Saup). Val yields 0 for text that does not start with a number,
            ' so such a Saup selects entry 0, and a number beyond the array bounds throws.
            Dim Sign1 As String = $"{WorkKwaSuRecords(Val(oconR.Saup)).Myung1} {WorkKwaSuRecords(Val(oconR.Saup)).Myung2}"
            AddSpanSet(sprObj.ActiveSheet, 10, 1, 1, 49, Sign1, New Font("돋움", 12, FontStyle.Bold), cellHAlign:=FarPoint.Win.Spread.CellHorizontalAlignment.Center, cellVAlign:=FarPoint.Win.Spread.CellVerticalAlignment.Top)

            BorderSet(.ActiveSheet, 9, 1, 8, 48, New ComplexBorderSide(ComplexBorderSideStyle.MediumLine, Color.Black), False, False, False, True)
            BorderSet(.ActiveSheet, 3, 1, 4, 48, New ComplexBorderSide(ComplexBorderSideStyle.MediumLine, Color.Black), False, True, False, True)
        End With
    End Sub

    ''' <summary>
    ''' 입원 간호기록 폼화면 출력
    ''' </summary>
    ''' <param name="sprObj">Display하고자 하는 Spread Object</param>
    ''' <param name="Symd">조회시작일</param>
    ''' <param name="Eymd">조회종료일</param>
    ''' <param name="TblName">간호기록지DB명</param>
    Public Function nsFormDisplay(sprObj As FarPoint.Win.Spread.FpSpread, Symd As String, Eymd As String, Optional TblName As String = "ns", Optional Yuhyung As String = "", Optional Jinchal As String = "") As Boolean
        ' The certificate check receives the chart, date range and Jinchal, and a failed check
        ' returns False before any query runs or anything is drawn.
        Dim certChk As New Cert.EMRCertCheck(RequestKind.입원간호기록지조회) With {.chart = PatientRecord.Chart, .sYmd = Symd, .eYmd = Eymd, .jinchal = Jinchal}
        Dim stCfg As My.MySettings = New My.MySettings
        If certChk.CertCheck() = False Then Return False

        ' Chart and dates are passed through MySqlHelper.EscapeString, with If(x, "") turning
        ' Nothing into an empty string first. ns_ymd is compared as text, so Symd and Eymd must
        ' use the stored format (the header formats them as eight digits). Rows with ns_dc = '1'
        ' are excluded.
        Dim Query As String = " " & vbCrLf & $"SELECT * FROM {TblName}{vbCrLf }" &
                            $"WHERE ns_chart = '{MySqlHelper.EscapeString(If(PatientRecord.Chart, ""))}' {vbCrLf}" &
                            $"AND ns_ymd >= '{MySqlHelper.EscapeString(If(Symd, ""))}' {vbCrLf}" &
                            $"AND ns_ymd <= '{MySqlHelper.EscapeString(If(Eymd, ""))}' {vbCrLf}" &
                            $"AND ns_dc <> '1' "

        ' Only when Setup153 is "Y" (any case, via UCase) and BaseListR.전송간호기록 is false are rows
        ' with a non-empty ns_etc2 and ns_etc3 = '0' dropped.
        If UCase(WSREC.Setup153) = "Y" Then
            If Not BaseListR.전송간호기록 Then Query += " " & vbCrLf & "AND NOT ( ns_etc2 <> '' AND ns_etc3 = '0' ) "
        End If

        ' The setting only flips the day order; time and ns_dup stay ascending within a day.
        ' Sorting by ns_ymd first keeps each day's rows adjacent, which the day grouping below
        ' depends on.
        If stCfg.Viewer_간호기록지최근부터 Then
            Query += vbCrLf + "ORDER BY ns_ymd DESC, ns_time, ns_dup "
        Else
            Query += vbCrLf + "ORDER BY ns_ymd, ns_time, ns_dup "
        End If
        ' An empty result returns False with no header drawn, so the caller sees the same result
        ' as a failed certificate check.
        Dim DtRea As DataTable = My_SELECT(modCommon.DbConnection, Query, WSREC.DBDir)
        If DtRea.Rows.Count = 0 Then
            DtRea.Dispose()
            DtRea = Nothing
            Return False
        End If

        ' When no spread is passed in, SpreadMake is called and the same flag later sends the
        ' finished sheet to SpreadPrint instead of leaving it to the caller.
        Dim SpreadMade As Boolean = sprObj Is Nothing
        If SpreadMade Then SpreadMake(sprObj)

        'Form Header Display
        nsFormHeaderDisplay(sprObj, Symd, Eymd, TblName)
        ' Slot 0 of nsRR is never filled; records for the current day occupy indexes 1 to
        ' nsRcount, and nsFormDisplay_sub receives the whole array including the empty slot 0.
        Dim nsRR(0) As emrNurseRecord, nsRcount As Integer = 0
        With sprObj
            For ix As Integer = 0 To DtRea.Rows.Count - 1
                ' Checked on every row because DoEvents runs between days, which lets the UI close
                ' or dispose the spread while the loop is still going.
                If (sprObj Is Nothing OrElse sprObj.IsDisposed) Then
                    DtRea.Dispose()
                    DtRea = Nothing
                    Return False
                End If

                Dim dRow As DataRow = DtRea.Rows(ix)
                Dim dRowNext As DataRow = Nothing
                ' The next row is read ahead only to detect the end of a day; it stays Nothing on
                ' the last row.
                If ix < DtRea.Rows.Count - 1 Then dRowNext = DtRea.Rows(ix + 1)

                nsRcount += 1
                ' The array grows by one slot per row and keeps the earlier records of the same
                ' day.
                ReDim Preserve nsRR(nsRcount)
                nsRR(nsRcount) = New emrNurseRecord()
                With nsRR(nsRcount)
                    .Chart = Trim(dRow("ns_chart") & "")
                    .Ymd = Trim(dRow("ns_ymd") & "")
                    .bsCode = Trim(dRow("ns_bscode") & "")
                    .Ibymd = Trim(dRow("ns_ibymd") & "")
                    .nsTime = Trim(dRow("ns_time") & "")
                    .Neyong1 = Trim(dRow("ns_neyong1") & "")
                    .Neyong2 = Trim(dRow("ns_neyong2") & "")
                    .Nurse = Trim(dRow("ns_nurse") & "")
                    .Username = Trim(dRow("ns_username") & "")
                    ' A stored signature shorter than 16 bytes, or one whose bytes decode under
                    ' Encoding.Default to the text "0", is set to Nothing and treated as no
                    ' signature.
                    If dRow.IsNull("ns_insign") = False Then
                        .signFile = dRow("ns_insign")
                        If .signFile.Length < 16 Then .signFile = Nothing
                        If .signFile IsNot Nothing AndAlso Encoding.Default.GetString(.signFile) = "0" Then .signFile = Nothing
                    End If
                End With

                ' A day ends at the last row or when the next row's ns_ymd differs. For example,
                ' with days A, A, B the first flush comes after row 2 with two records and the
                ' second after row 3 with one.
                Dim ChkBreak As Boolean = False
                If dRowNext Is Nothing Then ChkBreak = True
                If ChkBreak = False AndAlso nsRR(nsRcount).Ymd <> Trim(dRowNext("ns_ymd") & "") Then ChkBreak = True

                If ChkBreak Then
                    ' The progress label shows the day being drawn by formatting Val(Ymd) with the
                    ' mask "(0000년 00월 00일)".
                    lblProgress_Read(Format(Val(nsRR(nsRcount).Ymd), "(0000년 00월 00일)"))
                    nsFormDisplay_sub(sprObj, nsRR, TblName)
                    ' After each day is drawn, the buffer is reset to a fresh one-slot array so
                    ' the next day starts again at index 1.
                    nsRcount = 0 : ReDim nsRR(0)
                    DoEvents(10)
                End If
            Next ix
        End With
        DtRea.Dispose() : DtRea = Nothing
        If SpreadMade Then SpreadPrint(sprObj, "")
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the sheet as an eight-row header and freezes those rows, so the header stays
    ''' visible while rows added later scroll. Setting RowCount to 8 drops any rows that were
    ''' already past row 7.
    ''' </summary>
    Private Sub nsFormHeaderDisplay(sprObj As FarPoint.Win.Spread.FpSpread, Symd As String, Eymd As String, TblName As String)
        sprObj.SuspendLayout()
        Dim stdFont As Font = New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline)
        ' The outpatient suffix is added only when TblName is exactly "nso".
        Dim titleStr As String = "간 호 기 록 지" & If(TblName = "nso", " (외래)", "")
        Dim stdFont2 As Font = New Font("돋움", 9, FontStyle.Bold)
        With sprObj
            Dim sv As SheetView = .ActiveSheet
            With sv
                ' Every column is first set to 18 wide, then columns 8 through 44 (37 columns) are
                ' narrowed to 17.
                .Columns(0, .ColumnCount - 1).Width = 18 : Dim ix = 8 : Do While ix <= 44 : .Columns(ix).Width = 17 : ix += 1 : Loop
                .RowCount = 8 : .FrozenRowCount = 8
                .HorizontalGridLine = New GridLine(GridLineType.None) : .VerticalGridLine = New GridLine(GridLineType.None)

                .PrintInfo.Margin.Left = 0
                .PrintInfo.Margin.Right = 0
                .PrintInfo.Margin.Top = 0
                .PrintInfo.Margin.Bottom = 0
                .PrintInfo.Orientation = PrintOrientation.Portrait

                'Row의 높이와 Col의 넓이 조절
                If WonbonMark Then
                    ' With WonbonMark, the title spans 41 columns and the mark fills the right
                    ' side from column 41. Otherwise the title spans 50 columns and the two title
                    ' rows are 20 high instead of 25.
                    .Rows(0, 1).Height = 25 : AddSpanSet(sv, 0, 0, 2, 41, titleStr, stdFont, cellVAlign:=CellVerticalAlignment.Center)
                    AddWonbonMark(sv, 0, 41, 1, 48, CellHorizontalAlignment.Right)
                Else
                    .Rows(0, 1).Height = 20 : AddSpanSet(sv, 0, 0, 2, 50, titleStr, stdFont, cellVAlign:=CellVerticalAlignment.Center)
                End If
                ' Each field is a bold 9-pt label span followed by a value span in the sheet's
                ' default font.
                .AddSpanCell(3, 1, 1, 4) : .Cells(3, 1).Value = "차트번호 :" : .Cells(3, 1).VerticalAlignment = CellVerticalAlignment.Center : .Cells(3, 1).HorizontalAlignment = CellHorizontalAlignment.Right : .Cells(3, 1).Font = stdFont2
                .AddSpanCell(3, 5, 1, 6) : .Cells(3, 5).Value = PatientRecord.Chart : .Cells(3, 5).VerticalAlignment = CellVerticalAlignment.Center : .Cells(3, 5).HorizontalAlignment = CellHorizontalAlignment.Left

                .AddSpanCell(3, 13, 1, 4) : .Cells(3, 13).Value = "수진자명 :" : .Cells(3, 13).VerticalAlignment = CellVerticalAlignment.Center : .Cells(3, 13).HorizontalAlignment = CellHorizontalAlignment.Right : .Cells(3, 13).Font = stdFont2
                .AddSpanCell(3, 17, 1, 5) : .Cells(3, 17).Value = PatientRecord.CSuname : .Cells(3, 17).VerticalAlignment = CellVerticalAlignment.Center : .Cells(3, 17).HorizontalAlignment = CellHorizontalAlignment.Left

                .AddSpanCell(3, 22, 1, 4) : .Cells(3, 22).Value = "성/나이 :" : .Cells(3, 22).VerticalAlignment = CellVerticalAlignment.Center : .Cells(3, 22).HorizontalAlignment = CellHorizontalAlignment.Right : .Cells(3, 22).Font = stdFont2
                .AddSpanCell(3, 26, 1, 3) : .Cells(3, 26).Value = $"{PatientRecord.Sex} / {PatientRecord.Age}" : .Cells(3, 26).VerticalAlignment = CellVerticalAlignment.Center : .Cells(3, 26).HorizontalAlignment = CellHorizontalAlignment.Left

                .AddSpanCell(3, 31, 1, 4) : .Cells(3, 31).Value = "병실 :" : .Cells(3, 31).VerticalAlignment = CellVerticalAlignment.Center : .Cells(3, 31).HorizontalAlignment = CellHorizontalAlignment.Right : .Cells(3, 31).Font = stdFont2
                .AddSpanCell(3, 35, 1, 6) : .Cells(3, 35).Value = vbFormat(PatientRecord.bsCode, "000/0000/00") : .Cells(3, 35).VerticalAlignment = CellVerticalAlignment.Center : .Cells(3, 35).HorizontalAlignment = CellHorizontalAlignment.Left

                .AddSpanCell(4, 1, 1, 4) : .Cells(4, 1).Value = "입원일자 :" : .Cells(4, 1).VerticalAlignment = CellVerticalAlignment.Center : .Cells(4, 1).HorizontalAlignment = CellHorizontalAlignment.Right : .Cells(4, 1).Font = stdFont2
                .AddSpanCell(4, 5, 1, 8) : .Cells(4, 5).Value = vbFormat(PatientRecord.Ibymd, "0000년 00월 00일") : .Cells(4, 5).VerticalAlignment = CellVerticalAlignment.Center : .Cells(4, 5).HorizontalAlignment = CellHorizontalAlignment.Left

                .AddSpanCell(4, 13, 1, 4) : .Cells(4, 13).Value = "기록기간 :" : .Cells(4, 13).VerticalAlignment = CellVerticalAlignment.Center : .Cells(4, 13).HorizontalAlignment = CellHorizontalAlignment.Right : .Cells(4, 13).Font = stdFont2
                .AddSpanCell(4, 17, 1, 14) : .Cells(4, 17).Value = vbFormat(Symd, "0000년 00월 00일") & " ~ " & vbFormat(Eymd, "0000년 00월 00일") : .Cells(4, 17).VerticalAlignment = CellVerticalAlignment.Center : .Cells(4, 17).HorizontalAlignment = CellHorizontalAlignment.Left

                .AddSpanCell(4, 31, 1, 4) : .Cells(4, 31).Value = "출력일자 :" : .Cells(4, 31).VerticalAlignment = CellVerticalAlignment.Center : .Cells(4, 31).HorizontalAlignment = CellHorizontalAlignment.Right : .Cells(4, 31).Font = stdFont2
                ' The print date is taken from the clock when the header is built, not from the
                ' records.
                .AddSpanCell(4, 35, 1, 6) : .Cells(4, 35).Value = Format(Date.Now, "yyyy년 MM월 dd일") : .Cells(4, 35).VerticalAlignment = CellVerticalAlignment.Center : .Cells(4, 35).HorizontalAlignment = CellHorizontalAlignment.Left

                .AddSpanCell(6, 1, 2, 4) : .Cells(6, 1).Value = "간호일자" : .Cells(6, 1).VerticalAlignment = CellVerticalAlignment.Center : .Cells(6, 1).HorizontalAlignment = CellHorizontalAlignment.Center : .Cells(6, 1).Font = stdFont2
                .AddSpanCell(6, 5, 2, 3) : .Cells(6, 5).Value = "시간" : .Cells(6, 5).VerticalAlignment = CellVerticalAlignment.Center : .Cells(6, 5).HorizontalAlignment = CellHorizontalAlignment.Center : .Cells(6, 5).Font = stdFont2
                ' This layout test must match the one in NeyongRowsCountRead. The outpatient
                ' table, or a GanhoGubun whose first character has Val 1, gets a single 34-column
                ' content heading; all other cases get two 17-column headings starting at columns
                ' 8 and 25.
                If TblName = "nso" Or Val(Strings.Left(WSREC.GanhoGubun, 1)) = 1 Then    '외래간호기록지
                    AddSpanSet(sv, 6, 8, 2, 34, "간호내용",, CellHorizontalAlignment.Center) : .Cells(6, 8).Font = stdFont2
                Else
                    .AddSpanCell(6, 8, 2, 17) : .Cells(6, 8).Value = "간호문제(진단 및 처치)" : .Cells(6, 8).VerticalAlignment = CellVerticalAlignment.Center : .Cells(6, 8).HorizontalAlignment = CellHorizontalAlignment.Center : .Cells(6, 8).Font = stdFont2
                    .AddSpanCell(6, 25, 2, 17) : .Cells(6, 25).Value = "간 호 활 동" : .Cells(6, 25).VerticalAlignment = CellVerticalAlignment.Center : .Cells(6, 25).HorizontalAlignment = CellHorizontalAlignment.Center : .Cells(6, 25).Font = stdFont2
                End If

                .AddSpanCell(6, 42, 2, 4) : .Cells(6, 42).Value = "담당간호사" : .Cells(6, 42).VerticalAlignment = CellVerticalAlignment.Center : .Cells(6, 42).HorizontalAlignment = CellHorizontalAlignment.Center : .Cells(6, 42).Font = stdFont2
                .AddSpanCell(6, 46, 2, 3) : .Cells(6, 46).Value = "Sign" : .Cells(6, 46).VerticalAlignment = CellVerticalAlignment.Center : .Cells(6, 46).HorizontalAlignment = CellHorizontalAlignment.Center : .Cells(6, 46).Font = stdFont2

                ' The vertical lines at columns 4, 7, 24, 41 and 45 fall on the last column of the
                ' heading spans 1–4, 5–7, 8–24, 25–41 and 42–45, and the first call covers the
                ' full heading block from column 1 to 48.
                BorderSet(sv, 6, 1, 7, 48, , True, True, True, True)
                BorderSet(sv, 6, 4, 7, 4, , False, False, True, False)
                BorderSet(sv, 6, 7, 7, 7, , False, False, True, False)
                BorderSet(sv, 6, 24, 7, 24, , False, False, True, False)
                BorderSet(sv, 6, 41, 7, 41, , False, False, True, False)
                BorderSet(sv, 6, 45, 7, 45, , False, False, True, False)
            End With
        End With
        ' Layout resumes only if the spread still exists, since the header may be built while the
        ' UI can close it.
        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Splits the two texts into lines by rendered width in the spread's font and returns how many
    ''' rows the entry needs. In the single-column layout, both texts are split at width 510 and
    ''' neyongList1 becomes text 1 followed by text 2, so 3 and 5 lines give 8. In the two-column
    ''' layout, each is split at 250 and printed side by side, so 3 and 5 lines give 5. Both lists
    ''' are returned through ByRef for the caller to fill rows from.
    ''' </summary>
    Private Function NeyongRowsCountRead(str1 As String, str2 As String, ByRef neyongList1 As List(Of String), ByRef neyongList2 As List(Of String), sprObj As FarPoint.Win.Spread.FpSpread, TblName As String) As Integer
        If TblName = "nso" Or Val(Strings.Left(WSREC.GanhoGubun, 1)) = 1 Then   '외래간호기록지
            neyongList1 = CsString.SplitWidth(str1, sprObj.Font, 510)
            neyongList2 = CsString.SplitWidth(str2, sprObj.Font, 510)
            neyongList1 = neyongList1.Concat(neyongList2).ToList()
            Return neyongList1.Count
        Else
            neyongList1 = CsString.SplitWidth(str1, sprObj.Font, 250)
            neyongList2 = CsString.SplitWidth(str2, sprObj.Font, 250)
            Return Math.Max(neyongList1.Count, neyongList2.Count)
        End If
    End Function

    ''' <summary>
    ''' Merges the range starting at row and col, then sets the value and alignment on the anchor
    ''' cell, which defaults to centered both ways. A cell type is applied only when one is passed,
    ''' so otherwise the existing type is kept.
    ''' </summary>
    Private Sub SetSpanCell(sv As SheetView, row As Integer, col As Integer, value As Object, Optional rowSpanCount As Integer = 1, Optional colSpanCount As Integer = 1,
    Optional verticalAlignment As CellVerticalAlignment = CellVerticalAlignment.Center, Optional horizontalAlignment As CellHorizontalAlignment = CellHorizontalAlignment.Center, Optional cellType As BaseCellType = Nothing)
        sv.AddSpanCell(row, col, rowSpanCount, colSpanCount)
        Dim cell As Cell = sv.Cells(row, col)
        cell.Value = value
        cell.VerticalAlignment = verticalAlignment
        cell.HorizontalAlignment = horizontalAlignment
        If cellType IsNot Nothing Then cell.CellType = cellType
    End Sub
End Class
