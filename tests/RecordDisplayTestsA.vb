' These tests check each record display routine of clsSprDisp by inserting rows for one chart and
' day, drawing them onto a fresh spread and looking for expected cell texts. The constructor
' empties the chart's rows in every record table and reseeds the patient and the doctor. Ins binds
' the chart and day as the first two parameters and returns the new auto number, which several
' routines take as their key. Show runs a routine on a fresh spread, hands back its result through
' a ByRef argument and returns the sheet's texts via Texts. The last tests check empty periods,
' certification and the full viewer list with its double-click.
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports garviLin.modEMRStructure
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup

''' <summary>
''' Record kinds 1 and 3-25 of the viewer drawn through clsSprDisp as frmEMRViewer.FormDisplay_sub
''' calls it (a new clsSprDisp, a spread whose active sheet is a new sheet), from rows made first.
''' </summary>
Public Class RecordDisplayTestsA
    ''' <summary>
    ''' Every inserted row and every display call use this chart and day.
    ''' </summary>
    Private Const Chart As String = "00000900"
    Private Const Ymd As String = "20261210"

    Public Sub New()
        TestDb.Open()
        ' Each entry is a table and its column prefix, so "nso ns" deletes from hosp.nso where
        ' ns_chart matches.
        For Each t In {"firstchart fc", "progressnote prog", "bsh bsh", "odr or", "consult con", "ns ns", "nso ns", "fixedform ff", "md md", "hmd md", "vs vs",
                       "ntp ntp", "hntp ntp", "nstpr ntpr", "nsiosheet io", "insulin is", "ins ins", "ssaad aad", "ssgan gan", "nsnh nnh", "stayoverlist sol", "restraint rr", "wj wj"}
            Dim p = t.Split(" "c)
            TestDb.Exec($"DELETE FROM hosp.{p(0)} WHERE {p(1)}_chart = @p0", Chart)
        Next
        ' Deleting before inserting lets the doctor row be recreated on every run.
        TestDb.Exec("DELETE FROM hosp.doctor WHERE doctor_code = 'RECD'")
        TestDb.Exec("INSERT INTO hosp.wj (wj_chart, wj_suname, wj_csuname, wj_sex, wj_birthday) VALUES (@p0, '기록환자', '기록환자', 'F', '19800102')", Chart)
        TestDb.Exec("INSERT INTO hosp.doctor (doctor_code, doctor_saup, doctor_name, doctor_kwamok, doctor_ymd) VALUES ('RECD', '1', '이의사', '01', '20000101')")
    End Sub

    ''' <summary>Runs the insert (values @p0 = chart, @p1 = Ymd, then the given ones) and gives its auto number.</summary>
    Private Shared Function Ins(sql As String, ParamArray values() As Object) As Integer
        ' Chart and day are prepended to the given values: Ins(sql, "A", "경과A") binds @p0 = Chart,
        ' @p1 = Ymd, @p2 = "A", @p3 = "경과A". The appended LAST_INSERT_ID query makes row 0, column
        ' 0 the new auto number.
        Return CInt(TestDb.Rows(sql & "; SELECT LAST_INSERT_ID()", New Object() {Chart, Ymd}.Concat(values).ToArray()).Rows(0)(0))
    End Function

    ''' <summary>The texts of the active sheet after display ran on a spread holding one new sheet, 50 columns wide as FormDisplay_sub leaves it.</summary>
    Private Shared Function Show(display As Func(Of clsSprDisp, FpSpread, Object), Optional ByRef result As Object = Nothing) As List(Of String)
        Dim spr As New FpSpread
        ' The routines draw onto the active sheet, which here is the only sheet, starting with no
        ' rows.
        spr.Sheets.Add(New SheetView With {.RowCount = 0, .ColumnCount = 50})
        spr.ActiveSheet.Columns(0, 49).Width = 20
        ' The routine's return value goes to the ByRef argument, so tests can check the Boolean
        ' some routines return.
        result = display(New clsSprDisp(Chart, "", "", False), spr)
        Return Texts(spr.ActiveSheet)
    End Function

    Private Shared Function Texts(sv As SheetView) As List(Of String)
        Dim found As New List(Of String)
        For r = 0 To sv.RowCount - 1
            For c = 0 To sv.ColumnCount - 1
                ' Only cells with a value count, so an empty sheet gives an empty list; texts are
                ' collected row by row, left to right.
                If sv.Cells(r, c).Value IsNot Nothing Then found.Add(sv.Cells(r, c).Value.ToString())
            Next
        Next
        Return found
    End Function

    <Fact>
    Public Sub FirstChartShowsTheVisitsNotes()
        Ins("INSERT INTO hosp.firstchart (fc_chart, fc_fymd, fc_saup, fc_weibgu, fc_yuhyung, fc_jinchal, fc_cc, fc_pi) VALUES (@p0, @p1, '1', '2', '1', 'RECD', 'CC두통', 'PI사흘전')")
        ' The arguments match the inserted row: site 1, weibgu 2, yuhyung 1 and doctor RECD, whose
        ' name shows as well.
        Dim texts = Show(Function(d, s) d.FirstChartFormDisplay(s, "1", Ymd, "2", "1", "RECD"))
        Assert.Contains("CC두통", texts) : Assert.Contains("PI사흘전", texts) : Assert.Contains("이의사", texts)
        ' The viewer keeps one 초진차트 and clears it between charts: a section the first chart
        ' left empty (and hidden) shows again for the next one that has it.
        Ins("INSERT INTO hosp.firstchart (fc_chart, fc_fymd, fc_saup, fc_weibgu, fc_yuhyung, fc_jinchal, fc_se) VALUES (@p0, '20261202', '1', '2', '1', 'RECD', 'SE소견')")
        Using first As New 초진차트
            first.DataLoad("1", Chart, Ymd, "2", "1", "RECD")
            ' Clear runs between the two loads, as in the viewer; the first chart has no SE value,
            ' so its SE row is left hidden.
            first.Clear("")
            first.DataLoad("1", Chart, "20261202", "2", "1", "RECD")
            Dim sheet = first.spr.Sheets(0), se = sheet.GetCellFromTag(Nothing, "SE")
            Assert.Equal("SE소견", se.Value)
            ' The SE row must be visible again after the second load finds a value.
            Assert.True(sheet.Rows(se.Row.Index).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ProgressAndOrdersShowTheirOwnNotesAndHanbangReadsHanbangSitesOnly()
        For Each g In {"A", "B"}
            ' One note per gubun, so each call must show only its own.
            Ins("INSERT INTO hosp.progressnote (prog_chart, prog_ymd, prog_saup, prog_gubun, prog_weibgu, prog_yuhyung, prog_jinchal, prog_progress) VALUES (@p0, @p1, '1', @p2, '1', '1', 'RECD', @p3)", g, "경과" & g)
        Next
        Dim a = Show(Function(d, s) d.ProgressDisplay(s, "A", Ymd, Ymd, "1", "1", False, "RECD"))
        Assert.Contains("경과A", a) : Assert.DoesNotContain("경과B", a)
        Dim b = Show(Function(d, s) d.ProgressDisplay(s, "B", Ymd, Ymd, "1", "1", False, "RECD"))
        Assert.Contains("경과B", b) : Assert.DoesNotContain("경과A", b)
        ' Site 1 has no 한방 doctor, so its notes are not 한방 notes.
        Dim shown As Object = Nothing
        ' With the 한방 flag set, site 1's notes are not drawn and the routine returns False.
        Assert.DoesNotContain("경과A", Show(Function(d, s) d.ProgressDisplay(s, "A", Ymd, Ymd, "1", "1", True, "RECD"), shown))
        Assert.False(CBool(shown))
    End Sub

    <Fact>
    Public Sub TransferNoteShowsRequestAndReply()
        Dim auto = Ins("INSERT INTO hosp.bsh (bsh_chart, bsh_ymd, bsh_ibymd, bsh_status, bsh_jinchal, bsh_fromjinchal, bsh_request, bsh_reply) VALUES (@p0, @p1, '20261201', '1', 'RECD', 'RECD', '전과요청문', '전과회신문')")
        Dim texts = Show(Function(d, s) d.TransferNoteDisplay(s, auto))
        ' bsh_ibymd '20261201' is shown as 2026-12-01.
        Assert.Contains("전과요청문", texts) : Assert.Contains("전과회신문", texts) : Assert.Contains("2026-12-01", texts)
    End Sub

    <Fact>
    Public Sub PrnShowsTheOrder()
        Ins("INSERT INTO hosp.odr (or_chart, or_ymd, or_saup, or_gubun, or_code, or_myung, or_ilto, or_haesu, or_chongto) VALUES (@p0, @p1, '01', 'D', 'RECO', 'PRN진통제', 1, 1, 1)")
        Dim texts = Show(Function(d, s) d.prnFormDisplay(s, "D", Ymd, Ymd))
        Assert.Contains("RECO", texts) : Assert.Contains("PRN진통제", texts)
    End Sub

    <Fact>
    Public Sub ConsultShowsRequestAndAnswer()
        Dim auto = Ins("INSERT INTO hosp.consult (con_chart, con_ymd, con_saup, con_fromjinchal, con_tojinchal, con_request, con_consult) VALUES (@p0, @p1, '1', 'RECD', 'RECD', '협진요청문', '협진회신문')")
        Dim texts = Show(Function(d, s) d.consultFormDisplay(s, auto, "RECD"))
        Assert.Contains("협진요청문", texts) : Assert.Contains("협진회신문", texts)
    End Sub

    <Fact>
    Public Sub NursingNotesReadTheInpatientOrOutpatientTable()
        For Each t In {"ns", "nso"}
            ' ns and nso share the ns_ column prefix, so one insert statement serves both tables.
            Ins($"INSERT INTO hosp.{t} (ns_chart, ns_ymd, ns_time, ns_neyong1, ns_nurse) VALUES (@p0, @p1, '1000', @p2, '박간호')", t & "간호내용")
        Next
        Dim ns = Show(Function(d, s) d.nsFormDisplay(s, Ymd, Ymd, "ns"))
        Assert.Contains("ns간호내용", ns) : Assert.DoesNotContain("nso간호내용", ns) : Assert.Contains("박간호", ns)
        Dim nso = Show(Function(d, s) d.nsFormDisplay(s, Ymd, Ymd, "nso"))
        Assert.Contains("nso간호내용", nso) : Assert.DoesNotContain("ns간호내용", nso)
    End Sub

    <Fact>
    Public Sub EveryFixedFormShowsItsFields()
        ' One row per fixed-form kind; the display is keyed by its auto number, and the patient
        ' name comes from the wj row seeded in the constructor.
        For Each g In {"A1", "A1_2", "A2", "B1", "B2", "C1", "D1", "D2", "E1", "F1", "G1"}
            Dim auto = Ins("INSERT INTO hosp.fixedform (ff_chart, ff_ymd, ff_gubun, ff_weibgu, ff_field1) VALUES (@p0, @p1, @p2, '1', @p3)", g, "점수" & g)
            Dim texts = Show(Function(d, s) d.cfDisplay(s, g, auto))
            Assert.Contains("점수" & g, texts) : Assert.Contains("기록환자", texts)
        Next
    End Sub

    <Fact>
    Public Sub MedicationReadsMdOrHanbangHmd()
        For Each t In {"md", "hmd"}
            ' md and hmd share their column names; the flag passed to mdFormDisplay picks the
            ' table.
            Ins($"INSERT INTO hosp.{t} (md_chart, md_ymd, md_saup, md_hcode, md_yscode, md_chamgo, md_ilto) VALUES (@p0, @p1, '01', '03', @p2, '참고', 1)", t & "약")
        Next
        Dim md = Show(Function(d, s) d.mdFormDisplay(s, Ymd, Ymd, "", False))
        Assert.Contains("md약", md) : Assert.DoesNotContain("hmd약", md) : Assert.Contains("참고", md)
        Dim hmd = Show(Function(d, s) d.mdFormDisplay(s, Ymd, Ymd, "", True))
        ' The 한방 variant carries its own sheet title.
        Assert.Contains("hmd약", hmd) : Assert.DoesNotContain("md약", hmd) : Assert.Contains("【 한  방  투  약  주  사  기  록  지 】", hmd)
    End Sub

    <Fact>
    Public Sub VitalSignsShowTheMeasures()
        Ins("INSERT INTO hosp.vs (vs_chart, vs_ymd, vs_time, vs_hulap1, vs_hulap2, vs_maekbak, vs_cheon) VALUES (@p0, @p1, '0800', '123', '81', '77', '36.6')")
        Dim texts = Show(Function(d, s) d.vsFormDisplay(s, Ymd, Ymd))
        Assert.Contains("123", texts) : Assert.Contains("77", texts) : Assert.Contains("36.6", texts)
    End Sub

    <Fact>
    Public Sub NursingTreatmentReadsNtpOrHanbangHntp()
        For Each t In {"ntp", "hntp"}
            Dim auto = Ins($"INSERT INTO hosp.{t} (ntp_chart, ntp_ymd, ntp_saup) VALUES (@p0, @p1, '1')")
            ' The child table name is the parent's plus "s"; deleting children for the new auto
            ' number clears rows left over with that number from earlier runs.
            TestDb.Exec($"DELETE FROM hosp.{t}s WHERE ntps_ntpauto = @p0", auto)
            TestDb.Exec($"INSERT INTO hosp.{t}s (ntps_ntpauto, ntps_sectionname, ntps_myung, ntps_shift, ntps_time, ntps_check) VALUES (@p0, '체위', @p1, 'D', '1100', '1')", auto, t & "처치")
        Next
        ' This routine takes its chart and day from the record's ciList instead of date arguments.
        Dim elR As New emrListRecord With {.ciList = New List(Of ChartInfo) From {New ChartInfo With {.Chart = Chart, .Ymd = Ymd}}}
        Dim ntp = Show(Function(d, s)
                           ' Show needs a function returning Object, so the lambda returns Nothing
                           ' after the call.
                           d.ntpFormDisplay(s, elR, False)
                           Return Nothing
                       End Function)
        ' The stored time '1100' is shown as 11:00.
        Assert.Contains("ntp처치", ntp) : Assert.DoesNotContain("hntp처치", ntp) : Assert.Contains("11:00", ntp)
        Assert.Contains("hntp처치", Show(Function(d, s)
                                           d.ntpFormDisplay(s, elR, True)
                                           Return Nothing
                                       End Function))
    End Sub

    <Fact>
    Public Sub ClinicalObservationShowsTheDay()
        Ins("INSERT INTO hosp.nstpr (ntpr_chart, ntpr_ymd, ntpr_temperature1, ntpr_pulse1) VALUES (@p0, @p1, '37.1', '88')")
        Dim texts = Show(Function(d, s) d.ntprFormDisplay(s, Ymd, Ymd))
        Assert.Contains("37.1", texts) : Assert.Contains("88", texts)
    End Sub

    <Fact>
    Public Sub IOSheetShowsIntakeAndOutput()
        Ins("INSERT INTO hosp.nsiosheet (io_chart, io_ymd, io_in_fluidname, io_in_fluidcc, io_out_urine) VALUES (@p0, @p1, '수액N', 500, 321)")
        Dim texts = Show(Function(d, s) d.IOSheetFormDisplay(s, Ymd, Ymd))
        Assert.Contains("수액N", texts) : Assert.Contains("500", texts) : Assert.Contains("321", texts)
    End Sub

    <Fact>
    Public Sub InsulinShowsTheDose()
        Ins("INSERT INTO hosp.insulin (is_chart, is_ymd, is_time, is_myung, is_volume, is_blood) VALUES (@p0, @p1, '0700', '인슐린R', '6', '155')")
        ' A blood sugar check with no dose given leaves the volume empty.
        Ins("INSERT INTO hosp.insulin (is_chart, is_ymd, is_time, is_volume, is_blood) VALUES (@p0, @p1, '1200', '', '98')")
        Dim texts = Show(Function(d, s) d.InsulinFormDisplay(s, Ymd, Ymd))
        Assert.Contains("인슐린R", texts) : Assert.Contains("155", texts) : Assert.Contains("07:00", texts) : Assert.Contains("98", texts)
    End Sub

    <Fact>
    Public Sub AdmissionRecordsShowTheirRows()
        Dim insAuto = Ins("INSERT INTO hosp.ins (ins_chart, ins_ymd, ins_ibymd, ins_height, ins_weight) VALUES (@p0, @p1, '20261201', '170', '65')")
        Dim t = Show(Function(d, s) d.insFormDisplay(s, insAuto))
        ' The admission date is shown as 2026년 12월 01일.
        Assert.Contains("170", t) : Assert.Contains("65", t) : Assert.Contains("2026년 12월 01일", t)
        Dim aad = Ins("INSERT INTO hosp.ssaad (aad_chart, aad_ymd, aad_ibymd, aad_skmyung1, aad_sumyung1, aad_check) VALUES (@p0, @p1, '20261201', '폐렴상병', '수술명1', '1')")
        t = Show(Function(d, s) d.ssaadFormDisplay(s, aad))
        Assert.Contains("폐렴상병", t) : Assert.Contains("수술명1", t)
        Ins("INSERT INTO hosp.ssgan (gan_chart, gan_ymd, gan_sang, gan_kyung, gan_check) VALUES (@p0, @p1, '간원상태', '간원경과', '1')")
        ' This routine takes the day, not an auto number.
        t = Show(Function(d, s) d.ssGanFormDisplay(s, Ymd, ""))
        Assert.Contains("간원상태", t) : Assert.Contains("간원경과", t)
        Dim nnh = Ins("INSERT INTO hosp.nsnh (nnh_chart, nnh_ymd, nnh_cause) VALUES (@p0, @p1, '입원동기문')")
        Assert.Contains("입원동기문", Show(Function(d, s) d.nsnhFormDisplay(s, nnh)))
    End Sub

    <Fact>
    Public Sub StayOverShowsReasonAndPeriod()
        Dim auto = Ins("INSERT INTO hosp.stayoverlist (sol_chart, sol_symd, sol_eymd, sol_reason, sol_tel) VALUES (@p0, @p1, '20261211', '외박사유문', '010-9')")
        Dim texts = Show(Function(d, s) d.StayOverListDisplay(s, auto))
        Assert.Contains("외박사유문", texts) : Assert.Contains("010-9", texts)
    End Sub

    <Fact>
    Public Sub RestraintShowsTheRecordAndItsMonitoring()
        Dim auto = Ins("INSERT INTO hosp.restraint (rr_chart, rr_ymd, rr_jinchal) VALUES (@p0, @p1, 'RECD')")
        ' Mode 1 draws the restraint record itself, showing the doctor code.
        Assert.Contains("RECD", Show(Function(d, s) d.RRDisplay(s, auto, 1)))
        TestDb.Exec("INSERT INTO hosp.restraintmonitoring (rrm_rrauto) VALUES (@p0)", auto)
        ' Mode 2 draws the monitoring rows for the record, whose rrm_rrauto holds the record's
        ' auto number.
        Assert.Contains(auto.ToString(), Show(Function(d, s) d.RRDisplay(s, auto, 2)))
    End Sub

    <Fact>
    Public Sub EmptyPeriodLeavesTheSheetEmpty()
        ' The constructor emptied the chart, so none of these routines has a row for the day.
        Dim displays As Func(Of clsSprDisp, FpSpread, Object)() = {
            Function(d, s) d.ProgressDisplay(s, "A", Ymd, Ymd), Function(d, s) d.nsFormDisplay(s, Ymd, Ymd, "ns"), Function(d, s) d.mdFormDisplay(s, Ymd, Ymd),
            Function(d, s) d.IOSheetFormDisplay(s, Ymd, Ymd), Function(d, s) d.prnFormDisplay(s, "D", Ymd, Ymd), Function(d, s) d.ssGanFormDisplay(s, Ymd, "")}
        For Each display In displays
            Dim shown As Object = Nothing
            Assert.Empty(Show(display, shown))
            ' Each of these returns False when it has nothing to show.
            Assert.False(CBool(shown))
        Next
        ' No first-visit chart on the day: nothing to draw, and that is no failure.
        Dim first As Object = Nothing
        Assert.Empty(Show(Function(d, s) d.FirstChartFormDisplay(s, "1", Ymd), first))
        ' The first-visit chart is the exception: nothing drawn, yet it returns True.
        Assert.True(CBool(first))
    End Sub

    <Fact>
    Public Sub CertificationOnRefusesTheCertifiedKinds()
        Ins("INSERT INTO hosp.firstchart (fc_chart, fc_fymd, fc_saup, fc_cc) VALUES (@p0, @p1, '1', 'CC두통')")
        Ins("INSERT INTO hosp.progressnote (prog_chart, prog_ymd, prog_saup, prog_gubun, prog_progress) VALUES (@p0, @p1, '1', 'A', '경과A')")
        Ins("INSERT INTO hosp.ns (ns_chart, ns_ymd, ns_neyong1) VALUES (@p0, @p1, '간호')")
        Ins("INSERT INTO hosp.md (md_chart, md_ymd, md_saup, md_hcode, md_yscode) VALUES (@p0, @p1, '01', '03', 'md약')")
        Dim displays As Func(Of clsSprDisp, FpSpread, Object)() = {
            Function(d, s) d.FirstChartFormDisplay(s, "1", Ymd), Function(d, s) d.ProgressDisplay(s, "A", Ymd, Ymd),
            Function(d, s) d.nsFormDisplay(s, Ymd, Ymd, "ns"), Function(d, s) d.mdFormDisplay(s, Ymd, Ymd)}
        ' With certification on, each of these kinds draws nothing and returns False even though
        ' rows exist; DialogAnswer gives OK to any prompt raised.
        BaseListR.EMR인증.사용 = True
        Try
            Using answer As New DialogAnswer(DialogResult.OK)
                For Each display In displays
                    Dim shown As Object = Nothing
                    Assert.Empty(Show(display, shown))
                    Assert.False(CBool(shown))
                Next
            End Using
        Finally
            ' Reset in Finally, so a failed assertion cannot leave certification on for other
            ' tests.
            BaseListR.EMR인증.사용 = False
        End Try
        ' With certification off the same first-chart row draws again.
        Assert.Contains("CC두통", Show(displays(0)))
    End Sub

    <Fact>
    Public Sub ViewerListsTheKindsAndOpensTheDoubleClickedRow()
        ' A viewer user with EMR뷰어 rights, passed by ID alone below.
        TestDb.Exec("REPLACE INTO hosp.member (user_id, user_name, user_part, user_etc7) VALUES ('recviewer', '기록보기', '9', '9')")
        TestDb.Exec("REPLACE INTO hosp.userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('recviewer', 'EMR뷰어', '1', '1')")
        Ins("INSERT INTO hosp.firstchart (fc_chart, fc_fymd, fc_saup, fc_cc) VALUES (@p0, @p1, '1', 'CC두통')")
        Ins("INSERT INTO hosp.nsiosheet (io_chart, io_ymd, io_in_fluidname) VALUES (@p0, @p1, '수액N')")
        Ins("INSERT INTO hosp.fixedform (ff_chart, ff_ymd, ff_gubun, ff_weibgu) VALUES (@p0, @p1, 'G1', '1')")
        Ins("INSERT INTO hosp.restraint (rr_chart, rr_ymd) VALUES (@p0, @p1)")
        ' A D2 fixed form is inserted, but the first listing must leave it out while baselist has
        ' no cf row for RECD2.
        Ins("INSERT INTO hosp.fixedform (ff_chart, ff_ymd, ff_gubun, ff_weibgu) VALUES (@p0, @p1, 'D2', '1')")
        TestDb.Exec("DELETE FROM hosp.baselist WHERE bl_gubun = 'cf' AND bl_code = 'RECD2'")
        Using answer As New DialogAnswer(DialogResult.OK)
            ' The viewer opens on the chart for December 2026; DialogAnswer gives OK to any prompt
            ' raised.
            Call New clsEMRManagement().EMRViewer(Nothing, New userRecord With {.ID = "recviewer"}, Chart, "", Nothing, "20261201", "20261231", "0")
        End Using
        Dim viewer = Application.OpenForms.OfType(Of frmEMRViewer).Single()
        Try
            Dim list = viewer.sprEMRList.Sheets(0), col = list.Columns("C").Index
            Dim rows = Enumerable.Range(0, list.RowCount).Where(Function(r) TypeOf list.Cells(r, col).Tag Is emrListRecord).ToList()
            Dim codes = rows.Select(Function(r) DirectCast(list.Cells(r, col).Tag, emrListRecord)).Select(Function(e) e.Index & "/" & e.Code).ToArray()
            ' The list's Index/Code pairs in order, one per record kind inserted above, excluding
            ' D2.
            Assert.Equal(New String() {"01/00", "02/06", "02/RR", "07/70"}, codes)
            ' MMSE2 is listed only while baselist has its cf/D2 row.
            TestDb.Exec("INSERT INTO hosp.baselist (bl_gubun, bl_code, bl_myung) VALUES ('cf', 'RECD2', 'D2')")
            viewer.cmdSearch.PerformClick()
            Assert.Contains("07/401", Enumerable.Range(0, list.RowCount).Where(Function(r) TypeOf list.Cells(r, col).Tag Is emrListRecord).
                            Select(Function(r) DirectCast(list.Cells(r, col).Tag, emrListRecord)).Select(Function(e) e.Index & "/" & e.Code))
            viewer.cmdSearch.PerformClick()
            ' The list's own double-click handler opens the I/O sheet row in a tab.
            Const Flags = BindingFlags.NonPublic Or BindingFlags.Instance
            ' rows(1) is the row index of the second record in the first listing, the I/O sheet;
            ' the handler gets cell-click args for column 2, built by CellClickArgs.
            viewer.GetType().GetMethod("sprEMRList_CellDoubleClick", Flags).Invoke(viewer, {viewer.sprEMRList, CellClickArgs(rows(1))})
            ' The opened record is drawn on the viewer's non-public sprList property, read by
            ' reflection.
            Dim sprList = DirectCast(viewer.GetType().GetProperty("sprList", Flags).GetValue(viewer), FpSpread)
            Assert.Contains("수액N", Texts(sprList.ActiveSheet))
        Finally
            ' Removes the cf row even when an assertion failed, so later listings start without
            ' D2.
            TestDb.Exec("DELETE FROM hosp.baselist WHERE bl_gubun = 'cf' AND bl_code = 'RECD2'")
            viewer.Close()
        End Try
    End Sub

    Private Shared Function CellClickArgs(row As Integer) As CellClickEventArgs
        ' CellClickEventArgs is built through its non-public constructor with the same five
        ' arguments Fire passes for cell clicks.
        Return DirectCast(Activator.CreateInstance(GetType(CellClickEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing,
                                                   New Object() {row, 2, MouseButtons.Left, False, False}, Nothing), CellClickEventArgs)
    End Function
End Class
