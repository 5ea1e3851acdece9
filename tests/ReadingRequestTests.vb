' These tests drive the reading-permission workflow through the real forms. The constructor saves
' and forces on UseReading, seeds three users, one doctor and one admission, and resets four
' charts so each has a patient row, a January 2024 progress note and no reading rows. Each test
' opens forms through clsEMRManagement, presses their buttons and checks the reading and
' readinglog tables, the viewer's list and form state. Fire reaches private spread handlers by
' reflection. Dispose closes every open form and restores the saved flag, so each test starts with
' no forms open.
Imports System.Reflection
Imports garviLin.modEMRStructure
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup

''' <summary>
''' Reading permission with WSREC.UseReading on, as the start sets it from its config: the request
''' form, the manager's approve/reject, the viewer's search, and the reason and period settings.
''' </summary>
Public Class ReadingRequestTests
    Implements IDisposable
    ''' <summary>
    ''' Keeps the flag's value from before construction so Dispose can put it back; without it
    ''' UseReading would stay True for every later test class.
    ''' </summary>
    Private ReadOnly _useReading As Boolean

    Public Sub New()
        TestDb.Open()
        ' Saved before the assignment below; reversing the two lines would save True and leave it
        ' on after Dispose.
        _useReading = modCommon.WSREC.UseReading
        modCommon.WSREC.UseReading = True
        ' REPLACE keeps reruns from failing on duplicate keys; the requester, the auto-approving
        ' user and the manager differ in user_bu and user_etc7, which the tests rely on for their
        ' different behaviour.
        TestDb.Exec("REPLACE INTO member (user_id, user_name, user_bu, user_etc7) VALUES ('readreq', '요청자', '01', ''), ('readauto', '원무', '06', ''), ('readboss', '관리자', '01', '9')")
        ' Only the requester gets EMR뷰어 select and print rights here, which User loads through
        ' authReadFromID.
        TestDb.Exec("REPLACE INTO userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('readreq', 'EMR뷰어', '1', '1')")
        ' Clears log rows of all three test users, so assertions that count exactly one or zero
        ' log rows start from nothing.
        TestDb.Exec("DELETE FROM readinglog WHERE rl_userid LIKE 'read%'")
        TestDb.Exec("REPLACE INTO doctor (doctor_code, doctor_kwamok, doctor_name, doctor_saup) VALUES ('READD', '01', '이의사', '1')")
        ' The admission on 00001203 runs 20230301 to 20230315; the auto-approval test copies these
        ' dates by double-clicking the admission row.
        TestDb.Exec("DELETE FROM it WHERE it_chart = '00001203'")
        TestDb.Exec("INSERT INTO it (it_chart, it_fymd, it_ibymd, it_teymd) VALUES ('00001203', '20230301', '20230301', '20230315')")
        ' Each chart gets one progress note dated 20240102, inside the January 2024 window
        ' OpenViewer searches, so whether it is listed depends only on the reading permission.
        For Each chart In {"00001200", "00001201", "00001202", "00001203"}
            TestDb.Exec("DELETE FROM reading WHERE re_chart = @p0", chart)
            TestDb.Exec("DELETE FROM wj WHERE wj_chart = @p0", chart)
            TestDb.Exec("DELETE FROM progressnote WHERE prog_chart = @p0", chart)
            TestDb.Exec("INSERT INTO wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES (@p0, '박열람', 'M', '19600101')", chart)
            TestDb.Exec("INSERT INTO progressnote (prog_chart, prog_gubun, prog_saup, prog_ymd, prog_time, prog_weibgu, prog_progress) " &
                        "VALUES (@p0, 'A', '1', '20240102', '20240102093000', '2', '경과 양호')", chart)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot first, because closing a form removes it from OpenForms and
        ' would break enumeration of the live collection.
        For Each frm In Application.OpenForms.Cast(Of Form).ToList()
            frm.Close()
        Next
        modCommon.WSREC.UseReading = _useReading
    End Sub

    ''' <summary>
    ''' Builds a user with only the ID set, then fills its EMR뷰어 rights from the userauth table
    ''' seeded in the constructor.
    ''' </summary>
    Private Shared Function User(id As String) As userRecord
        Dim u As New userRecord With {.ID = id}
        modCommon.authReadFromID(u, "EMR뷰어")
        Return u
    End Function

    ''' <summary>The viewer as the start opens it, searching the chart over January 2024.</summary>
    Private Shared Function OpenViewer(chart As String) As frmEMRViewer
        Call New clsEMRManagement().EMRViewer(Nothing, User("readreq"), chart, "", Nothing, "20240101", "20240131")
        ' Single fails if a viewer from an earlier step is still open, so callers close the viewer
        ' before opening another.
        Return Application.OpenForms.OfType(Of frmEMRViewer).Single()
    End Function

    ''' <summary>Whether the viewer's list holds the progress note (01/02).</summary>
    Private Shared Function Listed(viewer As frmEMRViewer) As Boolean
        With viewer.sprEMRList.Sheets(0)
            ' The TypeOf check skips rows whose column C tag is not a list record, such as group
            ' rows, before the DirectCast could throw.
            Return Enumerable.Range(0, .RowCount).Any(Function(r) TypeOf .Cells(r, .Columns("C").Index).Tag Is emrListRecord AndAlso
                                                                  DirectCast(.Cells(r, .Columns("C").Index).Tag, emrListRecord).Code = "02")
        End With
    End Function

    ''' <summary>The manager ticks the chart's request and presses 승인 or 거절.</summary>
    Private Shared Sub Decide(chart As String, approve As Boolean, Optional sayu As String = "")
        ' Opens the manager's form as the user seeded as manager.
        Call New clsEMRManagement().Permit(User("readboss"))
        Dim frm = Application.OpenForms.OfType(Of frm열람요청관리).Single()
        With frm.sprList.Sheets(0)
            For r = 0 To .RowCount - 1
                ' Ticks the row whose 차트번호 equals the chart and unticks every other row, so only
                ' that request is approved or rejected.
                .Cells(r, .Columns("C").Index).Value = (.Cells(r, .Columns("차트번호").Index).Value = chart)
            Next
        End With
        frm.cmbSayu.Text = sayu
        ' A deadline a week ahead keeps the approval live when the viewer searches after Decide.
        frm.dtiPermit.Value = Date.Now.AddDays(7)
        If approve Then frm.btn승인.PerformClick() Else frm.btn거절.PerformClick()
        frm.Close()
    End Sub

    ''' <summary>Spread cell events come only from the mouse; the form's handler is called as the spread would.</summary>
    Private Shared Sub Fire(frm As Form, handler As String, sender As Object, ParamArray args() As Object)
        ' With exactly one argument it is the ready event args (as with KeyEventArgs or
        ' EventArgs.Empty); otherwise the arguments go to the constructor of the handler's second
        ' parameter type, so (0, 1, Left, False, False) builds cell-click args for row 0, column
        ' 1.
        Dim e = If(args.Length = 1, args(0), Activator.CreateInstance(frm.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).GetParameters()(1).ParameterType,
                                         BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, args, Nothing))
        frm.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {sender, e})
    End Sub

    <Fact>
    Public Sub RequestThenApproveThenSearchReadsTheRecord()
        Using answer As New DialogAnswer(DialogResult.Yes)
            Dim viewer = OpenViewer("00001200")
            ' Before any request the chart is not readable, so the progress note is absent.
            Assert.False(Listed(viewer))

            viewer.btn열람요청.PerformClick()
            Dim req = Application.OpenForms.OfType(Of frm열람요청).Single()
            Assert.Equal("요청", req.btn요청.Text)
            req.dtiSymd.Value = #2024-01-01#
            req.dtiEymd.Value = #2024-01-31#
            req.cmbSayu.Text = "보험 심사"
            ' A request by this user is stored pending: re_permit "0" with the typed period and
            ' reason.
            req.btn요청.PerformClick()
            Dim row = TestDb.Rows("SELECT * FROM reading WHERE re_chart = '00001200'").Rows.Cast(Of DataRow).Single()
            Assert.Equal({"0", "20240101", "20240131", "보험 심사"}, {row("re_permit"), row("re_request_symd"), row("re_request_eymd"), row("re_request_sayu")})
            ' The request is logged once with gubun 'A', tied to the request by re_auto.
            Assert.Equal(1, TestDb.Rows("SELECT * FROM readinglog WHERE rl_gubun = 'A' AND rl_userid = 'readreq' AND rl_reauto = @p0", row("re_auto")).Rows.Count)

            Decide("00001200", True)
            ' Double-clicking the approved request opens its chart and period in the viewer and searches.
            req.btnListLoad.PerformClick()
            Assert.Equal("승인", req.sprList.Sheets(0).Cells(0, req.sprList.Sheets(0).Columns("요청상태").Index).Value)
            Fire(req, "sprList_CellDoubleClick", req.sprList, 0, 1, MouseButtons.Left, False, False)
            Assert.Equal("00001200", viewer.txtChart.Text)
            Assert.True(Listed(viewer))
            ' Hovering over the button lists the allowed period.
            Fire(viewer, "btn열람요청_MouseEnter", viewer.btn열람요청, EventArgs.Empty)
            ' The tooltip is built on MouseEnter, so it holds the approved period only after the
            ' handler runs.
            Assert.Contains("2024-01-01~2024-01-31", viewer.btn열람요청.Tooltip)
        End Using
    End Sub

    <Fact>
    Public Sub RejectedOrExpiredRequestsAreNotRead()
        ' Two pending requests (one is rejected below) and an approval that ran out.
        For Each chart In {"00001201", "00001202", "00001203"}
            ' 00001202 is inserted already approved (re_permit "1"); the other two stay pending.
            TestDb.Exec("INSERT INTO reading (re_chart, re_request_id, re_request_symd, re_request_eymd, re_request_inymd, re_request_indate, re_permit) " &
                        "VALUES (@p0, 'readreq', '20240101', '20240131', DATE_FORMAT(NOW(), '%Y%m%d'), DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'), @p1)",
                        chart, If(chart = "00001202", "1", "0"))
        Next
        ' An end date already past turns the approval of 00001202 into an expired one.
        TestDb.Exec("UPDATE reading SET re_permit_edate = '20240201000000' WHERE re_chart = '00001202'")
        Using answer As New DialogAnswer(DialogResult.OK)
            Decide("00001201", False, "목적 불명")
            Assert.Equal("목적 불명", TestDb.Rows("SELECT re_permit_sayu FROM reading WHERE re_chart = '00001201'").Rows(0)(0))
            ' Neither the rejected nor the expired chart shows its note.
            For Each chart In {"00001201", "00001202"}
                Dim viewer = OpenViewer(chart)
                Assert.False(Listed(viewer))
                viewer.Close()
            Next

            ' The requester's list: 거절 shows the reason, 기간만료 the expired permit in red.
            Call New clsEMRManagement().Request(User("readreq"))
            Dim req = Application.OpenForms.OfType(Of frm열람요청).Single()
            With req.sprList.Sheets(0)
                ' Checking the option reloads the list, which the next assertion reads.
                req.opt거절.Checked = True
                Assert.Equal({"00001201", "목적 불명"}, {.Cells(0, .Columns("요청차트번호").Index).Value, .Cells(0, .Columns("거절사유").Index).Value})
                ' 기간만료 lists the expired approval alone, not the pending or the rejected request.
                req.opt기간만료.Checked = True
                Assert.Equal(1, .RowCount)
                ' Column 1 of the expired row is drawn red.
                Assert.Equal({"00001202", Color.Red.Name}, {.Cells(0, .Columns("요청차트번호").Index).Value, .Cells(0, 1).ForeColor.Name})
            End With
        End Using
    End Sub

    <Fact>
    Public Sub AutoApprovalOverlapWarningAndWithdrawal()
        Dim y, m, d As Integer
        ' Reads the configured approval period as years, months and days, which fixes the expected
        ' end date below.
        cls열람.GetDate_Reading("승인기간", y, m, d)
        Call New clsEMRManagement().Request(User("readauto"), "00001203")
        Dim req = Application.OpenForms.OfType(Of frm열람요청).Single()
        ' For this user the request button reads "확인" instead of "요청".
        Assert.Equal("확인", req.btn요청.Text)
        ' Double-clicking the admission copies its dates.
        Fire(req, "sprit_CellDoubleClick", req.sprit, 0, 0, MouseButtons.Left, False, False)
        Assert.Equal({#2023-03-01#, #2023-03-15#}, {req.dtiSymd.Value.Date, req.dtiEymd.Value.Date})
        req.btn요청.PerformClick()
        Dim row = TestDb.Rows("SELECT * FROM reading WHERE re_chart = '00001203'").Rows.Cast(Of DataRow).Single()
        ' The end date is today plus the configured years, then months, then days; with 0, 1 and
        ' 10 it is one month and ten days from today, compared as its yyyyMMdd prefix.
        Assert.Equal({"1", "readauto", Date.Now.AddYears(y).AddMonths(m).AddDays(d).ToString("yyyyMMdd")}, {row("re_permit"), row("re_permit_id"), Left(row("re_permit_edate"), 8)})
        ' A successful request clears the chart box, so the chart is loaded again before the
        ' overlap check.
        Assert.Equal("", req.txtChart.Text)

        ' The same period again warns of the overlap; No inserts nothing.
        req.txtChart.ChartLoad("00001203")
        ' 2023-03-10 falls inside the approved 03-01 to 03-15 period, which triggers the overlap
        ' warning.
        req.dtiSymd.Value = #2023-03-10#
        Using answer As New DialogAnswer(DialogResult.No)
            req.btn요청.PerformClick()
        End Using
        ' Answering No leaves the single row from the first request.
        Assert.Equal(1, TestDb.Rows("SELECT * FROM reading WHERE re_chart = '00001203'").Rows.Count)

        ' Delete withdraws the listed request and logs it.
        req.sprList.Sheets(0).ActiveRowIndex = 0
        Using answer As New DialogAnswer(DialogResult.Yes)
            Fire(req, "sprList_KeyDown", req.sprList, New KeyEventArgs(Keys.Delete))
        End Using
        ' Withdrawal sets re_dc to "1" and keeps the row; a 'D' log row records it and the list
        ' drops it.
        Assert.Equal("1", TestDb.Rows("SELECT re_dc FROM reading WHERE re_auto = @p0", row("re_auto")).Rows(0)(0))
        Assert.Equal(1, TestDb.Rows("SELECT * FROM readinglog WHERE rl_gubun = 'D' AND rl_reauto = @p0", row("re_auto")).Rows.Count)
        Assert.Equal(0, req.sprList.Sheets(0).RowCount)
    End Sub

    <Fact>
    Public Sub ReasonsAndPeriodsRoundTrip()
        ' Snapshot of the baselist rows this test overwrites; the Finally block puts exactly these
        ' back.
        Dim saved = TestDb.Rows("SELECT * FROM baselist WHERE bl_gubun IN ('열람', '열람요청사유') OR (bl_gubun = '기간설정' AND bl_code = '퇴원후기간_일')")
        Try
            Using frm As New frm기초열람기간("승인기간")
                frm.Show()
                frm.iiMonth.Value = 1 : frm.iiDay.Value = 10 : frm.ii퇴원후기간.Value = 5
                ' Applying updates the global period settings as well as the table, which the next
                ' assertion checks.
                frm.btn적용.PerformClick()
                Assert.True(frm.Saved)
            End Using
            Assert.Equal(5, modCommon.BaseListR.기간.퇴원후기간_일)
            ' The manager's deadline follows the approval period.
            Call New clsEMRManagement().Permit(User("readboss"))
            Dim mgr = Application.OpenForms.OfType(Of frm열람요청관리).Single()
            ' Worked example: one month and ten days gives a deadline of today plus one month,
            ' then plus ten days.
            Assert.Equal({1, 10, Date.Today.AddMonths(1).AddDays(10)}, {mgr.iiMonth.Value, mgr.iiDay.Value, mgr.dtiPermit.Value.Date})

            Using frm As New frm기초열람사유("열람요청사유")
                frm.Show()
                frm.spr.Sheets(0).Cells(0, 0).Value = "진료 의뢰"
                frm.spr.Sheets(0).Cells(3, 0).Value = "보험 심사"
                ' Clicking column 1 of row 3 marks "보험 심사" as the default, which the request form
                ' later shows.
                Fire(frm, "spr_CellClick", frm.spr, 3, 1, MouseButtons.Left, False, False)
                frm.btn종료.PerformClick()
            End Using
            ' The request form's combo shows the saved default; its label opens the editor, whose 전송 hands a reason back.
            Call New clsEMRManagement().Request(User("readreq"))
            Dim req = Application.OpenForms.OfType(Of frm열람요청).Single()
            Assert.Equal("보험 심사", req.cmbSayu.Text)
            ' The timer ticks while the label's click handler runs, so it can reach the reason
            ' editor that handler opens and fire its button on row 0, column 2, handing "진료 의뢰"
            ' back.
            Using pick As New Timer With {.Interval = 50}
                AddHandler pick.Tick, Sub()
                                          Dim editor = Application.OpenForms.OfType(Of frm기초열람사유).FirstOrDefault(Function(f) f.Visible)
                                          If editor IsNot Nothing Then Fire(editor, "spr_ButtonClicked", editor.spr, 0, 2)
                                      End Sub
                pick.Start()
                Fire(req, "lbl요청사유_Click", req.lbl요청사유, EventArgs.Empty)
            End Using
            ' The combo holds only the two filled rows, in row order.
            Assert.Equal({"진료 의뢰", "보험 심사"}, req.cmbSayu.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            Assert.Equal("진료 의뢰", req.cmbSayu.Text)
        Finally
            TestDb.Exec("DELETE FROM baselist WHERE bl_gubun IN ('열람', '열람요청사유') OR (bl_gubun = '기간설정' AND bl_code = '퇴원후기간_일')")
            For Each r As DataRow In saved.Rows
                TestDb.Exec("INSERT INTO baselist VALUES (@p0, @p1, @p2, @p3, @p4)", r.ItemArray)
            Next
            ' Reloads the global base lists so the restored rows replace the values this test
            ' applied.
            modCommon.BaseListDataRead()
        End Try
    End Sub
End Class
