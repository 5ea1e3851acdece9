' Drives frmEMRViewer as a user would to check two print paths. First, a cover page count set once
' applies to the next patient's cover only and is then used up. Second, printing the first-visit
' chart writes neither an issue number nor a print-log row. The constructor clears and reinserts
' two patients with one progress note each, a first-visit chart for the first patient, and a user
' allowed to view and print. OpenViewer loads a chart and runs the search, Ctl reaches private
' controls by name, and InputAnswer fills in the InputBox that the menu item opens.
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports garviLin.modEMRStructure
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup

''' <summary>
''' The cover's one-time page count (표지 총 매수 지정하기) and the 초진차트 panel's 출력하기.
''' </summary>
Public Class CoverPrintTests
    Private Const ChartA As String = "00001060", ChartB As String = "00001061"
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub New()
        TestDb.Open()
        ' The viewer's base folder is pointed at a temporary folder and created before
        ' BaseListDataRead runs.
        modCommon.BasePath = Path.Combine(Path.GetTempPath(), "garviLin-cover")
        Directory.CreateDirectory(modCommon.BasePath)
        modCommon.BaseListDataRead()
        ' Each entry names a table and its chart column, completed into an IN over both charts, so
        ' earlier runs leave nothing behind.
        For Each t In {"wj WHERE wj_chart", "progressnote WHERE prog_chart", "firstchart WHERE fc_chart", "balhanglist WHERE bhl_chart", "programlog WHERE pl_chart"}
            TestDb.Exec($"DELETE FROM {t} IN (@p0, @p1)", ChartA, ChartB)
        Next
        TestDb.Exec("INSERT INTO wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES (@p0, '한표지', 'M', '19600101'), (@p1, '두표지', 'F', '19700202')", ChartA, ChartB)
        TestDb.Exec("INSERT INTO progressnote (prog_chart, prog_gubun, prog_saup, prog_ymd, prog_time, prog_weibgu, prog_progress, prog_username) " &
                    "VALUES (@p0, 'A', '1', '20240102', '20240102093000', '2', '복통 호전', '박의사'), (@p1, 'A', '1', '20240105', '20240105100000', '2', '기침 지속', '박의사')",
                    ChartA, ChartB)
        TestDb.Exec("INSERT INTO firstchart (fc_chart, fc_fymd, fc_saup, fc_weibgu, fc_yuhyung, fc_cc) VALUES (@p0, '20261210', '1', '2', '1', 'CC복통')", ChartA)
        TestDb.Exec("REPLACE INTO member (user_id, user_name, user_part) VALUES ('coverp', '표지출력자', '1')")
        ' Both view and print rights are given for the viewer program to the user that OpenViewer
        ' signs in.
        TestDb.Exec("REPLACE INTO userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('coverp', 'EMR뷰어', '1', '1')")
    End Sub

    <Fact>
    Public Sub TheSetPageCountGoesOnTheNextCoverOnly()
        Dim folder = Path.Combine(Path.GetTempPath(), "garviLin-cover-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Using frm = OpenViewer(ChartA)
            ' The 일괄조회 tab with both patients, their notes ticked in the list.
            frm.tab개인일괄.SelectedTab = frm.tabi일괄조회
            Dim charts = frm.spr일괄조회.Sheets(0)
            ' Two rows, one per chart, each over the same month that holds both progress notes.
            charts.RowCount = 2
            For i = 0 To 1
                charts.Cells(i, charts.Columns("차트").Index).Value = {ChartA, ChartB}(i)
                charts.Cells(i, charts.Columns("시작일자").Index).Value = "2024-01-01"
                charts.Cells(i, charts.Columns("종료일자").Index).Value = "2024-01-31"
            Next
            frm.cmdSearch.PerformClick()
            Dim list = frm.sprEMRList.Sheets(0), col = list.Columns("C").Index
            For r = 0 To list.RowCount - 1
                ' Ticks only rows whose tag is a list record with code 02, the progress notes, so
                ' the PDF run prints one note per patient.
                If TypeOf list.Cells(r, col).Tag Is emrListRecord AndAlso DirectCast(list.Cells(r, col).Tag, emrListRecord).Code = "02" Then list.Cells(r, col).Value = True
            Next

            Dim cover = Ctl(Of CheckBox)(frm, "chkCover")
            cover.Checked = True
            ' The purpose box becomes usable once the cover is ticked, and its text is expected to
            ' appear on the first cover.
            Assert.True(Ctl(Of Control)(frm, "cmbYongdo").Enabled)
            Ctl(Of Control)(frm, "cmbYongdo").Text = "보험회사 제출용"
            ' The answer is typed while the menu item's InputBox is open; the checkbox text then
            ' carries the count.
            Using New InputAnswer("9")
                Ctl(Of ToolStripMenuItem)(frm, "표지총매수지정하기").PerformClick()
            End Using
            Assert.Equal("표지(9매)", cover.Text)

            Ctl(Of Control)(frm, "btnEditPDFPath").Text = folder
            frm.cmbSayu.Text = "보험사 제출"
            ' Yes answers the dialog the PDF run raises. Afterwards the checkbox label is back to
            ' its plain text, showing that the set count was used up.
            Using New DialogAnswer(DialogResult.Yes)
                frm.btnPDF_일괄리스트.RaiseClick()
            End Using
            Assert.Equal("표지출력", cover.Text)
            frm.Close()
        End Using

        ' The first patient's cover takes the set count, the second its own single page.
        Dim first = PdfText(Path.Combine(folder, "진료기록사본증명서(2024-01-02).pdf"))
        ' Each PDF is named after its note's day. The first carries the set count and the purpose,
        ' the second the default single page.
        Assert.Contains("9매", first)
        Assert.Contains("보험회사 제출용", first)
        Assert.Contains("1매", PdfText(Path.Combine(folder, "진료기록사본증명서(2024-01-05).pdf")))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub TheFirstChartPrintsWithoutANumberOrALog()
        ' The first-visit chart button is expected only with the latest-chart box ticked. The tab
        ' is moved to batch and back to personal before its visibility is checked.
        Using answer As New DialogAnswer(DialogResult.Yes), frm = OpenViewer(ChartA)
            Ctl(Of CheckBox)(frm, "chk최신초진차트보기").Checked = True
            frm.tab개인일괄.SelectedTab = frm.tabi일괄조회
            frm.tab개인일괄.SelectedTab = frm.tabi개인조회
            Dim button = Ctl(Of Button)(frm, "btn초진차트출력")
            Assert.True(button.Visible)
            button.PerformClick()
            frm.Close()
        End Using
        ' After the print the chart must have no issue-number row and no print-log row.
        Assert.Equal(0, TestDb.Rows("SELECT bhl_num FROM balhanglist WHERE bhl_chart = @p0", ChartA).Rows.Count)
        Assert.Equal(0, TestDb.Rows("SELECT pl_auto FROM programlog WHERE pl_chart = @p0", ChartA).Rows.Count)
    End Sub

    Private Function OpenViewer(chart As String) As frmEMRViewer
        Dim frm As New frmEMRViewer
        Dim user As New userRecord With {.ID = "coverp"}
        ' Rights are read for the viewer program before the user is handed to the form.
        modCommon.authReadFromID(user, "EMR뷰어")
        frm.CurrentUser = user
        ' Loads the chart over the same one-month period the constructor's notes fall in, then
        ' searches so the record list is filled.
        frm.ChartLoading(chart, "", False, True, True, "20240101", "20240131")
        frm.Show()
        frm.SelectCheckEvent(Nothing)
        frm.cmdSearch.PerformClick()
        Return frm
    End Function

    Private Shared Function Ctl(Of T)(frm As frmEMRViewer, name As String) As T
        ' VB keeps each WithEvents control in a private field named with a leading underscore, so
        ' the field is looked up by that name and cast to the requested type. A wrong name makes
        ' GetField return Nothing and the GetValue call throw.
        Return DirectCast(frm.GetType().GetField("_" & name, Flags).GetValue(frm), T)
    End Function

    ''' <summary>Types the text into the InputBox that opens while it lives and presses its OK.</summary>
    Private NotInheritable Class InputAnswer
        Implements IDisposable
        ''' <summary>
        ''' A WinForms timer raises Tick on the UI thread every 50 ms, so it still runs while the
        ''' modal InputBox pumps messages.
        ''' </summary>
        Private ReadOnly _timer As New Timer With {.Interval = 50}

        Sub New(text As String)
            AddHandler _timer.Tick, Sub()
                                        ' ToList copies the open forms because pressing OK closes
                                        ' one while the loop runs. Each modal form must hold
                                        ' exactly one text box, or Single throws. OK is found by
                                        ' its dialog result or its caption.
                                        For Each modal In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                            modal.Controls.OfType(Of TextBox).Single().Text = text
                                            modal.Controls.OfType(Of Button).First(Function(b) b.DialogResult = DialogResult.OK OrElse b.Text = "OK").PerformClick()
                                        Next
                                    End Sub
            _timer.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing stops the timer, so no later dialog is answered.
            _timer.Dispose()
        End Sub
    End Class
End Class
