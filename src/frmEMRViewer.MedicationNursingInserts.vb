' Builds entries for the EMR record list from several record tables for the current chart
' (`ChartRecord.Chart`) and a start/end date range, then passes each entry to
' `clsList.dataTableAdd`. Each builder first asks `clsList.CanSelect` whether the category is
' selected and usually checks that its table exists, then queries with escaped values. Drug-list,
' nsnh and stay-over rows become one entry per row (Type "1"). Order, nursing and ntp rows are
' gathered into one entry holding every date (Type "0"). The form-level filters `YuhyungCode`,
' `sJinchal` and `WeibguCode` are read by every builder and copied onto each entry.
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraBars
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports pelnodexCalculateStructure
Imports modEMRStructure
Imports modEMRHelper

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "변수"

#End Region

#Region "기록지 리스트"

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal. `Nothing` becomes an empty string, and
    ''' anything else goes through `MySqlHelper.EscapeString`, which escapes quotes and backslashes.
    ''' Every user or record value concatenated into the queries below passes through here.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Adds one list entry per active `ltcdrglist` row in the date range whose `ldl_index` equals
    ''' `Index`. The same `Index` also picks the entry code.
    ''' </summary>
    Private Sub ldrgListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String, ByVal Index As String)
        Dim Code As String = Nothing
        Dim SQL As String

        ' `Index` maps to the entry code: "1"→"52", "2"→"53", "3"→"54", and anything else,
        ' including an empty string, →"51". For example, Index "2" filters `ldl_index = '2'` and
        ' tags each entry "53".
        Select Case Index
            Case "1" : Code = "52"
            Case "2" : Code = "53"
            Case "3" : Code = "54"
            Case Else : Code = "51"
        End Select

        If clsList.CanSelect(GubunName, Nothing) = False Then
            '취소인경우
            Exit Sub
        End If

        ' Exits quietly when the table is missing, so a database without this table just shows no
        ' drug-list entries.
        If TableExists(WSREC.DBDir, "ltcdrglist") = False Then
            Exit Sub
        End If

        SQL = " SELECT ldl_auto, ldl_saup, ldl_chart, ldl_startymd, ldl_yuhyung, ldl_jinchal, ldl_index, ldl_version FROM ltcdrglist "
        SQL += vbLf & " WHERE ldl_chart = '" & EscapeSqlValue(ChartRecord.Chart) & "' "
        SQL += vbLf & " AND ldl_index = '" & EscapeSqlValue(Index) & "' "
        SQL += vbLf & " AND ldl_startymd >= '" & EscapeSqlValue(Symd) & "' "
        SQL += vbLf & " AND ldl_startymd <= '" & EscapeSqlValue(Eymd) & "' "
        If YuhyungCode <> "" Then
            SQL += vbLf & " AND ldl_yuhyung = '" & EscapeSqlValue(YuhyungCode) & "' "
        End If
        '2021-12-28 #단일조건검색: 검색조건에 진찰과가 필수포함돼어야 함.
        If sJinchal <> "" Then
            SQL += $" AND ldl_jinchal = '{EscapeSqlValue(sJinchal)}' "
        End If
        ' Rows whose `dc` column is '1' are left out here, as in the other queries of this region.
        SQL += vbLf & " AND ldl_dc <> '1' "
        SQL += vbLf & " ORDER BY ldl_index, ldl_startymd ASC, ldl_chart ASC "
        Dim dt As DataTable = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        Dim spr_lastRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim eR As emrListRecord
        eR = New emrListRecord

        ' `eR` is created once, but `ciList` is replaced on every row. Each entry passed to
        ' `dataTableAdd` therefore carries only that row's `ChartInfo`, and its `sSymd` and
        ' `sEymd` both equal that row's start date.
        For Each dr As DataRow In dt.Rows
            eR.ciList = New List(Of ChartInfo)
            Dim m_CI As ChartInfo
            m_CI = New ChartInfo

            m_CI.Auto = dr("ldl_auto")
            m_CI.Saup = Trim(dr("ldl_saup") & "")
            m_CI.Chart = Trim(dr("ldl_chart") & "")
            m_CI.Ymd = Trim(dr("ldl_startymd") & "")
            m_CI.Weibgu = "1"
            m_CI.Yuhyung = Trim(dr("ldl_yuhyung") & "")
            m_CI.Jinchal = Trim(dr("ldl_jinchal") & "")

            eR.ciList.Add(m_CI)

            eR.Index = "02"
            eR.Code = Code
            eR.Name = GubunName

            eR.ldlVersion = Trim(dr("ldl_version") & "")

            eR.Auto = m_CI.Auto
            eR.Ymd = m_CI.Ymd

            eR.sSymd = eR.ciList.Min(Function(x) x.Ymd)
            eR.sEymd = eR.ciList.Max(Function(x) x.Ymd)

            eR.Type = "1"

            eR.Auto = m_CI.Auto
            eR.Saup = m_CI.Saup
            eR.Chart = m_CI.Chart

            eR.Weibgu = WeibguCode
            eR.Yuhyung = YuhyungCode
            eR.Jinchal = sJinchal

            clsList.dataTableAdd(eR)
        Next
        dt.Dispose()
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Decides whether to list regular orders, herbal-medicine orders or both. It looks at every
    ''' distinct `doctor_saup` and calls `mdListInsert` at most once per herbal flag value.
    ''' </summary>
    Private Sub mdInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        If clsList.CanSelect(GubunName, Nothing) = False Then
            Exit Sub
        End If

        Dim SQL As String = " SELECT DISTINCT doctor_saup FROM doctor "
        SQL += vbLf & " ORDER BY doctor_saup ASC "
        Dim dt As DataTable = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Dim doneHanbang As New List(Of Boolean)
        For Each r As DataRow In dt.Rows
            Dim RDsaup As String = Trim(r("doctor_saup") & "")
            ' `Val` gives 0 for "00", blank or non-numeric values, so those business codes are
            ' skipped.
            If Val(RDsaup) < 1 Then Continue For

            Dim tHanbang As Boolean = False
            ' A business counts as herbal when its `kSetup11` setting is "Y", compared
            ' case-insensitively.
            If UCase(WorkKwaSuRecords(RDsaup).kSetup11) = "Y" Then tHanbang = True
            ' `doneHanbang` holds at most `False` and `True`, which limits this to two calls. For
            ' saups 01 (N), 02 (Y) and 03 (N), the first two trigger the regular and then the
            ' herbal call, and 03 is skipped.
            If doneHanbang.Contains(tHanbang) Then Continue For
            doneHanbang.Add(tHanbang)

            mdListInsert(GubunName, Symd, Eymd, tHanbang)
        Next

        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Collects the distinct order dates from `md`, or from `hmd` when `tHanbang` is set, into a
    ''' single entry. Only rows with saup 01–04 and `hcode` 03 or 04 are counted.
    ''' </summary>
    Private Sub mdListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String, Optional tHanbang As Boolean = False)
        Dim TblName As String = If(tHanbang = True, "hmd", "md")
        Dim SQL As String = " SELECT md_ymd FROM " & TblName
        SQL += vbLf & " WHERE md_chart = '" & EscapeSqlValue(ChartRecord.Chart) & "' "
        SQL += vbLf & " AND md_saup IN ('01', '02', '03', '04') "
        SQL += vbLf & " AND md_ymd >= '" & EscapeSqlValue(Symd) + "' "
        SQL += vbLf & " AND md_ymd <= '" & EscapeSqlValue(Eymd) + "' "
        SQL += vbLf & " AND md_hcode IN ( '03', '04') "
        SQL += vbLf & " AND md_dc  <> '1' "
        If YuhyungCode <> "" Then
            SQL += vbLf & " AND md_yuhyung = '" & EscapeSqlValue(YuhyungCode) & "' "
        End If
        '2021-12-28 #단일조건검색: 검색조건에 진찰과가 필수포함돼어야 함.
        If sJinchal <> "" Then
            SQL += $" AND md_jinchal = '{EscapeSqlValue(sJinchal)}' "
        End If
        ' `GROUP BY` yields one row per date, so each `ChartInfo` below stands for one distinct
        ' order date rather than one order.
        SQL += vbLf & " GROUP BY md_ymd "
        SQL += vbLf & " ORDER BY md_ymd "
        Dim dt As DataTable = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        Dim spr_lastRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim eR As emrListRecord
        eR = New emrListRecord

        eR.ciList = New List(Of ChartInfo)
        Dim dr As DataRow = Nothing
        For Each dr In dt.Rows
            Dim m_CI As ChartInfo
            m_CI = New ChartInfo

            m_CI.Auto = 0
            m_CI.Saup = ""
            m_CI.Chart = ChartRecord.Chart
            m_CI.Ymd = Trim(dr("md_ymd") & "")
            m_CI.Weibgu = "1"
            m_CI.Yuhyung = ""
            m_CI.Jinchal = ""

            eR.ciList.Add(m_CI)
        Next
        dr = dt.Rows(0)

        eR.Index = "02"
        ' Herbal entries get code "31" and a name prefixed with "한방"; regular entries get code
        ' "02" and the plain name.
        eR.Code = If(tHanbang = True, "31", "02")
        eR.Name = If(tHanbang = True, "한방", "") & GubunName

        ' The query is ordered by date, so the first item is the earliest date and matches
        ' `sSymd`.
        eR.Ymd = eR.ciList.Item(0).Ymd

        eR.sSymd = eR.ciList.Min(Function(x) x.Ymd)
        eR.sEymd = eR.ciList.Max(Function(x) x.Ymd)

        eR.Type = "0"

        eR.Auto = 0
        eR.Saup = ""
        eR.Chart = ChartRecord.Chart

        eR.Weibgu = WeibguCode
        eR.Yuhyung = YuhyungCode
        eR.Jinchal = sJinchal

        clsList.dataTableAdd(eR)
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Builds one entry from the distinct dates in the nursing table named by the caller. Unlike
    ''' the other builders, this query does not filter by `YuhyungCode` or `sJinchal`.
    ''' </summary>
    Private Sub nsListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String, ByVal TblName As String)
        Dim SQL As String
        Dim dt As DataTable

        If clsList.CanSelect(GubunName, Nothing) = False Then
            Exit Sub
        End If

        If TableExists(WSREC.DBDir, TblName) = False Then Exit Sub

        SQL = String.Format("
SELECT ns_ymd FROM {0}
WHERE ns_chart = '{1}' 
AND ns_ymd >= '{2}' 
AND ns_ymd <= '{3}' 
AND ns_dc <> '1' ", TblName, EscapeSqlValue(ChartRecord.Chart), EscapeSqlValue(Symd), EscapeSqlValue(Eymd))
        ' When setup 153 is "Y" and the list is not showing transmitted nursing records, rows with
        ' a non-empty `ns_etc2` and `ns_etc3 = '0'` are excluded. A row with `etc2` "X" and `etc3`
        ' "0" is dropped; the same row with `etc3` "1" stays.
        If UCase(WSREC.Setup153) = "Y" AndAlso BaseListR.전송간호기록 = False Then
            SQL += " " & vbCrLf & "AND NOT ( ns_etc2 <> '' AND ns_etc3 = '0' ) "
        End If
        SQL += vbCrLf & "GROUP BY ns_ymd " & vbCrLf & "ORDER BY ns_ymd ASC "
        dt = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            Exit Sub
        End If

        Dim spr_lastRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim eR As emrListRecord
        eR = New emrListRecord

        eR.ciList = New List(Of ChartInfo)
        Dim dr As DataRow = Nothing
        For Each dr In dt.Rows
            Dim m_CI As ChartInfo
            m_CI = New ChartInfo

            m_CI.Auto = 0
            m_CI.Saup = ""
            m_CI.Chart = ChartRecord.Chart
            m_CI.Ymd = Trim(dr("ns_ymd") & "")
            ' The "nso" table is treated as outpatient: `Weibgu` "2" and code "01_2". Any other
            ' table name gives "1" and "01".
            m_CI.Weibgu = If(TblName = "nso", "2", "1")
            m_CI.Yuhyung = ""
            m_CI.Jinchal = ""

            eR.ciList.Add(m_CI)
        Next
        dr = dt.Rows(0)

        eR.Index = "02"
        eR.Code = If(TblName = "nso", "01_2", "01")
        eR.Name = GubunName

        eR.Ymd = eR.ciList.Item(0).Ymd

        eR.sSymd = eR.ciList.Min(Function(x) x.Ymd)
        eR.sEymd = eR.ciList.Max(Function(x) x.Ymd)

        eR.Type = "0"

        eR.Auto = 0
        eR.Saup = ""
        eR.Chart = ChartRecord.Chart

        eR.Weibgu = WeibguCode
        eR.Yuhyung = YuhyungCode
        eR.Jinchal = sJinchal

        clsList.dataTableAdd(eR)
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Adds one entry (code "24") per `nsnh` row in range, keeping each row's auto key, saup,
    ''' yuhyung and jinchal in its `ChartInfo`.
    ''' </summary>
    Private Sub nsnhListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        If clsList.CanSelect(GubunName, Nothing) = False Then
            Exit Sub
        End If

        If TableExists(WSREC.DBDir, "nsnh") = False Then Exit Sub

        Dim SQL As String = " SELECT nnh_auto, nnh_saup, nnh_chart, nnh_yuhyung, nnh_jinchal, nnh_ymd FROM nsnh "
        SQL += vbLf & " WHERE nnh_chart = '" & EscapeSqlValue(ChartRecord.Chart) & "' "
        SQL += vbLf & " AND nnh_ymd >= '" + EscapeSqlValue(Symd) & "' "
        SQL += vbLf & " AND nnh_ymd <= '" + EscapeSqlValue(Eymd) & "' "
        If YuhyungCode <> "" Then
            SQL += vbLf & " AND nnh_yuhyung = '" & EscapeSqlValue(YuhyungCode) & "' "
        End If
        '2021-12-28 #단일조건검색: 검색조건에 진찰과가 필수포함돼어야 함.
        If sJinchal <> "" Then
            SQL += $" AND nnh_jinchal = '{EscapeSqlValue(sJinchal)}' "
        End If
        SQL += vbLf & " ORDER BY nnh_ymd "
        Dim dt As DataTable = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        Dim spr_lastRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim eR As emrListRecord
        eR = New emrListRecord

        For Each dr As DataRow In dt.Rows
            eR.ciList = New List(Of ChartInfo)
            Dim m_CI As ChartInfo
            m_CI = New ChartInfo

            m_CI.Auto = dr("nnh_auto")
            m_CI.Saup = Trim(dr("nnh_saup") & "")
            m_CI.Chart = Trim(dr("nnh_chart") & "")
            m_CI.Ymd = Trim(dr("nnh_ymd") & "")
            m_CI.Weibgu = "1"
            m_CI.Yuhyung = Trim(dr("nnh_yuhyung") & "")
            m_CI.Jinchal = Trim(dr("nnh_jinchal") & "")

            eR.ciList.Add(m_CI)

            eR.Index = "02"
            eR.Code = "24"
            eR.Name = GubunName

            ' `ciList` was just reset to hold only this row, so item 0 is the current row's date.
            eR.Ymd = eR.ciList.Item(0).Ymd

            eR.sSymd = eR.ciList.Min(Function(x) x.Ymd)
            eR.sEymd = eR.ciList.Max(Function(x) x.Ymd)

            eR.Type = "1"

            eR.Auto = m_CI.Auto
            eR.Saup = m_CI.Saup
            eR.Chart = m_CI.Chart

            eR.Weibgu = WeibguCode
            eR.Yuhyung = YuhyungCode
            eR.Jinchal = sJinchal

            clsList.dataTableAdd(eR)
        Next
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Adds one entry per stay-over record whose start date falls in the range. The caller supplies
    ''' both `index` and `code`.
    ''' </summary>
    Private Sub StayOverListInsert(index As String, code As String, GubunName As String, Symd As String, Eymd As String)
        ' Stay-over entries are skipped when the viewer's `Weibgu` filter is "2".
        If Me.WeibguCode = "2" Then Return '외래면 리턴

        If clsList.CanSelect(GubunName, Nothing) = False Then
            Return
        End If

        If Not TableExist(DbConnection, "", WSREC.DBDir, "stayoverlist", False) Then
            Return
        End If

        ' `GetList` receives a column list and a `WHERE` fragment that begins with `AND`.
        ' Cancelled rows (`sol_dc = '1'`) are excluded.
        Dim list = StayOverListData.GetList("*", $"AND sol_chart = '{EscapeSqlValue(ChartRecord.Chart)}' AND sol_symd >= '{EscapeSqlValue(Symd)}' AND sol_symd <= '{EscapeSqlValue(Eymd)}' AND sol_dc <> '1' ")
        If list.Count = 0 Then Return

        Dim eR As emrListRecord

        For Each item In list
            ' A new entry is created per item, so entries do not share a `ciList`. The `ChartInfo`
            ' leaves `Yuhyung` and `Jinchal` as `Nothing`.
            eR = New emrListRecord
            eR.ciList = New List(Of ChartInfo)

            Dim m_CI As ChartInfo
            m_CI = New ChartInfo
            m_CI.Auto = CInt(item.auto)
            m_CI.Saup = item.saup
            m_CI.Chart = item.chart
            m_CI.Ymd = item.symd
            m_CI.Weibgu = "1"
            m_CI.Yuhyung = Nothing
            m_CI.Jinchal = Nothing

            eR.ciList.Add(m_CI)

            eR.Index = index
            eR.Code = code
            eR.Name = GubunName

            eR.Auto = m_CI.Auto
            eR.Ymd = m_CI.Ymd

            eR.sSymd = m_CI.Ymd
            eR.sEymd = m_CI.Ymd

            eR.Type = "1"

            ' This overwrites the `Auto` set above. The entry itself carries 0 and an empty saup,
            ' while the record's own key stays only in `ciList`.
            eR.Auto = 0
            eR.Saup = ""
            eR.Chart = ChartRecord.Chart

            eR.Weibgu = WeibguCode
            eR.Yuhyung = YuhyungCode
            eR.Jinchal = sJinchal

            clsList.dataTableAdd(eR)
        Next
    End Sub

    ''' <summary>
    ''' Gathers every `ntp` row, or every `hntp` row when `tHanbang` is set, into one entry with
    ''' code "04". Herbal rows are not given a separate code here.
    ''' </summary>
    Private Sub ntpListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String, Optional tHanbang As Boolean = False)
        Dim TblName As String
        TblName = If(tHanbang = True, "hntp", "ntp")
        Dim SQL As String
        Dim dt As DataTable

        If clsList.CanSelect(GubunName, Nothing) = False Then
            Exit Sub
        End If

        ' Uses `TableExist` with the connection, unlike the `TableExists` check in the drug-list,
        ' nursing and nsnh builders. In either case a missing table means no entry.
        If TableExist(DbConnection, "", WSREC.DBDir, TblName, False) = False Then
            Exit Sub
        End If

        ' No `GROUP BY` is used, so two rows on the same date give two `ChartInfo` items with that
        ' date, each keeping its own auto key.
        SQL = " SELECT ntp_auto, ntp_saup, ntp_chart, ntp_yuhyung, ntp_jinchal, ntp_ymd FROM " & TblName
        SQL += vbLf & " WHERE ntp_chart = '" & EscapeSqlValue(ChartRecord.Chart) & "' "
        SQL += vbLf & " AND ntp_ymd >= '" + EscapeSqlValue(Symd) & "' "
        SQL += vbLf & " AND ntp_ymd <= '" + EscapeSqlValue(Eymd) & "' "
        If YuhyungCode <> "" Then
            SQL += vbLf & " AND ntp_yuhyung = '" & EscapeSqlValue(YuhyungCode) & "' "
        End If
        '2021-12-28 #단일조건검색: 검색조건에 진찰과가 필수포함돼어야 함.
        If sJinchal <> "" Then
            SQL += $" AND ntp_jinchal = '{EscapeSqlValue(sJinchal)}' "
        End If
        SQL += vbLf & " ORDER BY ntp_ymd "
        dt = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        Dim spr_lastRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim dr As DataRow = Nothing
        Dim eR As emrListRecord
        eR = New emrListRecord

        eR.ciList = New List(Of ChartInfo)
        For Each dr In dt.Rows
            Dim m_CI As ChartInfo
            m_CI = New ChartInfo

            m_CI.Auto = dr("ntp_auto")
            m_CI.Saup = Trim(dr("ntp_saup") & "")
            m_CI.Chart = Trim(dr("ntp_chart") & "")
            m_CI.Ymd = Trim(dr("ntp_ymd") & "")
            m_CI.Weibgu = "1"
            m_CI.Yuhyung = Trim(dr("ntp_yuhyung") & "")
            m_CI.Jinchal = Trim(dr("ntp_jinchal") & "")

            eR.ciList.Add(m_CI)
        Next
        dr = dt.Rows(0)

        eR.Index = "02"
        eR.Code = "04"
        eR.Name = GubunName

        eR.Ymd = eR.ciList.Item(0).Ymd

        eR.sSymd = eR.ciList.Min(Function(x) x.Ymd)
        eR.sEymd = eR.ciList.Max(Function(x) x.Ymd)

        ' Type "0" marks this as a grouped entry whose real keys live in `ciList`, which is why
        ' the entry's own `Auto` is 0 and its `Saup` is empty.
        eR.Type = "0"

        eR.Auto = 0
        eR.Saup = ""
        eR.Chart = ChartRecord.Chart

        eR.Weibgu = WeibguCode
        eR.Yuhyung = YuhyungCode
        eR.Jinchal = sJinchal

        clsList.dataTableAdd(eR)
        dt.Dispose()
        dt = Nothing
    End Sub
#End Region

End Class
