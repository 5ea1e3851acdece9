' Fills the EMR record list with entries for the current chart's records in a date range, read
' from the ssgan, vs, fixedform and restraint tables. Each insert routine first asks
' clsList.CanSelect whether its category may be listed, then checks that its table exists in
' WSREC.DBDir, builds SQL filtered by ChartRecord.Chart, the given start and end dates and the
' form's shared YuhyungCode and sJinchal filters, and runs it through My_SELECT. Result rows
' become ChartInfo items wrapped in emrListRecord values that are handed to clsList.dataTableAdd.
' Most routines add one entry per record, while vsListInsert and cfAddListInsert add a single
' summary entry spanning the range. GetFixedFormElCode and GetFixedFormSelectName map a fixedform
' gubun to the code and display name kept in evList.
Imports ConvenientLib
Imports pelnodexControls
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.UI
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports pelnodexCalculateStructure.modStructure
Imports pelnodexChPrint.clsPrinting
Imports garviLin.modEMRStructure
Imports pelnodexModComSpread.modSpreadUtil
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.modelCommon
Imports pelnodexRefInterface.IPreview

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "처방전, 간호기록"

    ''' <summary>
    ''' Adds one list entry per ssgan row for the chart between Symd and Eymd inclusive, in date
    ''' order; nothing is added when the category cannot be selected, the table is missing or no row
    ''' matches.
    ''' </summary>
    Private Sub ssganListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim strSQL As String
        Dim dt As DataTable
        Dim emrList As emrListRecord

        If clsList.CanSelect(GubunName, Nothing) Then
            If Not TableExists(WSREC.DBDir, "ssgan") Then
                Exit Sub
            End If

            strSQL = " SELECT gan_auto, gan_chart, gan_yuhyung, gan_jinchal, gan_ymd FROM ssgan "
            strSQL &= vbLf & " WHERE gan_chart = '" & SqlText(ChartRecord.Chart) & "' "
            strSQL &= vbLf & " AND gan_ymd >= '" & SqlText(Symd) & "' "
            strSQL &= vbLf & " AND gan_ymd <= '" & SqlText(Eymd) & "' "

            ' Here the yuhyung filter applies whenever YuhyungCode is non-empty, unlike the
            ' fixedform and restraint routines, which use it only for numeric codes of 4 or more.
            If YuhyungCode <> "" Then
                strSQL &= vbLf & " AND gan_yuhyung = '" & SqlText(YuhyungCode) & "' "
            End If

            ' sJinchal narrows the rows only when it is set; an empty value keeps every jinchal.
            If sJinchal <> "" Then
                strSQL &= String.Format(" AND gan_jinchal = '{0}' ", SqlText(sJinchal))
            End If

            strSQL &= vbLf & " ORDER BY gan_ymd "
            dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                dt = Nothing
                Exit Sub
            End If
            Dim rCnt As Integer = 0
            With sprEMRList.Sheets(0)
                rCnt = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            End With
            ' One emrListRecord instance is created and then refilled for each row before each
            ' dataTableAdd call.
            emrList = New emrListRecord()

            For Each dr As DataRow In dt.Rows

                ' ciList is recreated per row, so it holds only this row's ChartInfo, and Ymd,
                ' sSymd and sEymd all end up equal to that row's date because Min and Max of a
                ' one-item list return that item.
                emrList.ciList = New List(Of ChartInfo)
                Dim ci As ChartInfo = New ChartInfo()

                ' CInt needs a non-null numeric gan_auto, while the & "" on text columns turns a
                ' null into an empty string before Trim.
                ci.Auto = CInt(dr("gan_auto"))
                ci.Saup = ""
                ci.Chart = Trim(dr("gan_chart") & "")
                ci.Ymd = Trim(dr("gan_ymd") & "")
                ci.Weibgu = "1"
                ci.Yuhyung = Trim(dr("gan_yuhyung") & "")
                ci.Jinchal = Trim(dr("gan_jinchal") & "")

                emrList.ciList.Add(ci)


                ' Index "02" with Code "23" tags these entries; Type is "1" here, as in the other
                ' per-record routines, while the two summary routines use "0".
                emrList.Index = "02"
                emrList.Code = "23"
                emrList.Name = GubunName
                emrList.Ymd = emrList.ciList(0).Ymd
                emrList.sSymd = emrList.ciList.Min(Function(x) x.Ymd)
                emrList.sEymd = emrList.ciList.Max(Function(x) x.Ymd)
                emrList.Type = "1"
                emrList.Auto = ci.Auto
                emrList.Saup = ""
                emrList.Chart = ci.Chart
                ' Weibgu and Yuhyung on the entry come from the form's current WeibguCode and
                ' YuhyungCode, not from the row; the row's own values stay in ci.
                emrList.Weibgu = WeibguCode
                emrList.Yuhyung = YuhyungCode
                clsList.dataTableAdd(emrList)
            Next
            dt.Dispose()
            dt = Nothing
        End If
    End Sub

#End Region

#Region "경과기록"

    ''' <summary>
    ''' Adds a single list entry that covers every distinct vs date for the chart in the range,
    ''' leaving out rows whose vs_dc is '1'.
    ''' </summary>
    Private Sub vsListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim strSQL As String
        Dim dt As DataTable
        Dim emrList As emrListRecord
        Dim dr As DataRow = Nothing

        If clsList.CanSelect(GubunName, Nothing) Then
            '경과기록 날짜리스트 가져온다.
            If Not TableExists(WSREC.DBDir, "vs") Then
                Exit Sub
            End If

            strSQL = " SELECT vs_ymd FROM vs "
            strSQL &= vbLf & " WHERE vs_chart = '" & SqlText(ChartRecord.Chart) & "' "
            strSQL &= vbLf & " AND vs_ymd >= '" & SqlText(Symd) & "' "
            strSQL &= vbLf & " AND vs_ymd <= '" & SqlText(Eymd) & "' "
            strSQL &= vbLf & " AND vs_dc <> '1' "
            ' GROUP BY vs_ymd collapses all rows of one day into a single date, so each day
            ' appears once in ciList.
            strSQL &= vbLf & " GROUP BY vs_ymd "
            strSQL &= vbLf & " ORDER BY vs_ymd ASC "
            dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                dt.Dispose()
                dt = Nothing
                Exit Sub
            End If
            Dim rCnt As Integer = 0
            With sprEMRList.Sheets(0)
                rCnt = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            End With

            emrList = New emrListRecord()

            ' ciList is built once before the loop, so it collects every date, e.g. three distinct
            ' days give three ChartInfo items, each with Auto 0 because no record id is selected.
            emrList.ciList = New List(Of ChartInfo)
            For Each dr In dt.Rows
                Dim ci As ChartInfo = New ChartInfo()
                ci.Auto = 0
                ci.Saup = ""
                ci.Chart = ChartRecord.Chart
                ci.Ymd = Trim(dr("vs_ymd") & "")
                ci.Weibgu = "1"
                ci.Yuhyung = ""
                ci.Jinchal = ""

                emrList.ciList.Add(ci)
            Next

            dr = dt.Rows(0)
            emrList.Index = "02"
            emrList.Code = "03" '경과기록
            emrList.Name = GubunName
            ' Because the query sorts ascending, ciList(0) is the earliest date; sSymd and sEymd
            ' take the smallest and largest of the collected dates by string comparison.
            emrList.Ymd = emrList.ciList(0).Ymd
            emrList.sSymd = emrList.ciList.Min(Function(x) x.Ymd)
            emrList.sEymd = emrList.ciList.Max(Function(x) x.Ymd)
            emrList.Type = "0"
            emrList.Auto = 0
            emrList.Saup = ""
            emrList.Chart = ChartRecord.Chart
            emrList.Weibgu = WeibguCode
            emrList.Yuhyung = YuhyungCode
            emrList.Jinchal = sJinchal
            clsList.dataTableAdd(emrList)
            dt.Dispose()
            dt = Nothing
        End If
    End Sub

#End Region

#Region "서식지"

    ''' <summary>
    ''' Adds at most one summary entry for fixedform records of the given gubun, carrying the first
    ''' and last ff_ymd in the range instead of one entry per record. The entry's Code is the raw
    ''' Gubun, whereas cfListInsert maps it through GetFixedFormElCode.
    ''' </summary>
    Private Sub cfAddListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String,
                                ByVal Gubun As String)
        Dim strSQL As String
        Dim dt As DataTable
        Dim emrList As emrListRecord
        Dim dr As DataRow = Nothing

        If clsList.CanSelect(GubunName, Nothing) Then
            If Not TableExists(WSREC.DBDir, "fixedform") Then
                Exit Sub
            End If

            ' The two scalar subqueries fetch the earliest and latest ff_ymd under the same
            ' filter, and the outer query returns one row holding the yuhyung and jinchal of one
            ' matching record. When the outer query yields a row, both subqueries match at least
            ' that record, so symd and eymd are not null. Each filter value is passed three times,
            ' once per query part, filling placeholders 0 to 11.
            strSQL = String.Format("  select (SELECT ff_ymd FROM fixedform  " & vbCrLf &
                                   "       WHERE ff_gubun = '{0}'  AND ff_chart = '{1}'  " & vbCrLf &
                                   "       AND ff_ymd >= '{2}'  AND ff_ymd <= '{3}'  AND ff_dc <> 1 ORDER BY ff_ymd limit 1) as symd," & vbCrLf &
                                   "       (SELECT ff_ymd FROM fixedform  " & vbCrLf &
                                   "       WHERE ff_gubun = '{4}'  AND ff_chart = '{5}'  " & vbCrLf &
                                   "       AND ff_ymd >= '{6}'  AND ff_ymd <= '{7}'  AND ff_dc <> 1 ORDER BY ff_ymd desc limit 1) as eymd," & vbCrLf &
                                   "          ff_yuhyung, ff_jinchal" & vbCrLf &
                                   "       from fixedform WHERE ff_gubun = '{8}'  AND ff_chart = '{9}'  " & vbCrLf &
                                   "       AND ff_ymd >= '{10}'  AND ff_ymd <= '{11}'  AND ff_dc <> 1 limit 1 ",
                                   SqlText(Gubun), SqlText(ChartRecord.Chart), SqlText(Symd), SqlText(Eymd),
                                   SqlText(Gubun), SqlText(ChartRecord.Chart), SqlText(Symd), SqlText(Eymd),
                                   SqlText(Gubun), SqlText(ChartRecord.Chart), SqlText(Symd), SqlText(Eymd))
            dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)

            ' No matching fixedform row means the outer query returns nothing, so no entry is
            ' added.
            If dt.Rows.Count = 0 Then
                dt.Dispose()
                dt = Nothing
            Else
                emrList = New emrListRecord()
                For Each dr In dt.Rows
                    emrList.ciList = New List(Of ChartInfo)
                    Dim ci As ChartInfo = New ChartInfo()
                    ci.Auto = 0
                    ci.Saup = ""
                    ci.Chart = ChartRecord.Chart
                    ' Ymd is left empty because the summary stands for no single date; the span
                    ' travels in sSymd and sEymd.
                    ci.Ymd = ""
                    ci.Weibgu = "1"
                    ci.Yuhyung = Trim(dr("ff_yuhyung") & "")
                    ci.Jinchal = Trim(dr("ff_jinchal") & "")

                    emrList.ciList.Add(ci)

                    emrList.Auto = ci.Auto
                    emrList.Index = "07"
                    emrList.Code = Gubun
                    emrList.Type = "0"
                    emrList.Name = GubunName
                    emrList.Ymd = emrList.ciList(0).Ymd
                    emrList.sSymd = CStr(dr("symd"))
                    emrList.sEymd = CStr(dr("eymd"))
                    emrList.Auto = ci.Auto
                    emrList.Saup = ci.Saup
                    emrList.Chart = ci.Chart
                    emrList.Weibgu = WeibguCode
                    emrList.Yuhyung = YuhyungCode
                    emrList.Jinchal = sJinchal
                    clsList.dataTableAdd(emrList)
                Next
                dt.Dispose()
            End If
        End If
    End Sub

