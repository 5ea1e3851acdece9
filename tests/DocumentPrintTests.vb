Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports garviLin.modEMRStructure
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup

''' <summary>
''' Opens a progress note in the viewer the way the program does (patient, search, open the listed
''' record) and writes it as a PDF through DocumentPrint.
''' </summary>
Public Class DocumentPrintTests
    Private Const Chart As String = "09990071"
    Private Const Note As String = "복통 호전되어 식이 진행함"
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub New()
        TestDb.Open()
        modCommon.BasePath = Path.Combine(Path.GetTempPath(), "garviLin-print-test")
        Directory.CreateDirectory(modCommon.BasePath)
        modCommon.BaseListDataRead()
        TestDb.Exec("DELETE FROM wj WHERE wj_chart = @p0", Chart)
        TestDb.Exec("DELETE FROM progressnote WHERE prog_chart = @p0", Chart)
        TestDb.Exec("DELETE FROM doctor WHERE doctor_code = 'PRT1'")
        TestDb.Exec("INSERT INTO wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES (@p0, '김출력', 'F', '19800203')", Chart)
        TestDb.Exec("INSERT INTO doctor (doctor_code, doctor_kwamok, doctor_name, doctor_saup) VALUES ('PRT1', '01', '이의사', '1')")
        TestDb.Exec("INSERT INTO progressnote (prog_chart, prog_gubun, prog_saup, prog_ymd, prog_time, prog_weibgu, prog_progress, prog_username) " &
                    "VALUES (@p0, 'A', '1', '20240102', '20240102093000', '2', @p1, '이의사')", Chart, Note)
        TestDb.Exec("REPLACE INTO member (user_id, user_name) VALUES ('printer1', '출력자')")
        TestDb.Exec("REPLACE INTO userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('printer1', 'EMR뷰어', '1', '1')")
    End Sub

    <Fact>
    Public Sub DocumentPrintWritesTheOpenRecordAsPdf()
        Dim folder = Path.Combine(Path.GetTempPath(), "garviLin-print-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim pdfFile = Path.Combine(folder, "경과기록지(2024-01-02).pdf")
        Using answer As New DialogAnswer(DialogResult.OK), frm As New frmEMRViewer
            Dim user As New userRecord With {.ID = "printer1"}
            modCommon.authReadFromID(user, "EMR뷰어")
            frm.CurrentUser = user
            frm.ChartLoading(Chart, "", False, True, True, "20240101", "20240131")
            frm.Show()
            frm.SelectCheckEvent(Nothing)
            frm.cmdSearch_Click(frm.cmdSearch, EventArgs.Empty)

            ' The listed progress note, opened as a double click on its row opens it.
            Dim list = frm.sprEMRList.Sheets(0)
            Dim col = list.Columns("C").Index
            Dim row = Enumerable.Range(0, list.RowCount).First(
                Function(r) TypeOf list.Cells(r, col).Tag Is emrListRecord AndAlso
                            DirectCast(list.Cells(r, col).Tag, emrListRecord).Index = "01" AndAlso
                            DirectCast(list.Cells(r, col).Tag, emrListRecord).Code = "02")
            Dim sprList = frm.GetType().GetProperty("sprList", Flags).GetValue(frm)
            frm.GetType().GetMethod("FormDisplay", Flags).Invoke(frm, {sprList, row, True})

            ' DocumentPrint is Private, and the 출력/PDF buttons around it end in explorer.exe and
            ' keep the page count to themselves, so it is called directly.
            ' A ValueType variable, not Object, so the field is set on this one boxed copy.
            Dim balhang As ValueType = Activator.CreateInstance(frm.GetType().GetNestedType("BalHangRecord", BindingFlags.NonPublic))
            balhang.GetType().GetField("Num").SetValue(balhang, "20240100007")
            frm.GetType().GetMethod("FooterDataSetting", Flags).Invoke(frm, {""})
            Dim args As Object() = {True, pdfFile, Nothing, balhang, 0, ""}
            frm.GetType().GetMethod("DocumentPrint", Flags).Invoke(frm, args)

            Assert.True(File.Exists(pdfFile))
            Assert.True(CInt(args(4)) > 0)
            Dim text = PdfText(pdfFile)
            Assert.Contains(Note, text)
            Assert.Contains("202401-00007", text)
            frm.Close()
        End Using
        Directory.Delete(folder, True)
    End Sub
End Class
