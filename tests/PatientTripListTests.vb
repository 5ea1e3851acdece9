' Tests the visit-log screen that clsEMRManagement.EMRPatientTripList opens: listing
' patienttriplist rows for a period, blanking repeated values, filtering by place and by patient,
' the print header, and refusal without rights. The constructor sets up two users, tripclerk with
' select and print rights and tripnoright with none, then writes visits of two patients over three
' days. SetPeriod covers only the first two of those days, and Grid flattens the result for exact
' comparison.
Imports pelnodexModCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup.clsVarSetup

Public Class PatientTripListTests
    Public Sub New()
        TestDb.Open()
        TestDb.Exec("REPLACE INTO hosp.member (user_id, user_name, user_part, user_etc7) VALUES ('tripclerk', '지원실', '3', '9'), ('tripnoright', '무권한', '3', '')")
        TestDb.Exec("DELETE FROM hosp.userauth WHERE ua_userid IN ('tripclerk', 'tripnoright')")
        TestDb.Exec("INSERT INTO hosp.userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('tripclerk', '지원실방문기록', '1', '1'), ('tripclerk', 'EMR뷰어', '1', '1')")
        TestDb.Exec("DELETE FROM hosp.wj WHERE wj_chart BETWEEN '00001300' AND '00001399'")
        TestDb.Exec("INSERT INTO hosp.wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES ('00001301', '박방문', '1', '19600101'), ('00001302', '이검사', '2', '19800202')")
        TestDb.Exec("DELETE FROM hosp.patienttriplist WHERE ptl_chart BETWEEN '00001300' AND '00001399'")
        ' The rows are inserted out of time order, so the expected grid also checks the sort. The
        ' last row's day lies outside SetPeriod's range.
        TestDb.Exec("INSERT INTO hosp.patienttriplist (ptl_date, ptl_ymd, ptl_chart, ptl_suname, ptl_gubun, ptl_gubunname, ptl_computername, ptl_inuser) VALUES " &
                    "('20010305100000', '20010305', '00001301', '박방문', '04', '물리치료실', 'PC2', 'tripclerk'), ('20010305090000', '20010305', '00001301', '박방문', '03', '검사실', 'PC1', 'tripclerk'), " &
                    "('20010305093000', '20010305', '00001301', '박방문', '03', '검사실', 'PC1', 'tripclerk'), ('20010306110000', '20010306', '00001301', '박방문', '03', '검사실', 'PC1', 'tripclerk'), " &
                    "('20010306120000', '20010306', '00001302', '이검사', '05', '방사선실', 'PC3', 'tripclerk'), ('20010307090000', '20010307', '00001302', '이검사', '03', '검사실', 'PC1', 'tripclerk')")
    End Sub

    ''' <summary>The grid's rows as "일시|차트|수진자|지원실|방문일시".</summary>
    Private Shared Function Grid(frm As FrmEMRPatientTripList) As String()
        Dim sh = frm.sprList.ActiveSheet
        ' Each row becomes its first five cells joined by "|", so blanked cells show as adjacent
        ' bars.
        Return Enumerable.Range(0, sh.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(0, 5).Select(Function(c) CStr(sh.Cells(r, c).Value)))).ToArray()
    End Function

    Private Shared Sub SetPeriod(frm As FrmEMRPatientTripList)
        frm.dtpSymd.Value = New Date(2001, 3, 5)
        frm.dtpEymd.Value = New Date(2001, 3, 6)
    End Sub

    <Fact>
    Public Sub TheStartListsTheVisitsOfThePeriodGroupedAndPrintsThem()
        ' As the start does for "triplist": the user's rights for the screen, then the host entry.
        Dim clerk As New userRecord With {.ID = "tripclerk"}
        ' The rights for the screen are loaded into clerk before the call, which reads them from
        ' the record.
        modCommon.authReadFromID(clerk, "지원실방문기록", False)
        ' A True result leaves the screen open as a non-modal form, which is found next.
        Assert.True(New clsEMRManagement().EMRPatientTripList(modCommon.DbConnection, modCommon.WSREC, modCommon.WorkKwaSuRecords, clerk))
        Dim frm = Application.OpenForms.OfType(Of FrmEMRPatientTripList).Single()
        Try
            SetPeriod(frm)
            frm.cmdOk.PerformClick()
            ' Rows are sorted by time within each day. A cell is blanked when it repeats the row
            ' above within the same group: the second 검사실 visit blanks everything but its time, a
            ' change of place shows only the place, and a new chart on the same day blanks only
            ' the date.
            Assert.Equal({"2001-03-05|00001301|박방문|검사실|2001-03-05 09:00:00",
                          "||||2001-03-05 09:30:00",
                          "|||물리치료실|2001-03-05 10:00:00",
                          "2001-03-06|00001301|박방문|검사실|2001-03-06 11:00:00",
                          "|00001302|이검사|방사선실|2001-03-06 12:00:00"}, Grid(frm))
            ' Yes answers the print confirmation. The header is read back from PrintInfo
            ' afterwards.
            Using answer As New DialogAnswer(DialogResult.Yes)
                frm.cmdPrint.PerformClick()
            End Using
            Dim header = frm.sprList.ActiveSheet.PrintInfo.Header
            Assert.Contains("/c지원실환자방문기록", header)
            Assert.Contains("기간 : 2001년 03월 05일 ~ 2001년 03월 06일        해당지원실 : 전체", header)

            ' Index 1 limits the list to one place, and only the 검사실 rows remain. Index 0 is the
            ' all-places choice shown in the header.
            frm.cmbJiwon.SelectedIndex = 1
            frm.cmdOk.PerformClick()
            Assert.Equal({"2001-03-05|00001301|박방문|검사실|2001-03-05 09:00:00",
                          "||||2001-03-05 09:30:00",
                          "2001-03-06|00001301|박방문|검사실|2001-03-06 11:00:00"}, Grid(frm))

            frm.cmbJiwon.SelectedIndex = 0
            ' With chkAll off, the patient picked through injukSeek limits the list to that chart.
            frm.chkAll.Checked = False
            frm.injukSeek("00001302")
            frm.cmdOk.PerformClick()
            Assert.Equal({"2001-03-06|00001302|이검사|방사선실|2001-03-06 12:00:00"}, Grid(frm))
        Finally
            frm.cmdExit.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub TheListIsRefusedWithoutTheRights()
        Dim host As New clsEMRManagement
        Dim ws = modCommon.WSREC
        ' PassYn is turned on in the workstation record passed to the call, which makes
        ' EMRPatientTripList return False without opening the screen. OK answers the message box.
        ws.PassYn = True
        Dim clerk As New userRecord With {.ID = "tripclerk"}
        modCommon.authReadFromID(clerk, "지원실방문기록", False)
        Try
            Using answer As New DialogAnswer(DialogResult.OK)
                Assert.False(host.EMRPatientTripList(modCommon.DbConnection, ws, modCommon.WorkKwaSuRecords, clerk))
            End Using
            Assert.Empty(Application.OpenForms.OfType(Of FrmEMRPatientTripList))
        Finally
            ' PassYn is reset and the record is stored back, so the other tests are not refused.
            ws.PassYn = False
            modCommon.WSREC = ws
        End Try

        Dim noRight As New userRecord With {.ID = "tripnoright"}
        modCommon.authReadFromID(noRight, "지원실방문기록", False)
        ' A user without rights still gets the screen, but the search lists none of the test
        ' visits. Any message box it raises is answered OK.
        Assert.True(host.EMRPatientTripList(modCommon.DbConnection, modCommon.WSREC, modCommon.WorkKwaSuRecords, noRight))
        Dim frm = Application.OpenForms.OfType(Of FrmEMRPatientTripList).Single()
        Try
            SetPeriod(frm)
            Using answer As New DialogAnswer(DialogResult.OK)
                frm.cmdOk.PerformClick()
            End Using
            Assert.DoesNotContain(Grid(frm), Function(row) row.Contains("00001301"))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheViewersButtonManagesTheFormListItsSheetShows()
        Using answer As New DialogAnswer(DialogResult.OK)
            Call New clsEMRManagement().EMRViewer(Nothing, New userRecord With {.ID = "tripclerk"}, "00001301")
        End Using
        Dim viewer = Application.OpenForms.OfType(Of frmEMRViewer).Single()
        Dim managed As String() = Nothing
        Try
            ' The timer polls for the form-list dialog, records the form names its sheet shows,
            ' then closes the dialog by setting DialogResult.
            Using timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub()
                                           Dim dlg = Application.OpenForms.OfType(Of FrmEMRFormList).FirstOrDefault()
                                           If dlg Is Nothing Then Exit Sub
                                           Dim sv = dlg.sprList.Sheets(0)
                                           managed = Enumerable.Range(0, sv.RowCount).Select(Function(r) CStr(CellX(sv, r, "서식명칭").Value)).ToArray()
                                           dlg.DialogResult = DialogResult.OK
                                       End Sub
                ' Written just before the click: EMRFormListTests, run by others on this database, clears the table.
                TestDb.Exec("REPLACE INTO hosp.emrformlist (efl_index, efl_code, efl_name) VALUES ('05', 'TRPF', '방문서식')")
                timer.Start()
                ' The settings button is clicked before the form-list button, which opens the
                ' dialog the timer handles.
                viewer.btnEMRSetting.PerformClick()
                viewer.btn서식리스트관리.PerformClick()
            End Using
            Assert.Contains("방문서식", managed)
            viewer.cmdSearch.PerformClick()
            Dim sheet = viewer.sprEMRList.Sheets(1)
            ' After a new search, the viewer's second sheet lists the form that was added in the
            ' table.
            Assert.Contains("방문서식", Enumerable.Range(0, sheet.RowCount).Select(Function(r) CStr(CellX(sheet, r, "서식명칭").Value)))
        Finally
            viewer.Close()
            TestDb.Exec("DELETE FROM hosp.emrformlist WHERE efl_code = 'TRPF'")
        End Try
    End Sub
End Class
