' Collects a patient chart's psychotherapy sessions, issued certificates and transfer notes within
' a date range and turns them into emrListRecord entries handed to clsList.dataTableAdd, and
' builds display labels for such entries. Each insert method first checks clsList.CanSelect and
' that its source table exists. It then builds SQL from ChartRecord.Chart, the Symd–Eymd range and
' the form-level filters WeibguCode and sJinchal, passing every string value through EscapeSql,
' and loads the rows with My_SELECT. PsyTherapyInsert folds all matching rows into one record,
' while the certificate and transfer-note methods add one record per row. emrCodeNameSeek maps an
' index and name to a label, querying the database for some indexes.
Imports pelnodexChPrint
Imports pelnodexControls
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.clsModels
Imports DevComponents.DotNetBar
Imports DevExpress.Utils
Imports MySql.Data.MySqlClient
Imports Ookii.Dialogs.Wpf


Partial Public Class frmEMRViewer

    Inherits OfficeForm

    ''' <summary>
    ''' Adds a single list record (Index "06", Code psGubun) whose ciList holds one ChartInfo per
    ''' non-cancelled psysingletherapy row of the given kind in the date range.
    ''' </summary>
    Private Sub PsyTherapyInsert(GubunName As String, Symd As String, Eymd As String, psGubun As String)
        If clsList.CanSelect(GubunName) = False Then Exit Sub
        '--[시작]----------------------------------------------
        If TableExists(WSREC.DBDir, "psysingletherapy") = False Then Exit Sub
        Dim iRet As Integer, strSQL As String, dt As DataTable, dr As DataRow, saup As String, nChart As String

        strSQL = " SELECT * FROM psysingletherapy "
        strSQL += vbLf & " WHERE ps_chart = '" & EscapeSql(ChartRecord.Chart) & "' "
        strSQL += vbLf & " AND ps_ymd >= '" & EscapeSql(Symd) & "' "
        strSQL += vbLf & " AND ps_ymd <= '" & EscapeSql(Eymd) & "' "
        strSQL += vbLf & " AND ps_gubun = '" & EscapeSql(psGubun) & "' "
        strSQL += vbLf & " AND ps_cancel <> '1' "
        ' Val turns an empty or non-numeric code into 0, so the inpatient/outpatient filter is
        ' applied only for a positive numeric WeibguCode.
        If Val(WeibguCode) > 0 Then
            strSQL += vbLf & vbLf & " AND ps_weibgu = '" & EscapeSql(WeibguCode) & "' "
        End If
        If sJinchal <> "" Then
            strSQL += String.Format(" AND ps_jinchal = '{0}' ", EscapeSql(sJinchal))
        End If
        ' Ascending date order makes ciList(0) the earliest session, which later supplies the
        ' record's Ymd, Auto, Saup and Chart.
        strSQL += " ORDER BY ps_ymd, ps_jinchal "
        dt = My_SELECT(DbConnection, strSQL, "")

        ' Returning here matters because the code after the loop reads ciList(0), which would fail
        ' on an empty list.
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        Dim r As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
        Dim emrR As modEMRStructure.emrListRecord
        emrR.ciList = New List(Of modEMRStructure.ChartInfo)
        For Each dr In dt.Rows
            Dim cir As modEMRStructure.ChartInfo
            '--[시작]----------------------------------------------
            cir = New modEMRStructure.ChartInfo()

            ' psGubun decides which column identifies the row: the first two groups use ps_auto
            ' and the third uses ps_pgauto. For any code not listed, Auto stays at the new
            ' ChartInfo's default.
            Select Case psGubun
                Case "NN001", "NN002", "NN003", "NN004", "NN005"
                    '--[시작]----------------------------------------------
                    cir.Auto = dr("ps_auto")
                    '--[종료]----------------------------------------------
                Case "NN011", "NN012", "NN013"
                    '--[시작]----------------------------------------------
                    cir.Auto = dr("ps_auto")
                    '--[종료]----------------------------------------------
                Case "NN021", "NN022", "NN023", "NN040", "NN062"
                    '--[시작]----------------------------------------------
                    cir.Auto = dr("ps_pgauto")
                    '--[종료]----------------------------------------------
            End Select

            ' Appending "" turns a DBNull column into an empty string so Trim gets a string.
            cir.Saup = Trim(dr("ps_saup") & "")
            cir.Chart = Trim(dr("ps_chart") & "")
            cir.Ymd = Trim(dr("ps_ymd") & "")
            cir.Weibgu = Trim(dr("ps_weibgu") & "")
            cir.Yuhyung = ""
            cir.Jinchal = Trim(dr("ps_jinchal") & "")

            emrR.ciList.Add(cir)
            '--[종료]----------------------------------------------
        Next

        '--[시작]----------------------------------------------
        dr = dt.Rows(0)
        emrR.Index = "06"
        emrR.Code = psGubun
        emrR.Name = GubunName
        emrR.Ymd = emrR.ciList(0).Ymd
        ' Ymd values are compared as strings, which matches date order for fixed-width yyyymmdd
        ' text; "20240105" sorts before "20240312". Because rows are date-sorted, sSymd equals
        ' ciList(0).Ymd and sEymd is the last session's date.
        emrR.sSymd = emrR.ciList.Min(Function(x)
                                         Return x.Ymd
                                     End Function)

        emrR.sEymd = emrR.ciList.Max(Function(x)
                                         Return x.Ymd
                                     End Function)
        emrR.Type = "0"

        emrR.Auto = emrR.ciList(0).Auto
        emrR.Saup = emrR.ciList(0).Saup
        emrR.Chart = emrR.ciList(0).Chart

        ' The record keeps the screen's current filter values rather than values from the rows.
        emrR.Weibgu = WeibguCode
        emrR.Yuhyung = YuhyungCode
        emrR.Jinchal = sJinchal
        clsList.dataTableAdd(emrR)

        dt.Dispose()
        dt = Nothing
        '--[종료]----------------------------------------------
    End Sub

    ''' <summary>
    ''' Adds one list record (Index "04", Type "1") per non-discarded certificate issued in the
    ''' range, keyed by its form code, with the form version and number kept in Etc1 and Etc2.
    ''' </summary>
    Private Sub CertiFicateFormListInsert(GubunName As String, Symd As String, Eymd As String)
        If clsList.CanSelect("", GubunName) = False Then Exit Sub

        '--[시작]----------------------------------------------
        If TableExists(WSREC.DBDir, "certificatelist") = False Then Exit Sub
        Dim iRet As Integer, strSQL As String, dt As DataTable, dr As DataRow
        Dim kSaup As KIHO.SAUP, kWkSaup As KIHO.WKSAUP

        strSQL = "SELECT cl_auto, cl_saup, cl_chart, cl_balhang, cl_yuhyung, cl_jinchal, cl_form, cl_version, cl_num FROM certificatelist"

        strSQL = strSQL + vbLf + " WHERE cl_chart = '" + EscapeSql(ChartRecord.Chart) + "' "
        strSQL = strSQL + vbLf + "   AND cl_balhang >= '" + EscapeSql(Symd) + "' "
        strSQL = strSQL + vbLf + "   AND cl_balhang <= '" + EscapeSql(Eymd) + "' "
        strSQL = strSQL + vbLf + "   AND cl_dc <> '1' "

        ' When ListCert has entries, only those form codes are read, each escaped and joined;
        ' {"A","B"} becomes cl_form in ('A','B'). An empty list leaves every form included.
        If clsList.sR.ListCert.Count > 0 Then
            strSQL = strSQL & vbLf & " AND cl_form in ('" & Join(clsList.sR.ListCert.Select(Function(c) EscapeSql(c)).ToArray, "','") & "') "
        End If

        dt = My_SELECT(DbConnection, strSQL, "")

        ' With no certificates nothing is added and the table is released at once.
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        Dim r As Integer = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        Dim emrR As modEMRStructure.emrListRecord
        With emrR

            ' One record object is created before the loop and reused. Each pass gives it a fresh
            ' ciList and overwrites every field it sets before handing it to dataTableAdd.
            emrR = New modEMRStructure.emrListRecord()

            For Each dr In dt.Rows

                ' A new list per row means each certificate record holds exactly one ChartInfo, so
                ' its sSymd and sEymd both equal that row's cl_balhang.
                emrR.ciList = New List(Of modEMRStructure.ChartInfo)

                Dim cir As modEMRStructure.ChartInfo
                '--[시작]----------------------------------------------
                cir = New modEMRStructure.ChartInfo()
                cir.Auto = dr("cl_auto")
                cir.Saup = Trim(dr("cl_saup") & "")
                cir.Chart = Trim(dr("cl_chart") & "")
                cir.Ymd = Trim(dr("cl_balhang") & "")
                ' Certificates carry no inpatient/outpatient value of their own, so a fixed "0" is
                ' stored.
                cir.Weibgu = "0"
                cir.Yuhyung = Trim(dr("cl_yuhyung") & "")
                cir.Jinchal = Trim(dr("cl_jinchal") & "")

                emrR.ciList.Add(cir)
                '--[종료]----------------------------------------------

                .Index = "04"
                .Code = Trim(dr("cl_form") & "")
                .Name = GubunName
                .Ymd = emrR.ciList(0).Ymd
                .sSymd = emrR.ciList.Min(Function(x)
                                             Return x.Ymd
                                         End Function)
                .sEymd = emrR.ciList.Max(Function(x)
                                             Return x.Ymd
                                         End Function)
                .Type = "1"
                .Etc1 = dr("cl_version")
                .Etc2 = dr("cl_num")

                .Auto = cir.Auto
                .Saup = cir.Saup
                .Chart = cir.Chart

                .Weibgu = WeibguCode
                .Yuhyung = YuhyungCode
                .Jinchal = sJinchal
                clsList.dataTableAdd(emrR)

            Next
            dt.Dispose()
            dt = Nothing
        End With
        '--[종료]----------------------------------------------
    End Sub

    ''' <summary>
    ''' Adds one list record per transfer note (bsh row with status 1 or 2, not discarded) in the
    ''' range, using the index and code supplied by the caller.
    ''' </summary>
    Private Sub TransferNoteInsert(index As String, code As String, GubunName As String, Symd As String, Eymd As String)
        ' When the screen is filtered to WeibguCode "2", no transfer notes are listed and no query
        ' runs.
        If WeibguCode = "2" Then Exit Sub
        If clsList.CanSelect(GubunName) = False Then Exit Sub

        '--[시작]----------------------------------------------
        If TableExist(DbConnection, "", WSREC.DBDir, "bsh", False) = False Then Exit Sub
        Dim iRet As Integer, strSQL As String, dt As DataTable, dr As DataRow

        strSQL = String.Format(" 
SELECT bsh_auto, bsh_chart, bsh_ymd, bsh_jinchal FROM bsh
WHERE bsh_chart = '{0}'
AND bsh_ymd >= '{1}' 
AND bsh_ymd <= '{2}'
AND bsh_status IN ('1', '2')
AND bsh_dc <> '1'", EscapeSql(ChartRecord.Chart), EscapeSql(Symd), EscapeSql(Eymd))

        ' Notes are narrowed to the selected physician only when sJinchal is set.
        If sJinchal <> "" Then
            strSQL += String.Format("
AND bsh_jinchal = '{0}' ", EscapeSql(sJinchal))
        End If
        strSQL += " 
ORDER BY bsh_ymd "

        dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)
        ' No rows means no records; only the table is disposed.
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            '--[종료]----------------------------------------------
            Exit Sub
        End If

        For Each dr In dt.Rows
            Dim emrR As modEMRStructure.emrListRecord
            '--[시작]----------------------------------------------
            emrR = New modEMRStructure.emrListRecord()
            emrR.ciList = New List(Of modEMRStructure.ChartInfo)

            Dim cir As modEMRStructure.ChartInfo
            '--[시작]----------------------------------------------
            cir = New modEMRStructure.ChartInfo()
            cir.Auto = dr("bsh_auto")
            cir.Saup = ""
            cir.Chart = Trim(dr("bsh_chart") & "")
            cir.Ymd = Trim(dr("bsh_ymd") & "")
            ' Each note's ChartInfo is marked Weibgu "1" whatever filter is active.
            cir.Weibgu = "1"
            cir.Yuhyung = ""
            cir.Jinchal = Trim(dr("bsh_jinchal") & "")

            emrR.ciList.Add(cir)

            emrR.Index = index
            emrR.Code = code
            emrR.Name = GubunName
            emrR.Auto = cir.Auto
            emrR.Ymd = cir.Ymd
            emrR.sSymd = cir.Ymd
            emrR.sEymd = cir.Ymd
            emrR.Type = "1"
            ' The record's own Auto ends as 0; the note's row id survives only in ciList(0).Auto.
            emrR.Auto = 0
            emrR.Saup = ""
            ' Chart comes from the open chart; the WHERE clause guarantees every row has the same
            ' value.
            emrR.Chart = ChartRecord.Chart

            emrR.Weibgu = WeibguCode
            emrR.Yuhyung = YuhyungCode
            emrR.Jinchal = sJinchal
            clsList.dataTableAdd(emrR)

            '--[종료]----------------------------------------------
        Next
        dt.Dispose()
        '--[종료]----------------------------------------------
    End Sub

    ''' <summary>
    ''' Reads the configured test title from the first matching baselist row (gubun CF, D1/D2 codes)
    ''' and falls back to "MMSE-K" when none exists. It returns 1 when the title is "MMSE-RED" or
    ''' "MMSE-BLUE" and 0 otherwise.
    ''' </summary>
    Private Function MMSETitleSeek() As Integer
        Dim dt As DataTable, strSQL As String

        strSQL = "  SELECT bl_etc1 FROM baselist 
                  WHERE bl_gubun = 'CF' 
                  AND (bl_myung = 'D1' or bl_myung = 'D2') 
                  AND (bl_code = 'D1_43' or bl_code = 'D2_42') "
        '--[시작]----------------------------------------------
        dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)
        Dim sTitle As String
        If dt.Rows.Count <> 0 Then
            sTitle = dt.Rows(0).Item("bl_etc1")
        Else
            sTitle = "MMSE-K"
        End If
        dt.Dispose()
        '--[종료]----------------------------------------------
        If sTitle = "MMSE-RED" OrElse sTitle = "MMSE-BLUE" Then
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Builds the label shown for a list entry from its index, code and name, returning elName
    ''' whenever no case matches, including index "02" and any "01" or "03" name not listed. The
    ''' cases that read elR need the caller to pass a record.
    ''' </summary>
    Private Function emrCodeNameSeek(ecIndex As String, ecCode As String, elName As String, Optional elR As modEMRStructure.emrListRecord = Nothing) As String
        Select Case Trim(ecIndex)
            Case "01" '--[시작]----------------------------------------------
                Select Case elName
                    Case "초진차트"
                        '--[시작]----------------------------------------------
                        Dim cir As modEMRStructure.ChartInfo
                        ' The first ChartInfo's Saup, Weibgu and Yuhyung drive the initial chart
                        ' label, so elR must have a non-empty ciList.
                        cir = elR.ciList(0)

                        '--[시작]----------------------------------------------
                        Dim bHanbang As Boolean = WorkKwaSuRecords(CInt(Val(cir.Saup))).kSetup11 = "Y"
                        Dim strHanbang As String = If(WSREC.HanbangYn = True, If(bHanbang = True, "/한방", "/양방"), "")
                        '--[종료]----------------------------------------------

                        Return String.Format("초진차트({0}/{1}{2})", If(cir.Weibgu = "1", "입원", "외래"), CodeMyungSeek("유형", cir.Yuhyung, False, "", False), strHanbang)
                        '--[종료]----------------------------------------------
                    Case "진료기록지"
                        '--[시작]----------------------------------------------
                        If elR.Etc1 = "월집계" Then
                            Dim sYm As String = Strings.Left(elR.Ymd, 4) + "/" + Mid(elR.Ymd, 5, 2)
                            Return String.Format("진료기록지({0})", sYm)
                        End If
                        Return "진료기록지"
                    Case "한방진료기록지"
                        '--[시작]----------------------------------------------
                        If elR.Etc1 = "월집계" Then
                            Dim sYm As String = Strings.Left(elR.Ymd, 4) + "/" + Mid(elR.Ymd, 5, 2)
                            Return String.Format("한방진료기록지({0})", sYm)
                        End If
                        Return "한방진료기록지"
                End Select
            Case "02"
            Case "03" '--[시작]----------------------------------------------
                Select Case elName
                    Case "한방첩약"
                        '--[시작]----------------------------------------------
                        If elR.ciList Is Nothing OrElse elR.ciList.Count = 0 Then Return Nothing

                        Dim cir As modEMRStructure.ChartInfo = elR.ciList(0)
                        Dim sRet As String = elName
                        Dim dt As DataTable
                        Dim strSQL As String

                        ' The prescription table is chosen by month, as hch plus the first six
                        ' characters of Ymd (yyyymm). It is joined to hcheopdata to get the
                        ' prescription name for the numeric Auto id.
                        strSQL = "SELECT cd_myung FROM hch" + Strings.Left(cir.Ymd, 6)
                        strSQL += vbLf & " INNER JOIN hcheopdata "
                        strSQL += vbLf & " ON ch_jrauto = cd_jrauto AND ch_jyauto = cd_jyauto AND ch_saup = cd_saup AND ch_ymd = cd_ymd "
                        strSQL = strSQL + vbLf + " WHERE ch_auto = " + CStr(cir.Auto)

                        dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)
                        If dt.Rows.Count > 0 Then
                            ' When a name is found, the label becomes (탕약) plus the name;
                            ' otherwise elName is kept.
                            sRet = "(탕약)" & Trim(dt.Rows(0)("cd_myung") & "")
                        End If
                        dt.Dispose()
                        dt = Nothing
                        '--[종료]----------------------------------------------
                        Return sRet
                End Select
            Case "04" '--[시작]----------------------------------------------
                Dim sRet As String = elName
                Dim strSQL As String

                ' Uses the form name stored on the first certificate row with this form code,
                ' keeping elName when none exists.
                strSQL = " SELECT cl_formname FROM certificatelist "
                strSQL += " WHERE cl_form = '" + EscapeSql(ecCode) + "' "
                Dim dt As DataTable
                dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)
                If dt.Rows.Count > 0 Then
                    sRet = Trim(dt.Rows(0)("cl_formname") & "")
                End If
                dt.Dispose()
                dt = Nothing
                '--[종료]----------------------------------------------
                Return sRet
            Case "05" '--[시작]----------------------------------------------
                Return modEMRManagement.emrFormNameSeek(ecCode)
            Case "90" '--[시작]----------------------------------------------
                ' Tablet entries are labelled 경과 과거력(Tablet) when kind is "1" and 초진차트(Tablet) for
                ' any other kind.
                Return If(elR.kind = "1", "경과 과거력", "초진차트") & "(Tablet)"
        End Select

        Return elName
    End Function

    ''' <summary>
    ''' Every string placed between single quotes in this file's SQL passes through here: Nothing
    ''' becomes an empty string, and other values are escaped by MySqlHelper.EscapeString so quotes
    ''' cannot end the literal.
    ''' </summary>
    Private Shared Function EscapeSql(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

End Class
