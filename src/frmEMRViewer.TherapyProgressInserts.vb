' Each method lists one kind of record for the current patient: it queries one table for
' ChartRecord.Chart between Symd and Eymd, wraps the returned dates in ChartInfo entries inside an
' emrListRecord, and passes that record to clsList.dataTableAdd. ChartRecord and clsList must
' already be set, and every method first returns quietly when clsList.CanSelect rejects its
' GubunName or its table is missing. WeibguCode, YuhyungCode and sJinchal add optional filters and
' are copied onto each record. Most methods fold all matching rows into one record spanning the
' earliest to the latest date; OperationSubInsert and ssaadListInsert add one record per row
' instead.
Imports pelnodexModCommon

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Folds every nstpr date of the chart in the period into one record. Unlike most methods here,
    ''' its yuhyung filter applies whenever YuhyungCode is non-empty, not only from 4 upward.
    ''' </summary>
    Private Sub ntprListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim SqlText As String
        Dim dataTable As DataTable
        Dim emrListRecord As modEMRStructure.emrListRecord
        Dim chartItem As modEMRStructure.ChartInfo
        Dim row As DataRow
        Dim sprListSheet As FarPoint.Win.Spread.SheetView

        ' When clsList.CanSelect refuses this GubunName, the method adds nothing and runs no
        ' query.
        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub

        ' A missing table returns before any SQL is built, so databases without nstpr still load
        ' the rest of the list.
        If modCommon.TableExists(modCommon.WSREC.DBDir, "nstpr") = False Then Exit Sub

        ' Dates are compared as yyyyMMdd text; with fixed width, text order equals date order, so
        ' "20180105" lies between "20180101" and "20180131".
        SqlText = " SELECT ntpr_ymd FROM nstpr "
        SqlText &= ControlChars.Lf & " WHERE ntpr_chart = '" & ChartRecord.Chart & "' "
        SqlText &= ControlChars.Lf & " AND ntpr_ymd >= '" & Symd & "' "
        SqlText &= ControlChars.Lf & " AND ntpr_ymd <= '" & Eymd & "' "
        ' An empty YuhyungCode or sJinchal leaves that column unfiltered.
        If YuhyungCode <> "" Then
            SqlText &= ControlChars.Lf & " AND ntpr_yuhyung = '" & YuhyungCode & "' "
        End If
        If sJinchal <> "" Then
            SqlText &= String.Format(" AND ntpr_jinchal = '{0}' ", sJinchal)
        End If
        SqlText &= ControlChars.Lf & " ORDER BY ntpr_ymd "

        ' The result has only the date column; one row per matching entry, so a day with two
        ' entries yields two rows.
        dataTable = My_SELECT(DbConnection, SqlText, WSREC.DBDir)

        ' No rows means no list record at all for this kind.
        If dataTable.Rows.Count = 0 Then
            dataTable.Dispose()
            dataTable = Nothing
            Exit Sub
        End If

        sprListSheet = sprEMRList.Sheets(0)
        Dim nextRow As Integer = sprListSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        ' One record collects all rows; each ChartInfo carries only the chart and its date, with
        ' Weibgu fixed to "1".
        emrListRecord = New modEMRStructure.emrListRecord
        emrListRecord.ciList = New List(Of modEMRStructure.ChartInfo)

        row = Nothing
        For Each row In dataTable.Rows
            chartItem = New modEMRStructure.ChartInfo
            chartItem.Auto = 0

            chartItem.Saup = ""
            chartItem.Chart = ChartRecord.Chart
            ' Appending "" turns a null date column into an empty string before Trim.
            chartItem.Ymd = Trim(row("ntpr_ymd") & "")
            chartItem.Weibgu = "1"
            chartItem.Yuhyung = ""
            chartItem.Jinchal = ""
            emrListRecord.ciList.Add(chartItem)
        Next

        row = dataTable.Rows(0)

        ' The fixed Index/Code pair tags the record for clsList; each method in this file uses its
        ' own pair.
        emrListRecord.Index = "02"
        emrListRecord.Code = "05"
        emrListRecord.Name = GubunName
        ' Ymd is the first row's date, which is also the earliest because the query orders by
        ' date.
        emrListRecord.Ymd = emrListRecord.ciList(0).Ymd
        ' Min and Max compare the date strings, e.g. entries "20180103", "20180110", "20180107"
        ' give sSymd "20180103" and sEymd "20180110"; FormDisplay later passes sEymd on when the
        ' form is opened.
        emrListRecord.sSymd = emrListRecord.ciList.Min(Function(x) x.Ymd)
        emrListRecord.sEymd = emrListRecord.ciList.Max(Function(x) x.Ymd)
        emrListRecord.Type = "0"
        emrListRecord.Auto = 0
        emrListRecord.Saup = ""
        emrListRecord.Chart = ChartRecord.Chart
        emrListRecord.Weibgu = WeibguCode
        emrListRecord.Yuhyung = YuhyungCode
        emrListRecord.Jinchal = sJinchal

        ' Added once, after the loop, so the whole period appears as one entry.
        clsList.dataTableAdd(emrListRecord)

        dataTable.Dispose()
        dataTable = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern as ntprListInsert for physical therapy orders; tHanbang chooses table hgd02
    ''' instead of gd04, and both share the gd_ column names.
    ''' </summary>
    Private Sub physicaltherapyListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String, Optional ByVal tHanbang As Boolean = False)
        Dim SqlText As String
        Dim dataTable As DataTable
        Dim emrListRecord As modEMRStructure.emrListRecord
        Dim chartItem As modEMRStructure.ChartInfo
        Dim row As DataRow
        Dim sprListSheet As FarPoint.Win.Spread.SheetView

        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub

        ' The IIf picks the same table name here and in the FROM clause; both must change
        ' together.
        If modCommon.TableExists(modCommon.WSREC.DBDir, IIf(tHanbang = True, "hgd02", "gd04")) = False Then Exit Sub

        SqlText = " SELECT gd_ymd FROM " & IIf(tHanbang = True, "hgd02", "gd04")
        SqlText &= ControlChars.Lf & " WHERE gd_chart = '" & ChartRecord.Chart & "' "
        SqlText &= ControlChars.Lf & " AND gd_ymd >= '" & Symd & "' "
        SqlText &= ControlChars.Lf & " AND gd_ymd <= '" & Eymd & "' "
        ' Rows whose gd_dc is '1' are excluded; a null gd_dc fails the <> test as well.
        SqlText &= ControlChars.Lf & " AND gd_dc <> '1' "
        ' Val turns WeibguCode into a number, so "" or "0" give 0 and add no filter, while "1"
        ' filters gd_weibgu = '1'.
        If Val(WeibguCode) > 0 Then
            SqlText &= ControlChars.Lf & " AND gd_weibgu = '" & WeibguCode & "' "
        End If
        ' YuhyungCode filters only from 4 upward, e.g. "3" adds nothing while "4" adds gd_yuhyung
        ' = '4'.
        If Val(YuhyungCode) >= 4 Then
            SqlText &= ControlChars.Lf & " AND gd_yuhyung = '" & YuhyungCode & "' "
        End If
        If sJinchal <> "" Then
            SqlText &= String.Format(" AND gd_jinchal = '{0}' ", sJinchal)
        End If
        ' Sorting by gd_time keeps same-day entries in time order, so several sessions on one day
        ' appear as repeated dates in ciList.
        SqlText &= ControlChars.Lf & " ORDER BY gd_ymd, gd_time "

        dataTable = My_SELECT(DbConnection, SqlText, WSREC.DBDir)

        If dataTable.Rows.Count = 0 Then dataTable.Dispose() : Exit Sub

        sprListSheet = sprEMRList.Sheets(0)
        Dim nextRow As Integer = sprListSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        emrListRecord = New modEMRStructure.emrListRecord
        emrListRecord.ciList = New List(Of modEMRStructure.ChartInfo)

        row = Nothing
        For Each row In dataTable.Rows
            chartItem = New modEMRStructure.ChartInfo
            chartItem.Auto = 0

            chartItem.Saup = ""
            chartItem.Chart = ChartRecord.Chart
            chartItem.Ymd = Trim(row("gd_ymd") & "")
            chartItem.Weibgu = ""
            chartItem.Yuhyung = ""
            chartItem.Jinchal = ""
            emrListRecord.ciList.Add(chartItem)
        Next

        row = dataTable.Rows(0)

        emrListRecord.Index = "03"
        emrListRecord.Code = "40"
        emrListRecord.Name = GubunName
        emrListRecord.Ymd = emrListRecord.ciList(0).Ymd
        emrListRecord.sSymd = emrListRecord.ciList.Min(Function(x) x.Ymd)
        emrListRecord.sEymd = emrListRecord.ciList.Max(Function(x) x.Ymd)
        emrListRecord.Type = "0"
        emrListRecord.Auto = 0
        ' Saup and Chart come from the first ChartInfo, which were set to "" and ChartRecord.Chart
        ' in the loop, giving the same values the other methods assign directly.
        emrListRecord.Saup = emrListRecord.ciList(0).Saup
        emrListRecord.Chart = emrListRecord.ciList(0).Chart
        emrListRecord.Weibgu = WeibguCode
        emrListRecord.Yuhyung = YuhyungCode
        emrListRecord.Jinchal = sJinchal

        clsList.dataTableAdd(emrListRecord)

        dataTable.Dispose()
        dataTable = Nothing
    End Sub

    ''' <summary>
    ''' Lists one record for odr rows whose or_gubun is 'D' and whose or_saup is one of four fixed
    ''' codes; WeibguCode, YuhyungCode and sJinchal do not filter this query.
    ''' </summary>
    Private Sub prnListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim SqlText As String
        Dim dataTable As DataTable
        Dim emrListRecord As modEMRStructure.emrListRecord
        Dim chartItem As modEMRStructure.ChartInfo
        Dim row As DataRow
        Dim sprListSheet As FarPoint.Win.Spread.SheetView

        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub

        If modCommon.TableExists(modCommon.WSREC.DBDir, "odr") = False Then Exit Sub

        SqlText = " SELECT or_ymd FROM odr "
        SqlText &= ControlChars.Lf & " WHERE or_chart = '" & ChartRecord.Chart & "' "
        ' The saup list is fixed here, whereas progressListInsert builds it from Get_ListSaup.
        SqlText &= ControlChars.Lf & " AND or_saup IN ('01', '02', '03', '04') "
        SqlText &= ControlChars.Lf & " AND or_gubun = 'D' "
        SqlText &= ControlChars.Lf & " AND or_ymd >= '" & Symd & "' "
        SqlText &= ControlChars.Lf & " AND or_ymd <= '" & Eymd & "' "
        SqlText &= ControlChars.Lf & " AND or_dc <> '1' "
        SqlText &= ControlChars.Lf & " ORDER BY or_ymd, or_dup "

        dataTable = My_SELECT(DbConnection, SqlText, WSREC.DBDir)

        If dataTable.Rows.Count = 0 Then
            dataTable.Dispose()
            dataTable = Nothing
            Exit Sub
        End If

        sprListSheet = sprEMRList.Sheets(0)
        Dim nextRow As Integer = sprListSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        emrListRecord = New modEMRStructure.emrListRecord
        emrListRecord.ciList = New List(Of modEMRStructure.ChartInfo)

        row = Nothing
        ' Each ChartInfo here carries only Auto, Saup, Chart and Ymd.
        For Each row In dataTable.Rows
            chartItem = New modEMRStructure.ChartInfo
            chartItem.Auto = 0

            chartItem.Saup = ""
            chartItem.Chart = ChartRecord.Chart
            chartItem.Ymd = Trim(row("or_ymd") & "")
            emrListRecord.ciList.Add(chartItem)
        Next

        row = dataTable.Rows(0)

        ' Jinchal is not copied onto this record, unlike the other aggregated records.
        emrListRecord.Index = "01"
        emrListRecord.Code = "04"
        emrListRecord.Name = GubunName
        emrListRecord.Ymd = emrListRecord.ciList(0).Ymd
        emrListRecord.sSymd = emrListRecord.ciList.Min(Function(x) x.Ymd)
        emrListRecord.sEymd = emrListRecord.ciList.Max(Function(x) x.Ymd)
        emrListRecord.Type = "0"
        emrListRecord.Auto = 0
        emrListRecord.Saup = ""
        emrListRecord.Chart = ChartRecord.Chart
        emrListRecord.Weibgu = WeibguCode
        emrListRecord.Yuhyung = YuhyungCode

        clsList.dataTableAdd(emrListRecord)

        dataTable.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by several progress-note kinds: the caller supplies Index, Code and progGubun, so one
    ''' table serves different list entries that differ only in prog_gubun.
    ''' </summary>
    Private Sub progressListInsert(ByVal index As String, ByVal code As String, ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String, ByVal progGubun As String, _
                                   Optional ByVal Hanbang As Boolean = False)
        Dim dataTable As DataTable = Nothing
        Dim SqlText As String = ""
        Dim SaupList As List(Of String)
        Dim emrListRecord As modEMRStructure.emrListRecord
        Dim chartItem As modEMRStructure.ChartInfo
        Dim row As DataRow
        Dim sprListSheet As FarPoint.Win.Spread.SheetView

        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub
        If modCommon.TableExists(modCommon.WSREC.DBDir, "progressnote") = False Then Exit Sub

        ' Get_ListSaup(Hanbang) supplies the allowed prog_saup codes, so the Hanbang flag switches
        ' the saup set rather than the table.
        SaupList = modEMRManagement.Get_ListSaup(Hanbang)
        SqlText = " SELECT prog_ymd FROM progressnote "
        SqlText &= ControlChars.Lf & " WHERE prog_chart = '" & ChartRecord.Chart & "' "
        SqlText &= ControlChars.Lf & " AND prog_ymd >= '" & Symd & "' "
        SqlText &= ControlChars.Lf & " AND prog_ymd <= '" & Eymd & "' "
        ' Join builds the IN list, e.g. {"01","02"} gives IN ('01','02'); an empty list gives IN
        ' (''), which matches only an empty prog_saup.
        SqlText &= ControlChars.Lf & " AND prog_saup IN ('" & Join(SaupList.ToArray(), "','") & "') "
        ' progGubun is matched exactly, so each caller's kind gets only its own notes.
        SqlText &= ControlChars.Lf & " AND prog_gubun = '" & progGubun & "' "
        If Val(WeibguCode) > 0 Then
            SqlText &= ControlChars.Lf & " AND prog_weibgu = '" & WeibguCode & "' "
        End If
        If Val(YuhyungCode) >= 4 Then
            SqlText &= ControlChars.Lf & " AND prog_yuhyung = '" & YuhyungCode & "' "
        End If
        If sJinchal <> "" Then
            SqlText &= String.Format(" AND prog_jinchal = '{0}' ", sJinchal)
        End If
        ' Deleted notes (prog_dc '1') are left out after the optional filters.
        SqlText &= ControlChars.Lf & " AND prog_dc <> '1' "
        SqlText &= ControlChars.Lf & " ORDER BY prog_ymd ASC, prog_chart ASC "
        dataTable = My_SELECT(DbConnection, SqlText, WSREC.DBDir)
        If dataTable.Rows.Count = 0 Then
            dataTable.Dispose()
            dataTable = Nothing
            Exit Sub
        End If

        sprListSheet = sprEMRList.Sheets(0)
        Dim nextRow As Integer = sprListSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        emrListRecord = New modEMRStructure.emrListRecord
        emrListRecord.ciList = New List(Of modEMRStructure.ChartInfo)

        row = Nothing
        For Each row In dataTable.Rows
            chartItem = New modEMRStructure.ChartInfo

            chartItem.Auto = 0

            chartItem.Saup = ""
            chartItem.Chart = ChartRecord.Chart
            chartItem.Ymd = Trim(row("prog_ymd") & "")
            chartItem.Weibgu = ""
            chartItem.Yuhyung = ""
            chartItem.Jinchal = ""

            emrListRecord.ciList.Add(chartItem)
        Next
        row = dataTable.Rows(0)

        ' Index and Code come from the caller, so two callers with the same table still produce
        ' distinct records.
        emrListRecord.Index = index
        emrListRecord.Code = code
        emrListRecord.Name = GubunName
        emrListRecord.Ymd = emrListRecord.ciList(0).Ymd
        emrListRecord.sSymd = emrListRecord.ciList.Min(Function(x) x.Ymd)
        emrListRecord.sEymd = emrListRecord.ciList.Max(Function(x) x.Ymd)
        emrListRecord.Type = "0"
        emrListRecord.Auto = 0
        emrListRecord.Saup = ""
        emrListRecord.Chart = ChartRecord.Chart
        emrListRecord.Weibgu = WeibguCode
        emrListRecord.Yuhyung = YuhyungCode
        emrListRecord.Jinchal = sJinchal

        clsList.dataTableAdd(emrListRecord)

        dataTable.Dispose()
        dataTable = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the folded lists, each operation sub-row becomes its own record, so one patient can
    ''' get several surgery entries in the period.
    ''' </summary>
    Private Sub OperationSubInsert(ByVal index As String, ByVal code As String, ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim dataTable As DataTable = Nothing
        Dim SqlText As String = ""

        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub
        If modCommon.TableExists(modCommon.WSREC.DBDir, "operationsub") = False Then Exit Sub

        ' An operation matches when either op_y_symd or op_symd falls in the period; Symd and Eymd
        ' are each passed twice to fill both ranges.
        SqlText = String.Format(" 
SELECT op_saup, op_y_symd, op_symd, op_weibgu, op_yuhyung, op_jinchal, 
    os_auto, os_opname FROM operation
INNER JOIN operationsub
ON op_auto = os_opauto
WHERE op_dc <> '1' 
AND op_chart = '{0}' 
AND ((op_y_symd >= '{1}' AND op_y_symd <= '{2}') 
        OR (op_symd >= '{3}' AND op_symd <= '{4}'))", ChartRecord.Chart, Symd, Eymd, Symd, Eymd)
        ' The same numeric rules as the other methods decide whether weibgu and yuhyung filter the
        ' operation header row.
        If Val(WeibguCode) > 0 Then
            SqlText &= String.Format(ControlChars.NewLine & "AND op_weibgu = '{0}' ", WeibguCode)
        End If
        If Val(YuhyungCode) >= 4 Then
            SqlText &= String.Format(ControlChars.NewLine & "AND op_yuhyung = '{0}' ", YuhyungCode)
        End If
        If sJinchal <> "" Then
            SqlText &= String.Format(ControlChars.NewLine & "AND op_jinchal = '{0}' ", sJinchal)
        End If
        SqlText &= " " & ControlChars.NewLine & "ORDER BY op_y_symd, op_symd "

        dataTable = My_SELECT(DbConnection, SqlText, WSREC.DBDir)

        If dataTable.Rows.Count = 0 Then
            dataTable.Dispose()
            dataTable = Nothing
            Exit Sub
        End If
        Dim sheet = sprEMRList.Sheets(0)
        Dim nextRow As Integer = sprEMRList.Sheets(0).FrozenRowCount
        Dim record As pelnodexModCommon.OperationModel
        Dim recordSub As pelnodexModCommon.OperationSubModel
        ' OperationModel and OperationSubModel both read from the same joined row, one for the
        ' operation columns and one for the os_ columns.
        For Each row As DataRow In dataTable.Rows
            record = New pelnodexModCommon.OperationModel(row)
            recordSub = New pelnodexModCommon.OperationSubModel(row)

            Dim emrListRecord = New modEMRStructure.emrListRecord
            emrListRecord.ciList = New List(Of modEMRStructure.ChartInfo)
            Dim chartItem = New modEMRStructure.ChartInfo
            ' Auto comes from os_auto, which identifies the sub-row, while the record's own Auto
            ' stays 0.
            chartItem.Auto = recordSub.auto
            chartItem.Saup = record.saup
            chartItem.Chart = ChartRecord.Chart
            chartItem.Ymd = record.ymd
            chartItem.Weibgu = record.weibgu
            chartItem.Yuhyung = record.yuhyung
            chartItem.Jinchal = record.jinchal
            emrListRecord.ciList.Add(chartItem)
            emrListRecord.Index = index
            emrListRecord.Code = code
            ' The display name embeds os_opname, e.g. "수술기록(" + opname + ")", so separate
            ' operations on one day are told apart.
            emrListRecord.Name = $"수술기록({recordSub.opname})"
            emrListRecord.Ymd = emrListRecord.ciList(0).Ymd
            ' A single date, so the record's period starts and ends on that operation's ymd.
            emrListRecord.sSymd = chartItem.Ymd
            emrListRecord.sEymd = chartItem.Ymd
            ' In this file Type "1" goes with records built from a single row, and "0" with
            ' records that fold several dates.
            emrListRecord.Type = "1"
            emrListRecord.Auto = 0
            emrListRecord.Saup = ""
            emrListRecord.Chart = ChartRecord.Chart
            emrListRecord.Weibgu = WeibguCode
            emrListRecord.Yuhyung = YuhyungCode
            emrListRecord.Jinchal = sJinchal

            clsList.dataTableAdd(emrListRecord)
        Next
        dataTable.Dispose()
        dataTable = Nothing
    End Sub
    ''' <summary>
    ''' Folds all ptprogress dates into one record, filtered only by weibgu and the deletion flag;
    ''' YuhyungCode and sJinchal are copied onto the record but not used in the query.
    ''' </summary>
    Private Sub ptprogressInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim SqlText As String
        Dim dataTable As DataTable
        Dim emrListRecord As modEMRStructure.emrListRecord
        Dim chartItem As modEMRStructure.ChartInfo
        Dim row As DataRow
        Dim sprListSheet As FarPoint.Win.Spread.SheetView

        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub

        If modCommon.TableExists(modCommon.WSREC.DBDir, "ptprogress") = False Then Exit Sub

        SqlText = " SELECT pp_ymd FROM ptprogress "
        SqlText &= ControlChars.Lf & " WHERE pp_chart = '" & ChartRecord.Chart & "' "
        SqlText &= ControlChars.Lf & " AND pp_ymd >= '" & Symd & "' "
        SqlText &= ControlChars.Lf & " AND pp_ymd <= '" & Eymd & "' "
        ' As in the other methods, a WeibguCode whose Val is 0 leaves pp_weibgu unfiltered.
        If Val(WeibguCode) > 0 Then
            SqlText &= ControlChars.Lf & " AND pp_weibgu = '" & WeibguCode & "' "
        End If
        SqlText &= ControlChars.Lf & " AND pp_dc <> '1' "
        SqlText &= ControlChars.Lf & " ORDER BY pp_ymd "

        dataTable = My_SELECT(DbConnection, SqlText, WSREC.DBDir)

        If dataTable.Rows.Count = 0 Then
            dataTable.Dispose()
            dataTable = Nothing
            Exit Sub
        End If

        sprListSheet = sprEMRList.Sheets(0)
        Dim nextRow As Integer = sprListSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        emrListRecord = New modEMRStructure.emrListRecord
        emrListRecord.ciList = New List(Of modEMRStructure.ChartInfo)

        row = Nothing
        For Each row In dataTable.Rows
            chartItem = New modEMRStructure.ChartInfo
            chartItem.Auto = 0

            chartItem.Saup = ""
            chartItem.Chart = ChartRecord.Chart
            chartItem.Ymd = Trim(row("pp_ymd") & "")
            chartItem.Weibgu = ""
            chartItem.Yuhyung = ""
            chartItem.Jinchal = ""

            emrListRecord.ciList.Add(chartItem)
        Next

        row = dataTable.Rows(0)

        ' Index "03" is shared with physicaltherapyListInsert; Code "41" keeps the two apart.
        emrListRecord.Index = "03"
        emrListRecord.Code = "41"
        emrListRecord.Name = GubunName
        emrListRecord.Ymd = emrListRecord.ciList(0).Ymd
        emrListRecord.sSymd = emrListRecord.ciList.Min(Function(x) x.Ymd)
        emrListRecord.sEymd = emrListRecord.ciList.Max(Function(x) x.Ymd)
        emrListRecord.Type = "0"
        emrListRecord.Auto = 0
        emrListRecord.Saup = ""
        emrListRecord.Chart = ChartRecord.Chart
        emrListRecord.Weibgu = WeibguCode
        emrListRecord.Yuhyung = YuhyungCode
        emrListRecord.Jinchal = sJinchal

        clsList.dataTableAdd(emrListRecord)

        dataTable.Dispose()
        dataTable = Nothing
    End Sub
    ''' <summary>
    ''' Adds one record per ssaad row; each record holds a single ChartInfo whose Auto is that row's
    ''' aad_auto.
    ''' </summary>
    Private Sub ssaadListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim SqlText As String
        Dim dataTable As DataTable
        Dim emrListRecord As modEMRStructure.emrListRecord
        Dim row As DataRow
        Dim sprListSheet As FarPoint.Win.Spread.SheetView

        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub

        If modCommon.TableExists(modCommon.WSREC.DBDir, "ssaad") = False Then Exit Sub

        SqlText = " SELECT aad_auto, aad_chart, aad_yuhyung, aad_jinchal, aad_ymd FROM ssaad "
        SqlText &= ControlChars.Lf & " WHERE aad_chart = '" & ChartRecord.Chart & "' "
        SqlText &= ControlChars.Lf & " AND aad_ymd >= '" & Symd & "' "
        SqlText &= ControlChars.Lf & " AND aad_ymd <= '" & Eymd & "' "
        ' As in ntprListInsert, any non-empty YuhyungCode filters aad_yuhyung.
        If YuhyungCode <> "" Then
            SqlText &= ControlChars.Lf & " AND aad_yuhyung = '" & YuhyungCode & "' "
        End If
        If sJinchal <> "" Then
            SqlText &= String.Format(" AND aad_jinchal = '{0}' ", sJinchal)
        End If
        SqlText &= ControlChars.Lf & " ORDER BY aad_ymd "

        dataTable = My_SELECT(DbConnection, SqlText, WSREC.DBDir)

        If dataTable.Rows.Count = 0 Then
            dataTable = Nothing
            Exit Sub
        End If

        sprListSheet = sprEMRList.Sheets(0)
        Dim nextRow As Integer = sprListSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        emrListRecord = New modEMRStructure.emrListRecord

        row = Nothing
        ' A fresh ciList per row means each record passed to dataTableAdd holds just that row's
        ' entry.
        For Each row In dataTable.Rows
            emrListRecord.ciList = New List(Of modEMRStructure.ChartInfo)

            Dim chartItem = New modEMRStructure.ChartInfo
            ' aad_auto is assigned without a null check, so the row's key becomes both the
            ' ChartInfo Auto and the record Auto.
            chartItem.Auto = row("aad_auto")
            chartItem.Saup = ""
            chartItem.Chart = Trim(row("aad_chart") & "")
            chartItem.Ymd = Trim(row("aad_ymd") & "")
            ' Weibgu is fixed to "1" for every row, because the table has no such column to read.
            chartItem.Weibgu = "1" '저장되지 않는 정보
            chartItem.Yuhyung = Trim(row("aad_yuhyung") & "")
            chartItem.Jinchal = Trim(row("aad_jinchal") & "")

            emrListRecord.ciList.Add(chartItem)

            emrListRecord.Index = "02"
            emrListRecord.Code = "22"
            emrListRecord.Name = GubunName
            emrListRecord.Ymd = emrListRecord.ciList(0).Ymd
            ' With a single entry Min and Max both return that row's date, e.g. "20180117" for
            ' both sSymd and sEymd.
            emrListRecord.sSymd = emrListRecord.ciList.Min(Function(x) x.Ymd)
            emrListRecord.sEymd = emrListRecord.ciList.Max(Function(x) x.Ymd)
            ' Type "1" and a non-zero Auto mark a record tied to one stored row, matching
            ' OperationSubInsert.
            emrListRecord.Type = "1"
            emrListRecord.Auto = chartItem.Auto
            emrListRecord.Saup = ""
            emrListRecord.Chart = chartItem.Chart
            emrListRecord.Weibgu = WeibguCode
            emrListRecord.Yuhyung = YuhyungCode
            emrListRecord.Jinchal = sJinchal

            clsList.dataTableAdd(emrListRecord)
        Next

        dataTable.Dispose()
        dataTable = Nothing
    End Sub
End Class
