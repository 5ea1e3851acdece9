Imports System.Data.SqlClient
Imports Ookii.Dialogs.Wpf
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexChPrint
Imports pelnodexControls
Imports garviLin.modEMRManagement
Imports garviLin.modEMRStructure
Imports pelnodexInterface
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup.modVariable

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "EMR List 관련"


#Region "치료식영양관리 리스트 조회"

    ''' <summary>
    ''' Adds at most one list entry for the current chart. The entry groups every matching diet-list
    ''' day between Symd and Eymd. Each ChartInfo comes from one (bl_saup, bl_ymd) group, with Auto
    ''' fixed at 0 and Weibgu fixed at "1". The method adds nothing when the category can't be
    ''' selected, when WeibguCode is "2", when the besiklist table is absent, or when yuhyungSeek
    ''' returns "05" for the chart's record.
    ''' </summary>
    Private Sub FoodManagementListInsert(GubunName As String, Symd As String, Eymd As String)

        ' OrElse short-circuits, so TableExists and yuhyungSeek run only after the earlier checks
        ' have passed.
        If clsList.CanSelect("치료식영양관리") = False OrElse WeibguCode = "2" OrElse Not TableExists(WSREC.DBDir, "besiklist") OrElse yuhyungSeek(ChartRecord.Chart, ChartRecord.Ymd) = "05" Then
            Exit Sub
        End If

        ' Both range ends are inclusive. Symd and Eymd are compared to bl_ymd as strings, so they
        ' must share its format for the range to hold.
        Dim sSql = " SELECT bl_auto, bl_saup, bl_chart, bl_ymd FROM besiklist "
        sSql += vbLf & " WHERE bl_chart = '" & ChartRecord.Chart & "' "
        sSql += vbLf & " AND bl_saup IN ('01', '02', '03', '04') "
        sSql += vbLf & " AND bl_ymd >= '" & Symd & "' "
        sSql += vbLf & " AND bl_ymd <= '" & Eymd & "' "
        ' A row stays if any one of the four meal cancel flags is not '1'. Only rows cancelled for
        ' all four meals are dropped.
        sSql += vbLf & " AND (bl_b_cancel <> '1' OR bl_l_cancel <> '1' OR bl_d_cancel <> '1' OR bl_k_cancel <> '1' ) "
        ' UCase makes the "Y" test case-insensitive. With it set, a meal qualifies only when its
        ' gubun starts with '02' or '05' and its chk flag is '1'. Otherwise the gubun prefix alone
        ' is enough.
        If UCase(WSREC.Setup123) = "Y" Then
            sSql += vbLf & " AND ( ( LEFT(bl_b_gubun, 2) IN ( '02', '05') AND bl_b_chk = '1' ) OR ( LEFT(bl_l_gubun, 2) IN ( '02', '05') AND bl_l_chk = '1' ) OR ( LEFT(bl_d_gubun, 2) IN ( '02', '05') AND bl_d_chk = '1' ) OR ( LEFT(bl_k_gubun, 2) IN ( '02', '05') AND bl_k_chk = '1' ) ) "
        Else
            sSql += vbLf & " AND ( ( LEFT(bl_b_gubun, 2) IN ( '02', '05') ) OR ( LEFT(bl_l_gubun, 2) IN ( '02', '05') ) OR ( LEFT(bl_d_gubun, 2) IN ( '02', '05') ) OR ( LEFT(bl_k_gubun, 2) IN ( '02', '05') ) ) "
        End If
        ' Grouping leaves one row per business code and date, so several rows for one day become
        ' one ChartInfo.
        sSql += vbLf & " GROUP BY bl_saup, bl_ymd "

        Dim oDt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)

        ' Returning here on an empty result means ciList(0) below is never read from an empty
        ' list.
        If oDt.Rows.Count = 0 Then
            oDt.Dispose()
            Exit Sub
        End If

        Dim nRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        ' uData is a value type: assigning Nothing gives default field values, so ciList must be
        ' created before Add is called.
        Dim uData As modEMRStructure.emrListRecord = Nothing
        uData.ciList = New List(Of modEMRStructure.ChartInfo)

        Dim oRow As DataRow = Nothing

        For Each oRow In oDt.Rows
            Dim ciData As modEMRStructure.ChartInfo
            ciData = Nothing
            ciData.Auto = 0
            ciData.Saup = Trim(oRow("bl_saup") & "")
            ciData.Chart = Trim(oRow("bl_chart") & "")
            ciData.Ymd = Trim(oRow("bl_ymd") & "")
            ciData.Weibgu = "1"
            ciData.Yuhyung = ""
            ciData.Jinchal = ""
            uData.ciList.Add(ciData)
        Next

        oRow = oDt.Rows(0)

        uData.Index = "03"
        uData.Code = "81"
        uData.Name = GubunName
        ' The query has no ORDER BY, so the first row's date need not be the earliest. sSymd and
        ' sEymd therefore use Min and Max, which compare strings ordinally; this gives a correct
        ' span only when every Ymd has the same width ("9" sorts after "10").
        uData.Ymd = uData.ciList(0).Ymd
        uData.sSymd = uData.ciList.Min(Function(x) x.Ymd)
        uData.sEymd = uData.ciList.Max(Function(x) x.Ymd)
        ' As the note in the treatment-list method states, Type "0" is viewed in the designated
        ' screen, while "1" looks up the clicked row's chart.
        uData.Type = "0"
        clsList.dataTableAdd(uData)

        oDt.Dispose()
        oDt = Nothing
    End Sub
#End Region


#Region "breport list 조회"

    ''' <summary>
    ''' Adds one entry listing every non-discontinued breport row of the chart in range, ordered by
    ''' date. It also narrows by WeibguCode, YuhyungCode and sJinchal where those are set.
    ''' </summary>
    Private Sub breportListInsert(GubunName As String, Symd As String, Eymd As String)

        If clsList.CanSelect(GubunName) = False OrElse Not TableExists(WSREC.DBDir, "breport") Then
            Exit Sub
        End If

        Dim sSql = " SELECT bre_auto, bre_saup, bre_chart, bre_ymd, bre_weibgu, bre_yuhyung, bre_jinchal FROM breport "
        sSql += vbLf & " WHERE bre_chart = '" & ChartRecord.Chart & "' "
        sSql += vbLf & " AND bre_ymd >= '" & Symd & "' "
        sSql += vbLf & " AND bre_ymd <= '" & Eymd & "' "
        ' Val returns 0 for an empty or non-numeric code, so the weibgu filter applies only for a
        ' positive number such as "1".
        If Val(WeibguCode) > 0 Then
            sSql += vbLf & " AND bre_weibgu = '" & WeibguCode & "' "
        End If
        ' The yuhyung filter starts at the value 4. For example "03" gives 3 and adds no filter,
        ' while "05" gives 5 and filters on "05".
        If Val(YuhyungCode) >= 4 Then
            sSql += vbLf & " AND bre_yuhyung = '" & YuhyungCode & "' "
        End If
        If sJinchal <> "" Then
            ' This clause has no vbLf before it; its leading space alone keeps it apart from the
            ' previous condition.
            sSql += String.Format(" AND bre_jinchal = '{0}' ", sJinchal)
        End If
        sSql += vbLf & " AND bre_dc <> '1' "
        sSql += vbLf & " ORDER BY bre_ymd "

        Dim oDt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)

        If oDt.Rows.Count = 0 Then
            oDt.Dispose()
            oDt = Nothing
            Exit Sub
        End If

        Dim nRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim uData As modEMRStructure.emrListRecord = Nothing
        uData.ciList = New List(Of modEMRStructure.ChartInfo)

        Dim oRow As DataRow = Nothing
        For Each oRow In oDt.Rows
            Dim ciData As modEMRStructure.ChartInfo
            ciData = Nothing
            ciData.Auto = oRow("bre_auto")
            ciData.Saup = Trim(oRow("bre_saup") & "")
            ciData.Chart = Trim(oRow("bre_chart") & "")
            ciData.Ymd = Trim(oRow("bre_ymd") & "")
            ciData.Weibgu = Trim(oRow("bre_weibgu") & "")
            ciData.Yuhyung = Trim(oRow("bre_yuhyung") & "")
            ciData.Jinchal = Trim(oRow("bre_jinchal") & "")
            uData.ciList.Add(ciData)
        Next

        oRow = oDt.Rows(0)

        uData.Index = "03"
        uData.Code = "90"
        uData.Name = GubunName
        ' Because of ORDER BY bre_ymd, ciList(0).Ymd is also the smallest date, so Ymd and sSymd
        ' match here.
        uData.Ymd = uData.ciList(0).Ymd
        uData.sSymd = uData.ciList.Min(Function(x) x.Ymd)
        uData.sEymd = uData.ciList.Max(Function(x) x.Ymd)
        uData.Type = "0"
        uData.Auto = 0
        uData.Saup = uData.ciList(0).Saup
        uData.Chart = uData.ciList(0).Chart
        ' The record stores the current filter values rather than any row's values, so it reflects
        ' the filters in force when the list was built.
        uData.Weibgu = WeibguCode
        uData.Yuhyung = YuhyungCode
        uData.Jinchal = sJinchal

        clsList.dataTableAdd(uData)

        oDt.Dispose()
        oDt = Nothing
    End Sub
#End Region


#Region "input list 조회"

    ''' <summary>
    ''' Runs only when WSREC.JuyoKwamok is "1", the category is selectable and the input table
    ''' exists. Gubun picks the in_gubun rows, and index and code are copied onto the entry
    ''' (defaults "03" and Nothing). Header rows (in_header other than '0') and discontinued rows
    ''' are excluded.
    ''' </summary>
    Private Sub InputInsert(Gubun As String, GubunName As String, Symd As String, Eymd As String, Optional index As String = "03", Optional code As String = Nothing)
        If Not (WSREC.JuyoKwamok = "1" AndAlso clsList.CanSelect(GubunName) AndAlso TableExists(WSREC.DBDir, "input")) Then
            Exit Sub
        End If

        Dim oList = InputData.GetList("in_auto, in_chart, in_ymd",
            vbCrLf & "AND in_gubun = '" & Gubun & "'" &
            vbCrLf & "AND in_header = '0' " &
            vbCrLf & "AND in_chart = '" & ChartRecord.Chart & "'" &
            vbCrLf & "AND in_ymd >= '" & Symd & "'" &
            vbCrLf & "AND in_ymd <= '" & Eymd & "'" &
            vbCrLf & "AND in_dc <> '1' ", True)

        ' An empty list returns before uData is built, which protects the ciList(0) reads below.
        If oList.Count = 0 Then Exit Sub

        Dim uData As modEMRStructure.emrListRecord = Nothing
        uData.ciList = New List(Of modEMRStructure.ChartInfo)

        ' Only Auto, Chart and Ymd are set, so Saup, Weibgu, Yuhyung and Jinchal keep their
        ' defaults in each ChartInfo. uData.Saup below therefore also holds the default.
        For Each row In oList
            Dim ciData As modEMRStructure.ChartInfo
            ciData = Nothing
            ciData.Auto = row.Auto
            ciData.Chart = row.Chart
            ciData.Ymd = row.Ymd
            uData.ciList.Add(ciData)
        Next

        uData.Index = index
        uData.Code = code
        uData.Name = GubunName
        uData.Ymd = uData.ciList(0).Ymd
        uData.sSymd = uData.ciList.Min(Function(x) x.Ymd)
        uData.sEymd = uData.ciList.Max(Function(x) x.Ymd)
        uData.Type = "0"
        uData.Auto = 0
        uData.Saup = uData.ciList(0).Saup
        uData.Chart = uData.ciList(0).Chart
        uData.Weibgu = WeibguCode
        uData.Yuhyung = YuhyungCode
        uData.Jinchal = sJinchal
        clsList.dataTableAdd(uData)


    End Sub

#End Region


#Region "상담일지 리스트 조회"

    ''' <summary>
    ''' Unlike the grouped lists, this adds one entry per consult row, each with Type "1" and a
    ''' single ChartInfo. Any rows in range therefore appear as separate list lines in date order.
    ''' </summary>
    Private Sub consultListInsert(GubunName As String, Symd As String, Eymd As String)

        If clsList.CanSelect(GubunName) = False OrElse Not TableExists(WSREC.DBDir, "consult") Then
            Exit Sub
        End If

        Dim sSql = " SELECT con_auto, con_saup, con_chart, con_fromyuhyung, con_tojinchal, con_ymd FROM consult "
        sSql += vbLf & " WHERE con_chart = '" & ChartRecord.Chart & "' "
        sSql += vbLf & " AND con_ymd >= '" & Symd & "' "
        sSql += vbLf & " AND con_ymd <= '" & Eymd & "' "
        ' Any non-empty YuhyungCode filters on con_toyuhyung, with no numeric threshold as in
        ' breport. The ChartInfo's Yuhyung, however, is read from con_fromyuhyung.
        If YuhyungCode <> "" Then
            sSql += vbLf & " AND con_toyuhyung = '" & YuhyungCode & "' "
        End If
        If sJinchal <> "" Then
            sSql += String.Format(" AND con_tojinchal = '{0}' ", sJinchal)
        End If
        sSql += vbLf & " AND con_dc <> '1' "
        sSql += vbLf & " ORDER BY con_ymd "

        Dim oDt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)

        If oDt.Rows.Count = 0 Then
            oDt = Nothing
            Exit Sub
        End If

        Dim nRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim ciData As modEMRStructure.ChartInfo

        For Each oRow As DataRow In oDt.Rows
            ' A fresh uData and ciList per row keep each entry's list at exactly one item, so
            ' sSymd and sEymd both equal that row's date.
            Dim uData As modEMRStructure.emrListRecord = Nothing
            ciData = Nothing
            uData.ciList = New List(Of modEMRStructure.ChartInfo)
            ciData.Auto = oRow("con_auto")
            ciData.Saup = Trim(oRow("con_saup") & "")
            ciData.Chart = Trim(oRow("con_chart") & "")
            ciData.Ymd = Trim(oRow("con_ymd") & "")
            ciData.Weibgu = "1"
            ciData.Yuhyung = Trim(oRow("con_fromyuhyung") & "")
            ciData.Jinchal = Trim(oRow("con_tojinchal") & "")

            uData.ciList.Add(ciData)

            ' The entry's Auto is the row's con_auto, whereas the grouped entries use 0. Weibgu is
            ' not set on uData and keeps its default.
            uData.Auto = ciData.Auto
            uData.Index = "01"
            uData.Code = "05"
            uData.Name = GubunName
            uData.Ymd = uData.ciList(0).Ymd

            uData.Type = "1"
            uData.sSymd = ciData.Ymd
            uData.sEymd = ciData.Ymd


            uData.Saup = ciData.Saup
            uData.Chart = ciData.Chart
            uData.Yuhyung = YuhyungCode
            uData.Jinchal = sJinchal
            clsList.dataTableAdd(uData)
        Next


        oDt.Dispose()
        oDt = Nothing
    End Sub


#End Region


#Region "치료내역 list 조회"


    ''' <summary>
    ''' Adds one Type "1" entry per ins row in range, ordered by date. Saup is always empty, and
    ''' each ChartInfo's Weibgu is fixed at "1".
    ''' </summary>
    Private Sub insListInsert(GubunName As String, Symd As String, Eymd As String)

        If clsList.CanSelect(GubunName) = False OrElse Not TableExists(WSREC.DBDir, "ins") Then
            Exit Sub
        End If

        Dim sSql = " SELECT ins_auto, ins_chart, ins_yuhyung, ins_jinchal, ins_ymd FROM ins "
        sSql += vbLf & " WHERE ins_chart = '" & ChartRecord.Chart & "' "
        sSql += vbLf & " AND ins_ymd >= '" & Symd & "' "
        sSql += vbLf & " AND ins_ymd <= '" & Eymd & "' "
        If YuhyungCode <> "" Then
            sSql += vbLf & " AND ins_yuhyung = '" & YuhyungCode & "' "
        End If
        If sJinchal <> "" Then
            sSql += String.Format(" AND ins_jinchal = '{0}' ", sJinchal)
        End If
        sSql += vbLf & " ORDER BY ins_ymd "

        Dim oDt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)

        If oDt.Rows.Count = 0 Then
            oDt.Dispose()
            oDt = Nothing
            Exit Sub
        End If

        Dim nRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        ' uData is declared once outside the loop. Each pass assigns a new ciList and rewrites
        ' every field set below, so no value from the previous row carries over into these fields.
        Dim uData As modEMRStructure.emrListRecord
        For Each oRow As DataRow In oDt.Rows
            uData.ciList = New List(Of modEMRStructure.ChartInfo)

            Dim ciData As modEMRStructure.ChartInfo
            ciData = Nothing
            ciData.Auto = oRow("ins_auto")
            ciData.Saup = ""
            ciData.Chart = Trim(oRow("ins_chart") & "")
            ciData.Ymd = Trim(oRow("ins_ymd") & "")
            ciData.Weibgu = "1"
            ciData.Yuhyung = Trim(oRow("ins_yuhyung") & "")
            ciData.Jinchal = Trim(oRow("ins_jinchal") & "")

            uData.ciList.Add(ciData)

            uData.Index = "02"
            uData.Code = "21"
            uData.Name = GubunName
            uData.Ymd = uData.ciList(0).Ymd
            ' With a single item in ciList, Min and Max both return that row's ins_ymd.
            uData.sSymd = uData.ciList.Min(Function(x) x.Ymd)
            uData.sEymd = uData.ciList.Max(Function(x) x.Ymd)
            uData.Type = "1"      ''' 0.지정된 화면에서 조회, 1.row클릭 시 해당 chart 조회
            uData.Auto = ciData.Auto
            uData.Saup = ""
            uData.Chart = ciData.Chart
            uData.Weibgu = WeibguCode
            uData.Yuhyung = YuhyungCode
            uData.Jinchal = sJinchal
            clsList.dataTableAdd(uData)

        Next


        oDt.Dispose()
        oDt = Nothing
    End Sub
