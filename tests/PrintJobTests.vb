' The constructor points modCommon.BasePath at a temp folder and loads the base lists. It then
' clears the rows of two charts in four tables and inserts one doctor, two patients with one
' progress note each, and two users whose EMR뷰어 rights differ only in ua_print. OpenViewer and
' OpenBatchViewer prepare a searched viewer, OpenRecords opens the note rows found by NoteRows,
' and Ctl reads controls held in private fields. Each test then checks the PDF files, the
' balhanglist issue numbers and the programlog rows.
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports garviLin.modEMRStructure
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup

''' <summary>
''' The viewer's 출력/PDF buttons on records of two patients: the current tab, all open tabs, the
''' ticked list rows, with the issue number (balhanglist), the print log and the cover.
''' </summary>
Public Class PrintJobTests
    Private Const ChartA As String = "00001000", ChartB As String = "00001001"
    Private Const NoteA As String = "두통 호전되어 퇴원 계획함", NoteB As String = "기침 지속되어 흉부촬영 시행"
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub New()
        TestDb.Open()
        modCommon.BasePath = Path.Combine(Path.GetTempPath(), "garviLin-print")
        Directory.CreateDirectory(modCommon.BasePath)
        modCommon.BaseListDataRead()
        ' Each entry is a table and its chart column, completed with " IN (@p0, @p1)" to delete
        ' both charts' rows.
        For Each t In {"wj WHERE wj_chart", "progressnote WHERE prog_chart", "balhanglist WHERE bhl_chart", "programlog WHERE pl_chart"}
            TestDb.Exec($"DELETE FROM {t} IN (@p0, @p1)", ChartA, ChartB)
        Next
        TestDb.Exec("DELETE FROM doctor WHERE doctor_code = 'PRTD'")
        TestDb.Exec("INSERT INTO doctor (doctor_code, doctor_kwamok, doctor_name, doctor_saup) VALUES ('PRTD', '01', '박의사', '1')")
        TestDb.Exec("INSERT INTO wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES (@p0, '김일공', 'M', '19600101'), (@p1, '이일공', 'F', '19700202')", ChartA, ChartB)
        TestDb.Exec("INSERT INTO progressnote (prog_chart, prog_gubun, prog_saup, prog_ymd, prog_time, prog_weibgu, prog_progress, prog_username) " &
                    "VALUES (@p0, 'A', '1', '20240102', '20240102093000', '2', @p1, '박의사'), (@p2, 'A', '1', '20240105', '20240105100000', '2', @p3, '박의사')",
                    ChartA, NoteA, ChartB, NoteB)
        TestDb.Exec("REPLACE INTO member (user_id, user_name, user_part) VALUES ('printer', '출력자', '1'), ('noprint', '열람자', '1')")
        TestDb.Exec("REPLACE INTO userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('printer', 'EMR뷰어', '1', '1'), ('noprint', 'EMR뷰어', '1', '0')")
    End Sub

    <Fact>
    Public Sub PdfOfTheCurrentTabWritesTheFileTheNumberAndTheLog()
        Dim folder = Path.Combine(Path.GetTempPath(), "garviLin-print-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' Yes answers every confirmation the PDF run asks.
        Using answer As New DialogAnswer(DialogResult.Yes), frm = OpenViewer("printer", ChartA)
            OpenRecords(frm)
            ' The cover option adds the 진료기록사본증명서 file beside the record PDF. The folder is taken
            ' from the text of the btnEditPDFPath control.
            Ctl(Of CheckBox)(frm, "chkCover").Checked = True
            Ctl(Of Control)(frm, "btnEditPDFPath").Text = folder
            frm.cmbSayu.Text = "보험사 제출"
            frm.btnPDF.PerformClick()

            ' The files are named after the form and the record date. Sorting them ordinally makes
            ' the check independent of the directory order.
            Assert.Equal({"경과기록지(2024-01-02).pdf", "진료기록사본증명서(2024-01-02).pdf"},
                         Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray())
            Assert.Contains(NoteA, PdfText(Path.Combine(folder, "경과기록지(2024-01-02).pdf")))
            Dim bh = TestDb.Rows("SELECT bhl_num, bhl_symd, bhl_eymd, bhl_inuser FROM balhanglist WHERE bhl_chart = @p0", ChartA).Rows.Cast(Of DataRow).Single()
            ' The issue number starts with the current yyyyMM, and the stored period is the one
            ' ChartLoading received in OpenViewer.
            Assert.Equal({Date.Now.ToString("yyyyMM"), "20240101", "20240131", "printer"}, {Left(bh(0), 6), bh(1), bh(2), bh(3)})
            Dim log = TestDb.Rows("SELECT pl_gubun, pl_user, pl_subprogram, pl_reason, pl_bigo FROM programlog WHERE pl_chart = @p0", ChartA).Rows.Cast(Of DataRow).Single()
            ' The log row holds the output kind, the user, the form, the chosen reason, and a note
            ' with the patient name and the printed record dates.
            Assert.Equal({"PDF", "printer", "경과기록지", "보험사 제출", "김일공 조회기간 : 2024년01월02일 ~ 2024년01월02일"}, log.ItemArray.Select(Function(v) v.ToString()).ToArray())
            frm.Close()
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub PdfOfAllOpenTabsGivesEachPatientANumber()
        Using answer As New DialogAnswer(DialogResult.Yes), frm = OpenBatchViewer()
            OpenRecords(frm)
            Ctl(Of CheckBox)(frm, "chkCover").Checked = True
            frm.cmbSayu.Text = "보험사 제출"
            ' One second before the click is the cutoff that separates this run's PDFs from older
            ' files in the startup temp folder.
            Dim since = Date.Now.AddSeconds(-1)
            frm.btnPDF_일괄화면.RaiseClick()

            Dim texts = NewPdfs(Path.Combine(Application.StartupPath, "temp"), since).Select(AddressOf PdfText).ToList()
            Assert.Equal(2, texts.Count)
            Assert.Single(texts, Function(t) t.Contains(NoteA) AndAlso Not t.Contains(NoteB))
            Assert.Single(texts, Function(t) t.Contains(NoteB))
            ' Two distinct issue numbers means each patient got its own.
            Assert.Equal(2, TestDb.Rows("SELECT DISTINCT bhl_num FROM balhanglist WHERE bhl_chart IN (@p0, @p1)", ChartA, ChartB).Rows.Count)
            ' One log row a printed form, written in its own patient's group only.
            Assert.Equal({ChartA, ChartB}, TestDb.Rows("SELECT pl_chart FROM programlog WHERE pl_chart IN (@p0, @p1) ORDER BY pl_chart", ChartA, ChartB).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray())
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PdfOfTheTickedRowsNamesTheFilesAndWritesACoverAPatient()
        Dim folder = Path.Combine(Path.GetTempPath(), "garviLin-print-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Using answer As New DialogAnswer(DialogResult.Yes), frm = OpenBatchViewer()
            Dim list = frm.sprEMRList.Sheets(0)
            ' Every progress note row of both patients is ticked before the ticked-list PDF runs.
            For Each row In NoteRows(frm)
                list.Cells(row, list.Columns("C").Index).Value = True
            Next
            Ctl(Of CheckBox)(frm, "chkCover").Checked = True
            Ctl(Of Control)(frm, "btnEditPDFPath").Text = folder
            frm.cmbSayu.Text = "보험사 제출"
            frm.btnPDF_일괄리스트.RaiseClick()
            frm.Close()
        End Using

        Assert.Equal({"경과기록지(2024-01-02).pdf", "경과기록지(2024-01-05).pdf", "진료기록사본증명서(2024-01-02).pdf", "진료기록사본증명서(2024-01-05).pdf"},
                     Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray())
        Assert.Contains(NoteB, PdfText(Path.Combine(folder, "경과기록지(2024-01-05).pdf")))
        For Each c In {ChartA, ChartB}
            ' Each chart has exactly one balhanglist row, and the cover shows its number as the
            ' first six characters, a dash, and the rest.
            Dim num As String = TestDb.Rows("SELECT bhl_num FROM balhanglist WHERE bhl_chart = @p0", c).Rows.Cast(Of DataRow).Single()(0)
            Dim cover = PdfText(Path.Combine(folder, $"진료기록사본증명서(2024-01-0{If(c = ChartA, 2, 5)}).pdf"))
            Assert.Contains($"{Left(num, 6)}-{Mid(num, 7)}", cover)
            Assert.Contains(If(c = ChartA, "김일공", "이일공"), cover)
        Next
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub PrintIsRefusedWithoutThePrintRightOrAReason()
        ' The first viewer lacks the print right and the second has no reason text. Neither path
        ' may write an issue number or a log row, which the two counts at the end check.
        Using answer As New DialogAnswer(DialogResult.Yes)
            Using frm = OpenViewer("noprint", ChartA)
                OpenRecords(frm)
                frm.cmbSayu.Text = "보험사 제출"
                frm.btnPDF.PerformClick()
                Dim list = frm.sprEMRList.Sheets(0)
                list.Cells(NoteRows(frm).Single(), list.Columns("C").Index).Value = True
                frm.btnPDF_일괄리스트.RaiseClick()
                frm.Close()
            End Using
            Using frm = OpenViewer("printer", ChartA)
                OpenRecords(frm)
                Dim list = frm.sprEMRList.Sheets(0)
                list.Cells(NoteRows(frm).Single(), list.Columns("C").Index).Value = True
                frm.cmbSayu.Text = ""
                frm.btnPDF.PerformClick()
                frm.btnPDF_일괄리스트.RaiseClick()
                frm.Close()
            End Using
        End Using
        Assert.Equal(0, TestDb.Rows("SELECT bhl_num FROM balhanglist WHERE bhl_chart = @p0", ChartA).Rows.Count)
        Assert.Equal(0, TestDb.Rows("SELECT pl_auto FROM programlog WHERE pl_chart = @p0", ChartA).Rows.Count)
    End Sub

    ''' <summary>
    ''' Rights are read before CurrentUser is set, and the chart is loaded for the period later
    ''' asserted in balhanglist. The form is shown before the check event and the search run.
    ''' </summary>
    Private Function OpenViewer(userId As String, chart As String) As frmEMRViewer
        Dim frm As New frmEMRViewer
        Dim user As New userRecord With {.ID = userId}
        modCommon.authReadFromID(user, "EMR뷰어")
        frm.CurrentUser = user
        frm.ChartLoading(chart, "", False, True, True, "20240101", "20240131")
        frm.Show()
        frm.SelectCheckEvent(Nothing)
        frm.cmdSearch.PerformClick()
        Return frm
    End Function

    ''' <summary>The 일괄조회 tab with both patients searched for January 2024.</summary>
    Private Function OpenBatchViewer() As frmEMRViewer
        Dim frm = OpenViewer("printer", ChartA)
        frm.tab개인일괄.SelectedTab = frm.tabi일괄조회
        Dim charts = frm.spr일괄조회.Sheets(0)
        charts.RowCount = 2
        For i = 0 To 1
            charts.Cells(i, charts.Columns("차트").Index).Value = {ChartA, ChartB}(i)
            charts.Cells(i, charts.Columns("시작일자").Index).Value = "2024-01-01"
            charts.Cells(i, charts.Columns("종료일자").Index).Value = "2024-01-31"
        Next
        frm.cmdSearch.PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' These are the rows whose C tag is an emrListRecord with Code "02", which are the note rows
    ''' OpenRecords opens and the tests tick.
    ''' </summary>
    Private Shared Function NoteRows(frm As frmEMRViewer) As List(Of Integer)
        Dim list = frm.sprEMRList.Sheets(0)
        Dim col = list.Columns("C").Index
        Return Enumerable.Range(0, list.RowCount).Where(Function(r) TypeOf list.Cells(r, col).Tag Is emrListRecord AndAlso
                                                                    DirectCast(list.Cells(r, col).Tag, emrListRecord).Code = "02").ToList()
    End Function

    ''' <summary>Opens every listed progress note in its tab, as a double click on its row does.</summary>
    Private Sub OpenRecords(frm As frmEMRViewer)
        ' sprList is a non-public property. FormDisplay gets the list, the row and True, as a
        ' double click on the row does.
        Dim sprList = frm.GetType().GetProperty("sprList", Flags).GetValue(frm)
        For Each row In NoteRows(frm)
            frm.GetType().GetMethod("FormDisplay", Flags).Invoke(frm, {sprList, row, True})
        Next
    End Sub

    Private Shared Function Ctl(Of T)(frm As frmEMRViewer, name As String) As T
        ' The control is read from its non-public field, named with a leading underscore before
        ' the control name.
        Return DirectCast(frm.GetType().GetField("_" & name, Flags).GetValue(frm), T)
    End Function

    Private Shared Function NewPdfs(folder As String, since As Date) As String()
        ' Only PDFs written at or after the cutoff are returned.
        Return Directory.GetFiles(folder, "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= since).ToArray()
    End Function
End Class
