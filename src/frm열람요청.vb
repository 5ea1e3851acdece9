' Lets a user request access to a patient's chart records for a date range, and shows that user's
' own past requests. Loading a chart in txtChart fills the admission grid, and double-clicking a
' row there copies its dates into the request range. ReadingRequest checks the range, warns about
' overlapping live requests, inserts a reading row, and logs it. In the easy path it also writes
' the approval at once. ListLoad redraws sprList after every change and tags each row with its
' ReadingRecord, which the delete and double-click handlers read back.
Imports pelnodexModCommon.cls열람
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports System.Text

Partial Public Class frm열람요청
    ''' <summary>
    ''' Requesting user. It must be set before the form loads, because Load reads its Bu and
    ''' ListLoad, ReadingRequest and delete all filter or stamp rows with its ID.
    ''' </summary>
    Friend mUsrR As pelnodexVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' Callback supplied by the opener, called with chart, start and end dates when an approved
    ''' request is double-clicked. It must be assigned before that happens, or the call throws.
    ''' </summary>
    Friend ActDbl As Action(Of String, String, String)

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        modComSpread.SpreadSetCursor(Me)

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        dtiSymd.Value = DateTime.Now
        dtiEymd.Value = DateTime.Now
        ' The history filter defaults to the last month up to today, while the request range
        ' defaults to a single day (today).
        dtiSymd_List.Value = DateTime.Now.AddMonths(-1)
        dtiEymd_List.Value = DateTime.Now

        Call ComboSet()

        ' Both grids start empty; sprit fills when a chart loads and sprList fills in the Load
        ' handler.
        sprit.Sheets(0).RowCount = 0
        sprList.Sheets(0).RowCount = 0
    End Sub

    ''' <summary>
    ''' Fills the admin combo with members whose user_etc7 is '9' and whose user_jungji string sorts
    ''' after today's yyyyMMdd, shown as "name(id)" with the id as item value, then loads the
    ''' request-reason combo.
    ''' </summary>
    Private Sub ComboSet()
        '관리자콤보
        Dim strSQL As String = " SELECT * FROM member "
        strSQL &= " WHERE user_etc7 = '9' "
        strSQL &= " AND user_jungji > '" & Format(Date.Now, "yyyyMMdd") & "' "
        Dim DT As DataTable = My_SELECT(DbConnection, strSQL, WSREC.DBDir)
        If DT.Rows.Count > 0 Then
            For Each DR As DataRow In DT.Rows
                Dim uid As String = DR("user_id")
                Dim uname As String = DR("user_name")
                csCombo.ItemsAdd(cmbAdmin, uname & "(" & uid & ")", uid)
            Next
        End If
        DT.Dispose()

        Call cls열람.ComboSet_Sayu(cmbSayu, "열람요청사유", False)
    End Sub

    ''' <summary>
    ''' Rebuilds sprit from the admission/discharge rows for the chart, one grid row per data row,
    ''' in the order the table returns them.
    ''' </summary>
    Private Sub ItLoad(Chart As String)
        '입퇴원기록
        Dim DT As DataTable = frm입퇴원리스트.GetDataTable(Chart)

        sprit.Sheets(0).RowCount = 0
        With sprit.Sheets(0)
            Dim nowDate As String = Format(Date.Now, "yyyyMMdd")
            Dim row As Integer = -1
            .RowCount = DT.Rows.Count
            For Each DR As DataRow In DT.Rows
                Dim fymd As String = Trim(DR("it_fymd") & "")
                Dim ibymd As String = Trim(DR("it_ibymd") & "")
                Dim teymd As String = Trim(DR("it_teymd") & "")
                Dim bscode As String = Trim(DR("it_bscode") & "")

                ' Dates are yyyyMMdd strings, so a string comparison orders them like dates. A
                ' blank or future discharge date shows 입원, and only a past-or-today one shows 퇴원.
                Dim State As String = If(teymd <> "" AndAlso teymd <= nowDate, "퇴원", "입원")
                row += 1
                .Cells(row, .Columns("상태").Index).Value = State
                .Cells(row, .Columns("최초입원일").Index).Value = sFormat(fymd, "0000-00-00")
                .Cells(row, .Columns("입원일자").Index).Value = sFormat(ibymd, "0000-00-00")
                .Cells(row, .Columns("퇴원일자").Index).Value = sFormat(teymd, "0000-00-00")
                ' The 9-character room code is split 3/4/2; for example "ABCDEFGHI" becomes
                ' "ABC/DEFG/HI". A blank code stays blank.
                .Cells(row, .Columns("병실").Index).Value = If(bscode = "", "", Strings.Left(bscode, 3) & "/" & Mid(bscode, 4, 4) & "/" & Mid(bscode, 8, 2))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Copies the clicked stay's admission date into the request start and its discharge date into
    ''' the request end. A value that is not a date, such as a blank discharge for a current stay,
    ''' falls back to today.
    ''' </summary>
    Private Sub sprit_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprit.CellDoubleClick
        Dim sht As FarPoint.Win.Spread.SheetView = sprit.Sheets(0)
        If e.ColumnHeader = False Then
            Dim teymd As String = Trim(sht.Cells(e.Row, sht.Columns("입원일자").Index).Value)
            Dim t퇴원일자 As String = Trim(sht.Cells(e.Row, sht.Columns("퇴원일자").Index).Value)
            If IsDate(teymd) Then
                dtiSymd.Value = teymd
            Else
                dtiSymd.Value = Date.Now
            End If
            If IsDate(t퇴원일자) Then
                dtiEymd.Value = t퇴원일자
            Else
                dtiEymd.Value = Date.Now
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads sprList with this user's non-deleted requests whose request date falls within the
    ''' list range, filtered by the checked status option. Rows are ordered by permit status, then
    ''' by request time.
    ''' </summary>
    Private Sub ListLoad()
        sprList.Sheets(0).RowCount = 0

        Dim strSQL As String = " SELECT *, (SELECT wj_suname FROM wj WHERE wj_chart = re_chart LIMIT 1) suname FROM reading "
        strSQL &= " WHERE re_request_id = '" & SqlString(mUsrR.ID) & "' "
        strSQL &= " AND re_request_inymd >= '" & Format(dtiSymd_List.Value, "yyyyMMdd") & "' "
        strSQL &= " AND re_request_inymd <= '" & Format(dtiEymd_List.Value, "yyyyMMdd") & "' "
        strSQL &= " AND re_dc <> '1' "
        ' Select Case True takes the first checked option; opt전체 matches none of the cases, so no
        ' status filter is added. 기간만료 filters on the approval end date alone, not on re_permit.
        Select Case True
            Case (opt요청.Checked)
                strSQL &= " AND re_permit = '0' "
            Case (opt승인.Checked)
                strSQL &= " AND re_permit = '1' "
            Case (opt거절.Checked)
                strSQL &= " AND re_permit = '2' "
            Case (opt기간만료.Checked)
                strSQL &= " AND re_permit_edate < '" & Format(Date.Now, "yyyyMMddHHmmss") & "' "
        End Select
        strSQL &= " ORDER BY re_permit, re_request_indate "
        Dim DT As DataTable = My_SELECT(DbConnection, strSQL, WSREC.DBDir)
        If DT.Rows.Count > 0 Then
            With sprList.Sheets(0)
                Dim row As Integer = -1
                .RowCount = DT.Rows.Count
                For Each DR As DataRow In DT.Rows
                    Dim Read As ReadingRecord = cls열람.readReadFromDR(DR)
                    row += 1

                    Dim ST As String, SC As Color
                    ' Any permit value other than "1" or "2" is shown as a pending request in
                    ' blue.
                    Select Case Read.Permit
                        Case "1"
                            ST = "승인" : SC = Color.Green
                        Case "2"
                            ST = "거절" : SC = Color.Red
                        Case Else
                            ST = "요청" : SC = Color.Blue
                    End Select
                    ' The ReadingRecord in column 0's Tag is what the Delete key and double-click
                    ' handlers read back.
                    .Cells(row, 0).Tag = Read
                    .Cells(row, .Columns("요청상태").Index).Value = ST
                    .Cells(row, .Columns("요청상태").Index).ForeColor = SC
                    .Cells(row, .Columns("요청차트번호").Index).Value = Read.Chart
                    .Cells(row, .Columns("요청수진자명").Index).Value = Trim(DR("suname") & "")
                    .Cells(row, .Columns("요청시작일자").Index).Value = sFormat(Read.Request_Symd, "0000-00-00")
                    .Cells(row, .Columns("요청종료일자").Index).Value = sFormat(Read.Request_Eymd, "0000-00-00")
                    .Cells(row, .Columns("요청사유").Index).Value = Read.Request_Sayu
                    .Cells(row, .Columns("처리자").Index).Value = String.Format("{0}({1})",
                                                                                MemberRepository.GetName(Read.Permit_ID),
                                                                                Read.Permit_ID)
                    ' Permit_eDate is stored as yyyyMMddHHmmss; keeping 12 characters drops the
                    ' seconds before formatting to "yyyy-MM-dd HH:mm".
                    .Cells(row, .Columns("열람승인기간").Index).Value = sFormat(Strings.Left(Read.Permit_eDate, 12), "0000-00-00 00:00")
                    .Cells(row, .Columns("신청일시").Index).Value = sFormat(Read.Request_inDate, "0000-00-00 00:00:00")
                    .Cells(row, .Columns("거절사유").Index).Value = Read.Permit_Sayu

                    '승인기간지난것 색상처리
                    If Read.Permit_eDate <> "" AndAlso Read.Permit_eDate < Format(Date.Now, "yyyyMMddHHmmss") Then
                        ' An approval whose end time has passed turns the whole row red,
                        ' overriding the status colour set above.
                        .Cells(row, 0, row, .ColumnCount - 1).ForeColor = Color.Red
                    End If
                Next
            End With
        End If
        DT.Dispose()
    End Sub

    ''' <summary>
    ''' Once a chart is loaded the box is locked so the admission grid stays matched to it; the
    ''' custom button unlocks it.
    ''' </summary>
    Private Sub txtChart_Set_ChartLoaded(Chart As String) Handles txtChart.Set_ChartLoaded
        txtChart.ReadOnly = True

        Call ItLoad(Chart)
    End Sub

    Private Sub txtChart_ButtonCustomClick(sender As Object, e As EventArgs) Handles txtChart.ButtonCustomClick
        txtChart.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Resets only the request inputs; the grids are left for ListLoad and the next chart load to
    ''' replace.
    ''' </summary>
    Private Sub Clear()
        txtChart.Text = ""
        txtChart.ReadOnly = False

        dtiSymd.Value = DateTime.Now
        dtiEymd.Value = DateTime.Now
        cmbSayu.Text = ""
    End Sub
    ''' <summary>
    ''' When Easy is true the new request is inserted already approved by the requesting user.
    ''' Otherwise it is left pending with re_permit unset by this code.
    ''' </summary>
    Public Sub ReadingRequest(Easy As Boolean)
        '자동승인 까지 같이 처리함
        Dim Chart As String = txtChart.GetChart
        If Chart = "" Then
            Msg("환자를 선택하세요.", MessageBoxButtons.OK, 1, "")

        Else
            Dim RSDate As String = Format(dtiSymd.Value, "yyyyMMdd")
            Dim REDate As String = Format(dtiEymd.Value, "yyyyMMdd")
            ' Both dates are yyyyMMdd strings, so a start after the end is caught by plain string
            ' comparison.
            If RSDate > REDate Then
                Msg("요청일자를 확인하세요.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            Dim RSayu As String = Trim(cmbSayu.Text)

            '기간중복 체크
            Dim strSQL As New StringBuilder
            strSQL.AppendLine("SELECT * FROM reading ")
            strSQL.AppendLine(" WHERE re_chart = '" & SqlString(Chart) & "' ")
            strSQL.AppendLine(" AND re_dc <> '1' ")
            strSQL.AppendLine(" AND re_request_id = '" & SqlString(mUsrR.ID) & "' ")
            ' Only live requests count as duplicates: pending ones, and approved ones whose
            ' approval end has not yet passed.
            strSQL.AppendLine(" AND ((re_permit = '0' OR (re_permit = '1' AND re_permit_edate >= '" & Format(DateTime.Now, "yyyyMMddHHmmss") & "'))) ")
            ' An existing range overlaps if it contains the new start, contains the new end, or
            ' lies strictly inside the new range.
            strSQL.AppendLine(" AND ((re_request_symd <= '" & RSDate & "' AND re_request_eymd >= '" & RSDate & "') ")
            strSQL.AppendLine("      OR (re_request_symd <= '" & REDate & "' AND re_request_eymd >= '" & REDate & "') ")
            strSQL.AppendLine("      OR (re_request_symd > '" & RSDate & "' AND re_request_eymd < '" & REDate & "') ")
            strSQL.AppendLine("     ) ")
            Dim DTd As DataTable = My_SELECT(DbConnection, strSQL.ToString, WSREC.DBDir)
            If DTd.Rows.Count > 0 Then
                Dim msgLines As New List(Of String)
                msgLines.Add("▣ 중복된 요청일자가 존재합니다.")
                msgLines.Add("----------------------------------------------------")
                For Each DRd As DataRow In DTd.Rows
                    Dim rr As ReadingRecord = cls열람.readReadFromDR(DRd)
                    ' The query allows only permit '0' or '1', so one of the two labels is always
                    ' set.
                    Dim Sts As String = Nothing
                    Select Case rr.Permit
                        Case "0"
                            Sts = "요청"
                        Case "1"
                            Sts = "승인"
                    End Select
                    msgLines.Add("[" & Sts & "] " & sFormat(rr.Request_Symd, "0000-00-00") & " ~ " & sFormat(rr.Request_Eymd, "0000-00-00"))
                Next
                msgLines.Add("----------------------------------------------------")
                msgLines.Add("계속 진행하시겠습니까?")
                ' Answering No aborts with nothing written; Yes continues and inserts the request
                ' despite the overlap.
                If Msg(Join(msgLines.ToArray, vbCrLf), MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
                    DTd.Dispose()
                    Exit Sub
                End If
            End If
            DTd.Dispose()
            DTd = Nothing

            Dim sqlInsert As String = " INSERT reading SET "
            sqlInsert &= " re_chart = '" & SqlString(Chart) & "', "
            sqlInsert &= " re_request_id = '" & SqlString(mUsrR.ID) & "', "
            sqlInsert &= " re_request_symd = '" & RSDate & "', "
            sqlInsert &= " re_request_eymd = '" & REDate & "', "
            sqlInsert &= " re_request_inymd = DATE_FORMAT(now(), '%Y%m%d'), "
            sqlInsert &= " re_request_indate = DATE_FORMAT(now(), '%Y%m%d%H%i%s'), "
            sqlInsert &= " re_request_sayu = '" & SqlString(RSayu) & "' "
            If Easy Then
                '자동승인
                Dim Py, Pm, Pd As Integer
                Call GetDate_Reading("승인기간", Py, Pm, Pd)

                sqlInsert &= ",re_permit = '1' "
                sqlInsert &= ",re_permit_id = '" & SqlString(mUsrR.ID) & "' "
                ' The approval ends at now plus Py years, then Pm months, then Pd days. For
                ' example, 0, 1, 0 gives the same time one month from now.
                sqlInsert &= ",re_permit_edate = '" & Format(DateTime.Now.AddYears(Py).AddMonths(Pm).AddDays(Pd), "yyyyMMddHHmmss") & "' "
                sqlInsert &= ",re_permit_inymd = DATE_FORMAT(now(), '%Y%m%d') "
                sqlInsert &= ",re_permit_indate = DATE_FORMAT(now(), '%Y%m%d%H%i%s') "
                sqlInsert &= ",re_permit_sayu = '' "
            End If
            My_EXECUTE(DbConnection, sqlInsert, WSREC.DBDir)

            ' The log entry is written with the re_auto of the row just inserted.
            Dim DTn As DataTable = My_SELECT(DbConnection, " SELECT LAST_INSERT_ID() ", WSREC.DBDir)
            ' "A" marks the log entry for an added request; the delete handler logs "D" for the
            ' same record id.
            Call cls열람.ReadingLogSave("A", DTn.Rows(0)(0), mUsrR.ID, "")
            DTn.Dispose()

            ' Clearing the inputs and reloading the list lets the new request show immediately, if
            ' it falls within the list's date filter.
            Call Clear()
            Call ListLoad()
        End If
    End Sub

    Private Sub btn요청_Click(sender As Object, e As EventArgs) Handles btn요청.Click
        ' The button text set in Load chooses the path: "확인" means auto-approve.
        Call ReadingRequest(btn요청.Text = "확인")
    End Sub

    ''' <summary>
    ''' Set only at the end of Load, so status-option changes that fire earlier do not trigger
    ''' ListLoad before the form is ready.
    ''' </summary>
    Private FormLoadChk As Boolean
    Private Sub frm열람요청_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Users whose Bu is "06" or "11" get the auto-approve button unless ReadingSetting is "1";
        ' everyone else submits a plain request.
        btn요청.Text = If(WSREC.ReadingSetting <> "1" AndAlso (mUsrR.Bu = "06" Or mUsrR.Bu = "11"), "확인", "요청")

        Call ListLoad()

        FormLoadChk = True
    End Sub

    Private Sub btnListLoad_Click(sender As Object, e As EventArgs) Handles btnListLoad.Click
        Call ListLoad()
    End Sub

    Private Sub btn종료_Click(sender As Object, e As EventArgs) Handles btn종료.Click
        Me.Close()
    End Sub

    Private Sub sprList_KeyDown(sender As Object, e As KeyEventArgs) Handles sprList.KeyDown
        If e.KeyCode = Keys.Delete Then
            With sprList.Sheets(0)
                If .RowCount = 0 Then Exit Sub
                ' Rows without a ReadingRecord tag are ignored.
                If TypeOf .Cells(.ActiveRowIndex, 0).Tag Is ReadingRecord = False OrElse .RowCount = 0 Then Exit Sub
                Dim Read As ReadingRecord = .Cells(.ActiveRowIndex, 0).Tag
                If Msg("선택된 요청건을 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub

                Dim strSQL As String = " UPDATE reading SET "
                ' Deletion only marks the row with re_dc = '1', which both ListLoad and the
                ' duplicate check exclude.
                strSQL &= " re_dc = '1' "
                strSQL &= ",re_dcdate = DATE_FORMAT(now(), '%Y%m%d%H%i%s') "
                strSQL &= " WHERE re_auto = " & Read.Auto
                My_EXECUTE(DbConnection, strSQL, WSREC.DBDir)

                cls열람.ReadingLogSave("D", Read.Auto, mUsrR.ID, "")

                Call ListLoad()
            End With
        End If
    End Sub

    Private Sub lbl요청사유_Click(sender As Object, e As EventArgs) Handles lbl요청사유.Click
        ' The reason is fetched before the combo is rebuilt with the third argument True, and is
        ' then put back as the combo text if it is not empty.
        Dim Str As String = clsEMRManagement.GetReadingReason("열람요청사유")
        Call cls열람.ComboSet_Sayu(cmbSayu, "열람요청사유", True)
        If Str <> "" Then
            cmbSayu.Text = Str
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every status option, so any change reloads the list once the form has
    ''' loaded.
    ''' </summary>
    Private Sub opt전체_CheckedChanged(sender As Object, e As EventArgs) Handles opt전체.CheckedChanged, opt거절.CheckedChanged, opt승인.CheckedChanged, opt요청.CheckedChanged, opt기간만료.CheckedChanged
        If FormLoadChk Then Call ListLoad()
    End Sub

    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        ' Header clicks and non-left buttons are ignored.
        If e.ColumnHeader = True Or e.Button <> MouseButtons.Left Then Exit Sub

        With sprList.Sheets(0)
            If TypeOf .Cells(e.Row, 0).Tag Is ReadingRecord Then
                '열람자인 경우
                Dim Read As ReadingRecord = .Cells(e.Row, 0).Tag
                ' Only approved requests open the chart through ActDbl; pending or refused ones do
                ' nothing.
                If Read.Permit = "1" Then
                    '요청대상 차트
                    ActDbl(Read.Chart, Read.Request_Symd, Read.Request_Eymd)
                End If
            End If
        End With
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Exports sprList as it is currently filtered.
        SaveExcel("열람요청리스트", sprList, True)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Prints sprList's active sheet, with today's date in the header text.
        clsSpreadPrint.SpreadEasyPrint(sprList, sprList.ActiveSheetIndex, "열람요청리스트", $"출력일자 : {Date.Now:yyyy-MM-dd}", "", "", False, CType(1, FarPoint.Win.Spread.PrintHeader), CType(1, FarPoint.Win.Spread.PrintHeader), False)
    End Sub
End Class
