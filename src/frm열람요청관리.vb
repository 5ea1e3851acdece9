' Lists reading requests from the reading table for a request-date range and one chosen status,
' and approves or rejects the ticked rows. The constructor sets both date pickers to today, loads
' the stored permit period into the year/month/day inputs and fills the combos. The list first
' loads on Shown, then again on the list button, on a status change and after each approve or
' reject. Each grid row keeps its ReadingRecord in the Tag of column 0, and Permit reads that Tag
' back to update by re_auto, log the action and reload. FormLoadChk stays False until Load, so
' change events raised during construction neither reload the list nor recompute the period.
Partial Public Class frm열람요청관리

    ''' <summary>
    ''' Permit writes mUsrR.ID as the processor id and as the log user. Nothing in this form assigns
    ''' it.
    ''' </summary>
    Friend mUsrR As pelnodexVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' Checked by the value-change handlers and the status combo handler. It becomes True only in
    ''' Load, after the constructor's own value changes have fired.
    ''' </summary>
    Private FormLoadChk As Boolean

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.


        Call pelnodexModComSpread.modComSpread.SpreadSetCursor(Me)
        ' Clears any design-time rows so the grid is empty until ListLoad runs on Shown.
        Me.sprList.Sheets(0).RowCount = 0


        Me.dtiSymd.Value = Date.Now
        Me.dtiEymd.Value = Date.Now
        ' Clear runs before ComboSet. Both raise change events while FormLoadChk is still False,
        ' so neither triggers a reload.
        Clear()
        ComboSet()
    End Sub
    Private Sub frm열람요청관리_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormLoadChk = True
    End Sub
    Private Sub frm열람요청관리_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call ListLoad()
    End Sub
    Private Sub ComboSet()
        ' Values 0, 1 and 2 are the re_permit codes used by the ListLoad filter and written by
        ' Permit. Index 0 is the unprocessed status, so the first list shows pending requests.
        pelnodexModCommon.csCombo.ItemsAdd(Me.cmb처리, "미처리", New Object() {"0"})
        pelnodexModCommon.csCombo.ItemsAdd(Me.cmb처리, "승인", New Object() {"1"})
        pelnodexModCommon.csCombo.ItemsAdd(Me.cmb처리, "거절", New Object() {"2"})
        Me.cmb처리.SelectedIndex = 0

        ' Fills the rejection-reason combo whose text Permit stores on a reject. lbl사유_Click
        ' refills it with True instead of False.
        pelnodexModCommon.cls열람.ComboSet_Sayu(Me.cmbSayu, "열람거절사유", False)
    End Sub
    Private Sub Clear()
        Dim 년 As Integer, 월 As Integer, 일 As Integer
        ' Reads the stored "승인기간" period into 년, 월, 일, which Clear_Permit then shows and applies.
        pelnodexModCommon.cls열람.GetDate_Reading("승인기간", 년, 월, 일)
        Clear_Permit(년, 월, 일)
    End Sub
    Private Sub iiYear_ValueChanged(sender As Object, e As EventArgs) Handles iiYear.ValueChanged, iiMonth.ValueChanged, iiDay.ValueChanged
        If FormLoadChk = False Then Exit Sub
        ' Only the control the user is typing in recomputes the period. The values that
        ' Clear_Permit sets on the unfocused inputs are ignored here.
        If DirectCast(sender, DevComponents.Editors.IntegerInput).Focused = False Then Exit Sub

        Clear_Permit(Me.iiYear.Value, Me.iiMonth.Value, Me.iiDay.Value)

    End Sub
    Private Sub Clear_Permit(y As Integer, m As Integer, d As Integer)
        Me.iiYear.Value = y
        Me.iiMonth.Value = m
        Me.iiDay.Value = d

        ' Adds years, then months, then days to the current time. For example, 0/1/0 on the 31st
        ' of a month that is followed by a 30-day month gives the 30th, because AddMonths clamps
        ' to the month end.
        Me.dtiPermit.Value = Date.Now.AddYears(y).AddMonths(m).AddDays(d)
    End Sub
    Private Sub ListLoad()
        Me.sprList.Sheets(0).RowCount = 0
        ' The subqueries attach the patient name (the first wj row with the chart) and the
        ' requester name. They are read below as suname and requestname.
        Dim strSQL As String = " SELECT *, (SELECT wj_suname FROM wj WHERE wj_chart = re_chart LIMIT 1) suname, (SELECT user_name FROM member WHERE user_id = re_request_id) requestname FROM reading "
        ' Request dates are compared as yyyyMMdd strings, where string order equals date order.
        ' Both ends are inclusive.
        strSQL &= " WHERE re_request_inymd >= '" & Format(Me.dtiSymd.Value, "yyyyMMdd") & "' "
        strSQL &= " AND re_request_inymd <= '" & Format(Me.dtiEymd.Value, "yyyyMMdd") & "' "
        ' IN holds one code, so only the status chosen in cmb처리 is listed.
        strSQL = strSQL & " AND re_permit IN ('" & pelnodexModCommon.csCombo.SelectedValue(Me.cmb처리) & "') "
        strSQL = strSQL & " AND re_dc <> '1' "
        strSQL = strSQL & " ORDER BY re_permit, re_request_indate "

        Dim dt As DataTable = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.DbConnection, strSQL, pelnodexModCommon.modCommon.WSREC.DBDir)
        ' When nothing matches, the sheet keeps the 0 rows set at the start.
        If dt.Rows.Count > 0 Then
            With Me.sprList.Sheets(0)
                .RowCount = dt.Rows.Count
                Dim R As Integer = -1
                For Each v As DataRow In dt.Rows
                    Dim reading As pelnodexModCommon.cls열람.ReadingRecord = pelnodexModCommon.cls열람.readReadFromDR(v)
                    R += 1
                    Dim strSta As String = ""
                    Dim staColor As Color = Color.Empty
                    ' Any code other than 1 or 2, including 0, is shown as a blue request.
                    Select Case reading.Permit
                        Case "1"
                            strSta = "승인" : staColor = Color.Green
                        Case "2"
                            strSta = "거절" : staColor = Color.Red
                        Case Else
                            strSta = "요청" : staColor = Color.Blue
                    End Select
                    ' Permit takes the record back from this Tag to find re_auto, so every row
                    ' must carry its own record.
                    .Cells(R, 0).Tag = reading

                    .Cells(R, .Columns("신청일시").Index).Value = pelnodexModCommon.modCommon.sFormat(reading.Request_inDate, "0000-00-00 00:00:00")
                    .Cells(R, .Columns("상태").Index).Value = strSta
                    .Cells(R, .Columns("상태").Index).ForeColor = staColor

                    ' Appending "" turns a DBNull name into an empty string before Trim.
                    .Cells(R, .Columns("요청자").Index).Value = Trim(v.Item("requestname") & "") & "(" & reading.Request_ID & ")"
                    .Cells(R, .Columns("처리자").Index).Value = $"{pelnodexModCommon.MemberRepository.GetName(reading.Permit_ID)}({reading.Permit_ID})"

                    .Cells(R, .Columns("차트번호").Index).Value = reading.Chart
                    .Cells(R, .Columns("수진자명").Index).Value = Trim(v.Item("suname") & "")

                    .Cells(R, .Columns("시작일자").Index).Value = pelnodexModCommon.modCommon.sFormat(reading.Request_Symd, "0000-00-00")
                    .Cells(R, .Columns("종료일자").Index).Value = pelnodexModCommon.modCommon.sFormat(reading.Request_Eymd, "0000-00-00")
                    .Cells(R, .Columns("요청사유").Index).Value = reading.Request_Sayu

                    ' Permit stores yyyyMMddHHmmss here on approval and NULL on rejection.
                    ' Date.MinValue is the fallback passed to getDate.
                    .Cells(R, .Columns("요청승인기간").Index).Value = pelnodexModCommon.modCommon.getDate(reading.Permit_eDate, Date.MinValue).ToString("yyyy-MM-dd HH:mm")

                Next
            End With
        End If
        dt.Dispose()
    End Sub
    Private Sub btn승인_Click(sender As Object, e As EventArgs) Handles btn승인.Click
        Permit(True)
    End Sub
    Private Sub btn거절_Click(sender As Object, e As EventArgs) Handles btn거절.Click
        Permit(False)
    End Sub
    ''' <summary>
    ''' Approves (until dtiPermit) or rejects (with the reason in cmbSayu) every ticked request, logs
    ''' each as the request form does, and reloads the list.
    ''' </summary>
    Private Sub Permit(Approve As Boolean)
        ' Approvals store an empty reason. Rejections store the trimmed combo text.
        Dim sayu As String = If(Approve, "", Trim(Me.cmbSayu.Text))
        ' A rejected request has no permit end (NULL), so it never counts as an expired permit.
        Dim permitEdate As Object = If(Approve, CObj(Format(Me.dtiPermit.Value, "yyyyMMddHHmmss")), DBNull.Value)
        ' The UPDATE names the reading table without a database, so the shared connection is
        ' switched to DBDir first. ListLoad passes DBDir to My_SELECT instead.
        pelnodexModCommon.modCommon.DbConnection.ChangeDatabase(pelnodexModCommon.modCommon.WSREC.DBDir)
        With Me.sprList.Sheets(0)
            For R As Integer = 0 To .RowCount - 1
                ' Only rows ticked in column C are processed. The C header click can tick every
                ' row at once.
                If Not CBool(.Cells(R, .Columns("C").Index).Value) Then Continue For
                Dim reading As pelnodexModCommon.cls열람.ReadingRecord = .Cells(R, 0).Tag
                ' The row is updated by its re_auto key. The processing dates come from the
                ' server's now(), as yyyyMMdd and yyyyMMddHHmmss strings.
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand(" UPDATE reading SET re_permit = @permit, re_permit_id = @id, re_permit_edate = @edate, " &
                                                                     " re_permit_inymd = DATE_FORMAT(now(), '%Y%m%d'), re_permit_indate = DATE_FORMAT(now(), '%Y%m%d%H%i%s'), " &
                                                                     " re_permit_sayu = @sayu WHERE re_auto = @auto ", pelnodexModCommon.modCommon.DbConnection)
                    cmd.Parameters.AddWithValue("@permit", If(Approve, "1", "2"))
                    cmd.Parameters.AddWithValue("@id", mUsrR.ID)
                    cmd.Parameters.AddWithValue("@edate", permitEdate)
                    cmd.Parameters.AddWithValue("@sayu", sayu)
                    cmd.Parameters.AddWithValue("@auto", reading.Auto)
                    cmd.ExecuteNonQuery()
                End Using
                ' Each update is followed by one log entry, coded P for approve and R for reject.
                pelnodexModCommon.cls열람.ReadingLogSave(If(Approve, "P", "R"), reading.Auto, mUsrR.ID, sayu)
            Next
        End With
        ' Reloads with the same filter, so rows that are no longer in the selected status drop out
        ' of the list.
        Call ListLoad()
    End Sub
    Private Sub btnListLoad_Click(sender As Object, e As EventArgs) Handles btnListLoad.Click
        Call ListLoad()
    End Sub

    Private Sub btn종료_Click(sender As Object, e As EventArgs) Handles btn종료.Click
        Me.Close()

    End Sub

    Private Sub cmb처리_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb처리.SelectedIndexChanged
        ' Skips the SelectedIndex = 0 set in ComboSet, since the first load happens on Shown.
        If FormLoadChk = False Then Exit Sub
        ListLoad()
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick

        With Me.sprList.Sheets(0)
            If e.ColumnHeader = True Then
                ' Only a header click on column C toggles all checks. Other header clicks do
                ' nothing.
                If e.Column = .Columns("C").Index Then Call pelnodexModComSpread.modComSpread.CheckAll_SpreadHeader(Me.sprList, e)
            End If
        End With
    End Sub


    Private Sub lbl사유_Click(sender As Object, e As EventArgs) Handles lbl사유.Click
        ' A non-empty result becomes the combo text after the combo is refilled.
        Dim strSayu As String = clsEMRManagement.GetReadingReason("열람거절사유")

        pelnodexModCommon.cls열람.ComboSet_Sayu(Me.cmbSayu, "열람거절사유", True)
        If strSayu <> "" Then Me.cmbSayu.Text = strSayu
    End Sub

    Private Sub lbl년월일_Click(sender As Object, e As EventArgs) Handles lbl년월일.Click
        ' After the setting is changed, the stored period is read again and the permit date is
        ' recomputed from the current time.
        clsEMRManagement.ReadingDateSetting("승인기간")
        Dim 년 As Integer, 월 As Integer, 일 As Integer
        pelnodexModCommon.cls열람.GetDate_Reading("승인기간", 년, 월, 일)
        Clear_Permit(년, 월, 일)
    End Sub
    Private Sub btn외래기간_Click(sender As Object, e As EventArgs) Handles btn외래기간.Click
        ' Only changes the "외래조회기간" setting. Nothing on this form reloads afterwards.
        Call garviLin.clsEMRManagement.ReadingDateSetting("외래조회기간")

    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Exports the grid as currently loaded, under the name "열람요청리스트".
        Call pelnodexModComSpread.modComSpread.SaveExcel("열람요청리스트", Me.sprList, True)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Prints the active sheet with a title and today's print date, with both header options
        ' set to Show.
        Call pelnodexModComSpread.clsSpreadPrint.SpreadEasyPrint(Me.sprList, Me.sprList.ActiveSheetIndex,
                                                          "열람요청리스트",
                                                          $"출력일자 : {Date.Now:yyyy-MM-dd}",
                                                          "", "", False,
                                                          FarPoint.Win.Spread.PrintHeader.Show,
                                                          FarPoint.Win.Spread.PrintHeader.Show,
                                                          False)
    End Sub
End Class
