' Checks that clsSprDisp draws a visit record and a certificate onto the spread's existing sheet
' instead of adding one. It reads rows that the constructor and each test insert under one test
' chart. The constructor runs before each test: it makes sure the earlier month's visit and
' diagnosis tables exist, deletes anything left under the chart, test doctor or test form, and
' inserts the patient and doctor that both tests look up by code. Each test then adds its own
' rows, calls the display method and searches the drawn sheet's cell values.
Imports FarPoint.Win.Spread
Imports garviLin.modEMRStructure

''' <summary>
''' 진료기록지 and 제증명 drawn through clsSprDisp as frmEMRViewer.FormDisplay_sub does, from rows
''' the tests put in place first.
''' </summary>
Public Class ClsSprDispJinryoTests
    Private Const Chart As String = "T9301"

    Public Sub New()
        TestDb.Open()
        ' The searched period spans two monthly tables named by year and month, so the earlier one
        ' must exist, with the later one's layout, before rows go into it.
        TestDb.Exec("CREATE TABLE IF NOT EXISTS jinryo1.jr202611 LIKE jinryo1.jr202612")
        TestDb.Exec("CREATE TABLE IF NOT EXISTS jinryo1.js202611 LIKE jinryo1.js202612")
        ' Each entry is a table and its chart column, completed below into a delete by chart, so
        ' every run starts from the same rows.
        For Each t In {"hosp.wj WHERE wj_chart", "jinryo1.jr202611 WHERE jr_chart", "jinryo1.jr202612 WHERE jr_chart", "jinryo1.js202612 WHERE js_chart",
                       "hosp.odr WHERE or_chart", "hosp.certificatelist WHERE cl_chart"}
            TestDb.Exec("DELETE FROM " & t & " = @p0", Chart)
        Next
        TestDb.Exec("DELETE FROM hosp.doctor WHERE doctor_code = 'T93D'")
        TestDb.Exec("DELETE FROM hosp.certificateform WHERE cf_form = 'T93F'")
        TestDb.Exec("INSERT INTO hosp.wj (wj_chart, wj_suname, wj_csuname, wj_sex, wj_birthday) VALUES (@p0, '진료환자', '진료환자', 'F', '19800102')", Chart)
        TestDb.Exec("INSERT INTO hosp.doctor (doctor_code, doctor_saup, doctor_name, doctor_meonheo, doctor_kwamok, doctor_ymd) VALUES ('T93D', '1', '김의사', 'L-777', '01', '20000101')")
    End Sub

    Private Shared Function NewSpread() As FpSpread
        Dim spr As New FpSpread
        ' The sheet name and tag are set so the tests can check that the display reuses this
        ' sheet. Both tests assert the name survives, and the visit test also checks that the
        ' count stays one and the tag is kept.
        spr.Sheets.Add(New SheetView With {.SheetName = "진료", .Tag = "keep"})
        Return spr
    End Function

    ''' <summary>
    ''' Collects every non-empty cell value as text, row by row. Assertions can then check content
    ''' without depending on where the layout places it.
    ''' </summary>
    Private Shared Function SheetText(sv As SheetView) As List(Of String)
        Dim texts As New List(Of String)
        For r = 0 To sv.RowCount - 1
            For c = 0 To sv.ColumnCount - 1
                If sv.Cells(r, c).Value IsNot Nothing Then texts.Add(sv.Cells(r, c).Value.ToString())
            Next
        Next
        Return texts
    End Function

    <Fact>
    Public Sub JinryoShowsEveryVisitOfThePeriodWithItsDiagnosesAndOrders()
        TestDb.Exec("INSERT INTO jinryo1.jr202611 (jr_saup, jr_chart, jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal, jr_jungno) VALUES ('1', @p0, '20261130', '2', '1', 'T93D', 'N-1130')", Chart)
        TestDb.Exec("INSERT INTO jinryo1.jr202612 (jr_saup, jr_chart, jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal, jr_jungno) VALUES ('1', @p0, '20261203', '2', '1', 'T93D', 'N-1203')", Chart)
        ' A cancelled visit and one outside the period stay out.
        TestDb.Exec("INSERT INTO jinryo1.jr202612 (jr_saup, jr_chart, jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal, jr_jungno, jr_dc) VALUES ('1', @p0, '20261204', '2', '1', 'T93D', 'N-DC', '1')", Chart)
        TestDb.Exec("INSERT INTO jinryo1.jr202612 (jr_saup, jr_chart, jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal, jr_jungno) VALUES ('1', @p0, '20261220', '2', '1', 'T93D', 'N-LATE')", Chart)
        TestDb.Exec("INSERT INTO jinryo1.js202612 (js_saup, js_chart, js_ymd, js_weibgu, js_yuhyung, js_jinchal, js_dup, js_skcode, js_etc4, js_etc1) VALUES ('1', @p0, '20261203', '2', '1', 'T93D', 1, 'J00', '급성비인두염', '주')", Chart)
        ' One order on the same day as the diagnosis row, so the drawn visit must show both the
        ' diagnosis and the order.
        TestDb.Exec("INSERT INTO hosp.odr (or_chart, or_ymd, or_gubun, or_code, or_myung, or_ilto, or_haesu, or_chongto) VALUES (@p0, '20261203', 'D', 'T93ORD', '해열제시럽', 1, 3, 2)", Chart)

        Dim spr = NewSpread()
        Dim cls As New clsSprDisp(Chart, "20261231", "", False)
        ' The second and third arguments bound the period. Visits from both monthly tables inside
        ' it show, while the later row outside it and the cancelled row stay out.
        Dim shown = cls.jinryoFormDisplay(spr, "20261101", "20261210", "1", "2", "1", False, False, False, False, False, True, "", False, False, False, "0")

        Assert.True(shown)
        Assert.Equal(1, spr.Sheets.Count)
        Dim sv = spr.ActiveSheet
        Assert.Equal("진료", sv.SheetName)
        Assert.Equal("keep", sv.Tag)
        Dim texts = SheetText(sv)
        ' Only the title is checked by position; every other text is checked only for presence.
        Assert.Equal("진 료 기 록 부", sv.Cells(0, 0).Value)
        Assert.Contains(Chart, texts)
        Assert.Contains("진료환자", texts)
        Assert.Contains("2026년 11월 30일", texts)
        Assert.Contains("2026년 12월 03일", texts)
        Assert.Contains("N-1203", texts)
        Assert.Contains("김의사", texts)
        Assert.Contains("급성비인두염", texts)
        Assert.Contains("해열제시럽", texts)
        Assert.DoesNotContain("N-DC", texts)
        Assert.DoesNotContain("N-LATE", texts)
    End Sub

    <Fact>
    Public Sub CertificateShowsTheListedRowUnderItsFormName()
        TestDb.Exec("INSERT INTO hosp.certificateform (cf_form, cf_formname) VALUES ('T93F', '진단서')")
        ' cl_formname is left empty, so the heading the test expects at the top matches
        ' certificateform's name for the form code, not this column.
        TestDb.Exec("INSERT INTO hosp.certificatelist (cl_saup, cl_chart, cl_balhang, cl_weibgu, cl_yuhyung, cl_jinchal, cl_form, cl_formname, cl_version, cl_num) VALUES ('1', @p0, '20261205', '2', '1', 'T93D', 'T93F', '', 'v3', 'NO-0042')", Chart)
        ' cl_auto is read back after the insert so that the list record and its ChartInfo point at
        ' the same row.
        Dim auto = CInt(TestDb.Rows("SELECT cl_auto FROM hosp.certificatelist WHERE cl_chart = @p0", Chart).Rows(0)(0))
        ' The record is built the way the viewer's list holds it: the certificate index and form
        ' code, plus one ChartInfo carrying the row's key, business unit, chart and issue day.
        Dim elR As New emrListRecord With {.Auto = auto, .Index = "04", .Code = "T93F", .Chart = Chart, .Name = "제증명",
            .ciList = New List(Of ChartInfo) From {New ChartInfo With {.Auto = auto, .Saup = "1", .Chart = Chart, .Ymd = "20261205"}}}

        Dim spr = NewSpread()
        Dim cls As New clsSprDisp(Chart, "20261231", "", False)
        Assert.True(cls.CertificateFormDisplay(spr, elR, False))

        Dim sv = spr.ActiveSheet
        Assert.Equal("진료", sv.SheetName)
        Assert.Equal("진단서", sv.Cells(0, 0).Value)
        Dim texts = SheetText(sv)
        Assert.Contains(Chart, texts)
        Assert.Contains("NO-0042", texts)
        Assert.Contains("v3", texts)
        Assert.Contains("2026년 12월 05일", texts)
        Assert.Contains("김의사", texts)
    End Sub
End Class
