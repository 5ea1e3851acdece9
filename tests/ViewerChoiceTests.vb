' Opens the EMR viewer through clsEMRManagement.EMRViewer for a seeded user and two patients, then
' drives it with key presses and mouse presses placed from the sheet's own sizes. OpenViewer
' clears and reseeds both charts, answers dialogs with OK while the viewer opens, and returns the
' only open frmEMRViewer, which each test closes in Finally. Ticks reduces the 등록서식 sheet's C
' column to a string such as "|--|-" so each step can be compared in one assert. The tests cover
' choosing a patient by a short chart number, ticking by group or header, and setting the period
' from the admission list.
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports pelnodexVarSetup.clsVarSetup

Public Class ViewerChoiceTests

    ''' <summary>A user with the "S" right and two patients: 00000860 with two kinds of records in one category and one
    ''' in another, 00000861 with none.</summary>
    Private Shared Function OpenViewer() As frmEMRViewer
        TestDb.Open()
        TestDb.Exec("REPLACE INTO hosp.member (user_id, user_name, user_part, user_etc7) VALUES ('chooser', '선택자', '1', '1')")
        TestDb.Exec("REPLACE INTO hosp.userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('chooser', 'EMR뷰어', '1', '1')")
        ' Each entry is "table|chart column"; both charts' rows are removed so the counts below
        ' hold on every run.
        For Each t In {"wj|wj_chart", "it|it_chart", "firstchart|fc_chart", "vs|vs_chart", "breport|bre_chart"}
            TestDb.Exec("DELETE FROM hosp." & t.Split("|"c)(0) & " WHERE " & t.Split("|"c)(1) & " IN ('00000860', '00000861')")
        Next
        TestDb.Exec("INSERT INTO hosp.wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES ('00000860', '최목록', '1', '19600101'), ('00000861', '정엔터', '2', '19900303')")
        ' Two firstchart rows and one breport row give 00000860 the records the tick tests expect;
        ' 00000861 has none yet.
        TestDb.Exec("INSERT INTO hosp.firstchart (fc_chart, fc_fymd, fc_weibgu, fc_saup) VALUES ('00000860', '20240105', '2', '1'), ('00000860', '20240106', '2', '1')")
        TestDb.Exec("INSERT INTO hosp.breport (bre_chart, bre_ymd, bre_weibgu, bre_saup) VALUES ('00000860', '20240120', '2', '1')")
        ' Dialogs that open while EMRViewer runs are answered OK, and the timer stops when the
        ' Using ends.
        Using answer As New DialogAnswer(DialogResult.OK)
            Call New clsEMRManagement().EMRViewer(Nothing, New userRecord With {.ID = "chooser"}, "00000860", "", Nothing, "20240101", "20240131")
        End Using
        ' Single throws unless exactly one viewer is open, so a viewer left open by another test
        ' fails here.
        Return Application.OpenForms.OfType(Of frmEMRViewer).Single()
    End Function

    ''' <summary>A mouse press on a cell of the list as the user makes it; row -1 is the column header.</summary>
    Private Shared Sub Mouse(spr As FpSpread, row As Integer, col As Integer, button As MouseButtons, Optional twice As Boolean = False)
        ' Turns a cell into a point 4 pixels inside it: x adds the row header width and the widths
        ' of the visible columns before col, and y adds the column header height and the visible
        ' rows above (row -1 stays in the header). With a 40-wide row header and columns of 20 and
        ' 30, col 2 gives x = 4 + 40 + 20 + 30 = 94.
        Dim s = spr.ActiveSheet
        ' Refresh first so the sizes read below match the drawn layout.
        spr.Refresh()
        Dim x = 4 + If(s.RowHeader.Visible, s.RowHeader.Columns(0).Width, 0) + Enumerable.Range(0, col).Sum(Function(c) If(s.Columns(c).Visible, s.Columns(c).Width, 0))
        Dim y = 4 + If(row < 0, 0, If(s.ColumnHeader.Visible, s.ColumnHeader.Rows(0).Height, 0) + Enumerable.Range(0, row).Sum(Function(r) If(s.Rows(r).Visible, s.Rows(r).Height, 0)))
        GetType(Control).GetMethod(If(twice, "OnMouseDoubleClick", "OnMouseDown"), BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spr, {New MouseEventArgs(button, If(twice, 2, 1), CInt(x), CInt(y), 0)})
    End Sub

    ''' <summary>The C column of the list as ticks ("+" ticked, "-" not, "|" a group header row).</summary>
    Private Shared Function Ticks(viewer As frmEMRViewer) As String
        With viewer.sprEMRList.Sheets("등록서식")
            ' A spanned C cell marks a group header ("|"). Otherwise only a value equal to True
            ' counts as "+", so Nothing and False both give "-".
            Return String.Concat(Enumerable.Range(0, .RowCount).Select(Function(r) If(.GetSpanCell(r, .Columns("C").Index) IsNot Nothing, "|", If(Equals(.Cells(r, .Columns("C").Index).Value, True), "+", "-"))))
        End With
    End Function

    <Fact>
    Public Sub ChartNumberAndEnterChoosesThePatientZeroPadded()
        Dim viewer = OpenViewer()
        ' A record dated today for 00000861, for the search that runs after the patient is chosen.
        TestDb.Exec("INSERT INTO hosp.vs (vs_chart, vs_ymd) VALUES ('00000861', @p0)", Format(Date.Today, "yyyyMMdd"))
        Try
            viewer.txtChart.Text = "861"
            ' Enter in the chart box, raised through the protected OnKeyDown.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(viewer.txtChart, {New KeyEventArgs(Keys.Enter)})
            Assert.Equal("00000861", viewer.txtChart.Text)
            Assert.Equal("정엔터", viewer.txtSuname.Text)
            Assert.Equal("1990-03-03", viewer.txtBirthday.Text)
            Assert.Equal("|-", Ticks(viewer)) ' and the search ran on the default period: one record under its header
        Finally
            viewer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GroupHeaderRowTicksItsGroupAndTheCHeaderTicksAll()
        Dim viewer = OpenViewer()
        Try
            Dim spr = viewer.sprEMRList
            Dim c = spr.ActiveSheet.Columns("C").Index
            ' At the start: a group header with two unticked rows, then a header with one.
            Assert.Equal("|--|-", Ticks(viewer))
            Mouse(spr, 0, c + 1, MouseButtons.Left) ' the first group's header row
            Assert.Equal("|++|-", Ticks(viewer))
            Mouse(spr, 0, c + 1, MouseButtons.Left) ' again: the group is cleared
            Assert.Equal("|--|-", Ticks(viewer))
            Mouse(spr, -1, c + 1, MouseButtons.Left) ' another column's header ticks nothing
            Assert.Equal("|--|-", Ticks(viewer))
            ' The C column's own header ticks every record row.
            Mouse(spr, -1, c, MouseButtons.Left)
            Assert.Equal("|++|+", Ticks(viewer))
        Finally
            viewer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AdmissionListSetsThePeriodToTheChosenAdmissionAndSearches()
        Dim viewer = OpenViewer()
        ' Two admissions: one with a discharge day, and one with an empty it_teymd, which counts
        ' as still admitted.
        TestDb.Exec("INSERT INTO hosp.it (it_chart, it_fymd, it_ibymd, it_teymd) VALUES ('00000860', '20240115', '20240115', '20240125'), ('00000860', '20240115', '20240201', '')")
        Try
            For Each pick In {0, 1}
                ' Waits for frm입퇴원리스트 to open, stops itself, then double-clicks row pick in column
                ' 1 to choose that admission.
                Dim timer As New Timer With {.Interval = 50}
                AddHandler timer.Tick, Sub()
                                           Dim dlg = Application.OpenForms.OfType(Of frm입퇴원리스트).FirstOrDefault()
                                           If dlg Is Nothing Then Exit Sub
                                           timer.Stop()
                                           Mouse(dlg.spr, pick, 1, MouseButtons.Left, True)
                                       End Sub
                timer.Start()
                viewer.cmbWeibgu.SelectedIndex = 2 ' 외래: the admission search looks at all
                DirectCast(viewer.Controls.Find("btn입퇴원리스트", True).Single(), Button).PerformClick()
                ' PerformClick returns only after the dialog has closed, so the timer can go.
                timer.Dispose()
                If pick = 0 Then
                    Assert.Equal({New Date(2024, 1, 15), New Date(2024, 1, 25)}, {viewer.dtpSYmd.Value.Date, viewer.dtpEymd.Value.Date})
                    Assert.Equal("|-", Ticks(viewer)) ' the one record of the admission (radiology report of 01-20)
                Else ' still admitted: the period runs to today
                    Assert.Equal({New Date(2024, 2, 1), Date.Today}, {viewer.dtpSYmd.Value.Date, viewer.dtpEymd.Value.Date})
                    Assert.Equal("", Ticks(viewer))
                End If
                ' Choosing an admission puts cmbWeibgu back on its first entry.
                Assert.Equal(0, viewer.cmbWeibgu.SelectedIndex)
            Next
        Finally
            viewer.Close()
        End Try
    End Sub
End Class