#End Region

#Region "진료기록"

#Region "서식지"

    ''' <summary>
    ''' Maps a fixedform gubun to the code used for list entries and the evList lookup, e.g. "A1_2"
    ''' gives "102" and "D2" gives "401"; any gubun not listed returns Nothing.
    ''' </summary>
    Private Function GetFixedFormElCode(ByVal gubun As String) As String
        Dim aaa As String
        Select Case gubun
            Case "A1"
                aaa = "10"
            Case "A1_2"
                aaa = "102"
            Case "A2"
                aaa = "11"
            Case "B1"
                aaa = "20"
            Case "B2"
                aaa = "202"
            Case "C1"
                aaa = "30"
            Case "D1"
                aaa = "40"
            Case "D2"
                aaa = "401"
            Case "E1"
                aaa = "50"
            Case "F1"
                aaa = "60"
            Case "G1"
                aaa = "70"
            Case Else
                aaa = Nothing
        End Select

        Return aaa
    End Function

    ''' <summary>
    ''' Looks up the evList item in category "07" whose code equals the gubun's mapped code and
    ''' returns its name, e.g. gubun "B1" searches for code "20".
    ''' </summary>
    Public Function GetFixedFormSelectName(ByVal gubun As String) As String
        Dim indexValue As String = "07"
        Dim codeValue As String = GetFixedFormElCode(gubun)
        Return evList.Find(Function(x) x.cat = indexValue AndAlso x.code = codeValue).name
    End Function

    ''' <summary>
    ''' Adds one entry per fixedform record of the given gubun in the range. Selectability is
    ''' checked against the evList name for the gubun, not against GubunName, although each entry is
    ''' stored under GubunName.
    ''' </summary>
    Private Sub cfListInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String,
                             ByVal Gubun As String, Optional ByVal Weibgu As String = "")
        Dim Name As String = GetFixedFormSelectName(Gubun)
        Dim strSQL As String
        Dim dt As DataTable
        Dim emrList As emrListRecord

        If clsList.CanSelect(Name, Nothing) Then


            If Not TableExists(WSREC.DBDir, "fixedform") Then
                Exit Sub
            End If

            strSQL = " SELECT ff_auto, ff_chart, ff_ymd, ff_yuhyung, ff_jinchal FROM fixedform "
            strSQL &= " WHERE ff_gubun = '" & SqlText(Gubun) & "' "
            strSQL &= " AND ff_chart = '" & SqlText(ChartRecord.Chart) & "' "
            strSQL &= " AND ff_ymd >= '" & SqlText(Symd) & "' "
            strSQL &= " AND ff_ymd <= '" & SqlText(Eymd) & "' "
            ' The optional Weibgu filter applies only to values other than "" and "0", so the
            ' default argument and "0" both keep every ff_weibgu.
            If Weibgu <> "" And Weibgu <> "0" Then
                strSQL &= String.Format(" AND ff_weibgu = '{0}' ", SqlText(Weibgu))
            End If

            ' Yuhyung narrows the rows only when YuhyungCode is numerically 4 or more; Val("") is
            ' 0, so an empty code keeps every type, while "4" or "5" adds the filter.
            If Val(YuhyungCode) >= 4 Then strSQL &= " AND ff_yuhyung = '" & SqlText(YuhyungCode) & "' "

            If sJinchal <> "" Then
                strSQL &= String.Format(" AND ff_jinchal = '{0}' ", SqlText(sJinchal))
            End If
            strSQL &= " AND ff_dc <> 1"
            ' GROUP BY ff_auto keeps one row per record id, so each record yields exactly one
            ' entry.
            strSQL &= " GROUP BY ff_auto "

            strSQL &= " ORDER BY ff_ymd "
            dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                dt.Dispose()
                dt = Nothing
                Exit Sub
            End If
            Dim rCnt As Integer = 0
            With sprEMRList.Sheets(0)
                rCnt = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            End With
            emrList = New emrListRecord

            For Each dr As DataRow In dt.Rows
                emrList.ciList = New List(Of ChartInfo)
                Dim ci As ChartInfo = New ChartInfo

                ci.Auto = CInt(dr("ff_auto"))
                ci.Saup = ""
                ci.Chart = Trim(dr("ff_chart") & "")
                ci.Ymd = Trim(dr("ff_ymd") & "")
                ci.Weibgu = "1"
                ci.Yuhyung = Trim(dr("ff_yuhyung") & "")
                ci.Jinchal = Trim(dr("ff_jinchal") & "")

                emrList.ciList.Add(ci)

                emrList.Auto = ci.Auto
                emrList.Index = "07"
                ' Code is the mapped code (for example "A2" becomes "11") under Index "07", the
                ' same pair GetFixedFormSelectName uses to find the name.
                emrList.Code = GetFixedFormElCode(Gubun)
                emrList.Name = GubunName
                emrList.Ymd = emrList.ciList(0).Ymd
                emrList.sSymd = emrList.ciList.Min(Function(x) x.Ymd)
                emrList.sEymd = emrList.ciList.Max(Function(x) x.Ymd)
                emrList.Type = "1"
                emrList.Auto = ci.Auto
                emrList.Saup = ci.Saup
                emrList.Chart = ci.Chart
                emrList.Weibgu = WeibguCode
                emrList.Yuhyung = YuhyungCode
                emrList.Jinchal = sJinchal
                clsList.dataTableAdd(emrList)
            Next

            dt.Dispose()
            dt = Nothing

        End If
    End Sub

#End Region

#Region "억제대"


    ''' <summary>
    ''' Adds one entry per restraint record for the chart in the range, leaving out rows whose rr_dc
    ''' is '1', with the same yuhyung (4 or above) and jinchal filters as cfListInsert.
    ''' </summary>
    Private Sub RestRaintInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim strSQL As String
        Dim dt As DataTable
        Dim emrList As emrListRecord

        If clsList.CanSelect(GubunName, Nothing) Then


            If Not TableExists(WSREC.DBDir, "restraint") Then
                Exit Sub
            End If

            strSQL = " SELECT rr_auto, rr_chart, rr_ymd, rr_yuhyung, rr_jinchal FROM restraint "
            strSQL &= " WHERE rr_chart = '" & SqlText(ChartRecord.Chart) & "' "
            strSQL &= " AND rr_ymd >= '" & SqlText(Symd) & "' "
            strSQL &= " AND rr_ymd <= '" & SqlText(Eymd) & "' "
            If Val(YuhyungCode) >= 4 Then strSQL &= " AND rr_yuhyung = '" & SqlText(YuhyungCode) & "' "

            If sJinchal <> "" Then
                strSQL &= String.Format(" AND rr_jinchal = '{0}' ", SqlText(sJinchal))
            End If
            strSQL &= " AND rr_dc <> '1' "
            ' Grouping by rr_auto keeps one row per record, so each restraint record is listed
            ' once, in rr_ymd order.
            strSQL &= " GROUP BY rr_auto "
            strSQL &= " ORDER BY rr_ymd "
            dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                dt.Dispose()
                dt = Nothing
                Exit Sub
            End If
            Dim rCnt As Integer = 0
            With sprEMRList.Sheets(0)
                rCnt = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            End With
            emrList = New emrListRecord

            For Each dr As DataRow In dt.Rows

                emrList.ciList = New List(Of ChartInfo)
                Dim ci As ChartInfo = New ChartInfo()

                ci.Auto = CInt(dr("rr_auto"))
                ci.Saup = ""
                ci.Chart = Trim(dr("rr_chart") & "")
                ci.Ymd = Trim(dr("rr_ymd") & "")
                ci.Weibgu = "1"
                ci.Yuhyung = Trim(dr("rr_yuhyung") & "")
                ci.Jinchal = Trim(dr("rr_jinchal") & "")

                emrList.ciList.Add(ci)
                ' Among these routines only restraint entries set Count, here to 2, and Code "RR"
                ' under Index "02" tags them.
                emrList.Count = 2
                emrList.Auto = ci.Auto
                emrList.Index = "02"
                emrList.Code = "RR"
                emrList.Name = GubunName
                emrList.Ymd = emrList.ciList(0).Ymd
                emrList.sSymd = emrList.ciList.Min(Function(x) x.Ymd)
                emrList.sEymd = emrList.ciList.Max(Function(x) x.Ymd)

                emrList.Type = "1"
                emrList.Auto = ci.Auto
                emrList.Saup = ci.Saup
                emrList.Chart = ci.Chart
                emrList.Weibgu = WeibguCode
                emrList.Yuhyung = YuhyungCode
                emrList.Jinchal = sJinchal
                clsList.dataTableAdd(emrList)
            Next
            dt.Dispose()
            dt = Nothing
        End If

    End Sub

#End Region

#End Region


End Class
