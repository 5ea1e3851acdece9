' Drives the patient-picking forms against the live database: the admission list, the visit list,
' the claim batch list, and the EMR viewer's batch search, which takes its charts from the visit
' list. The constructor clears every row for charts 00001100 to 00001199 and the PICK doctor. It
' also creates any missing monthly jinryo1 tables and claim table by copying the layout of
' existing ones, so each test inserts into known, empty tables. Mouse and OnModal act as the user
' would: Mouse turns a cell into pixel coordinates and calls the control's protected mouse
' handler, and OnModal waits on a timer for a modal dialog and then acts on it.
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexVarSetup.clsVarSetup

Public Class PatientPickerTests
    Public Sub New()
        TestDb.Open()
        TestDb.Exec("DELETE FROM hosp.wj WHERE wj_chart BETWEEN '00001100' AND '00001199'")
        TestDb.Exec("DELETE FROM hosp.it WHERE it_chart BETWEEN '00001100' AND '00001199'")
        TestDb.Exec("DELETE FROM hosp.bsh WHERE bsh_chart BETWEEN '00001100' AND '00001199'")
        TestDb.Exec("DELETE FROM hosp.progressnote WHERE prog_chart BETWEEN '00001100' AND '00001199'")
        TestDb.Exec("DELETE FROM hosp.doctor WHERE doctor_code = 'PICK'")
        TestDb.Exec("DELETE FROM hosp.chasulist WHERE cl_ym = '203104'")
        TestDb.Exec("INSERT INTO hosp.doctor (doctor_code, doctor_saup, doctor_kwamok, doctor_ymd) VALUES ('PICK', '1', '01', '20000101')")
        ' The loop covers the fixed month table the visit-list test writes to and the current
        ' month's table the batch-search test writes to.
        For Each t In {"jr203103", "jr" & Format(Date.Now, "yyyyMM")}
            ' jr202612 is the layout template, so the template itself is not recreated from its
            ' own layout.
            If t <> "jr202612" Then TestDb.Exec($"CREATE TABLE IF NOT EXISTS jinryo1.{t} LIKE jinryo1.jr202612")
            TestDb.Exec($"DELETE FROM jinryo1.{t} WHERE jr_chart BETWEEN '00001100' AND '00001199'")
        Next
        TestDb.Exec("CREATE TABLE IF NOT EXISTS claim1.gi1b01203104 LIKE claim1.gi1001202612")
        TestDb.Exec("DELETE FROM claim1.gi1b01203104 WHERE gi_chart BETWEEN '00001100' AND '00001199'")
    End Sub

    ''' <summary>
    ''' Inserts a minimal hosp.wj row with a fixed sex and birthday. jinchal defaults to an empty
    ''' string, and the visit-list test sets it to check the value shown for the patient.
    ''' </summary>
    Private Shared Sub Patient(chart As String, name As String, Optional jinchal As String = "")
        TestDb.Exec("INSERT INTO hosp.wj (wj_chart, wj_suname, wj_sex, wj_birthday, wj_jinchal) VALUES (@p0, @p1, '1', '19800101', @p2)", chart, name, jinchal)
    End Sub

    ''' <summary>A mouse press (or double click) on a cell as the user makes it; row -1 is the column header.</summary>
    Private Shared Sub Mouse(spr As FpSpread, row As Integer, col As Integer, button As MouseButtons, Optional twice As Boolean = False)
        Dim s = spr.ActiveSheet
        ' The control is refreshed before its row and column sizes are read to place the click.
        spr.Refresh()
        ' x is 4 pixels inside the cell: the row header width if it is visible, plus the widths of
        ' the visible columns before col. Hidden columns add 0, since they take no space. For
        ' example, with a 40-pixel row header and columns 0 and 1 each 60 wide, col 2 gives 4 + 40
        ' + 120 = 164. Scroll offsets are not counted, so the target cell must be visible without
        ' scrolling.
        Dim x = 4 + If(s.RowHeader.Visible, s.RowHeader.Columns(0).Width, 0) + Enumerable.Range(0, col).Sum(Function(c) If(s.Columns(c).Visible, s.Columns(c).Width, 0))
        ' Row -1 gives y = 4, inside the column header band. Any other row adds the header height
        ' and the heights of the visible rows above it, in the same way as x.
        Dim y = 4 + If(row < 0, 0, If(s.ColumnHeader.Visible, s.ColumnHeader.Rows(0).Height, 0) + Enumerable.Range(0, row).Sum(Function(r) If(s.Rows(r).Visible, s.Rows(r).Height, 0)))
        ' Reflection reaches Control's protected OnMouseDown or OnMouseDoubleClick. The call
        ' dispatches to the spread's own override, so its click handling runs as it does for a
        ' real press.
        Dim handler = GetType(Control).GetMethod(If(twice, "OnMouseDoubleClick", "OnMouseDown"), BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The click count is 2 for a double click and 1 otherwise, and the button is passed
        ' through unchanged.
        handler.Invoke(spr, {New MouseEventArgs(button, If(twice, 2, 1), CInt(x), CInt(y), 0)})
    End Sub

    ''' <summary>Runs act on the modal dialog of type T once it is shown.</summary>
    Private Shared Function OnModal(Of T As Form)(act As Action(Of T)) As Timer
        ' A WinForms timer ticks through the message loop, and ShowDialog keeps that loop running,
        ' so the tick runs while the dialog blocks the caller. The caller disposes the returned
        ' timer, which stops the polling if the dialog never appears.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' Only forms with Modal set count, so a non-modal instance of
                                   ' the same type is ignored.
                                   Dim dlg = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Modal)
                                   If dlg Is Nothing Then Exit Sub
                                   ' The timer is stopped before act runs, so the action runs once
                                   ' even if act takes longer than one interval.
                                   timer.Stop()
                                   act(dlg)
                               End Sub
        timer.Start()
        Return timer
    End Function

    <Fact>
    Public Sub AdmissionListHandsBackTheDoubleClickedStay()
        ' Chart 00001101 gets three stays: one with a discharge date, one still open (empty
        ' it_teymd), and one with it_dc = '1'. The row count of 2 below shows that the it_dc row
        ' is left out.
        TestDb.Exec("INSERT INTO hosp.it (it_chart, it_fymd, it_ibymd, it_teymd, it_bscode, it_dc) VALUES " &
                    "('00001101', '20250101', '20250101', '20250120', '301020305', ''), ('00001101', '20250101', '20260601', '', '', ''), " &
                    "('00001101', '20250101', '20260301', '20260302', '', '1')")
        Using frm As New frm입퇴원리스트(frm입퇴원리스트.GetDataTable("00001101"))
            frm.Show()
            With frm.spr.Sheets(0)
                Assert.Equal(2, .RowCount)
                ' Stored yyyyMMdd values are shown with dashes, and bscode 301020305 is shown
                ' split 3/4/2 as 301/0203/05.
                Assert.Equal({"퇴원", "2025-01-01", "2025-01-01", "2025-01-20", "301/0203/05"}, Enumerable.Range(0, 5).Select(Function(c) CStr(.Cells(0, c).Value)))
                Assert.Equal("입원", .Cells(1, .Columns("상태").Index).Value)
            End With
            ' Double-clicking row 0 hands back that stay's admit and discharge dates in raw
            ' yyyyMMdd form and hides the form, while the object stays usable for reading the
            ' results.
            Mouse(frm.spr, 0, 2, MouseButtons.Left, True)
            Assert.Equal("20250101", frm.SelectedAdmitDate)
            Assert.Equal("20250120", frm.rtTeymd)
            Assert.False(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub VisitListFiltersByTypeAndHandsBackTheTickedCharts()
        Patient("00001111", "외래환자", "내과")
        Patient("00001112", "입원환자", "내과")
        TestDb.Exec("INSERT INTO hosp.bsh (bsh_chart, bsh_ymd, bsh_ibymd, bsh_jinchal) VALUES ('00001112', '20260101', '20260101', '정신과')")
        ' One outpatient visit (jr_weibgu 2), two visits of one inpatient (jr_weibgu 1), and one
        ' outpatient visit with jr_dc = '1' for chart 00001113.
        TestDb.Exec("INSERT INTO jinryo1.jr203103 (jr_saup, jr_chart, jr_suname, jr_ymd, jr_weibgu, jr_sex, jr_birthday, jr_dc) VALUES " &
                    "('1', '00001111', '외래환자', '20310305', '2', '1', '19800101', ''), ('1', '00001112', '입원환자', '20310310', '1', '1', '19800101', ''), " &
                    "('1', '00001112', '입원환자', '20310320', '1', '1', '19800101', ''), ('1', '00001113', '취소환자', '20310311', '2', '1', '19800101', '1')")
        ' The last argument "2" starts the list filtered to jr_weibgu 2. The single row shows that
        ' both the inpatient and the jr_dc row are left out.
        Using frm As New frm진료환자리스트(#2031-03-01#, #2031-03-31#, "2")
            frm.Show()
            With frm.PatientGrid.Sheets(0)
                Assert.Equal(1, .RowCount)
                Assert.Equal("내과", .Cells(0, .Columns("진료실").Index).Value)
                frm.opt전체.Checked = True
                frm.btn조회.PerformClick()
                ' With the all-types option, the two inpatient visits merge into one row, listed
                ' before the outpatient.
                Assert.Equal({"00001112", "00001111"}, Enumerable.Range(0, .RowCount).Select(Function(r) CStr(.Cells(r, .Columns("차트").Index).Value)))
                Assert.Equal({"입원", "외래"}, Enumerable.Range(0, .RowCount).Select(Function(r) CStr(.Cells(r, .Columns("외/입").Index).Value)))
                ' The merged row's period joins its earliest and latest visit dates with a tilde.
                Assert.Equal("2031-03-10 ~ 2031-03-20", .Cells(0, .Columns("진료기간").Index).Value)
                ' For this inpatient the room comes from bsh_jinchal, not from the 내과 in hosp.wj.
                Assert.Equal("정신과", .Cells(0, .Columns("진료실").Index).Value)
                ' Clicking column C's header (row -1) ticks every row. 추가 then hands back both
                ' charts in grid order.
                Mouse(frm.PatientGrid, -1, .Columns("C").Index, MouseButtons.Left)
                frm.btn추가.PerformClick()
            End With
            Assert.Equal({"00001112", "00001111"}, frm.ListChart)
        End Using
    End Sub

    <Fact>
    Public Sub ClaimListHandsBackTheTickedPatientsOfTheClickedBatch()
        ' Two batches for cl_ym 203104 that differ only in cl_gubun and cl_chasu.
        TestDb.Exec("INSERT INTO hosp.chasulist (cl_ym, cl_yh, cl_saup, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_chunggu) VALUES " &
                    "('203104', '0', '1', '1', '1', 'b', '01', '05', '0', '1'), ('203104', '0', '1', '1', '1', 'l', '02', '05', '0', '1')")
        ' Chart 00001121 has two rows (gi_dup 0 and 1). Chart 00001123 has gi_week '1', unlike the
        ' batches' '0'.
        TestDb.Exec("INSERT INTO claim1.gi1b01203104 (gi_saup, gi_weibgu, gi_week, gi_yuhyung, gi_chart, gi_dup, gi_suname, gi_chymd, gi_teymd, gi_inymd) VALUES " &
                    "('1', '1', '0', '05', '00001121', 0, '청구일', '20310401', '20310415', ''), ('1', '1', '0', '05', '00001121', 1, '청구일', '20310401', '20310415', ''), " &
                    "('1', '1', '0', '05', '00001122', 0, '청구이', '20310410', '20310430', ''), ('1', '1', '1', '05', '00001123', 0, '다른주', '20310401', '20310407', '')")
        Using frm As New frm청구환자리스트
            frm.Show()
            ' The search date must fall in the month whose batch and claim rows were inserted.
            frm.dtpSYmd.Value = #2031-04-15#
            frm.btn조회.PerformClick()
            With frm.spr차수리스트.Sheets(0)
                Assert.Equal(2, .RowCount)
                ' Columns 0 to 6 are read and column 4 is dropped through the Where index.
                Assert.Equal({"양방", "입원", "01", "의료급여", "월단위", "보완청구"}, Enumerable.Range(0, 7).Select(Function(c) CStr(.Cells(0, c).Value)).Where(Function(v, c) c <> 4))
                Assert.Equal("장기요양(의급)", .Cells(1, .Columns("청구구분").Index).Value)
            End With
            ' Clicking the first batch loads its patients. Chart 00001123's other week keeps it
            ' out of the three rows.
            Mouse(frm.spr차수리스트, 0, 1, MouseButtons.Left)
            With frm.spr환자리스트.Sheets(0)
                Assert.Equal(3, .RowCount)
                Assert.Equal("2031-04-10", .Cells(2, .Columns("시작일자").Index).Value)
                .Cells(0, .Columns("C").Index).Value = True
                .Cells(1, .Columns("C").Index).Value = True
                .Cells(2, .Columns("C").Index).Value = True
            End With
            frm.btn추가.PerformClick()
            ' All three rows are ticked, yet each chart appears once as "chart|start|end", so the
            ' two 00001121 rows collapse into one entry.
            Assert.Equal({"00001121|20310401|20310415", "00001122|20310410|20310430"}, frm.ListChart)
        End Using
    End Sub

    <Fact>
    Public Sub BatchSearchListsEachPatientUnderItsOwnNode()
        ' pickuser gets select and print rights on the EMR뷰어 program, which the viewer loads for
        ' the user.
        TestDb.Exec("REPLACE INTO hosp.member (user_id, user_name, user_part, user_etc7) VALUES ('pickuser', '일괄', '1', '9')")
        TestDb.Exec("REPLACE INTO hosp.userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('pickuser', 'EMR뷰어', '1', '1')")
        Dim today = Format(Date.Now, "yyyyMMdd")
        ' Each patient gets a current-month visit and a type-A progress note dated today, so both
        ' appear under the viewer's default search.
        For Each p In {({"00001151", "일번"}), ({"00001152", "이번"})}
            Patient(p(0), p(1))
            TestDb.Exec($"INSERT INTO jinryo1.jr{Left(today, 6)} (jr_saup, jr_chart, jr_suname, jr_ymd, jr_weibgu, jr_sex, jr_birthday) VALUES ('1', @p0, @p1, @p2, '2', '1', '19800101')", p(0), p(1), today)
            TestDb.Exec("INSERT INTO hosp.progressnote (prog_chart, prog_saup, prog_gubun, prog_ymd, prog_weibgu) VALUES (@p0, '1', 'A', @p1, '2')", p(0), today)
        Next
        ' A type-B note for the second patient adds a third form under its node.
        TestDb.Exec("INSERT INTO hosp.progressnote (prog_chart, prog_saup, prog_gubun, prog_ymd, prog_weibgu) VALUES ('00001152', '1', 'B', @p0, '2')", today)
        ' The OK answer covers any message box raised while the viewer opens. EMRViewer leaves the
        ' viewer open as a non-modal form, which is found below.
        Using answer As New DialogAnswer(DialogResult.OK)
            Call New clsEMRManagement().EMRViewer(Nothing, New userRecord With {.ID = "pickuser"}, "00001151")
        End Using
        Dim viewer = Application.OpenForms.OfType(Of frmEMRViewer).Single()
        Try
            viewer.tab개인일괄.SelectedTab = viewer.tabi일괄조회
            ' While the visit dialog is modal, the handler ticks the two test charts (pattern
            ' 0000115?) and clicks 추가. Disposing the timer at End Using stops the polling.
            Using OnModal(Of frm진료환자리스트)(Sub(dlg)
                                                   With dlg.PatientGrid.Sheets(0)
                                                       For r = 0 To .RowCount - 1
                                                           .Cells(r, .Columns("C").Index).Value = CStr(.Cells(r, .Columns("차트").Index).Value) Like "0000115?"
                                                       Next
                                                   End With
                                                   dlg.btn추가.PerformClick()
                                               End Sub)
                ' Find searches nested controls, because the button sits inside the tab pages.
                DirectCast(viewer.Controls.Find("btn진료환자리스트", True).Single(), Button).PerformClick()
            End Using
            Assert.Equal(2, viewer.spr일괄조회.Sheets(0).RowCount)
            viewer.cmdSearch.PerformClick()
            With viewer.sprEMRList.Sheets(0)
                Dim nodes = Enumerable.Range(0, .RowCount).Where(Function(r) TypeOf .Cells(r, .Columns("I").Index).CellType Is ButtonCellType).ToList()
                Assert.Equal(2, nodes.Count)
                Dim under = Function(chart As String) Enumerable.Range(0, .RowCount).Where(Function(r) CStr(.Cells(r, .Columns("서식명칭").Index).Value) <> "" AndAlso
                                                                                         TypeOf .Cells(r, .Columns("I").Index).Tag Is String AndAlso CStr(.Cells(r, .Columns("I").Index).Tag).StartsWith(chart)).
                                                                                         Select(Function(r) CStr(.Cells(r, .Columns("서식명칭").Index).Value)).ToList()
                Assert.Equal({"진료기록지", "경과기록지"}, under("00001151"))
                Assert.Equal({"진료기록지", "경과기록지", "의사지시기록"}, under("00001152"))
                ' Clicking the first node's button collapses its rows: the row after it becomes
                ' hidden, while the second node stays open.
                Mouse(viewer.sprEMRList, nodes(0), .Columns("I").Index, MouseButtons.Left)
                Assert.False(.Rows(nodes(0) + 1).Visible)
                Assert.True(.Rows(nodes(1) + 1).Visible)
                With viewer.spr일괄조회.Sheets(0)
                    Mouse(viewer.spr일괄조회, 1, 0, MouseButtons.Left)
                    ' Delete is sent through the protected OnKeyDown after row 1 is selected,
                    ' which removes that chart from the batch grid.
                    GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(viewer.spr일괄조회, {New KeyEventArgs(Keys.Delete)})
                    Assert.Equal({"00001151"}, Enumerable.Range(0, .RowCount).Select(Function(r) CStr(.Cells(r, .Columns("차트").Index).Value)))
                End With
                ' Switching back to the single-patient tab rebuilds the list for the viewer's own
                ' chart 00001151, with no node buttons.
                viewer.tab개인일괄.SelectedTab = viewer.tabi개인조회
                Assert.Equal(0, Enumerable.Range(0, .RowCount).Count(Function(r) TypeOf .Cells(r, .Columns("I").Index).CellType Is ButtonCellType))
                Assert.Equal({"진료기록지", "경과기록지"}, Enumerable.Range(0, .RowCount).Select(Function(r) CStr(.Cells(r, .Columns("서식명칭").Index).Value)).Where(Function(v) v <> ""))
            End With
        Finally
            ' The viewer is closed in Finally so later tests that call Single on the open viewers
            ' find only their own.
            viewer.Close()
        End Try
    End Sub
End Class
