' Gathers one patient's order rows for a category code across every monthly table in a date range,
' turns each row into a display record, and draws the records on a spread one day at a time.
' jiwonFormDisplay builds one UNION ALL query over the existing "ch" tables and enriches each row
' through lookup helpers. For category "03" it replaces a row with its result rows from the
' month's "la" table. Whenever the date changes it hands the collected records to
' jiwonFormDisplay_sub. All queries depend on the shared PatientRecord.Chart, DbConnection and
' WSREC.DBDir.
Option Strict Off
Option Explicit On

Imports System.Text
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.modEMRStructure
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports garviLin.modEMRManagement
Imports pelnodexModels.clsHolyCodeManage
Imports MySql.Data.MySqlClient
Partial Public Class clsSprDisp
	
	''' <summary>
	''' Symd and Eymd are yyyyMMdd strings. Returns False when no monthly table exists, no row
	''' matches, or the spread is Nothing or disposed during the loop, and True once every date
	''' group is drawn. The optional filters are applied only when given, as the checks below show.
	''' </summary>
	Public Function jiwonFormDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal gdGubun As String, ByVal Symd As String, ByVal Eymd As String, Optional ByVal Weibgu As String = "", Optional ByVal Yuhyung As String = "", Optional ByVal Jinchal As String = "") As Boolean
		' Val strips non-digits, and the "0000-00-00" mask inserts dashes into an 8-digit value so
		' CDate can parse it.
		Dim Sdate As Date = CDate(Format(Val(Symd), "0000-00-00"))
		Dim Edate As Date = CDate(Format(Val(Eymd), "0000-00-00"))
		Dim curDate As Date = Sdate
        Dim sqlQuery As String
		Dim jrTable As String
		Dim checkQuery As New StringBuilder()
		Dim jrRS As DataTable
        Dim newSpread As Boolean

        '필요없는 코드를 줄이면서....
        Do
            ' There is one table per month, named "ch" plus yyyyMM, and a month whose table does
            ' not exist simply contributes nothing.
            jrTable = "ch" & Format(curDate, "yyyyMM")
            If TableExists(WSREC.DBDir, jrTable) Then
                ' UNION ALL is written only between subqueries, so the first one has no leading
                ' keyword.
                If checkQuery.ToString() <> "" Then checkQuery.AppendLine("UNION ALL")
                checkQuery.AppendLine("SELECT ch_auto, ch_gdauto, ch_jrauto, ch_jyauto, ch_saup, ch_ymd, ch_weibgu, ch_jinchal, ch_chk, ch_dc, ch_yscode, ch_myung, ch_subcode, ch_submyung, ch_ilto, ch_haesu, ch_chongto, ch_yongbup,")
                checkQuery.AppendLine(" ch_sutakchk, ch_mcodegubun, ch_savechk, ch_etc4, ch_etc5, ch_acdate, ch_indate, ch_opdate ")
                checkQuery.AppendLine(" FROM " & jrTable)
                checkQuery.AppendLine(" WHERE ch_gubun = '" & MySqlHelper.EscapeString(gdGubun & "") & "' ")
                checkQuery.AppendLine(" AND ch_chart = '" & MySqlHelper.EscapeString(PatientRecord.Chart & "") & "' ")
                ' Every monthly subquery repeats the full day range, so only the first and last
                ' months are actually trimmed; comparing yyyyMMdd strings works because they sort
                ' like dates.
                checkQuery.AppendLine(" AND ch_ymd >= '" & Format(Sdate, "yyyyMMdd") & "' ")
                checkQuery.AppendLine(" AND ch_ymd <= '" & Format(Edate, "yyyyMMdd") & "' ")
                checkQuery.AppendLine(" AND ch_dc <> '1' ")
                ' Val returns 0 for empty or non-numeric text, so these two filters apply only to
                ' positive numeric codes.
                If Val(Weibgu) > 0 Then checkQuery.AppendLine(" AND ch_weibgu = '" & MySqlHelper.EscapeString(Weibgu & "") & "' ")
                If Val(Yuhyung) > 0 Then checkQuery.AppendLine(" AND ch_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung & "") & "' ")
                If Not Jinchal = "" Then checkQuery.AppendLine($" AND ch_jinchal = '{MySqlHelper.EscapeString(Jinchal & "")}' ")
            End If
            ' The loop compares yyyyMM strings rather than full dates, so a start in mid-month
            ' still reaches Edate's month; a range from month 11 to month 2 of the next year
            ' visits four tables.
            curDate = curDate.AddMonths(1)

            If Not Format(curDate, "yyyyMM") <= Format(Edate, "yyyyMM") Then Exit Do
        Loop
        If checkQuery.ToString = "" Then
            jiwonFormDisplay = False
        Else
            ' Wrapping the union in a derived table lets one ORDER BY sort rows from all months by
            ' day, which the date grouping further down relies on.
            sqlQuery = " SELECT * FROM (" & checkQuery.ToString() & ") tbl ORDER BY ch_ymd "
            jrRS = My_SELECT(DbConnection, sqlQuery, WSREC.DBDir)
            If jrRS.Rows.Count = 0 Then
                jrRS.Dispose()
                jrRS = Nothing
                jiwonFormDisplay = False
            Else
                ' A spread created here is printed at the end, while a spread passed in by the
                ' caller is only filled.
                newSpread = sprObj Is Nothing
                If newSpread Then SpreadMake(sprObj)
                jiwonFormHeaderDisplay(sprObj, gdGubun, Symd, Eymd)
                Dim emrJiwonCodeList As emrJiwonCodeListRecord()
                emrJiwonCodeList = Nothing
                Dim emrJiwonCodeListCount As Integer = 0
                ' The spread is checked again on each pass because the DoEvents call further down
                ' can let the window close between groups.
                For ii As Integer = 0 To jrRS.Rows.Count - 1
                    If sprObj Is Nothing Then
                        jrRS.Dispose()
                        jrRS = Nothing
                        jiwonFormDisplay = False
                        Exit Function
                    Else
                        If sprObj.IsDisposed Then
                            jrRS.Dispose()
                            jrRS = Nothing
                            jiwonFormDisplay = False
                            Exit Function
                        End If
                    End If
                    Dim jrRow As DataRow = jrRS.Rows(ii)
                    Dim nrs As DataRow = Nothing
                    Dim cYmd As String = Trim(jrRow.Item("ch_ymd") & "")
                    Dim jyAuto As Integer = jrRow.Item("ch_jyauto")
                    Dim jySaup As String = Trim(jrRow.Item("ch_saup") & "")

                    ' The next row is kept only to detect where the current date group ends.
                    If ii < jrRS.Rows.Count - 1 Then
                        nrs = jrRS.Rows(ii + 1)
                    End If

                    ' Records start at index 1 and index 0 is left unused; each slot is reset with
                    ' Nothing before it is filled through With.
                    emrJiwonCodeListCount += 1
                    ReDim Preserve emrJiwonCodeList(emrJiwonCodeListCount)
                    emrJiwonCodeList(emrJiwonCodeListCount) = Nothing
                    With emrJiwonCodeList(emrJiwonCodeListCount)
                        sqlQuery = " "
                        sqlQuery = sqlQuery & "  "
                        .gdAuto = jrRow.Item("ch_gdauto")
                        .Date = cYmd
                        .WardType = Trim(jrRow.Item("ch_weibgu") & "")
                        .WeibName = "입원"
                        ' A ward code of "2" is labelled outpatient (외래), and any other value,
                        ' including empty, is labelled inpatient (입원).
                        If Trim(.WardType) = "2" Then .WeibName = "외래"
                        .Jinchal = Trim(jrRow.Item("ch_jinchal") & "")
                        .JinchalName = jinchalNameSeek(.Jinchal, .Date, "", "")
                        .Kwamok = KwamokSeek(DbConnection, .Jinchal, .Date)
                        .KwamokName = KwamokNameSeek(DbConnection, .Kwamok)
                        .chAuto = jrRow.Item("ch_auto")
                        .jrAuto = jrRow.Item("ch_jrauto")
                        .jyAuto = jyAuto
                        .CheckFlag = Trim(jrRow.Item("ch_chk") & "")
                        .CancelFlag = Trim(jrRow.Item("ch_dc") & "")
                        .ysCode = Trim(jrRow.Item("ch_yscode") & "")
                        .ysMyung = Trim(jrRow.Item("ch_myung") & "")
                        .subCode = Trim(jrRow.Item("ch_subcode") & "")
                        .subMyung = Trim(jrRow.Item("ch_submyung") & "")
                        ' When there is no sub-item name, the main item name is shown instead.
                        If Trim(.subMyung) = "" Then .subMyung = .ysMyung
                        .Ilto = Val(Trim(jrRow.Item("ch_ilto") & ""))
                        .Haesu = Val(Trim(jrRow.Item("ch_haesu") & ""))
                        .Chongto = Val(Trim(jrRow.Item("ch_chongto") & ""))
                        .Hyang = "" : Dim cGubun As String = Trim(gdGubun)
                        ' The drug-class label is looked up only for categories "01" and "02" and
                        ' stays empty otherwise.
                        If cGubun = "01" Or cGubun = "02" Then .Hyang = hyangMediSeek(.ysCode)
                        .Yongbup = Trim(jrRow.Item("ch_yongbup") & "")
                        .yongbupName = brNameSeek(gdGubun, .Yongbup)
                        .Sutak = Trim(jrRow.Item("ch_sutakchk") & "")
                        .Values = "" : .abNormal = "0"
                        .mCodeGubun = Trim(jrRow.Item("ch_mcodegubun") & "")
                        .saveChk = Trim(jrRow.Item("ch_savechk") & "")
                        ' saveChk ends up either "1" or "0", because any value other than "1"
                        ' becomes "0".
                        If Not Trim(.saveChk) = "1" Then .saveChk = "0"
                        Select Case cGubun
                            ' For checked rows in categories 03 and 05, the start and end times
                            ' are taken first from ch_etc4/ch_etc5 with "01" appended. When those
                            ' are empty they fall back to ch_acdate, then ch_indate, and finally
                            ' ch_opdate.
                            Case "03", "05"
                                If Trim(.CheckFlag) = "1" Then
                                    .acDate = Trim(jrRow.Item("ch_etc4") & "")
                                    If Not Trim(.acDate) = "" Then .acDate = .acDate & "01"
                                    .opDate = Trim(jrRow.Item("ch_etc5") & "")
                                    If Not Trim(.opDate) = "" Then .opDate = .opDate & "01"
                                    If Trim(.acDate) = "" Then .acDate = Trim(jrRow.Item("ch_acdate") & "")
                                    If Trim(.acDate) = "" Then .acDate = Trim(jrRow.Item("ch_indate") & "")
                                    If Trim(.opDate) = "" Then .opDate = Trim(jrRow.Item("ch_opdate") & "")
                                    If IsDate(vbFormat(.acDate, "0000-00-00 00:00:00")) And IsDate(vbFormat(.opDate, "0000-00-00 00:00:00")) Then
                                        ' DateDiff "n" counts minutes, which are then split by 60:
                                        ' an opTerm of 135 gives opMin 2 and opSec 15.
                                        .opTerm = DateDiff("n", vbFormat(.acDate, "0000-00-00 00:00:00"), vbFormat(.opDate, "0000-00-00 00:00:00"))
                                        .opMin = .opTerm \ 60 : .opSec = .opTerm Mod 60
                                    End If
                                    If Trim(gdGubun) = "05" And Trim(.saveChk) = "1" Then
                                        ' Only saved rows in category 05 get a reading time from
                                        ' breport, which is split by 60 in the same way as opTerm.
                                        .reDate = readingDateSeek(PatientRecord.Chart, .Date, emrJiwonCodeList(emrJiwonCodeListCount))
                                        If IsDate(vbFormat(.acDate, "0000-00-00 00:00:00")) And IsDate(vbFormat(.reDate, "0000-00-00 00:00:00")) Then
                                            .reTerm = DateDiff("n", vbFormat(.acDate, "0000-00-00 00:00:00"), vbFormat(.reDate, "0000-00-00 00:00:00"))
                                            .reMin = .reTerm \ 60 : .reSec = .reTerm Mod 60
                                        End If
                                    End If
                                End If
                        End Select
                        ' Values is still empty at this point, so IsNumeric is false and abNormal
                        ' stays "0" unless result rows replace the record.
                        If Trim(gdGubun) = "03" Then
                            If Trim(.Sutak) = "1" Then .SutakName = "위탁"
                            .abNormal = "0"
                            If IsNumeric(.Values) Then .abNormal = abnormalCheck(.ysCode, .subCode, .Values, PatientRecord.Sex, PatientRecord.Age)
                            ' The la table is chosen by the month of the record date. Rows are
                            ' matched on gdAuto and chAuto, and on the chart and date stored as
                            ' 8-character slices of la_key starting at positions 6 and 21.
                            sqlQuery = " " & vbCrLf & "SELECT la_subcode, la_submyung, la_values, la_jungsang, la_indate, la_acdate, la_opdate FROM la" & Left(.Date, 6) & vbCrLf & "WHERE la_gdauto = " & .gdAuto & vbCrLf & "AND la_chauto = " & .chAuto & vbCrLf & "AND MID(la_key, 6, 8) = '" & MySqlHelper.EscapeString(PatientRecord.Chart & "") & "' " & vbCrLf & "AND MID(la_key, 21, 8) = '" & MySqlHelper.EscapeString(.Date & "") & "' " & vbCrLf & "AND la_dc <> '1' " & vbCrLf & "ORDER BY la_dup "
                            Dim laRS As DataTable = My_SELECT(DbConnection, sqlQuery, WSREC.DBDir)
                            If laRS.Rows.Count > 0 Then
                                ' The count is stepped back so that the first result overwrites
                                ' the original row's slot and each later result appends; with 3
                                ' results a count of n becomes n, n+1 and n+2. With no results the
                                ' original record stays.
                                Dim iiGDI As emrJiwonCodeListRecord = emrJiwonCodeList(emrJiwonCodeListCount)
                                emrJiwonCodeListCount -= 1
                                For Each laR As DataRow In laRS.Rows
                                    emrJiwonCodeListCount += 1
                                    ReDim Preserve emrJiwonCodeList(emrJiwonCodeListCount)
                                    ' iiGDI is one copy reused for every result, so fields not
                                    ' reassigned in this loop keep the values from the previous
                                    ' result.
                                    iiGDI.subCode = Trim(laR.Item("la_subcode") & "")
                                    iiGDI.subMyung = Trim(laR.Item("la_submyung") & "")
                                    iiGDI.Values = Trim(laR.Item("la_values") & "")
                                    iiGDI.abNormal = "0"
                                    If IsNumeric(iiGDI.Values) Then iiGDI.abNormal = abnormalCheck(iiGDI.ysCode, iiGDI.subCode, iiGDI.Values, PatientRecord.Sex, PatientRecord.Age)
                                    iiGDI.Jungsang = Trim(laR.Item("la_jungsang") & "")
                                    Dim laInDate As String = Trim(laR.Item("la_indate") & "")
                                    Dim laAcDate As String = Trim(laR.Item("la_acdate") & "")
                                    Dim laOpDate As String = Trim(laR.Item("la_opdate") & "")
                                    ' A blank la_acdate keeps the earlier acDate, and la_indate is
                                    ' used only when acDate is still empty.
                                    If Not laAcDate = "" Then iiGDI.acDate = laAcDate
                                    If iiGDI.acDate = "" Then iiGDI.acDate = laInDate
                                    If Not laOpDate = "" Then iiGDI.opDate = laOpDate
                                    ' opMin and opSec are replaced only when both of this result's
                                    ' own time values parse; otherwise the previous values stay.
                                    If IsDate(vbFormat(laAcDate, "0000-00-00 00:00:00")) And IsDate(vbFormat(laOpDate, "0000-00-00 00:00:00")) Then
                                        Dim laTerm As Integer = DateDiff("n", vbFormat(laAcDate, "0000-00-00 00:00:00"), vbFormat(laOpDate, "0000-00-00 00:00:00"))
                                        Dim laMin As Integer = laTerm \ 60 : Dim laSec As Integer = laTerm Mod 60
                                        iiGDI.opMin = laMin : iiGDI.opSec = laSec
                                    End If
                                    emrJiwonCodeList(emrJiwonCodeListCount) = iiGDI
                                Next
                            End If
                        End If
                    End With
                    ' A group is drawn when this is the last row or when the next row's ch_ymd
                    ' differs from the date of the newest record.
                    Dim nWork As Boolean = False
                    If nrs Is Nothing Then
                        nWork = True
                    Else
                        If Not emrJiwonCodeList(emrJiwonCodeListCount).Date = Trim(nrs.Item("ch_ymd") & "") Then
                            nWork = True
                        End If
                    End If
                    If nWork Then
                        lblProgress_Read(Format(Val(emrJiwonCodeList(emrJiwonCodeListCount).Date), "(0000년 00월 00일)"))
                        jiwonFormDisplay_sub(sprObj, gdGubun, emrJiwonCodeList, False)
                        ' Resetting the count to 0 and the array to a single slot makes the next
                        ' row start again at index 1.
                        emrJiwonCodeListCount = 0
                        ReDim emrJiwonCodeList(0)
                        ' DoEvents lets the progress label and the spread repaint between date
                        ' groups.
                        DoEvents(10)
                    End If
                Next ii
                jrRS.Dispose() : jrRS = Nothing
                ' SpreadPrint runs only for a spread that this function created itself.
                If newSpread Then SpreadPrint(sprObj, "")
                jiwonFormDisplay = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns True without checking anything when the viewer setting is off or saup is blank.
    ''' Otherwise it returns True only if the jy row for jyAuto has jy_gschk 'Y'.
    ''' </summary>
    Private Function jiwonMiProcessCheck(ByVal saup As String, ByVal ymd As String, ByVal jyAuto As Integer) As Boolean
        Dim iniObj As New My.MySettings
        If Not iniObj.Viewer_지원실처리기록미처리처방제외 Then
            jiwonMiProcessCheck = True : Exit Function
        End If
        saup = saup & ""
		If Trim(saup) = "" Then jiwonMiProcessCheck = True : Exit Function
		' The table name is JinryoDir, then saup, then ".jy" and the first six characters of ymd,
		' giving one table per month for each saup.
		Dim jyTable As String = WSREC.JinryoDir & saup & ".jy" & Left(ymd, 6)
		Dim pimCheck As Boolean = True
        Dim sqlQuery As String = vbCrLf & "SELECT jy_gschk FROM " & jyTable & vbCrLf & "WHERE jy_auto = " & jyAuto & vbCrLf & "AND jy_gschk = 'Y' "
		Dim jyRS As DataTable = My_SELECT(DbConnection, sqlQuery, WSREC.DBDir)
		If jyRS.Rows.Count > 0 Then
			pimCheck = True
		Else
			pimCheck = False
		End If
		jyRS.Dispose()
		jiwonMiProcessCheck = pimCheck
	End Function

	''' <summary>
	''' Maps ys_etc2 codes "1" to "4" to the labels psychotropic, narcotic, anti-tuberculosis drug
	''' and antipsychotic injection. Returns an empty string when no ys row matches or the code is
	''' anything else, and reads only the first matching row.
	''' </summary>
	Private Function hyangMediSeek(ByVal ysCode As String) As String
		Dim ysRS As DataTable = Nothing
		Dim sqlQuery As String = ""
        hyangMediSeek = ""
        sqlQuery = " SELECT ys_etc2 FROM ys "
        sqlQuery = sqlQuery & vbLf & " WHERE ys_code = '" & MySqlHelper.EscapeString(ysCode & "") & "' "
        ysRS = My_SELECT(DbConnection, sqlQuery, WSREC.DBDir)
        If ysRS.Rows.Count = 0 Then
            hyangMediSeek = ""
        Else
            Dim jjGubun As String = Trim(ysRS.Select()(0).Item("ys_etc2") & "")
            Select Case jjGubun
                Case "1" : hyangMediSeek = "향정"
                Case "2" : hyangMediSeek = "마약"
                Case "3" : hyangMediSeek = "항결핵약제"
                Case "4" : hyangMediSeek = "항정신병 주사제"
                Case Else : hyangMediSeek = ""
            End Select
        End If
        ysRS.Dispose() : ysRS = Nothing
    End Function

    ''' <summary>
    ''' Looks up the first non-cancelled breport row that matches the record's jrAuto and jyAuto
    ''' plus the chart and date, and returns "" when none matches.
    ''' </summary>
    Private Function readingDateSeek(ByVal Chart As String, ByVal Ymd As String, ByVal oejclR As emrJiwonCodeListRecord) As String
        Dim breRS As DataTable = Nothing
        Dim sqlQuery As String = ""
        sqlQuery = " SELECT * FROM breport "
        sqlQuery = sqlQuery & vbLf & " WHERE bre_jrauto = " & oejclR.jrAuto & " "
        sqlQuery = sqlQuery & vbLf & " AND bre_jyauto = " & oejclR.jyAuto & " "
        sqlQuery = sqlQuery & vbLf & " AND bre_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
        sqlQuery = sqlQuery & vbLf & " AND bre_ymd = '" & MySqlHelper.EscapeString(Ymd & "") & "' "
        sqlQuery = sqlQuery & vbLf & " AND bre_dc <> '1'  "
        breRS = My_SELECT(DbConnection, sqlQuery, WSREC.DBDir)
        If breRS.Rows.Count = 0 Then
            readingDateSeek = ""
        Else
            With breRS.Select()(0)
                ' bre_etc2 and bre_etc3 are joined and given "01", in the same way as ch_etc4 and
                ' ch_etc5 are handled in jiwonFormDisplay. bre_opdate is used only when both are
                ' blank.
                Dim retVal As String = Trim((.Item("bre_etc2") & "")) & Trim((.Item("bre_etc3") & ""))
                If Not Trim(retVal) = "" Then retVal = retVal & "01"
                If Trim(retVal) = "" Then retVal = Trim(.Item("bre_opdate") & "")
                readingDateSeek = retVal
            End With
        End If
        breRS.Dispose() : breRS = Nothing
    End Function
End Class
