' These methods read the current chart's records for a date range from several MySQL tables and
' turn them into emrListRecord entries, which they pass to clsList.dataTableAdd. Each method first
' checks clsList.CanSelect for its group name and that its table exists. It then builds SQL from
' escaped values, runs it through My_SELECT, and returns without adding anything when no rows come
' back. The insulin, jiwon and besik methods fold every matching date into one record of Type "0"
' whose sSymd and sEymd span those dates. The first-chart and DRG methods add one record of Type
' "1" per row. The form's WeibguCode, YuhyungCode and sJinchal act as shared filters and are
' copied onto each record.
#Region "Imports Statements"

Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

#End Region

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Variables"
#End Region

#Region "Controls"
#End Region

    ''' <summary>
    ''' Adds at most one record, with index "02" and code "07", that gathers every insulin date for
    ''' the chart between Symd and Eymd inclusive.
    ''' </summary>
    Private Sub InsulinListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        ' If the group is not selectable or the table is absent, the method returns silently and
        ' adds no record.
        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub
        If TableExists(WSREC.DBDir, "insulin") = False Then Exit Sub
        Dim sSql As String = vbCrLf & "        SELECT is_ymd FROM insulin "
        ' Appending "" turns a Nothing chart into an empty string before escaping, so the filter
        ' becomes an empty-quoted match rather than failing.
        sSql &= vbCrLf & "        WHERE is_chart = '" & MySqlHelper.EscapeString(Me.ChartRecord.Chart & "") & "' "
        sSql &= vbCrLf & "        AND is_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        sSql &= vbCrLf & "        AND is_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        ' The <> comparison drops rows whose is_dc is '1', and it also drops rows where is_dc is
        ' NULL, because SQL treats that comparison as unknown.
        sSql &= vbCrLf & "        AND is_dc <> '1' "
        sSql &= vbCrLf & "        ORDER BY is_ymd, is_time "
        Dim dt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        With Me.sprEMRList
            Dim nGetLastNonEmptyRow As Integer = .Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        End With

        Dim Temp As New emrListRecord
        Temp.ciList = New List(Of ChartInfo)

        Dim dr As DataRow = Nothing
        ' Each row contributes only its chart and date; the other ChartInfo fields stay blank
        ' because they are not selected.
        For Each dr In dt.Rows
            Dim TempCI As New ChartInfo
            TempCI.Auto = 0
            TempCI.Saup = ""
            TempCI.Chart = Me.ChartRecord.Chart
            TempCI.Ymd = Trim(dr("is_ymd") & "")
            TempCI.Weibgu = ""
            TempCI.Yuhyung = ""
            TempCI.Jinchal = ""
            Temp.ciList.Add(TempCI)
        Next
        dr = dt.Rows(0)

        Temp.Index = "02"
        Temp.Code = "07"
        Temp.Name = GubunName
        ' The query orders by is_ymd, so the first entry holds the earliest date.
        Temp.Ymd = Temp.ciList(0).Ymd
        ' Min and Max compare the date strings as text, so the span matches calendar order only
        ' when every value has the same fixed-width form.
        Temp.sSymd = (From x In Temp.ciList Select x.Ymd).Min()
        Temp.sEymd = (From x In Temp.ciList Select x.Ymd).Max()
        Temp.Type = "0"
        Temp.Auto = 0
        Temp.Saup = ""
        Temp.Chart = Me.ChartRecord.Chart
        Temp.Weibgu = Me.WeibguCode
        Temp.Yuhyung = Me.YuhyungCode
        Temp.Jinchal = Me.sJinchal
        Me.clsList.dataTableAdd(Temp)
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the grouped methods, this adds a separate record, with index "01" and code "00", for
    ''' every non-cancelled firstchart row in the range.
    ''' </summary>
    Private Sub FirstChartInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub
        If TableExist(DbConnection, "", WSREC.DBDir, "firstchart", False) = False Then Exit Sub
        Dim sSql As String = " SELECT  * FROM firstchart "
        sSql &= vbLf & vbLf & " WHERE fc_chart = '" & MySqlHelper.EscapeString(Me.ChartRecord.Chart & "") & "' "
        sSql &= vbLf & vbLf & " AND fc_fymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        sSql &= vbLf & vbLf & " AND fc_fymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        ' Val of an empty or non-numeric code is 0, so the weibgu filter applies only to a
        ' positive code: "2" adds it, while "" or "0" leaves every weibgu.
        If Val(Me.WeibguCode) > 0 Then
            sSql &= vbLf & vbLf & " AND fc_weibgu = '" & MySqlHelper.EscapeString(Me.WeibguCode & "") & "' "
        End If
        ' The yuhyung filter starts at 4: a code of "3" leaves rows of all yuhyung values, while
        ' "4" restricts to that value.
        If Val(Me.YuhyungCode) >= 4 Then
            sSql &= vbLf & vbLf & " AND fc_yuhyung = '" & MySqlHelper.EscapeString(Me.YuhyungCode & "") & "' "
        End If
        If Me.sJinchal <> "" Then
            ' This clause has no line break, so its leading space is what keeps it apart from the
            ' previous condition.
            sSql &= String.Format(" AND fc_jinchal = '{0}' ", MySqlHelper.EscapeString(Me.sJinchal & ""))
        End If
        sSql &= vbLf & vbLf & " AND fc_dc <> '1' "
        sSql &= vbLf & vbLf & " ORDER BY fc_fymd ASC "
        Dim dt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            Exit Sub
        End If

        ' A fresh emrListRecord and ChartInfo are built on each pass, so the added records do not
        ' share objects.
        For Each dr As DataRow In dt.Rows
            Dim Temp As New emrListRecord
            Temp.ciList = New List(Of ChartInfo)

            Dim TempCI As New ChartInfo
            TempCI.Auto = dr("fc_auto")
            TempCI.Saup = Trim(dr("fc_saup") & "")
            TempCI.Chart = Trim(dr("fc_chart") & "")
            TempCI.Ymd = Trim(dr("fc_fymd") & "")
            TempCI.Weibgu = Trim(dr("fc_weibgu") & "")
            TempCI.Yuhyung = Trim(dr("fc_yuhyung") & "")
            TempCI.Jinchal = Trim(dr("fc_jinchal") & "")
            Temp.ciList.Add(TempCI)

            Temp.Index = "01"
            Temp.Code = "00"
            Temp.Name = GubunName
            Temp.Auto = TempCI.Auto
            Temp.Ymd = TempCI.Ymd
            ' Both bounds are the row's own date, so each record spans a single day.
            Temp.sSymd = TempCI.Ymd
            Temp.sEymd = TempCI.Ymd
            Temp.Type = "1"
            Temp.Auto = 0
            Temp.Saup = ""
            Temp.Chart = Me.ChartRecord.Chart
            Temp.Weibgu = Me.WeibguCode
            Temp.Yuhyung = Me.YuhyungCode
            Temp.Jinchal = Me.sJinchal
            Me.clsList.dataTableAdd(Temp)
        Next
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the table name from TblName plus GdGubun and maps it to a record code; for example
    ''' "hgd" with "02" reads hgd02 and gets code "46".
    ''' </summary>
    Private Sub JiwonListInsert(ByVal GubunName As String, ByVal TblName As String, ByVal GdGubun As String, ByVal Symd As String, ByVal Eymd As String)
        Dim nCode As String = Nothing
        Dim sTableName As String = TblName & GdGubun

        ' A combination not listed here leaves nCode as Nothing, and the record is still added
        ' with that code.
        Select Case sTableName
            Case "gd01" : nCode = "10"
            Case "gd02" : nCode = "20"
            Case "gd03" : nCode = "30"
            Case "gd04" : nCode = "40"
            Case "gd05" : nCode = "50"
            Case "hgd01" : nCode = "16"
            Case "hgd02" : nCode = "46"
            Case "hgd03" : nCode = "36"
        End Select

        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub
        ' The table name is placed into the SQL without escaping; only a name that TableExists has
        ' accepted reaches the query.
        If TableExists(WSREC.DBDir, sTableName) = False Then Exit Sub

        Dim sSql As String = " SELECT gd_ymd FROM " & sTableName & " "
        sSql &= vbLf & " WHERE gd_chart = '" & MySqlHelper.EscapeString(Me.ChartRecord.Chart & "") & "' "
        sSql &= vbLf & " AND gd_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        sSql &= vbLf & " AND gd_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        If Val(Me.WeibguCode) > 0 Then
            sSql &= vbLf & " AND gd_weibgu = '" & MySqlHelper.EscapeString(Me.WeibguCode & "") & "' "
        End If
        If Val(Me.YuhyungCode) >= 4 Then
            sSql &= vbLf & " AND gd_yuhyung = '" & MySqlHelper.EscapeString(Me.YuhyungCode & "") & "' "
        End If
        If Me.sJinchal <> "" Then
            sSql &= String.Format(" AND gd_jinchal = '{0}' ", MySqlHelper.EscapeString(Me.sJinchal & ""))
        End If
        ' Ordered by date, so ciList(0) is the earliest day.
        sSql &= vbLf & " AND gd_dc <> '1' "
        sSql &= vbLf & " ORDER BY gd_ymd "
        Dim dt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            Exit Sub
        End If

        Dim Temp As New emrListRecord
        Temp.ciList = New List(Of ChartInfo)

        Dim dr As DataRow = Nothing
        ' As with insulin, only the date comes from each row; the chart comes from the form.
        For Each dr In dt.Rows
            Dim TempCI As New ChartInfo
            TempCI.Auto = 0
            TempCI.Saup = ""
            TempCI.Chart = Me.ChartRecord.Chart
            TempCI.Ymd = Trim(dr("gd_ymd") & "")
            TempCI.Weibgu = ""
            TempCI.Yuhyung = ""
            TempCI.Jinchal = ""
            Temp.ciList.Add(TempCI)
        Next
        dr = dt.Rows(0)

        Temp.Index = "03"
        Temp.Code = nCode
        Temp.Name = GubunName
        Temp.Ymd = Temp.ciList(0).Ymd
        Temp.sSymd = (From x In Temp.ciList Select x.Ymd).Min()
        Temp.sEymd = (From x In Temp.ciList Select x.Ymd).Max()
        Temp.Type = "0"
        ' These copy the first ChartInfo, which always holds Auto 0, an empty Saup and the form's
        ' chart.
        Temp.Auto = Temp.ciList(0).Auto
        Temp.Saup = Temp.ciList(0).Saup
        Temp.Chart = Temp.ciList(0).Chart
        Temp.Weibgu = Me.WeibguCode
        Temp.Yuhyung = Me.YuhyungCode
        Temp.Jinchal = Me.sJinchal
        Me.clsList.dataTableAdd(Temp)
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Adds at most one record, with index "03" and code "80", for the meal rows of the chart in
    ''' the range.
    ''' </summary>
    Private Sub BesikListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub
        ' A WeibguCode of "2" skips this list entirely, and every record added here carries weibgu
        ' "1".
        If Me.WeibguCode = "2" Then Exit Sub
        If TableExists(WSREC.DBDir, "besiklist") = False Then Exit Sub
        Dim sSql As String = " SELECT bl_auto, bl_saup, bl_chart, bl_ymd FROM besiklist "
        sSql &= vbLf & " WHERE bl_chart = '" & MySqlHelper.EscapeString(Me.ChartRecord.Chart & "") & "' "
        ' Only the four listed saup codes are read.
        sSql &= vbLf & " AND bl_saup IN ('01', '02', '03', '04') "
        sSql &= vbLf & " AND bl_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        sSql &= vbLf & " AND bl_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        sSql &= vbLf & " AND (bl_b_gubun <> '' OR bl_l_gubun <> '' OR bl_d_gubun <> '' OR bl_k_gubun <> '') "
        ' A row is kept while at least one of its four cancel flags is not '1', so only rows with
        ' all four set to '1' are excluded.
        sSql &= vbLf & " AND (bl_b_cancel <> '1' OR bl_l_cancel <> '1' OR bl_d_cancel <> '1' OR bl_k_cancel <> '1') "
        ' Grouping returns one row per saup and date pair; bl_auto and bl_chart are not
        ' aggregated, so MySQL takes them from one row of each group.
        sSql &= vbLf & " GROUP BY bl_saup, bl_ymd "
        Dim dt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            Exit Sub
        End If

        With Me.sprEMRList
            Dim nGetLastNonEmptyRow As Integer = .Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        End With

        Dim Temp As New emrListRecord
        Temp.ciList = New List(Of ChartInfo)

        Dim dr As DataRow = Nothing
        For Each dr In dt.Rows
            Dim TempCI As New ChartInfo
            TempCI.Auto = dr("bl_auto")
            TempCI.Saup = Trim(dr("bl_saup") & "")
            TempCI.Chart = Trim(dr("bl_chart") & "")
            TempCI.Ymd = Trim(dr("bl_ymd") & "")
            TempCI.Weibgu = "1"
            TempCI.Yuhyung = ""
            TempCI.Jinchal = ""
            Temp.ciList.Add(TempCI)
        Next
        dr = dt.Rows(0)

        Temp.Index = "03"
        Temp.Code = "80"
        Temp.Name = GubunName
        ' No ORDER BY is given, so the first row is not guaranteed to be the earliest; sSymd holds
        ' the true minimum.
        Temp.Ymd = Temp.ciList(0).Ymd
        Temp.sSymd = (From x In Temp.ciList Select x.Ymd).Min()
        Temp.sEymd = (From x In Temp.ciList Select x.Ymd).Max()
        Temp.Type = "0"
        Temp.Auto = 0
        Temp.Saup = ""
        Temp.Chart = Temp.ciList(0).Chart
        Temp.Weibgu = "1"
        Temp.Yuhyung = Me.YuhyungCode
        Temp.Jinchal = Me.sJinchal
        Me.clsList.dataTableAdd(Temp)
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' The caller supplies the index and code, and each drgreport row in the range becomes its own
    ''' Type "1" record.
    ''' </summary>
    Private Sub DRGListInsert(ByVal index As String, ByVal code As String, ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        If clsList.CanSelect(GubunName, Nothing) = False Then Exit Sub
        If TableExists(WSREC.DBDir, "drgreport") = False Then Exit Sub
        Dim sSql As String = String.Format(" " & vbCrLf & "SELECT drr_auto, drr_saup, drr_chart, drr_startymd, drr_yuhyung FROM drgreport " & vbCrLf & "WHERE drr_chart = '{0}' " & vbCrLf & "AND drr_startymd >= '{1}' " & vbCrLf & "AND drr_startymd <= '{2}' " & vbCrLf & "AND drr_dc <> '1' ", MySqlHelper.EscapeString(Me.ChartRecord.Chart & ""), MySqlHelper.EscapeString(Symd & ""), MySqlHelper.EscapeString(Eymd & ""))
        ' Unlike the other methods, any non-empty YuhyungCode filters here, with no Val threshold,
        ' and no weibgu filter is applied.
        If Me.YuhyungCode <> "" Then
            sSql &= String.Format(" " & vbCrLf & "AND drr_yuhyung = '{0}' ", MySqlHelper.EscapeString(Me.YuhyungCode & ""))
        End If
        sSql &= " " & vbCrLf & "ORDER BY drr_startymd ASC, drr_chart ASC "
        Dim dt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        With Me.sprEMRList
            Dim nGetLastNonEmptyRow As Integer = .Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        End With

        ' One emrListRecord instance is reused: each pass replaces its ciList with a new one-item
        ' list and overwrites its fields before calling dataTableAdd.
        Dim Temp As New emrListRecord
        For Each dr As DataRow In dt.Rows
            Temp.ciList = New List(Of ChartInfo)

            Dim TempCI As New ChartInfo
            TempCI.Auto = dr("drr_auto")
            TempCI.Saup = Trim(dr("drr_saup") & "")
            TempCI.Chart = Trim(dr("drr_chart") & "")
            TempCI.Ymd = Trim(dr("drr_startymd") & "")
            TempCI.Weibgu = "1"
            TempCI.Yuhyung = Trim(dr("drr_yuhyung") & "")
            TempCI.Jinchal = ""
            Temp.ciList.Add(TempCI)

            Temp.Index = index
            Temp.Code = code
            Temp.Name = GubunName
            Temp.Auto = TempCI.Auto
            Temp.Ymd = TempCI.Ymd
            ' With a single item in ciList, Min and Max both return that row's start date.
            Temp.sSymd = (From x In Temp.ciList Select x.Ymd).Min()
            Temp.sEymd = (From x In Temp.ciList Select x.Ymd).Max()
            Temp.Type = "1"
            Temp.Auto = TempCI.Auto
            Temp.Saup = TempCI.Saup
            Temp.Chart = TempCI.Chart
            Temp.Weibgu = Me.WeibguCode
            Temp.Yuhyung = Me.YuhyungCode
            Temp.Jinchal = Me.sJinchal
            Me.clsList.dataTableAdd(Temp)
        Next
        dt.Dispose()
        dt = Nothing
    End Sub

End Class
