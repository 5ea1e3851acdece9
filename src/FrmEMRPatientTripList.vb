' Lists, prints and exports patient visit records from the patienttriplist table, filtered by a
' date range, an optional support-room code and an optional patient chart. firstSetting fills the
' room combo, sets both dates to today and writes a login-log entry whose key is kept in
' ptlUsrR.plogAuto; FormClosed uses that key to record the exit. The OK button runs listLoad,
' which checks the view permission and the inputs, then calls patientTripList to query and fill
' sprList. A patient is picked through btnInjuk and injukSeek, which fill txtChart and txtSuname,
' while chkAll switches between all patients and that one. Printing builds a FarPoint page header
' from the same filter controls.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread.Model
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports GrapeCity.Win.PluginInputMan
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup

Partial Public Class FrmEMRPatientTripList

    ''' <summary>
    ''' One patienttriplist row held as trimmed strings; each field is filled from the matching ptl_
    ''' column in ptlReadFromRs.
    ''' </summary>
    Private Structure patientTripListRecord
        Dim pDate As String
        Dim Ymd As String
        Dim Chart As String
        Dim Suname As String
        Dim Gubun As String
        Dim gubunName As String
        Dim computerName As String
        Dim inUser As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
    End Structure

    ''' <summary>
    ''' Its aSelect and aPrint fields must equal "1" for listing and printing to go ahead, and
    ''' plogAuto holds the login-log key set in firstSetting.
    ''' </summary>
    Friend ptlUsrR As userRecord = New userRecord

    ''' <summary>
    ''' Sets every field to an empty string, so no field is left as Nothing.
    ''' </summary>
    Private Sub ptlRecordClear(ByRef ptlR As patientTripListRecord)
        ptlR.pDate = ""
        ptlR.Ymd = ""
        ptlR.Chart = ""
        ptlR.Suname = ""
        ptlR.Gubun = ""
        ptlR.gubunName = ""
        ptlR.computerName = ""
        ptlR.inUser = ""
        ptlR.Etc1 = ""
        ptlR.Etc2 = ""
        ptlR.Etc3 = ""
        ptlR.Etc4 = ""
        ptlR.Etc5 = ""
    End Sub
    ''' <summary>
    ''' Appending "" to each column value turns DBNull into an empty string before Trim, so null
    ''' columns come back as "" instead of raising an error.
    ''' </summary>
    Private Function ptlReadFromRs(ByVal dR As DataRow) As patientTripListRecord
        Dim ptlR As patientTripListRecord = New patientTripListRecord
        ptlRecordClear(ptlR)
        ptlR.pDate = Trim(dR("ptl_date") & "")
        ptlR.Ymd = Trim(dR("ptl_ymd") & "")
        ptlR.Chart = Trim(dR("ptl_chart") & "")
        ptlR.Suname = Trim(dR("ptl_suname") & "")
        ptlR.Gubun = Trim(dR("ptl_gubun") & "")
        ptlR.gubunName = Trim(dR("ptl_gubunname") & "")
        ptlR.computerName = Trim(dR("ptl_computername") & "")
        ptlR.inUser = Trim(dR("ptl_inuser") & "")
        ptlR.Etc1 = Trim(dR("ptl_etc1") & "")
        ptlR.Etc2 = Trim(dR("ptl_etc2") & "")
        ptlR.Etc3 = Trim(dR("ptl_etc3") & "")
        ptlR.Etc4 = Trim(dR("ptl_etc4") & "")
        ptlR.Etc5 = Trim(dR("ptl_etc5") & "")
        ptlReadFromRs = ptlR
    End Function
    ''' <summary>
    ''' Fills the combo with entries that start with a two-character code, which listLoad and
    ''' spreadToPrinter read back with Left(..., 2); the function always returns True.
    ''' </summary>
    Public Function firstSetting() As Boolean
        With cmbJiwon.Items
            .Clear()
            .Add("00 전체")
            .Add("03 검사실")
            .Add("04 물리치료실")
            .Add("05 방사선실")
            .Add("FD 영양실")
        End With
        cmbJiwon.SelectedIndex = 0
        dtpSymd.Value = Format(Date.Now, "yyyy-MM-dd")
        dtpEymd.Value = Format(Date.Now, "yyyy-MM-dd")

        ' FormClosed writes the matching exit entry only when this key is greater than zero.
        ptlUsrR.plogAuto = LoginLogInsert(ptlUsrR, "지원실방문기록")

        firstSetting = True
    End Function
    Private Function listLoad() As Boolean
        ' Any aSelect value other than "1", blank included, blocks the search.
        If Trim(ptlUsrR.aSelect) <> "1" Then
            Msg(ptlUsrR.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & _
                "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            listLoad = False
            Exit Function
        End If
        Dim Symd As String
        Dim Eymd As String

        ' "04 물리치료실" gives "04"; any other text, including text typed into the combo, falls back
        ' to "00", which means no room filter.
        Dim sGubunNum As String = UCase(Microsoft.VisualBasic.Left("" & cmbJiwon.Text, 2))
        Select Case Trim(sGubunNum)
            Case "03", "04", "05", "FD"
            Case Else
                sGubunNum = "00"
        End Select
        ' Fixed-width yyyyMMdd digit strings compare character by character in date order, so the
        ' string test below finds a start later than the end.
        Symd = Format(dtpSymd.Value, "yyyyMMdd")
        Eymd = Format(dtpEymd.Value, "yyyyMMdd")
        If Trim(Symd) > Trim(Eymd) Then
            Msg("시작일자가 종료일자 보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            listLoad = False
            Exit Function
        End If
        ' sChart stays empty when chkAll is checked, which patientTripList takes as all patients.
        Dim sChart As String = ""
        If chkAll.Checked = False Then
            sChart = Trim(txtChart.Text)
            If Trim(sChart) = "" Then
                Msg("환자를 선택하세요.!!", vbInformation, 1, "")
                listLoad = False
                Exit Function
            End If
        End If
        listLoad = patientTripList(Symd, Eymd, sGubunNum, sChart)
    End Function

    ''' <summary>
    ''' Clears the grid, runs the query and fills the rows; it returns False on a query error or an
    ''' empty result and leaves the grid empty in both cases.
    ''' </summary>
    Private Function patientTripList(ByVal Symd As String, Eymd As String _
                               , Optional ByVal sGubun As String = "00" _
                               , Optional ByVal sChart As String = "") As Boolean

        Dim Myrs As DataTable = Nothing
        Dim sSql As String = ""
        Dim patientTripListR As patientTripListRecord
        patientTripListR = New patientTripListRecord
        Dim nRow As Integer
        Dim YmdOrg As String = ""
        Dim chartOrg As String = ""
        Dim gubunOrg As String = ""

        ' The rows are removed before the query, so a failed or empty search never leaves the
        ' previous result on screen.
        Dim sh As SheetView = sprList.ActiveSheet
        If sh.RowCount > 0 Then sh.RemoveRows(0, sh.RowCount)
        sh.RowCount = 0
        sh = Nothing

        Try
            '--------------------------------------------------------------------------------------------'
            sSql = " SELECT * FROM patienttriplist "
            ' Only the first eight characters of ptl_date are compared, as yyyyMMdd, so both ends
            ' of the range are included whatever time follows.
            sSql = sSql & " WHERE LEFT(ptl_date, 8) >= '" & Symd & "' "
            sSql = sSql & " AND LEFT(ptl_date, 8) <= '" & Eymd & "' "
            ' The room code comes from the fixed combo codes, and the chart text is passed through
            ' EscapeString before it is added.
            If Trim(sGubun) <> "00" Then
                sSql = sSql & " AND ptl_gubun = '" & sGubun & "' "
            End If
            If Trim(sChart) <> "" Then
                sSql = sSql & " AND ptl_chart = '" & MySqlHelper.EscapeString(sChart) & "' "
            End If
            ' Rows are grouped by day, then patient, then room, and the blanking in the fill loop
            ' relies on this order.
            sSql = sSql & " ORDER BY ptl_ymd ASC, ptl_chart ASC, ptl_gubun ASC, ptl_date ASC "
            Myrs = My_SELECT(DbConnection, sSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sSql, True)
        End Try
        If Myrs Is Nothing OrElse Myrs.Rows.Count = 0 Then
            Myrs = Nothing
            patientTripList = False
            Exit Function
        End If
        nRow = -1
        With sprList.ActiveSheet
            For Each tmpR As DataRow In Myrs.Rows
                ' DoEvents lets the form repaint and respond while many rows are added.
                Application.DoEvents()
                patientTripListR = ptlReadFromRs(tmpR)
                nRow += 1
                .RowCount = nRow + 1
                ' A value is written only when it differs from the row above. A new day resets the
                ' chart and room keys, so they show again even for the same patient, and a new
                ' chart resets the room. Two rows with the same day, chart and room fill only
                ' columns 4 to 6 on the second row.
                If Trim(YmdOrg) <> Trim(patientTripListR.Ymd) Then
                    .Cells(nRow, 0).Value = Dtrim(patientTripListR.Ymd)
                    YmdOrg = Trim(patientTripListR.Ymd)
                    chartOrg = ""
                    gubunOrg = ""
                End If
                If Trim(chartOrg) <> Trim(patientTripListR.Chart) Then
                    .Cells(nRow, 1).Value = Trim(patientTripListR.Chart)
                    .Cells(nRow, 2).Value = Trim(patientTripListR.Suname)
                    chartOrg = Trim(patientTripListR.Chart)
                    gubunOrg = ""
                End If
                If Trim(gubunOrg) <> Trim(patientTripListR.Gubun) Then
                    .Cells(nRow, 3).Value = Trim(patientTripListR.gubunName)
                    gubunOrg = Trim(patientTripListR.Gubun)
                End If
                ' Val turns the digit string into a number, and the mask splits a 14-digit stamp
                ' into 4-2-2 digits joined by dashes and three 2-digit groups joined by colons.
                .Cells(nRow, 4).Value = Format(Val(patientTripListR.pDate), "0000-00-00 00:00:00")
                .Cells(nRow, 5).Value = Trim(patientTripListR.computerName)
                .Cells(nRow, 6).Value = Trim(patientTripListR.inUser)
            Next
        End With
        Myrs = Nothing
        patientTripList = True
    End Function

    ''' <summary>
    ''' Checking keeps the chosen patient in the boxes but disables them; unchecking clears them, so
    ''' listLoad asks for a new patient.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        If chkAll.Checked Then
            grpInjuk.Enabled = False
        Else
            injukClear()
            grpInjuk.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' prtDialog is True only from cmdSetup, which shows the print dialog before printing.
    ''' </summary>
    Private Sub spreadToPrinter(Optional prtDialog As Boolean = False)
        '-----------------------------------------------------------------------------------------------
        If Trim(ptlUsrR.aPrint) <> "1" Then
            Msg(ptlUsrR.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & _
                "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        '-----------------------------------------------------------------------------------------------
        Dim Title As String = "지원실환자방문기록"
        Dim sHead1 As String
        Dim sHead2 As String
        Dim sHead3 As String
        Dim sHead4 As String
        Dim JiwonGubun As String
        Dim strFont1 As String
        Dim strFont2 As String

        With sprList.ActiveSheet.PrintInfo

            '--------------------------------------------------------------------------------------------------------
            ' 출력 할 자료가 없을 경우 취소한다.   '
            '--------------------------------------------------------------------------------------------------------
            Dim lastRow As Integer = sprList.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            If lastRow < 0 Then
                Msg("출력할자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            '--------------------------------------------------------------------------------------------------------
            If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
            '--------------------------------------------------------------------------------------------------------
            ' 용지방향을 설정 및 인쇄하도록한다.
            '--------------------------------------------------------------------------------------------------------
            sHead3 = Format(dtpSymd.Value, "yyyy년 MM월 dd일") & " ~ " & Format(dtpEymd.Value, "yyyy년 MM월 dd일")
            Select Case UCase(Microsoft.VisualBasic.Left("" & cmbJiwon.Text, 2))
                Case "03", "04", "05", "FD"
                    ' Mid from position 3 takes the room name after the code, e.g. "05 방사선실" gives
                    ' "방사선실".
                    JiwonGubun = Trim(Mid("" & cmbJiwon.Text, 3))
                Case Else
                    JiwonGubun = "전체"
            End Select
            Dim strSuname As String = "전 체"
            If Not chkAll.Checked Then
                strSuname = "" & txtChart.Text & "-" & txtSuname.Text
            End If
            sHead4 = Format(Date.Now, "yyyy년 MM월 dd일")
            ' FarPoint header codes: /fn sets the font name and /fz the size, /fb, /fi and /fu
            ' turn bold, italic and underline on or off, and /fk saves the font under the number
            ' used later with /f1 or /f2.
            strFont1 = "/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "16" & Chr(34) & "/fb1/fi0/fu1/fk0/fs1"
            strFont2 = "/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "10" & Chr(34) & "/fb1/fi0/fu0/fk0/fs2"

            ' The title is centered and followed by three line breaks. The second line puts the
            ' print date on the left, the period, room and patient in the center, and "Page:
            ' current/total" on the right, with // printing a slash.
            sHead1 = strFont1 & "/f1/c" & Title & " /n" & " /n" & " /n"
            sHead2 = strFont2 & "/f2/l출력일자 : " & sHead4 & "/c기간 : " & sHead3 & "        해당지원실 : " & _
                    JiwonGubun & "         대상환자 : " & strSuname & "/rPage: /p//" & "/pc /n"
            .Header = sHead1 & sHead2

            .Orientation = PrintOrientation.Portrait
            .ShowColor = True
            .UseMax = True
            .PrintType = FarPoint.Win.Spread.PrintType.All
            .UseSmartPrint = True

            .ShowPrintDialog = prtDialog
            sprList.PrintSheet(0)
            '--------------------------------------End of code algorithm ---------------------------------------
        End With

    End Sub
    Private Sub injukClear()
        txtChart.Text = ""
        txtSuname.Text = ""
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub btnInjuk_Click(sender As Object, e As EventArgs) Handles btnInjuk.Click
        ' The search class is loaded from a DLL and called late-bound; an empty strChartName after
        ' the call ends the handler with the fields unchanged.
        Dim obj As Object = DllReflection("pelnodexSeek.dll", "clsSeek")
        Dim strChartName As String = ""
        obj.InjukSearch(WSREC, DbConnection, "수진자명", strChartName)

        If Trim(strChartName) = "" Then Exit Sub

        ' Only the first eight characters of the search result are used as the chart number.
        injukSeek(Microsoft.VisualBasic.Left(strChartName, 8))
    End Sub
    ''' <summary>
    ''' Looks up the chart in wj and fills both patient boxes when it is found; with no match it
    ''' returns False and leaves the boxes as they were.
    ''' </summary>
    Public Function injukSeek(ByVal Chart As String) As Boolean

        Dim Myrs As DataTable = Nothing
        Dim sSql As String = ""
        Dim Suname As String

        Try
            '--------------------------------------------------------------------------------------------'
            sSql = " SELECT * FROM wj "
            sSql = sSql & " WHERE wj_chart = '" & MySqlHelper.EscapeString("" & Chart) & "' "
            Myrs = My_SELECT(DbConnection, sSql, WSREC.DBDir)

        Catch ex As Exception
            ErrLog2(sSql, True)
        End Try
        If Myrs Is Nothing OrElse Myrs.Rows.Count = 0 Then
            Myrs = Nothing
            injukSeek = False
            Exit Function
        End If
        '--------------------------------------------------------------------------------------------
        Suname = Trim(Myrs.Select()(0)("wj_suname") & "")
        Myrs = Nothing
        txtChart.Text = Chart
        txtSuname.Text = Suname
        '-------------------------------------------------------------------------------------------

        injukSeek = True
    End Function

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        ' Exports the grid as it is shown, with no permission check here.
        SaveExcel("지원실방문기록", sprList, True)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        listLoad()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        spreadToPrinter()
    End Sub

    Private Sub cmdSetup_Click(sender As Object, e As EventArgs) Handles cmdSetup.Click
        spreadToPrinter(True)
    End Sub

    Private Sub FrmEMRPatientTripList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The exit is logged only when firstSetting stored a login key; the form is then disposed.
        If ptlUsrR.plogAuto > 0 Then
            LoginLogInsert_Out(CInt(ptlUsrR.plogAuto))
        End If
        Me.Dispose()
    End Sub
End Class
