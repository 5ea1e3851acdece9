' Builds the entries of the viewer's EMR list for the current patient chart (ChartRecord.Chart).
' Each method queries one kind of record (monthly clinic summaries, EMR chart forms, eye exams,
' tablet records, dental charting), turns result rows into an emrListRecord holding ChartInfo
' entries, and passes each to clsList.dataTableAdd. They share the form's filters and apply them
' in the same way: WeibguCode only when numeric and above 0, YuhyungCode only when 4 or more,
' sJinchal only when not empty. Dates are yyyyMMdd strings compared as text, and month-named
' tables are skipped when they do not exist.
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "변수"

#End Region


#Region "EMR리스트 만들기"

    ''' <summary>
    ''' Turns Nothing into an empty string and escapes it with MySqlHelper.EscapeString, so quotes
    ''' in the value cannot end the SQL literal; callers still wrap the result in single quotes
    ''' themselves.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' 진료원무
    ''' </summary>
    Private Sub jinryoListInsert_Wol(GubunName As String, Saup As String, Symd As String, Eymd As String, Hanbang As Boolean)

        Dim sMisDir As String = ""
        ' Hanbang picks the base directory, and the business code Saup is appended to form the
        ' database name used for both the table check and the query.
        sMisDir = If(Hanbang, WSREC.MisDir, WSREC.JinryoDir) & Saup

        ' Val turns the eight-digit yyyyMMdd string into a number and the "0000-00-00" pattern
        ' inserts dashes so CDate can parse it; both inputs must therefore be full eight-digit
        ' dates.
        Dim Symdt = CDate(Format(Val(Symd), "0000-00-00"))
        Dim Eymdt = CDate(Format(Val(Eymd), "0000-00-00"))

        Dim ymdt = Symdt

        Dim MisTable As String
        Dim msg As String
        Dim dt As DataTable
        Dim emr As emrListRecord
        Dim dr As DataRow

        ' Walks month by month from the start month through the end month inclusive. Fixed-width
        ' yyyyMM strings compare correctly as text. Because this is Do…Loop While, the first month
        ' runs even if Symd is after Eymd.
        Do
            MisTable = "jr" & Strings.Format(ymdt, "yyyyMM")

            ' Continue Do jumps to the Loop While test, so the month must be advanced first or the
            ' loop would never end.
            If TableExists(sMisDir, MisTable) = False Then
                ymdt = ymdt.AddMonths(1)
                Continue Do
            End If

            ' An aggregate without GROUP BY returns exactly one row even when nothing matches,
            ' with NULL min and max. The real empty-month test is therefore the blank check below,
            ' not the row count.
            msg = " SELECT MIN(jr_ymd) minymd, MAX(jr_ymd) maxymd FROM " & MisTable
            msg &= " WHERE jr_saup = '" & SqlText(Saup) & "' "
            msg &= " AND jr_chart = '" & SqlText(ChartRecord.Chart) & "' "
            If Val(WeibguCode) > 0 Then
                msg &= " AND jr_weibgu = '" & SqlText(WeibguCode) & "' "
            End If
            If Val(YuhyungCode) >= 4 Then
                msg &= " AND jr_yuhyung = '" & SqlText(YuhyungCode) & "' "
            End If
            If sJinchal <> "" Then
                msg &= $" AND jr_jinchal = '{SqlText(sJinchal)}' "
            End If
            msg &= " AND jr_dc <> '1' "

            dt = modCommon.My_SELECT(modCommon.DbConnection, msg, sMisDir)

            If dt.Rows.Count = 0 Then
                dt.Dispose()
                ymdt = ymdt.AddMonths(1)
                Continue Do
            End If

            emr = New emrListRecord
            emr.ciList = New List(Of ChartInfo)

            dr = Nothing
            ' With the single aggregate row this adds one placeholder ChartInfo with blank date
            ' and filters.
            For Each dr In dt.Rows
                Dim ci = New ChartInfo

                ci.Auto = 0
                ci.Saup = Saup
                ci.Chart = ChartRecord.Chart
                ci.Ymd = ""
                ci.Weibgu = ""
                ci.Yuhyung = ""
                ci.Jinchal = ""

                emr.ciList.Add(ci)
            Next

            dr = dt.Rows(0)

            emr.Auto = 0
            emr.Index = "01"
            emr.Code = "01"
            If Hanbang = True Then
                emr.Code = "11"
            End If
            emr.Name = GubunName
            emr.Suname = ChartRecord.Suname
            ' The record is keyed by the first day of the month: the month's yyyyMM followed by
            ' "01".
            emr.Ymd = Format(ymdt, "yyyyMM") & "01"
            ' A NULL min or max becomes "" through & "", which sends the month to the skip below.
            emr.sSymd = Trim(dr!minymd & "")
            emr.sEymd = Trim(dr!maxymd & "")

            If emr.sSymd = "" Or emr.sEymd = "" Then
                ymdt = ymdt.AddMonths(1)
                Continue Do
            End If

            emr.Type = "0"
            emr.Auto = 0
            emr.Saup = Saup
            emr.Chart = ChartRecord.Chart
            emr.Weibgu = WeibguCode
            emr.Yuhyung = YuhyungCode
            emr.Jinchal = sJinchal
            ' Marks the record as a monthly aggregate (월집계) rather than a single visit.
            emr.Etc1 = "월집계"

            clsList.dataTableAdd(emr)

            ymdt = ymdt.AddMonths(1)

        Loop While Strings.Format(ymdt, "yyyyMM") <= Strings.Format(Eymdt, "yyyyMM")

    End Sub

    ''' <summary>
    ''' EMR 진료기록
    ''' </summary>
    Private Sub FormListInsert(GubunName As String, Symd As String, Eymd As String)

        ' Nothing is listed unless the list allows the EMR form (EMR서식) category.
        If clsList.CanSelect("", "EMR서식") = False Then Return

        ' All three EMR tables must exist in the emr database, or the method adds nothing.
        If TableExists("emr", "mrform") = False Then
            Return
        End If

        If TableExists("emr", "emrusersform") = False Then
            Return
        End If

        If TableExists("emr", "emrchartforms") = False Then
            Return
        End If

        Dim msg As String

        ' LEFT JOIN keeps chart forms whose code has no mrform row. An empty kind is shown as
        ' 기본서식, while a missing mrform row leaves mrf_kind NULL because NULL = '' is not true.
        msg = " SELECT a.ecf_auto, a.ecf_saup, a.ecf_weibgu, a.ecf_chart, a.ecf_yuhyung, a.ecf_jinchal, a.ecf_jinchal, a.ecf_ymd, a.ecf_mrfcode, a.ecf_etc3, IF(b.mrf_kind = '', '기본서식', b.mrf_kind) mrf_kind, b.mrf_etc2 FROM " & _
              " emrchartforms a LEFT OUTER JOIN mrform b ON ( a.ecf_mrfcode = b.mrf_code) " & _
              " "
        msg &= vbLf & " WHERE a.ecf_chart = '" & SqlText(ChartRecord.Chart) & "' "
        ' Both date bounds are inclusive text comparisons on yyyyMMdd values.
        msg &= vbLf & " AND a.ecf_ymd >= '" & SqlText(Symd) & "' "
        msg &= vbLf & " AND a.ecf_ymd <= '" & SqlText(Eymd) & "' "

        If Val(WeibguCode) > 0 Then
            msg &= vbLf & " AND a.ecf_weibgu = '" & SqlText(WeibguCode) & "' "
        End If
        If Val(YuhyungCode) >= 4 Then
            msg &= vbLf & " AND a.ecf_yuhyung = '" & SqlText(YuhyungCode) & "' "
        End If
        If sJinchal <> "" Then
            msg &= $" AND a.ecf_jinchal = '{SqlText(sJinchal)}' "
        End If

        With clsList
            If .sR.ListEMRForms.Count > 0 Then
                ' When the list has selected form codes, only those are fetched. Each code is
                ' escaped and joined into IN ('a','b',…).
                msg &= vbLf & " AND a.ecf_mrfcode in ('" & Join(.sR.ListEMRForms.Select(Function(f) SqlText(f)).ToArray, "','") & "') "
            End If

        End With
        ' This order (kind, then date, then form code) is the order in which records reach
        ' dataTableAdd.
        msg &= vbLf & " ORDER BY mrf_kind, a.ecf_ymd ASC, a.ecf_mrfcode ASC "

        Dim dt As DataTable
        dt = My_SELECT(DbConnection, msg, "emr")

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Return
        End If

        ' One instance is reused for every row. Each pass gives it a new ciList and overwrites the
        ' fields before handing it to dataTableAdd.
        Dim emr As New emrListRecord

        Dim tableCode As String
        Dim ds As DataTable

        For Each dr As DataRow In dt.Rows
            Dim ci As ChartInfo
            emr.ciList = New List(Of ChartInfo)

            ci = New ChartInfo

            ci.Auto = dr!ecf_auto
            ci.Saup = Trim(dr!ecf_saup & "")
            ci.Chart = Trim(dr!ecf_chart & "")
            ci.Ymd = Trim(dr!ecf_ymd & "")
            ' Weibgu on the chart entry is fixed to "1" here, while the record itself carries the
            ' form's WeibguCode filter.
            ci.Weibgu = "1"
            ci.Yuhyung = Trim(dr!ecf_yuhyung & "")
            ci.Jinchal = Trim(dr!ecf_jinchal & "")

            emr.ciList.Add(ci)

            emr.Index = "05"
            emr.Code = Trim(dr!ecf_mrfcode & "")
            emr.Name = GubunName
            emr.Ymd = emr.ciList(0).Ymd
            ' With one ChartInfo per record, both bounds equal that row's date.
            emr.sSymd = emr.ciList.Min(Function(x) x.Ymd)
            emr.sEymd = emr.ciList.Max(Function(x) x.Ymd)
            emr.Type = "1"
            emr.mrfKind = Trim(dr!mrf_kind & "")
            emr.mrfImageType = Trim(dr!mrf_etc2 & "")
            emr.mrfGubun = Trim(dr!ecf_etc3 & "")
            emr.Auto = ci.Auto
            emr.Saup = ci.Saup
            emr.Chart = ci.Chart
            emr.Weibgu = WeibguCode
            emr.Yuhyung = YuhyungCode
            emr.Jinchal = sJinchal

            ' Each form code has its own detail table named "emrf" plus the code. A row is listed
            ' only when that table exists.
            tableCode = "emrf" & emr.Code

            If TableExists("emr", tableCode) Then

                ' IFNULL(max(...), 0) makes a form with no detail rows report 0. Because the
                ' aggregate always yields one row, the Else branch runs whenever the table exists.
                msg = " SELECT IFNULL(max(emrf_dup), 0) as count" & _
                      " FROM " & tableCode
                ' ci.Auto comes from the numeric ecf_auto column and is placed unquoted.
                msg = msg & " WHERE emrf_ecfauto = " & ci.Auto

                ds = My_SELECT(DbConnection, msg, "emr")

                If ds.Rows.Count = 0 Then
                    ds.Dispose()
                    ds = Nothing

                Else
                    emr.Count = ds.Rows(0)("count")

                    ds.Dispose()

                    clsList.dataTableAdd(emr)
                End If

            End If

        Next

        dt.Dispose()
        dt = Nothing

    End Sub

    ''' <summary>
    ''' 눈검사
    ''' </summary>
    Private Sub EyeOpInsert(index As String, code As String, GubunName As String, Symd As String, Eymd As String)

        Dim sql As String

        ' Fetches eye exams for the chart within the inclusive date range. The Weibgu, Yuhyung and
        ' Jinchal filters do not restrict this query and are only copied onto the record.
        sql = $"
SELECT eo_auto, eo_chart, eo_ymd FROM eyeop
WHERE eo_chart = '{SqlText(ChartRecord.Chart)}'
AND eo_ymd >= '{SqlText(Symd)}'
AND eo_ymd <= '{SqlText(Eymd)}'"

        ' Using disposes the result table once the rows have been listed.
        Using dt = My_SELECT(DbConnection, sql, WSREC.DBDir)
            For Each dr As DataRow In dt.Rows
                ' EyeOpModel reads the row, and its Auto, Chart and Ymd fill the single ChartInfo.
                Dim eyeOp = New EyeOpModel(dr)

                Dim emr = New emrListRecord

                Dim ci = New ChartInfo
                ci.Auto = eyeOp.Auto
                ci.Chart = eyeOp.Chart
                ci.Ymd = eyeOp.Ymd

                ' Unlike the other methods, a new record is created for each exam.
                emr.ciList = New List(Of ChartInfo) From {
                    ci
                }

                emr.Index = index
                emr.Code = code
                emr.Name = GubunName
                emr.Ymd = eyeOp.Ymd
                emr.sSymd = eyeOp.Ymd
                emr.sEymd = eyeOp.Ymd

                emr.Type = "1"
                emr.Auto = ci.Auto
                emr.Chart = ci.Chart
                emr.Weibgu = WeibguCode
                emr.Yuhyung = YuhyungCode
                emr.Jinchal = sJinchal
                ' Each exam counts as one item.
                emr.Count = 1

                clsList.dataTableAdd(emr)
            Next
        End Using

    End Sub


    ''' <summary>
    ''' 태블릿 리스트
    ''' </summary>
    Private Sub TabletPatientInsert(index As String, code As String, GubunName As String, Symd As String, Eymd As String)
        ' Each permission enables one tp_kind: "0" for first-visit records (초진기록) and "1" for
        ' progress records (경과기록). With neither enabled, the method does nothing.
        Dim FirstTabletView As Boolean = clsList.CanSelect("TABLET_초진기록", "TABLET")
        Dim nextTabletView As Boolean = clsList.CanSelect("TABLET_경과기록", "TABLET")

        If FirstTabletView = True OrElse nextTabletView = True Then

            Dim msg As String

            If TableExists("emr", "mrform") = False Then Return
            If TableExists("emr", "emrusersform") = False Then Return
            If TableExists("emr", "emrchartforms") = False Then Return

            Dim lists = New List(Of String)

            ' The IN list holds only the allowed kinds, and the guard above ensures at least one.
            If FirstTabletView = True Then lists.Add("0")
            If nextTabletView = True Then lists.Add("1")


            ' The checkbox reverses the date order so that the newest records come first.
            msg = $"