#End Region


#Region "IO sheet list 조회"

    ''' <summary>
    ''' Adds one entry covering the chart's IO sheet dates in range. Only io_ymd is read, and each
    ''' ChartInfo is filled with Auto 0, an empty Saup and the current chart.
    ''' </summary>
    Private Sub IOSheetListInsert(GubunName As String, Symd As String, Eymd As String)

        If clsList.CanSelect(GubunName) = False OrElse Not TableExists(WSREC.DBDir, "nsiosheet") Then
            Exit Sub
        End If

        Dim sSql = " SELECT io_ymd FROM nsiosheet "
        sSql += vbLf & " WHERE io_chart = '" & ChartRecord.Chart & "' "
        sSql += vbLf & " AND io_ymd >= '" & Symd & "' "
        sSql += vbLf & " AND io_ymd <= '" & Eymd & "' "
        If YuhyungCode <> "" Then
            sSql += vbLf & " AND io_yuhyung = '" & YuhyungCode & "' "
        End If
        If sJinchal <> "" Then
            sSql += String.Format(" AND io_jinchal = '{0}' ", sJinchal)
        End If
        sSql += vbLf & " AND io_dc <> '1' "
        ' Sorting by date and then shift means a date with several shift rows yields several
        ' ChartInfo items with the same Ymd; duplicates are kept.
        sSql += vbLf & " ORDER BY io_ymd, io_shift "

        Dim oDt As DataTable = My_SELECT(DbConnection, sSql, WSREC.DBDir)

        If oDt.Rows.Count = 0 Then
            oDt.Dispose()
            oDt = Nothing
            Exit Sub
        End If

        Dim nRow As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim uData As modEMRStructure.emrListRecord = Nothing
        uData.ciList = New List(Of modEMRStructure.ChartInfo)

        Dim oRow As DataRow = Nothing
        For Each oRow In oDt.Rows
            Dim ciData As modEMRStructure.ChartInfo
            ciData = Nothing
            ciData.Auto = 0
            ciData.Saup = ""
            ' Chart is taken from ChartRecord.Chart because the query already restricts io_chart
            ' to it.
            ciData.Chart = ChartRecord.Chart
            ciData.Ymd = Trim(oRow("io_ymd") & "")
            ciData.Weibgu = ""
            ciData.Yuhyung = ""
            ciData.Jinchal = ""
            uData.ciList.Add(ciData)
        Next

        oRow = oDt.Rows(0)

        uData.Index = "02"
        uData.Code = "06"
        uData.Name = GubunName
        ' ORDER BY puts the earliest date first, so Ymd and sSymd are equal here.
        uData.Ymd = uData.ciList(0).Ymd
        uData.sSymd = uData.ciList.Min(Function(x) x.Ymd)
        uData.sEymd = uData.ciList.Max(Function(x) x.Ymd)
        uData.Type = "0"      ''' 0.지정된 화면에서 조회, 1.row클릭 시 해당 chart 조회

        uData.Auto = 0
        uData.Saup = ""
        uData.Chart = ChartRecord.Chart
        uData.Weibgu = WeibguCode
        uData.Yuhyung = YuhyungCode
        uData.Jinchal = sJinchal

        clsList.dataTableAdd(uData)

        oDt.Dispose()
        oDt = Nothing
    End Sub

#End Region

#End Region

End Class
