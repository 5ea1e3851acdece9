' Seeds one test patient's records across many tables in the constructor, which xUnit runs again
' for every Fact, keeping each new row's auto-increment id in A so child rows and display records
' can point at their parents. Most tests draw one record through a clsSprDisp display method via
' Shown, which gives it a fresh one-sheet FpSpread, asserts its Boolean result, and flattens the
' sheet with Texts into a pipe-joined string that the asserts search. The viewer tests chain
' Viewer, Listed and Display: Viewer logs in a user with EMR뷰어 rights and searches the chart's
' month, Listed maps each listed Index/Code to its row, and Display invokes the private
' FormDisplay as a double click would. Settings options, tabs, the wheel, the close box and
' dialogs are then driven through controls and reflected On… methods.
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports garviLin.modEMRStructure
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup

''' <summary>Record kinds 26-51 drawn through clsSprDisp as FormDisplay_sub calls it, and the viewer's tabs.</summary>
Public Class RecordDisplayTestsB
    ''' <summary>
    ''' Every seeded row and every display uses this chart number, and the constructor deletes this
    ''' chart's rows from each table first, so every test starts from the same data.
    ''' </summary>
    Private Const Chart As String = "00000950"
    ''' <summary>
    ''' Reaches non-public instance members, for invoking the viewer's FormDisplay and the protected
    ''' On… event raisers of controls.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    ''' <summary>
    ''' Auto-increment ids keyed by names the constructor picks ("gd01", "op", "ecf" and so on).
    ''' They are read back to link child rows to their parents and to build records for the
    ''' displays.
    ''' </summary>
    Private ReadOnly A As New Dictionary(Of String, Integer)

    Public Sub New()
        TestDb.Open()
        ' Each entry is "table WHERE column" and gets " = @p0" appended, so the named column must
        ' hold the chart number. hcheopdata has no chart column and is matched on cd_myung, which
        ' the seed below fills with the chart.
        For Each t In {"hosp.wj WHERE wj_chart", "hosp.bsh WHERE bsh_chart", "hosp.ch202612 WHERE ch_chart", "hosp.hch202612 WHERE ch_chart", "hosp.la202612 WHERE la_chart", "hosp.gd01 WHERE gd_chart", "hosp.gd02 WHERE gd_chart",
                       "hosp.gd03 WHERE gd_chart", "hosp.gd04 WHERE gd_chart", "hosp.gd05 WHERE gd_chart", "hosp.hgd01 WHERE gd_chart", "hosp.hgd02 WHERE gd_chart", "hosp.hgd03 WHERE gd_chart",
                       "hosp.ptprogress WHERE pp_chart", "hosp.breport WHERE bre_chart", "hosp.besiklist WHERE bl_chart", "hosp.progressnote WHERE prog_chart", "hosp.drgreport WHERE drr_chart",
                       "hosp.ltcdrglist WHERE ldl_chart", "hosp.fixedform WHERE ff_chart", "hosp.input WHERE in_chart", "hosp.eyeop WHERE eo_chart", "hosp.operation WHERE op_chart",
                       "hosp.psysingletherapy WHERE ps_chart", "hosp.hcheopdata WHERE cd_myung", "emr.emrchartforms WHERE ecf_chart", "emr.tablet_patient WHERE tp_chart",
                       "emr.appimages WHERE ai_chart", "cs2002.gd20 WHERE gd_chart", "cs2002.toorecord WHERE tr_chart", "jinryo1.jy202612 WHERE jy_chart", "hosp.odr WHERE or_chart"}
            TestDb.Exec("DELETE FROM " & t & " = @p0", Chart)
        Next
        ' These rows carry no chart, so they are cleared by their own keys before being inserted
        ' again below; without this, each run would add another copy.
        TestDb.Exec("DELETE FROM hosp.makefixform WHERE mff_code = 'T950'")
        TestDb.Exec("DELETE FROM hosp.input WHERE in_header = '1' AND in_var0 = '시력검사'")
        ' The patient row; the jiwon displays show its name after "수진자명 :".
        TestDb.Exec("INSERT INTO hosp.wj (wj_chart, wj_suname, wj_csuname, wj_sex, wj_birthday) VALUES (@p0, '지원환자', '지원환자', 'M', '19600303')", Chart)
        ' 지원실: one order header and one order line per department; 한방 ones in hgd/hch.
        For Each g In {"gd01", "gd02", "gd03", "gd04", "gd05", "hgd01", "hgd02", "hgd03"}
            ' One header per department table, with gd_chamgo set to "참고" plus the table name so a
            ' test can tell which table a shown row came from.
            TestDb.Exec("INSERT INTO hosp." & g & " (gd_chart, gd_saup, gd_ymd, gd_weibgu, gd_chamgo) VALUES (@p0, '1', '20261205', '1', @p1)", Chart, "참고" & g)
            ' Captured right after the header insert, because Auto reads the connection's last
            ' insert id.
            Dim gd = Auto(g)
            ' Tables whose name starts with "h" put their line in hch202612, the others in
            ' ch202612. ch_gubun is the last two characters of the name, so "hgd03" gives "03",
            ' and ch_myung "약hgd03" marks where the line came from.
            TestDb.Exec("INSERT INTO " & If(g(0) = "h"c, "hosp.hch202612", "hosp.ch202612") & " (ch_gdauto, ch_saup, ch_chart, ch_ymd, ch_weibgu, ch_gubun, ch_chk, ch_yscode, ch_myung, ch_ilto, ch_haesu, ch_chongto) " &
                        "VALUES (@p1, '1', @p0, '20261205', '1', @p2, '1', 'YS', @p3, 1, 2, 3)", Chart, gd, g.Substring(g.Length - 2), "약" & g)
        Next
        ' Adds one lab result for each ch202612 line with ch_gubun '03', which is only the line
        ' from gd03. The result reuses that line's gdauto and auto, so the 검사실 display can show it
        ' as "혈당검사|123|70-110".
        TestDb.Exec("INSERT INTO hosp.la202612 (la_chart, la_gdauto, la_chauto, la_key, la_subcode, la_submyung, la_values, la_jungsang) SELECT @p0, ch_gdauto, ch_auto, CONCAT('XXXXX', @p0, 'XXXXXXX20261205'), 'LSUB', '혈당검사', '123', '70-110' FROM hosp.ch202612 WHERE ch_chart = @p0 AND ch_gubun = '03'", Chart)
        TestDb.Exec("INSERT INTO hosp.ptprogress (pp_chart, pp_ymd, pp_weibgu, pp_progress) VALUES (@p0, '20261206', '1', '경과좋음')", Chart)
        TestDb.Exec("INSERT INTO hosp.breport (bre_chart, bre_ymd, bre_weibgu, bre_saup, bre_result, bre_docname, bre_myung) VALUES (@p0, '20261207', '1', '1', '판독결과정상', '판독의이', 'CHEST PA')", Chart)
        ' Keeps the report's id for the record that breportFormDisplay is given.
        Auto("breport")
        TestDb.Exec("INSERT INTO hosp.besiklist (bl_chart, bl_saup, bl_ymd, bl_b_gubun, bl_b_name, bl_l_gubun, bl_l_name, bl_ymemo) VALUES (@p0, '01', '20261208', '0201', '죽식', '0501', '당뇨식', '영양메모')", Chart)
        TestDb.Exec("INSERT INTO hosp.progressnote (prog_chart, prog_saup, prog_ymd, prog_gubun, prog_weibgu, prog_progress) VALUES (@p0, '1', '20261209', 'O', '1', '수술경과내용')", Chart)
        ' Plug-in records.
        TestDb.Exec("INSERT INTO hosp.drgreport (drr_chart, drr_saup, drr_startymd, drr_yuhyung) VALUES (@p0, '1', '20261210', 'D-950')", Chart)
        Auto("drg")
        TestDb.Exec("INSERT INTO hosp.ltcdrglist (ldl_chart, ldl_saup, ldl_ymd, ldl_startymd, ldl_index, ldl_version, ldl_etc1) VALUES (@p0, '1', '20261211', '20261211', '1', '090', '폐렴소견')", Chart)
        Auto("ldl")
        ' A second ltcdrglist row with index '0' and version '080', for the older 환자평가표 path
        ' checked in PlugInRecordsShowTheRecordsOwnValues.
        TestDb.Exec("INSERT INTO hosp.ltcdrglist (ldl_chart, ldl_startymd, ldl_index, ldl_version) VALUES (@p0, '20261211', '0', '080')", Chart)
        Auto("ldl0")
        ' A 첩약 line under hgd01's header. Its jrauto and jyauto, 95001 and 95002, match the
        ' hcheopdata row inserted next.
        TestDb.Exec("INSERT INTO hosp.hch202612 (ch_gdauto, ch_saup, ch_chart, ch_ymd, ch_jrauto, ch_jyauto, ch_gubun, ch_myung) VALUES (@p1, '1', @p0, '20261213', 95001, 95002, '17', '첩약처방')", Chart, A("hgd01"))
        Auto("cheop")
        ' cd_myung holds the chart only so that the constructor's delete by cd_myung finds this
        ' row on the next run.
        TestDb.Exec("INSERT INTO hosp.hcheopdata (cd_saup, cd_ymd, cd_jrauto, cd_jyauto, cd_myung) VALUES ('1', '20261213', 95001, 95002, @p0)", Chart)
        TestDb.Exec("INSERT INTO cs2002.gd20 (gd_chart, gd_saup, gd_ymd, gd_weibgu) VALUES (@p0, '1', '20261221', '1')", Chart)
        Auto("gd20")
        ' Linked to the gd20 header by its id. The doubled quotes are VB escapes, so the stored
        ' text is {"Kt/V":"1.45"}, which the 투석 display is expected to show as "Kt/V|1.45".
        TestDb.Exec("INSERT INTO cs2002.toorecord (tr_gdauto, tr_chart, tr_ymd, tr_data) VALUES (@p0, @p1, '20261221', '{""Kt/V"":""1.45""}')", A("gd20"), Chart)
        ' Forms.
        TestDb.Exec("INSERT INTO hosp.makefixform (mff_code, mff_name, mff_typecode, mff_cell, mff_celltype, mff_smlname, mff_num) VALUES ('T950', '기타서식', 'O', 3, 'txt', '항목하나', 1)")
        ' A bsh row dated on the form's ff_ibymd. FormRecordsShowTheirValues expects "503호" in the
        ' form display.
        TestDb.Exec("INSERT INTO hosp.bsh (bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_status) VALUES (@p0, '20261201', '20261201', '0010503', '1')", Chart)
        TestDb.Exec("INSERT INTO hosp.fixedform (ff_chart, ff_gubun, ff_ymd, ff_ibymd, ff_sebugubun, ff_inuser, ff_field1, ff_insign) VALUES (@p0, 'T950', '20261212', '20261201', 'O', '입력자박', '필드값', @p1)", Chart, Png())
        ' The header row (in_header '1') carries the column names and no chart. The next row
        ' carries the chart's values in the same var columns.
        TestDb.Exec("INSERT INTO hosp.input (in_gubun, in_header, in_var0, in_var1) VALUES ('S', '1', '시력검사', '안압검사')")
        TestDb.Exec("INSERT INTO hosp.input (in_chart, in_gubun, in_header, in_ymd, in_var0, in_var1) VALUES (@p0, 'S', '0', '20261214', '0.8', '15')", Chart)
        TestDb.Exec("INSERT INTO hosp.operation (op_chart, op_saup, op_symd, op_weibgu) VALUES (@p0, '1', '20261216', '1')", Chart)
        Auto("op")
        ' The sub-row points at the operation through its id; OperationSubDisplay is later given
        ' this sub-row's own id.
        TestDb.Exec("INSERT INTO hosp.operationsub (os_opauto, os_opname) VALUES (@p0, '충수절제술')", A("op"))
        Auto("os")
        TestDb.Exec("INSERT INTO hosp.psysingletherapy (ps_chart, ps_saup, ps_gubun, ps_weibgu, ps_ymd, ps_content, ps_program) VALUES (@p0, '1', 'NN001', '1', '20261217', '상담내용', '개인치료')", Chart)
        Auto("psy")
        ' Image records.
        TestDb.Exec("INSERT INTO hosp.eyeop (eo_chart, eo_ymd, eo_image) VALUES (@p0, '20261215', @p1)", Chart, Png())
        Auto("eyeop")
        TestDb.Exec("INSERT INTO emr.emrchartforms (ecf_chart, ecf_saup, ecf_mrfcode, ecf_ymd, ecf_weibgu) VALUES (@p0, '1', '0001', '20261218', '1')", Chart)
        Auto("ecf")
        ' The scanned image belongs to the chart form through its ecf id.
        ' ImageRecordsPutTheirImageOnTheSheet later replaces it with a saved sheet in emrf_file.
        TestDb.Exec("INSERT INTO emr.EMRF0001 (emrf_ecfauto, emrf_dup, emrf_image) VALUES (@p0, 1, @p1)", A("ecf"), Png())
        TestDb.Exec("INSERT INTO emr.tablet_patient (tp_chart, tp_kind, tp_ymd) VALUES (@p0, '1', '20261219')", Chart)
        Auto("tp")
        ' The tablet image points at its tablet_patient row through its id, and its own id is
        ' later passed in the record's Autos.
        TestDb.Exec("INSERT INTO emr.tablet_image (ti_tpauto, ti_dup, ti_image) VALUES (@p0, 1, @p1)", A("tp"), Png())
        Auto("ti")
        Dim gz As New IO.MemoryStream
        ' The GZipStream must be closed by End Using before gz.ToArray below, so that its last
        ' compressed block is written. appimages holds the PNG gzip-compressed, and
        ' appimagesDisplay must unpack it to show "<image>".
        Using z As New IO.Compression.GZipStream(gz, IO.Compression.CompressionMode.Compress)
            z.Write(Png(), 0, Png().Length)
        End Using
        TestDb.Exec("INSERT INTO emr.appimages (ai_chart, ai_saup, ai_ymd, ai_num, ai_image) VALUES (@p0, '1', '20261220', '1', @p1)", Chart, gz.ToArray())
        Auto("ai")
    End Sub

    ''' <summary>
    ''' Reads LAST_INSERT_ID on the shared connection, so it must follow the insert whose id is
    ''' wanted with no other insert in between. The id is stored under key, replacing any earlier
    ''' one, and returned.
    ''' </summary>
    Private Function Auto(key As String) As Integer
        A(key) = CInt(TestDb.Rows("SELECT LAST_INSERT_ID()").Rows(0)(0))
        Return A(key)
    End Function

    ''' <summary>
    ''' A blank 40×30 bitmap saved as PNG. Only the fact that a display can turn it into an Image
    ''' matters, not its content.
    ''' </summary>
    Private Shared Function Png() As Byte()
        Using bmp As New Bitmap(40, 30), ms As New IO.MemoryStream
            bmp.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Builds the emrListRecord a list row would carry: the given ids and day, the seeded month as
    ''' period, Seq 1, and one ChartInfo with the same auto, saup and day. saup defaults to "1"; the
    ''' besiklist records pass "01" to match bl_saup.
    ''' </summary>
    Private Shared Function Rec(index As String, code As String, auto As Integer, ymd As String, Optional saup As String = "1") As emrListRecord
        Return New emrListRecord With {.Index = index, .Code = code, .Auto = auto, .Chart = Chart, .Saup = saup, .Ymd = ymd, .sSymd = "20261201", .sEymd = "20261231", .Seq = 1,
            .ciList = New List(Of ChartInfo) From {New ChartInfo With {.Auto = auto, .Saup = saup, .Chart = Chart, .Ymd = ymd, .Weibgu = "1", .Seq = 1}}}
    End Function

    ''' <summary>One display on a fresh 50-column sheet, as FormDisplay_sub gives it; the sheet's texts.</summary>
    Private Shared Function Shown(display As Func(Of clsSprDisp, FpSpread, Boolean), Optional expect As Boolean = True) As String
        ' The FpSpread starts without sheets. The one added here, named "spr1" with 50 columns and
        ' no rows, is what each display writes onto.
        Dim spr As New FpSpread
        spr.Sheets.Add(New SheetView With {.SheetName = "spr1", .RowCount = 0, .ColumnCount = 50})
        ' A new clsSprDisp for the chart with the month's last day. The display's return must
        ' equal expect, so a call with expect False checks that an empty period reports nothing.
        Assert.Equal(expect, display(New clsSprDisp(Chart, "20261231", "", False), spr))
        Return Texts(spr.ActiveSheet)
    End Function

    ''' <summary>
    ''' Reads row by row and left to right, skipping Nothing cells but keeping empty strings. So
    ''' cells "a", Nothing, "", "b" give "a||b", and a run of "|" in an asserted string stands for
    ''' empty cells, not blank ones.
    ''' </summary>
    Private Shared Function Texts(sv As SheetView) As String
        Dim list As New List(Of String)
        For r = 0 To sv.RowCount - 1
            For c = 0 To sv.ColumnCount - 1
                Dim v = sv.Cells(r, c).Value
                ' An Image value becomes "<image>", which lets the image tests compare the whole
                ' sheet with that single word.
                If TypeOf v Is Image Then list.Add("<image>") Else If v IsNot Nothing Then list.Add(v.ToString())
            Next
        Next
        Return String.Join("|", list)
    End Function

    <Fact>
    Public Sub JiwonRecordsShowTheDepartmentsOrders()
        ' 약국 01, 주사실 02, 검사실 03 (with its lab result) and 방사선 05 read ch, never the 한방 hch.
        For Each g In {"01", "02", "03", "05"}
            ' Each department code reads that department's order through the same period and saup
            ' "1".
            Dim text = Shown(Function(c, s) c.jiwonFormDisplay(s, g, "20261201", "20261231", "1"))
            Assert.Contains(Chart & "|수진자명 :|지원환자", text)
            Assert.Contains("2026-12-05", text)
            ' 검사실 shows its lab result in place of the order name; the other departments show the
            ' ch line's name.
            Assert.Contains(If(g = "03", "혈당검사|123|70-110", "약gd" & g), text)
            Assert.DoesNotContain("약hgd", text)
        Next
        ' 탕제실 01 and 한방검사실 03 read hch.
        For Each g In {"01", "03"}
            Dim text = Shown(Function(c, s) c.hjiwonFormDisplay(s, g, "20261201", "20261231", "1"))
            Assert.Contains("약hgd" & g, text)
            Assert.DoesNotContain("약gd", text)
        Next
        ' A period without orders shows nothing.
        Shown(Function(c, s) c.jiwonFormDisplay(s, "01", "20261206", "20261231"), False)
        Shown(Function(c, s) c.hjiwonFormDisplay(s, "01", "20261206", "20261231"), False)
    End Sub

    <Fact>
    Public Sub PhysicalTherapyShowsItsOrdersAndProgress()
        ' The Boolean before the last argument picks the table: False shows gd04 from ch and no 한방
        ' line, True shows hgd02 from hch and no gd04 line.
        Dim text = Shown(Function(c, s) c.physicaltherapyFormDisplay(s, "20261201", "20261231", "1", "", False, ""))
        ' "참고gd04" comes from the header's gd_chamgo and "약gd04" from the line's ch_myung, in that
        ' order.
        Assert.Contains("2026-12-05|입원|*참고*|참고gd04|처  리|약gd04", text)
        Assert.DoesNotContain("hgd02", text)
        text = Shown(Function(c, s) c.physicaltherapyFormDisplay(s, "20261201", "20261231", "1", "", True, ""))
        Assert.Contains("참고hgd02|처  리|약hgd02", text)
        Assert.DoesNotContain("gd04", text)
        Assert.Contains("2026-12-06|경과좋음", Shown(Function(c, s) c.ptProgressFormDisplay(s, "20261201", "20261231", "1")))
        ' Each period starts after the data's day, so both displays must return False.
        Shown(Function(c, s) c.physicaltherapyFormDisplay(s, "20261206", "20261231", "1", "", False, ""), False)
        Shown(Function(c, s) c.ptProgressFormDisplay(s, "20261207", "20261231", "1"), False)
    End Sub

    <Fact>
    Public Sub ListedRecordsShowTheirRows()
        ' The report is found by the id Auto kept. The empty cells asserted between 입원 and CHEST
        ' PA come from columns the seeded row leaves blank.
        Dim text = Shown(Function(c, s) c.breportFormDisplay(s, Rec("03", "90", A("breport"), "20261207")))
        Assert.Contains("2026-12-07|입원|||CHEST PA||판독결과정상|판독의이", text)
        ' The auto is 0 because the besiklist id was never captured; the display must find the row
        ' by chart, day and saup "01" instead.
        text = Shown(Function(c, s) c.BesikListFormDisplay(s, Rec("03", "80", 0, "20261208", "01")))
        ' The False cells are unticked checkbox values written next to each diet name.
        Assert.Contains("2026-12-08|False||죽식||||False||당뇨식", text)
        text = Shown(Function(c, s) c.FoodMMngFormDisplay(s, Rec("03", "81", 0, "20261208", "01")))
        Assert.Contains("2026년 12월 08일|False|죽식|False|당뇨식|False||False||False|영양메모", text)
        ' "O" matches prog_gubun of the seeded progress note.
        Assert.Contains("수술경과내용", Shown(Function(c, s) c.ProgressDisplay(s, "O", "20261201", "20261231", "1")))
        text = Shown(Function(c, s) c.psyFormDisplay(s, Rec("06", "NN001", A("psy"), "20261217")))
        Assert.Contains("2026-12-17|개인치료|상담내용", text)
    End Sub

    <Fact>
    Public Sub OperationRecordAddsItsSheet()
        Dim spr As New FpSpread
        ' With the sheetless FpSpread below, the display's only sheet comes from this delegate,
        ' which names it "spr" plus e.Seq and makes it active. The asserted "spr1" matches the Seq
        ' of 1 that Rec sets.
        Dim added As frmEMRViewer.DelgSheetAdd = Function(sp, e)
                                                     sp.Sheets.Add(New SheetView With {.SheetName = "spr" & e.Seq})
                                                     sp.ActiveSheetIndex = sp.Sheets.Count - 1
                                                     Return True
                                                 End Function
        Assert.True(New clsSprDisp(Chart, "20261231", "", False).OperationSubDisplay(spr, Rec("03", "101", A("os"), "20261216"), A("os"), added))
        Assert.Equal("spr1", spr.ActiveSheet.SheetName)
        ' The operation name and day are checked at fixed cells, so moving either in the layout
        ' breaks this test.
        Assert.Equal("충수절제술", spr.ActiveSheet.Cells(5, 1).Value)
        Assert.Equal("2026-12-16", spr.ActiveSheet.Cells(2, 1).Value)
    End Sub

    <Fact>
    Public Sub PlugInRecordsShowTheRecordsOwnValues()
        Assert.Contains("D-950", Shown(Function(c, s) c.DRGDisplay(s, A("drg"))))
        ' Version "090" is drawn by the plug-in; the last argument, 1, matches the row's
        ' ldl_index.
        Dim text = Shown(Function(c, s) c.ldlFormDisplay(s, "090", A("ldl"), 1))
        Assert.StartsWith("폐렴점검표", text)
        Assert.Contains("폐렴소견", text)
        ' Before version 090 the 환자평가표 is drawn here, not by the plug-in.
        Assert.Contains("환 자 평 가 표|" & Chart, Shown(Function(c, s) c.ldlFormDisplay(s, "080", A("ldl0"), 0)))
        Assert.Contains("첩약처방", Shown(Function(c, s) c.CheopFormDisplay(s, "20261213", A("cheop"))))
        Dim too = Rec("03", "60", A("gd20"), "20261221")
        ' The 투석 display reads the record's ciSeq, which Rec leaves unset, so it is pointed at the
        ' record's only ChartInfo.
        too.ciSeq = too.ciList(0)
        text = Shown(Function(c, s) c.ToosukGumsaDisplay(s, too, Nothing))
        Assert.Contains("2026-12-21|차트번호|" & Chart, text)
        Assert.Contains("Kt/V|1.45", text)
    End Sub

    <Fact>
    Public Sub FormRecordsShowTheirValues()
        ' Called with the admission day and the form's day; the sheet shows the form name, its
        ' cell with its saved value, and the writer with the signature image.
        Dim text = Shown(Function(c, s) c.cfAddFormDisplay(s, "T950", "20261201", "20261212", Chart))
        Assert.Contains("기타서식", text)
        Assert.Contains("2026-12-12|저장할 열 선택|True|항목하나|필드값", text)
        Assert.Contains("작성자 이름|입력자박|작성자 서명|<image>", text)
        Assert.Contains("503호", text)
        text = Shown(Function(c, s) c.InputDisplay("S", s, "20261201", "20261231"))
        Assert.Contains("시력검사|안압검사|2026-12-14|||||0.8|15", text)
        ' The period starts the day after the form, so nothing is found and the display returns
        ' False.
        Shown(Function(c, s) c.cfAddFormDisplay(s, "T950", "20261213", "20261231", Chart), False)
    End Sub

    <Fact>
    Public Sub ImageRecordsPutTheirImageOnTheSheet()
        Assert.Equal("<image>", Shown(Function(c, s) c.EyeOpDisplay(s, A("eyeop"))))
        Dim emrf = Rec("05", "0001", A("ecf"), "20261218")
        ' With mrfKind "SCAN" the display is expected to show the stored emrf_image.
        emrf.mrfKind = "SCAN"
        Assert.Equal("<image>", Shown(Function(c, s) c.EMRFormFormDisplay(s, emrf)))
        ' A written EMR서식 (no scan) shows its saved sheet.
        Dim file = IO.Path.GetTempFileName(), form As New FpSpread
        form.Sheets.Add(New SheetView With {.RowCount = 1, .ColumnCount = 1})
        form.Sheets(0).Cells(0, 0).Value = "서식내용"
        form.Save(file, False)
        TestDb.Exec("UPDATE emr.EMRF0001 SET emrf_image = NULL, emrf_file = @p1 WHERE emrf_ecfauto = @p0", A("ecf"), IO.File.ReadAllBytes(file))
        ' It goes through <BasePath>\temp, which only the start makes.
        If IO.Directory.Exists(IO.Path.Combine(modCommon.BasePath, "temp")) Then IO.Directory.Delete(IO.Path.Combine(modCommon.BasePath, "temp"), True)
        ' With again True, Open skips the reuse shortcut and runs Program.LoadHostSettings again
        ' after the temp folder was removed.
        TestDb.Open(True)
        emrf.mrfKind = ""
        Assert.Equal("서식내용", Shown(Function(c, s) c.EMRFormFormDisplay(s, emrf)))
        Dim tablet = Rec("90", "01", A("tp"), "20261219")
        ' Autos carries the tablet image's id as a Long.
        tablet.Autos = {CLng(A("ti"))}
        ' The lambda returns True itself, so only the sheet's content is checked here and not what
        ' TabletImageDisplay reports.
        Assert.Equal("<image>", Shown(Function(c, s)
                                          c.TabletImageDisplay(s, tablet)
                                          Return True
                                      End Function))
        Assert.Equal("<image>", Shown(Function(c, s) c.appimagesDisplay(s, A("ai"))))
    End Sub
    ''' <summary>The viewer on the patient and period, searched, as the host entry opens it.</summary>
    Private Shared Function Viewer() As frmEMRViewer
        ' REPLACE lets every run reuse the same user without key clashes; the user gets select and
        ' print on EMR뷰어.
        TestDb.Exec("REPLACE INTO hosp.member (user_id, user_name) VALUES ('supportviewer', '지원보기')")
        TestDb.Exec("REPLACE INTO hosp.userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('supportviewer', 'EMR뷰어', '1', '1')")
        Dim frm As New frmEMRViewer, user As New userRecord With {.ID = "supportviewer"}
        ' Loads the user's EMR뷰어 rights into user before it becomes the viewer's CurrentUser.
        modCommon.authReadFromID(user, "EMR뷰어")
        frm.CurrentUser = user
        ' Loads the chart with the seeded month as period, shows the form, then runs the check
        ' event and the search as the host does, leaving sprEMRList filled.
        frm.ChartLoading(Chart, "", False, True, True, "20261201", "20261231")
        frm.Show()
        frm.SelectCheckEvent(Nothing)
        frm.cmdSearch_Click(frm.cmdSearch, EventArgs.Empty)
        Return frm
    End Function

    ''' <summary>The listed rows by Index/Code.</summary>
    Private Shared Function Listed(frm As frmEMRViewer) As Dictionary(Of String, Integer)
        ' The list's first sheet and its column with header "C", whose cell Tag holds each row's
        ' record.
        Dim list = frm.sprEMRList.Sheets(0), col = list.Columns("C").Index
        ' Rows without an emrListRecord Tag, such as group headers, are left out. ToDictionary
        ' throws on a repeated key, so each Index/Code, for example "03/90" for the report, must
        ' be listed once.
        Return Enumerable.Range(0, list.RowCount).Where(Function(r) TypeOf list.Cells(r, col).Tag Is emrListRecord).
            ToDictionary(Function(r) DirectCast(list.Cells(r, col).Tag, emrListRecord).Index & "/" & DirectCast(list.Cells(r, col).Tag, emrListRecord).Code, Function(r) r)
    End Function

    ''' <summary>Opens a listed row as its double click does (FormDisplay on sprList).</summary>
    Private Shared Sub Display(frm As frmEMRViewer, row As Integer)
        ' Controls.Find with True searches nested containers too, and the third argument is passed
        ' as True.
        frm.GetType().GetMethod("FormDisplay", Flags).Invoke(frm, {frm.Controls.Find("sprList", True)(0), row, True})
    End Sub

    ''' <summary>One outpatient visit of 20261203 with its diagnoses and jy order lines ("code|name|column=value ...").</summary>
    Private Shared Sub JinryoVisit(ParamArray orders() As String)
        ' The visit and its diagnoses are rebuilt on every call. The jy lines are cleared by the
        ' constructor's delete, which runs before each test.
        TestDb.Exec("DELETE FROM jinryo1.jr202612 WHERE jr_chart = @p0", Chart)
        TestDb.Exec("DELETE FROM jinryo1.js202612 WHERE js_chart = @p0", Chart)
        TestDb.Exec("REPLACE INTO hosp.doctor (doctor_code, doctor_saup, doctor_name, doctor_kwamok, doctor_ymd) VALUES ('JRD', '1', '박의사', '01', '20000101')")
        TestDb.Exec("INSERT INTO jinryo1.jr202612 (jr_saup, jr_chart, jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal, jr_writedate) VALUES ('1', @p0, '20261203', '2', '1', 'JRD', '20261203093015')", Chart)
        For i = 0 To orders.Length - 1
            ' Each order reads "code|name|column=value…". The extra fields become ", jy_column"
            ' names and quoted literals, so "YS950|해열진통정|ilto=1|haesu=3" adds ", jy_ilto,
            ' jy_haesu" and ", '1', '3'". A value must not contain a quote, "|" or "=".
            Dim f = orders(i).Split("|"c), cols = String.Join("", f.Skip(2).Select(Function(x) ", jy_" & x.Split("="c)(0))), vals = String.Join("", f.Skip(2).Select(Function(x) ", '" & x.Split("="c)(1) & "'"))
            ' jy_dup numbers the lines from 1 in argument order.
            TestDb.Exec("INSERT INTO jinryo1.jy202612 (jy_saup, jy_chart, jy_ymd, jy_weibgu, jy_yuhyung, jy_jinchal, jy_dup, jy_yscode, jy_myung" & cols & ") VALUES ('1', @p0, '20261203', '2', '1', 'JRD', @p1, @p2, @p3" & vals & ")", Chart, i + 1, f(0), f(1))
        Next
    End Sub

    <Fact>
    Public Sub JinryoShowsTheVisitsOrderLinesBeforeItsPrnLineWithoutSheetHeaders()
        JinryoVisit("YS950|해열진통정|ilto=1|haesu=3|chongto=5|hcode=03|yongbup=1")
        ' The br row is removed and inserted again, and its text is expected in column 35 of the
        ' order's row.
        TestDb.Exec("DELETE FROM hosp.br WHERE br_code = '131'")
        TestDb.Exec("INSERT INTO hosp.br (br_code, br_myung) VALUES ('131', '1일3회 식후30분')")
        ' An odr row of the same day with or_gubun 'D', expected on the row right after the jy
        ' line.
        TestDb.Exec("INSERT INTO hosp.odr (or_chart, or_ymd, or_gubun, or_code, or_myung, or_ilto, or_haesu, or_chongto) VALUES (@p0, '20261203', 'D', 'PRN950', '필요시해열제', 1, 1, 1)", Chart)
        Using frm = Viewer()
            Dim spr = DirectCast(frm.Controls.Find("sprList", True)(0), FpSpread)
            Display(frm, Listed(frm)("01/01"))
            Dim sv = spr.ActiveSheet
            Assert.False(sv.RowHeaderVisible)
            Assert.False(sv.ColumnHeaderVisible)
            ' Finds the order line by its code in column 1. Its name, ilto, haesu, chongto and the
            ' br text are then expected in columns 9, 28, 32, 33 and 35.
            Dim row = Enumerable.Range(0, sv.RowCount).First(Function(r) CStr(sv.Cells(r, 1).Value) = "YS950")
            Assert.Equal({"해열진통정", "1", "3", "5", "1일3회 식후30분"}, {9, 28, 32, 33, 35}.Select(Function(c) CStr(sv.Cells(row, c).Value)))
            Assert.Equal("PRN950", sv.Cells(row + 1, 1).Value)
            Assert.Equal("필요시해열제", sv.Cells(row + 1, 9).Value)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SettingsPanelOptionsChangeTheSheet()
        ' Four lines, each with one flag set, so each option below can be seen to hide just its
        ' own line.
        JinryoVisit("YSA|보통처방|chamgo=식후복용참고", "YSB|미청구처방|michunggu=1", "YSC|묶음처방|mcodegubun=M", "YSD|위탁검사|sutakchk=1")
        ' Two diagnoses with js_dup 1 and 2. The first has "주" in js_etc1 and is the one kept by
        ' chk주상병만출력.
        For Each sk In {"1|J00|급성비인두염|주", "2|R05|기침|부"}
            Dim f = sk.Split("|"c)
            TestDb.Exec("INSERT INTO jinryo1.js202612 (js_saup, js_chart, js_ymd, js_weibgu, js_yuhyung, js_jinchal, js_dup, js_skcode, js_etc4, js_etc1) VALUES ('1', @p0, '20261203', '2', '1', 'JRD', @p1, @p2, @p3, @p4)", Chart, f(0), f(1), f(2), f(3))
        Next
        Using frm = Viewer()
            Dim row = Listed(frm)("01/01"), spr = DirectCast(frm.Controls.Find("sprList", True)(0), FpSpread)
            ' Only ever ticks a box, so each later step keeps the options set before it.
            Dim check = Sub(name As String) DirectCast(frm.Controls.Find(name, True)(0), CheckBox).Checked = True
            check("chk선택된항목만보기")
            Display(frm, row)
            Assert.Contains("급성비인두염", Texts(spr.ActiveSheet))
            Assert.Contains("기침", Texts(spr.ActiveSheet))
            check("chk주상병만출력")
            Display(frm, row)
            Assert.Contains("급성비인두염", Texts(spr.ActiveSheet))
            Assert.DoesNotContain("기침", Texts(spr.ActiveSheet))
            check("chk상병출력안함")
            Display(frm, row)
            Assert.DoesNotContain("급성비인두염", Texts(spr.ActiveSheet))
            ' With chk선택된항목만보기 on, each display leaves just one sheet.
            Assert.Equal(1, spr.Sheets.Count)
            ' The order options, each on its own: shown with every line and the note first.
            Dim shows = Function(name As String, value As Boolean) As String
                            Dim box = DirectCast(frm.Controls.Find(name, True)(0), Control)
                            box.GetType().GetProperty("Checked").SetValue(box, value)
                            Display(frm, row)
                            Return Texts(spr.ActiveSheet)
                        End Function
            ' These four start off, so each option below is tried on its own.
            For Each name In {"chk미청구항목조회안함", "chk묶음출력안함", "chk참고사항출력안함", "chk진료기록지작성일시보기"}
                DirectCast(frm.Controls.Find(name, True)(0), CheckBox).Checked = False
            Next
            ' optTrust0 shows every line, the 위탁 one included, and the note is present.
            Dim all = shows("optTrust0", True)
            For Each name In {"보통처방", "미청구처방", "묶음처방", "위탁검사", "식후복용참고"}
                Assert.Contains(name, all)
            Next
            Assert.DoesNotContain("작성일시 :", all)
            Assert.DoesNotContain("미청구처방", shows("chk미청구항목조회안함", True))
            ' Each option is turned back off before the next is tried, so each result shows the
            ' effect of one option.
            shows("chk미청구항목조회안함", False)
            Dim noBundle = shows("chk묶음출력안함", True)
            Assert.DoesNotContain("묶음처방", noBundle)
            Assert.Contains("미청구처방", noBundle)
            shows("chk묶음출력안함", False)
            Dim noNote = shows("chk참고사항출력안함", True)
            Assert.DoesNotContain("식후복용참고", noNote)
            Assert.Contains("보통처방", noNote)
            shows("chk참고사항출력안함", False)
            ' optTrust1 drops the sutakchk line, and optTrust2 keeps only that line.
            Dim noTrust = shows("optTrust1", True)
            Assert.DoesNotContain("위탁검사", noTrust)
            Assert.Contains("보통처방", noTrust)
            Dim onlyTrust = shows("optTrust2", True)
            Assert.Contains("위탁검사", onlyTrust)
            Assert.DoesNotContain("보통처방", onlyTrust)
            shows("optTrust0", True)
            ' jr_writedate's 14 digits are expected as "yyyy-MM-dd HH:mm:ss" after "작성일시 :".
            Dim written = shows("chk진료기록지작성일시보기", True)
            Assert.Contains("작성일시 :", written)
            Assert.Contains("2026-12-03 09:30:15", written)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ViewerListsTheKindsAndRunsTheirTabs()
        TestDb.Exec("DELETE FROM hosp.ns WHERE ns_chart = @p0", Chart)
        ' An ns row for the chart; the sheet open after the four displays below must contain its
        ' text.
        TestDb.Exec("INSERT INTO hosp.ns (ns_chart, ns_ymd, ns_time, ns_neyong1) VALUES (@p0, '20261222', '202612220900', '낙상주의')", Chart)
        ' WSREC and BaseListR are shared module state, so the originals are kept here and put back
        ' in Finally.
        Dim ws = modCommon.WSREC, bl = modCommon.BaseListR
        With modCommon.WSREC
            .YakukYn = True : .JusasilYn = True : .GumsasilYn = True : .IhakYn = True : .XrayYn = True
            .Setup104 = "Y" : .Setup191 = "3" : .Setup153 = "Y" : .JuyoKwamok = "1"
        End With
        ' A new BaseListRecord with the 투석 order flag on and T950 listed with "1" in cfAddUse.
        modCommon.BaseListR = New BaseListRecord
        modCommon.BaseListR.투석실.투석오더사용여부 = True
        modCommon.BaseListR.공통서식사용여부.cfAddForm.Add("T950") : modCommon.BaseListR.공통서식사용여부.cfAddUse.Add("1")
        Dim seen As New List(Of String)
        ' Every 50 ms records the title of each modal form and cancels it, so the image viewer and
        ' the keyword search don't block the test. seen must end with two titles, one of them
        ' "이미지".
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                         seen.Add(f.Text) : f.DialogResult = DialogResult.Cancel
                                     Next
                                 End Sub
        watcher.Start()
        Try
            Using frm = Viewer()
                Dim rows = Listed(frm)
                ' Each kind the search must list; Assert.True gets k as its message, so a failure
                ' names the missing kind.
                Dim kinds = {"02/50", "02/52", "03/10", "03/16", "03/17", "03/20", "03/30", "03/36", "03/40", "03/41", "03/46", "03/50", "03/60", "03/70", "03/79",
                             "03/80", "03/81", "03/90", "07/T950", "03/100", "03/101", "05/0001", "90/01", "99/1", "06/NN001"}
                For Each k In kinds
                    Assert.True(rows.ContainsKey(k), k)
                Next

                Dim tabs = DirectCast(frm.Controls.Find("tabList", True)(0), DevComponents.DotNetBar.TabStrip)
                Dim spr = DirectCast(frm.Controls.Find("sprList", True)(0), FpSpread)
                Dim open = Sub(k As String) Display(frm, rows(k))
                ' Calls a control's protected On… method by reflection, standing in for the user's
                ' input.
                Dim raise = Sub(c As Control, m As String, e As EventArgs) GetType(Control).GetMethod(m, Flags).Invoke(c, {e})
                For Each k In {"03/10", "03/90", "99/1", "02/01"}
                    open(k)
                Next
                ' Four displays give four tabs.
                Assert.Equal(4, tabs.Tabs.Count)
                Assert.Contains("낙상주의", Texts(spr.ActiveSheet))
                ' Switching tabs switches the sheet; the wheel moves along the strip.
                tabs.SelectedTab = tabs.Tabs(0)
                Assert.Contains("약gd01", Texts(spr.ActiveSheet))
                tabs.SelectedTab = tabs.Tabs(1)
                Assert.Contains("판독결과정상", Texts(spr.ActiveSheet))
                ' A delta of -120 is one notch down, moving the selection from tab 1 to tab 2.
                raise(tabs, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 5, 5, -120))
                Assert.Equal(2, tabs.SelectedTabIndex)
                ' The tab's name from its fourth character on, after "spr", must name the active
                ' sheet.
                Assert.Equal("spr" & Mid(tabs.SelectedTab.Name, 4), spr.ActiveSheet.SheetName)
                ' Double-clicking the image cell opens the image viewer.
                raise(spr, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                ' Ctrl+F on a 간호기록지 tab opens the keyword search.
                tabs.SelectedTab = tabs.Tabs(3)
                raise(spr, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F))
                ' Lets pending messages run so the Ctrl+F handling and the watcher finish before
                ' seen is checked.
                Application.DoEvents()
                Assert.Contains("이미지", seen)
                Assert.Equal(2, seen.Count)
                ' The close box closes the tab and its sheet.
                Dim box = tabs.Tabs(0).DisplayRectangle
                raise(tabs, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, box.Right - 10, box.Height \ 2, 0))
                Assert.Equal(3, tabs.Tabs.Count)
                Assert.Equal(3, spr.Sheets.Count)
                ' A display that fails closes its tab again.
                TestDb.Exec("DELETE FROM hosp.progressnote WHERE prog_chart = @p0", Chart)
                open("03/100")
                Assert.Equal(3, tabs.Tabs.Count)
                ' "선택된 항목만 보기" closes the others first; every listed kind opens in its tab.
                DirectCast(frm.Controls.Find("chk선택된항목만보기", True)(0), CheckBox).Checked = True
                ' 03/100 is left out because its data was just deleted. Each open must leave
                ' exactly one tab and one sheet.
                For Each k In kinds.Except({"03/100"})
                    open(k)
                    Assert.True(tabs.Tabs.Count = 1 AndAlso spr.Sheets.Count = 1, k)
                Next
                ' The last kind opened is 06/NN001, whose sheet shows the therapy content.
                Assert.Contains("상담내용", Texts(spr.ActiveSheet))
                frm.Close()
            End Using
        Finally
            ' Stops the watcher before the shared settings are put back.
            watcher.Dispose()
            modCommon.WSREC = ws : modCommon.BaseListR = bl
        End Try
    End Sub
End Class