SELECT tp_auto, tp_chart, tp_ymd, tp_kind FROM tablet_patient
WHERE tp_chart = '{SqlText(ChartRecord.Chart)}'
AND tp_ymd >= '{SqlText(Symd)}'
AND tp_ymd <= '{SqlText(Eymd)}' 
AND tp_kind IN ('{String.Join("','", lists)}')
ORDER by tp_ymd " & If(chk태블릿최근보기.Checked = True, " DESC ", "")

            Dim dt As DataTable = My_SELECT(DbConnection, msg, "emr")

            If dt.Rows.Count = 0 Then
                dt.Dispose()
                dt = Nothing
                Return
            End If

            ' The same instance is refilled for each row, as in FormListInsert.
            Dim emr = New emrListRecord

            For Each dr As DataRow In dt.Rows
                Dim ci As ChartInfo
                emr.ciList = New List(Of ChartInfo)
                ci = New ChartInfo

                ci.Auto = dr!tp_auto
                ci.Saup = ""
                ci.Chart = Trim(dr!tp_chart & "")
                ci.Ymd = Trim(dr!tp_ymd & "")
                ci.Weibgu = ""
                ci.Yuhyung = ""
                ci.Jinchal = ""

                emr.ciList.Add(ci)

                emr.Index = index
                emr.Code = code
                emr.Name = GubunName
                emr.kind = Trim(dr!tp_kind & "")
                emr.Ymd = emr.ciList(0).Ymd
                emr.sSymd = emr.ciList.Min(Function(x) x.Ymd)
                emr.sEymd = emr.ciList.Max(Function(x) x.Ymd)
                emr.Type = "1"
                emr.Auto = ci.Auto
                emr.Saup = ci.Saup
                emr.Chart = ci.Chart
                emr.Weibgu = WeibguCode
                emr.Yuhyung = YuhyungCode
                emr.Jinchal = sJinchal

                ' Loads this record's tablet image rows by ti_tpauto. Count is the number of
                ' images, and Autos lists their ids ordered by Dup.
                Dim DupData As List(Of TabletImageModel) = TabletImageData.GetList("ti_auto, ti_dup", $"And ti_tpauto = {ci.Auto}")
                emr.Count = DupData.Count

                emr.Autos = DupData.OrderBy(Function(x) x.Dup).Select(Function(x) x.Auto)
                clsList.dataTableAdd(emr)
            Next

            dt.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' 치과
    ''' </summary>
    Private Sub CheopListInsert(GubunName As String, Symd As String, Eymd As String)
        ' The category name itself is the permission key here.
        If clsList.CanSelect(GubunName, Nothing) = False Then Return

        If TableExists(WSREC.DBDir, "hgd01") = False Then
            Return
        End If

        If TableExists(WSREC.DBDir, "hcheopdata") = False Then
            Return
        End If


        Dim sSelect As String = ""
        Dim Symdt = CDate(Format(Val(Symd), "0000-00-00"))
        Dim Eymdt = CDate(Format(Val(Eymd), "0000-00-00"))

        Dim ymdt = Symdt

        Dim HchartTable As String
        Dim sWhere As String
        Dim sql As String
        Dim dt As DataTable
        Dim emr As emrListRecord
        Dim dr As DataRow

        ' Builds one query that UNION ALLs a branch for each existing monthly hch table. The union
        ' is wrapped as a derived table so a single ORDER BY covers all months.
        sql = " Select * FROM ("

        Do
            ' Symd and Eymd are reused as per-month bounds (the caller's values are unaffected).
            ' The first month starts on the real start day and later months on 01.
            If Format(ymdt, "yyyyMM") = Format(Symdt, "yyyyMM") Then
                Symd = Format(Symdt, "yyyyMMdd")
            Else
                Symd = Format(ymdt, "yyyyMM01")
            End If
            If Format(ymdt, "yyyyMM") = Format(Eymdt, "yyyyMM") Then
                Eymd = Format(Eymdt, "yyyyMMdd")
            Else
                ' Months before the last end on their final day, for example a 30-day month gives
                ' yyyyMM30. DaysInMonth is always two digits (28 to 31), so the result stays eight
                ' characters.
                Eymd = Format(ymdt, "yyyyMM") & Date.DaysInMonth(ymdt.Year, ymdt.Month)
            End If

            HchartTable = "hch" & Format(ymdt, "yyyyMM")

            ' A month whose hch table is missing contributes no branch.
            If modCommon.TableExist(DbConnection, "", WSREC.DBDir, HchartTable, False) = True Then

                If sSelect <> "" Then
                    ' The separator goes only between branches, never before the first.
                    sSelect &= vbLf & vbCrLf & " UNION ALL " & vbCrLf
                End If

                sSelect &= vbLf & " Select gd_ymd, ch_auto FROM hgd01"
                sSelect &= vbLf & " INNER JOIN " & HchartTable
                sSelect &= vbLf & " On gd_auto = ch_gdauto And ch_dc <> '1' "
                sSelect &= vbLf & " INNER JOIN hcheopdata "
                ' Only charting rows that are not cancelled and that have matching hcheopdata on
                ' all four keys (jrauto, jyauto, saup, ymd) are returned.
                sSelect &= vbLf & " ON ch_jrauto = cd_jrauto AND ch_jyauto = cd_jyauto AND ch_saup = cd_saup AND ch_ymd = cd_ymd "

                sWhere = vbLf & " WHERE gd_dc <> '1' "

                If Val(WeibguCode) > 0 Then
                    sWhere &= vbLf & " AND gd_weibgu = '" & SqlText(WeibguCode) & "' "
                End If
                If Val(YuhyungCode) >= 4 Then
                    sWhere &= vbLf & " AND gd_yuhyung = '" & SqlText(YuhyungCode) & "' "
                End If
                If sJinchal <> "" Then
                    sWhere &= $" AND gd_jinchal = '{SqlText(sJinchal)}' "
                End If

                ' These bounds limit each branch to gd rows of its own month. They are built from
                ' formatted dates, not user text.
                sWhere &= vbLf & " AND gd_ymd >= '" & Symd & "' "
                sWhere &= vbLf & " AND gd_ymd <= '" & Eymd & "' "
                sWhere &= vbLf & " AND gd_chart = '" & SqlText(ChartRecord.Chart) & "' "

                sSelect &= sWhere

            End If

            ymdt = ymdt.AddMonths(1)

        Loop While Strings.Format(ymdt, "yyyyMM") <= Strings.Format(Eymdt, "yyyyMM")

        ' Without any existing monthly table there is no query to run.
        If sSelect = "" Then Return

        sql &= vbLf & sSelect & " ) AS tbl "
        sql &= vbLf & " ORDER BY gd_ymd "

        dt = My_SELECT(DbConnection, sql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            Return
        End If

        With sprEMRList.Sheets(0)
            .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        End With

        ' One instance is refilled per row, each with a single ChartInfo keyed by the charting
        ' row's ch_auto.
        emr = New emrListRecord
        For Each dr In dt.Rows
            Dim ci As ChartInfo
            emr.ciList = New List(Of ChartInfo)
            ci = New ChartInfo

            ci.Auto = dr!ch_auto
            ci.Saup = ""
            ci.Chart = ChartRecord.Chart
            ci.Ymd = Trim(dr!gd_ymd & "")
            ci.Weibgu = ""
            ci.Yuhyung = ""
            ci.Jinchal = ""

            emr.ciList.Add(ci)

            ' Dental charting records are listed with index "03" and category code "17".
            emr.Index = "03"
            emr.Code = "17"  '구분코드
            emr.Name = GubunName
            emr.Ymd = emr.ciList(0).Ymd
            emr.sSymd = emr.ciList.Min(Function(x) x.Ymd)
            emr.sEymd = emr.ciList.Max(Function(x) x.Ymd)
            emr.Type = "1"
            emr.Auto = ci.Auto
            emr.Saup = ci.Saup
            emr.Chart = ci.Chart
            emr.Weibgu = WeibguCode
            emr.Yuhyung = YuhyungCode
            emr.Jinchal = sJinchal

            clsList.dataTableAdd(emr)

        Next
        dt.Dispose()
        dt = Nothing

    End Sub


#End Region


End Class
