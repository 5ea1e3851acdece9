' Tests for the EMR viewer form, driven through the same entry call used to open it and checked
' against rows in the hosp tables and saved user settings. MakeRows rebuilds one user and one
' patient before each test, OpenViewer opens the form and fetches it, and ListRows reads the
' record list back as text for comparison. Every test closes its viewer, because OpenViewer
' expects exactly one open viewer. Tests that save a choice or setting undo it at the end.
Imports pelnodexVarSetup.clsVarSetup

Public Class ViewerSearchTests
    Private Const Chart As String = "00000800"

    ''' <summary>A user (with or without the "S" right) and a patient with three kinds of records, made afresh.</summary>
    Private Shared Sub MakeRows(userId As String, canSearch As Boolean)
        TestDb.Open()
        ' REPLACE overwrites any earlier user row, so repeated runs keep one row per user.
        TestDb.Exec("REPLACE INTO hosp.member (user_id, user_name, user_part, user_etc7) VALUES (@p0, '검색자', '1', '1')", userId)
        ' ua_select holds the right that decides whether the list is filled; printing stays
        ' allowed in both cases.
        TestDb.Exec("REPLACE INTO hosp.userauth (ua_userid, ua_program, ua_select, ua_print) VALUES (@p0, 'EMR뷰어', @p1, '1')", userId, If(canSearch, "1", "0"))
        ' Each entry is a table and its chart column joined by '|'. Old records for the chart are
        ' cleared, so the inserts below are the patient's only records.
        For Each t In {"wj|wj_chart", "firstchart|fc_chart", "vs|vs_chart", "breport|bre_chart"}
            TestDb.Exec("DELETE FROM hosp." & t.Split("|"c)(0) & " WHERE " & t.Split("|"c)(1) & " = @p0", Chart)
        Next
        TestDb.Exec("INSERT INTO hosp.wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES (@p0, '박기록', '1', '19600101')", Chart)
        ' Two first-chart visits: the one dated 20231201 falls before the 20240101 start passed on
        ' opening.
        TestDb.Exec("INSERT INTO hosp.firstchart (fc_chart, fc_fymd, fc_weibgu, fc_saup) VALUES (@p0, '20240105', '2', '1'), (@p0, '20231201', '2', '1')", Chart)
        TestDb.Exec("INSERT INTO hosp.vs (vs_chart, vs_ymd) VALUES (@p0, '20240110')", Chart)
        TestDb.Exec("INSERT INTO hosp.breport (bre_chart, bre_ymd, bre_weibgu, bre_saup) VALUES (@p0, '20240120', '2', '1')", Chart)
    End Sub

    Private Shared Function OpenViewer(userId As String) As frmEMRViewer
        ' Opening runs inside a DialogAnswer of OK that ends once the call returns.
        Using answer As New DialogAnswer(DialogResult.OK)
            Call New clsEMRManagement().EMRViewer(Nothing, New userRecord With {.ID = userId}, Chart, "", Nothing, "20240101", "20240131")
        End Using
        ' Single fails when no viewer or more than one viewer is open.
        Return Application.OpenForms.OfType(Of frmEMRViewer).Single()
    End Function

    ''' <summary>The 등록서식 sheet as "category|" header rows and form-name rows.</summary>
    Private Shared Function ListRows(viewer As frmEMRViewer) As String()
        With viewer.sprEMRList.Sheets("등록서식")
            Return Enumerable.Range(0, .RowCount).Select(Function(r) If(.GetSpanCell(r, .Columns("I").Index) IsNot Nothing, .Cells(r, .Columns("I").Index).Text & "|", .Cells(r, .Columns("서식명칭").Index).Text)).ToArray()
        End With
    End Function

    ''' <summary>A control of the viewer by its name, as the screen holds it.</summary>
    Private Shared Function Ctl(Of T As Control)(viewer As frmEMRViewer, name As String) As T
        ' The search covers nested containers, and Single requires exactly one control with that
        ' name.
        Return DirectCast(viewer.Controls.Find(name, True).Single(), T)
    End Function

    <Fact>
    Public Sub SearchListsThePatientsRecordsByCategoryWithinWardAndPeriod()
        MakeRows("searcher", True)
        Dim viewer = OpenViewer("searcher")
        Try
            ' The first chart appears as one form row even though two firstchart rows exist.
            Assert.Equal({"진료기록|", "초진차트(외래/)", "병동기록|", "바이탈사인지", "지원부서기록|", "방사선판독기록"}, ListRows(viewer))
            viewer.cmbWeibgu.SelectedIndex = 2 ' 외래
            viewer.cmdSearch.PerformClick()
            ' With 외래 chosen, the vital-sign records drop out because the vs rows carry no ward
            ' code. The first chart and the report, both coded '2', stay.
            Assert.Equal({"진료기록|", "초진차트(외래/)", "지원부서기록|", "방사선판독기록"}, ListRows(viewer))
            viewer.dtpEymd.Value = New Date(2024, 1, 15)
            viewer.cmdSearch.PerformClick()
            ' Moving the end date to the 15th drops the report dated the 20th and keeps the first
            ' chart dated the 5th.
            Assert.Equal({"진료기록|", "초진차트(외래/)"}, ListRows(viewer))
        Finally
            viewer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChosenKindsNarrowTheSearchAndTheSavedChoiceComesBackOnTheNextOpening()
        MakeRows("kindchooser", True)
        Dim viewer = OpenViewer("kindchooser")
        Using answer As New DialogAnswer(DialogResult.OK)
            Try
                viewer.btn선택조회.PerformClick()
                Assert.True(viewer.pnlFormList.Visible)
                ' Only the vital-sign kind is ticked, so the next search lists that kind alone.
                viewer.sprSelect.Sheets(0).Cells("바이탈사인지").Value = True
                viewer.cmdSearch.PerformClick()
                Assert.Equal({"병동기록|", "바이탈사인지"}, ListRows(viewer))
                Ctl(Of Button)(viewer, "btnSaveDefaultSearchInfo").PerformClick()
                viewer.Close()

                viewer = OpenViewer("kindchooser")
                ' The second opening shows the narrowed list without a search, so the saved kind
                ' choice is applied on opening.
                Assert.Equal({"병동기록|", "바이탈사인지"}, ListRows(viewer))
                viewer.btn선택취소.PerformClick()
                viewer.cmdSearch.PerformClick()
                ' Cancelling the choice brings back all six rows of the first search.
                Assert.Equal(6, ListRows(viewer).Length)
            Finally
                ' The panel is shown again if hidden before the saved choice is cancelled.
                If Not viewer.pnlFormList.Visible Then viewer.btn선택조회.PerformClick()
                Ctl(Of Button)(viewer, "btnCancelDefaultSearchInfo").PerformClick()
                viewer.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AUserWithoutTheSearchRightGetsNoList()
        MakeRows("nosearch", False)
        Dim viewer = OpenViewer("nosearch")
        Try
            ' Without the search right the chart number is still filled in, but the list stays
            ' empty.
            Assert.Equal(Chart, viewer.txtChart.Text)
            Assert.Empty(ListRows(viewer))
        Finally
            viewer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavedSettingsComeBackInTheNextViewer()
        MakeRows("settingsuser", True)
        Dim viewer = OpenViewer("settingsuser")
        ' Opens the settings, sets both boxes to the given value and saves them.
        Dim setAndSave = Sub(v As frmEMRViewer, value As Boolean)
                             v.btnEMRSetting.PerformClick()
                             Ctl(Of CheckBox)(v, "chk묶음출력안함").Checked = value
                             Ctl(Of CheckBox)(v, "chkJinryoYmdBase").Checked = value
                             Ctl(Of Button)(v, "btnSetSave").PerformClick()
                         End Sub
        Using answer As New DialogAnswer(DialogResult.OK)
            Try
                setAndSave(viewer, True)
                viewer.Close()
                viewer = OpenViewer("settingsuser")
                Assert.True(Ctl(Of CheckBox)(viewer, "chk묶음출력안함").Checked)
                Assert.True(Ctl(Of CheckBox)(viewer, "chkJinryoYmdBase").Checked)

                viewer.btnEMRSetting.PerformClick()
                Ctl(Of Button)(viewer, "btn화면저장").PerformClick()
                ' A fresh settings object reads the stored value, so the check sees what was
                ' saved.
                Assert.Contains(New garviLin.My.MySettings().Viewer_화면저장.Cast(Of String), Function(line) line.StartsWith("frmEMRViewer|"))
                Ctl(Of Button)(viewer, "btn화면초기화").PerformClick()
                Assert.Null(New garviLin.My.MySettings().Viewer_화면저장)
            Finally
                ' Both boxes are saved unchecked, so the next run starts from cleared settings.
                setAndSave(viewer, False)
                viewer.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OpeningLogsTheLoginCancelClearsAndExitLogsTheLogout()
        MakeRows("loginuser", True)
        ' Clearing earlier log rows lets Single below require exactly one row for this opening.
        TestDb.Exec("DELETE FROM hosp.loginlog WHERE ll_userid = 'loginuser'")
        Dim viewer = OpenViewer("loginuser")
        Dim logRow = Function() TestDb.Rows("SELECT ll_program, ll_outdate FROM hosp.loginlog WHERE ll_userid = 'loginuser'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("EMR뷰어", logRow()("ll_program"))
        Assert.True(IsDBNull(logRow()("ll_outdate")))

        viewer.cmdCancel.PerformClick()
        Assert.Equal("", viewer.txtChart.Text)
        Assert.Empty(ListRows(viewer))

        ' Exit disposes the form, so this test has no Finally close, and the logout time is then
        ' filled in.
        viewer.cmdExit.PerformClick()
        Assert.True(viewer.IsDisposed)
        Assert.False(IsDBNull(logRow()("ll_outdate")))
    End Sub
End Class
