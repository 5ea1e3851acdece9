' Event handlers and helpers for the EMR viewer form. Pressing Enter moves focus from the chart
' box to the start date, the end date and then the search button. Closing a tab also removes the
' matching sheet from sprList. The batch sheet spr일괄조회 collects patient rows from several
' pick-list dialogs, and duplicates are filtered on a "chart|start|end" key. SettingLoad and
' SettingSave move option values between the controls and My.MySettings or SettingsBase keys,
' while the saved screen layout is applied only through ScreenSettingLoad.
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmEMRViewer
    Inherits OfficeForm

    ''' <summary>
    ''' Removes the tab from tabList, then finds the sprList sheet by the tab's name and removes it
    ''' as well. If GetSheetViewByTabName returns Nothing, only the tab goes. ResizeTabs runs last,
    ''' so it lays out the tabs that remain.
    ''' </summary>
    Private Sub TabClose(tabItem As TabItem)

        Dim TypeCode = Mid(tabItem.Name, 4)

        tabList.Tabs.Remove(tabItem) 'EMR지정문서설정란에서도 sprList의 sheets에서 해당시트 제거
        Dim sheets As SheetViewCollection = sprList.Sheets
        Dim sheet = GetSheetViewByTabName(tabItem.Name)
        If Not sheet Is Nothing Then sheets.Remove(sheet)

        ResizeTabs()

    End Sub

    ''' <summary>
    ''' Hands the tab at index Count - 1 to TabClose, so its sprList sheet is dropped along with it.
    ''' </summary>
    Private Sub LastTabClose()

        Dim index As Integer = tabList.Tabs.Count - 1

        TabClose(tabList.Tabs.Item(index))

    End Sub

    Private Sub txtChart_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtChart.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter   'Enter키가 입력되면
                ' A blank or all-space entry keeps focus in the chart box and starts no search.
                If Trim(txtChart.Text) = "" Then
                    txtChart.Focus()
                Else
                    Dim chart = txtChart.Text
                    ' The text is rewritten with the pattern 00000000 before InjukSearch reads it
                    ' back from txtChart, so the search gets the formatted value rather than the
                    ' typed one.
                    txtChart.Text = vbFormat(chart, "00000000")

                    InjukSearch(Me.txtChart.Text)

                    ' With the two date-picker KeyDown handlers below, repeated Enter presses walk
                    ' chart → start date → end date → search button.
                    dtpSYmd.Focus()
                End If
        End Select

    End Sub

    Private Sub dtpEymd_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpEymd.KeyDown

        If e.KeyCode = Keys.Enter Then
            cmdSearch.Focus()
        End If

    End Sub

    Private Sub dtpSymd_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpSYmd.KeyDown

        If e.KeyCode = Keys.Enter Then
            dtpEymd.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Hides every row from the one named "S_" &amp; Gubun through the one named "E_" &amp; Gubun,
    ''' both ends included. For Gubun "A", the block runs from row "S_A" to row "E_A".
    ''' </summary>
    Private Sub sprSelectHide(Gubun As String)

        Dim sheets As SheetViewCollection = sprSelect.Sheets
        Dim sheet As SheetView = sheets(0)
        Dim iRowS As Integer = sheet.Rows("S_" + Gubun).Index
        Dim iRowE As Integer = sheet.Rows("E_" + Gubun).Index

        sheet.Rows(iRowS, iRowE).Visible = False

    End Sub

    Private Sub chkPrint_CheckedChanged(sender As Object, e As EventArgs) Handles chkCover.CheckedChanged

        ' The purpose combo is usable only while cover printing is checked. The GhostWhite
        ' background marks it as inactive.
        If chkCover.CheckState = CheckState.Checked Then
            cmbYongdo.Enabled = True
            cmbYongdo.BackColor = Color.White
        Else
            cmbYongdo.Enabled = False
            cmbYongdo.BackColor = System.Drawing.Color.GhostWhite
        End If

    End Sub

    Private Sub sprEMRList_SheetTabClick(sender As Object, e As SheetTabClickEventArgs) Handles sprEMRList.SheetTabClick

        ' Sheet tab 1 hides the batch print and batch PDF buttons, and every other tab shows them.
        If e.SheetTabIndex = 1 Then
            btn출력_일괄리스트.Visible = False
            btnPDF_일괄리스트.Visible = False
        Else
            btn출력_일괄리스트.Visible = True
            btnPDF_일괄리스트.Visible = True
        End If

    End Sub

    Private Sub sprList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellDoubleClick

        ' Header double-clicks are ignored.
        If e.ColumnHeader = True Then Exit Sub

        Dim sheet As SheetView = sprList.ActiveSheet

        ' Only image cells react. e.Cancel stops the spread's own double-click handling, and the
        ' cell's Image goes to ImgViewer on the object DllReflection returns for the named dll and
        ' class.
        If TypeOf sheet.Cells(e.Row, e.Column).CellType Is ImageCellType Then
            e.Cancel = True
            DllReflection("pelnodexEMRNewViewer.dll", "clsEMRNewViewer").ImgViewer(CType(sheet.Cells(e.Row, e.Column).Value, System.Drawing.Image))
        End If

    End Sub

    Private Sub btnEMRSetting_Click(sender As Object, e As EventArgs) Handles btnEMRSetting.Click

        ' The panel is re-parented to the form so that its Location is measured in the form's
        ' coordinates.
        If pnlEMRSetting1.Parent IsNot Me Then pnlEMRSetting1.Parent = Me

        If pnlEMRSetting1.Visible Then
            pnlEMRSetting1.Visible = False
        Else
            Dim formBasePos = Me.Location
            Dim mousePos = System.Windows.Forms.Control.MousePosition
            ' The screen cursor position minus the form's screen location, raised by 30 pixels.
            ' Cursor (500,400) with the form at (100,50) puts the panel at (400,320).
            pnlEMRSetting1.Location = New Point(mousePos.X - formBasePos.X, mousePos.Y - formBasePos.Y - 30)
            pnlEMRSetting1.BringToFront()
            pnlEMRSetting1.Visible = True
            ' Focus is given so that the Leave handler can hide the panel once focus moves
            ' elsewhere.
            pnlEMRSetting1.Focus()
        End If

    End Sub

    Private Sub pnlEMRSetting_Leave(sender As Object, e As EventArgs) Handles pnlEMRSetting1.Leave
        pnlEMRSetting1.Visible = False
    End Sub

    Private Sub btnEMRSettingExit_Click(sender As Object, e As EventArgs) Handles btnEMRSettingExit.Click
        pnlEMRSetting1.Visible = False
    End Sub

    ''' <summary>
    ''' Resets only the rows whose Check1 cell is a check box: the box is unchecked and 매수 goes back
    ''' to 1. Rows with another cell type in that column are left alone.
    ''' </summary>
    Private Sub SelectClear()

        Dim sheets As SheetViewCollection = sprSelect.Sheets
        Dim sheet As SheetView = sheets(0)
        Dim iChk As Integer = sheet.Columns("Check1").Index

        For i = 0 To sheet.RowCount - 1

            If TypeOf sheet.Cells(i, iChk).CellType Is CheckBoxCellType Then
                sheet.Cells(i, iChk).Value = False
                sheet.Cells(i, sheet.Columns("매수").Index).Value = 1

            End If

        Next

    End Sub

    ''' <summary>
    ''' Appends a row to the first sheet unless a row with the same trimmed 코드 already exists. A
    ''' duplicate leaves the existing row's 명칭 and 매수 unchanged. The new 매수 cell also carries the
    ''' code in its Tag.
    ''' </summary>
    Private Sub SprAdd(Spread As FpSpread, Code As String, Myung As String, Maesu As Integer)

        Dim sheets As SheetViewCollection = Spread.Sheets
        Dim sheet As SheetView = sheets(0)

        For i As Integer = 0 To sheet.RowCount - 1
            Dim sCode As String = Trim(sheet.Cells(i, sheet.Columns("코드").Index).Value)
            If Code = sCode Then Exit Sub
        Next

        Dim row = sheet.RowCount : sheet.RowCount += 1

        sheet.Cells(row, sheet.Columns("코드").Index).Value = Code
        sheet.Cells(row, sheet.Columns("명칭").Index).Value = Myung
        sheet.Cells(row, sheet.Columns("매수").Index).Value = Maesu
        sheet.Cells(row, sheet.Columns("매수").Index).Tag = Code

        Return

    End Sub

    Private Sub chkCover_MouseUp(sender As Object, e As MouseEventArgs) Handles chkCover.MouseUp

        ' A right-click opens the ctms표지 menu at the cursor's screen position.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ctms표지.Show(System.Windows.Forms.Control.MousePosition)
        End If

    End Sub

    Private Sub 표지총매수지정하기_Click(sender As Object, e As EventArgs) Handles 표지총매수지정하기.Click

        Dim 매수입력대화창 As String = InputBox("표지 총 매수를 입력하세요. (숫자만)", "출력 표지 총 매수 지정")
        ' Val reads only leading digits, so cancelled or non-numeric input gives 0, which
        ' CoverMaesuSetting treats as "no count". An entry of "3" becomes the caption 표지(3매).
        Dim 매수 = Val(매수입력대화창)

        CoverMaesuSetting(매수)

    End Sub

    ''' <summary>
    ''' Tag keeps the chosen count, or 0 when there is none. The caption shows the count only when
    ''' it is positive.
    ''' </summary>
    Private Sub CoverMaesuSetting(Maesu As Integer)
        If Maesu > 0 Then
            chkCover.Tag = Maesu '' 표시용
            chkCover.Text = "표지(" & Maesu & "매)"
        Else
            chkCover.Text = "표지출력"
            chkCover.Tag = 0 '' 표시용
        End If
    End Sub

    Private Sub btn선택취소_Click(sender As Object, e As EventArgs) Handles btn선택취소.Click

        SelectClear()

    End Sub

    Private Sub btn입퇴원리스트_Click(sender As Object, e As EventArgs) Handles btn입퇴원리스트.Click
        ' Without a selected patient there is nothing to list, so the handler stops.
        If Trim(ChartRecord.Chart) = "" Then
            Msg("환자를 먼저 선택하세요.")
            Return
        End If
        Dim dt As DataTable = frm입퇴원리스트.GetDataTable(ChartRecord.Chart)
        ' The table is disposed here when empty; otherwise the dialog is given it first.
        If dt.Rows.Count = 0 Then Msg("입원 기록이 없습니다.") : dt.Dispose() : Return
        Dim frm As New frm입퇴원리스트(dt)
        frm.ShowDialog()

        ' Both values are read from the dialog before it is disposed on the next line.
        Dim Symd = frm.SelectedAdmitDate, Eymd = frm.rtTeymd
        frm.Dispose() : dt.Dispose()
        Dim sd As String = sFormat(Symd, "0000-00-00"), ed As String = sFormat(Eymd, "0000-00-00")
        ' A search runs only when the chosen start date is a valid date. An invalid or missing end
        ' date is replaced by today.
        If IsDate(sd) Then
            dtpSYmd.Value = sd
            ed = If(IsDate(ed), ed, Format(DateTime.Now, "yyyy-MM-dd"))
            dtpEymd.Value = ed
            csCombo.SelectedValue(cmbWeibgu, 0) = "0" '입원일때 런칭시 이부분을 먼저쓰고 아래 cmdsearch를 치면 외래날짜가져와서 입원환자리스트 불러와짐
            cmdSearch.PerformClick()
        End If
    End Sub

    Private Sub btn진료환자리스트_Click(sender As Object, e As EventArgs) Handles btn진료환자리스트.Click

        ' The dialog opens with today as both bounds and the form's current WeibguCode.
        Dim frm As New frm진료환자리스트(DateTime.Now, DateTime.Now, WeibguCode)
        frm.ShowDialog()

        Dim ListChart = frm.ListChart

        frm.Dispose()

        ' A cancelled dialog or an empty selection adds nothing.
        If ListChart Is Nothing OrElse ListChart.Count = 0 Then Return

        For Each chart In ListChart
            ' Charts arrive without dates, so their duplicate key has the form "chart||".
            Insert_sprChart(chart)
        Next

    End Sub

    ''' <summary>
    ''' Builds one key per non-blank chart row as "chart|start|end", with dashes removed from the
    ''' dates. A row with chart 00000123 and empty dates yields "00000123||". Repeated keys are kept
    ''' once.
    ''' </summary>
    Private Function getChartList_sprBatch() As List(Of String)
        Dim lst As New List(Of String)

        Dim sheets As SheetViewCollection = spr일괄조회.Sheets
        Dim sheet As SheetView = sheets(0)

        For i = 0 To sheet.RowCount - 1

            Dim chart = Trim(sheet.Cells(i, sheet.Columns("차트").Index).Value)
            If Not chart = "" Then

                Dim Symd = Trim(Replace(sheet.Cells(i, sheet.Columns("시작일자").Index).Value, "-", ""))
                Dim Eymd = Trim(Replace(sheet.Cells(i, sheet.Columns("종료일자").Index).Value, "-", ""))

                Dim key = chart & "|" & Symd & "|" & Eymd
                If Not lst.Contains(key) Then lst.Add(key)

            End If

        Next

        Return lst
    End Function

    Private Sub Insert_sprChart(Chart As String, Optional Symd As String = "", Optional Eymd As String = "")

        Dim sheets As SheetViewCollection = spr일괄조회.Sheets
        Dim sheet As SheetView = sheets(0)

        ' The key list is rebuilt from the sheet on every call. Symd and Eymd must therefore be
        ' passed without dashes to match the stored rows.
        If getChartList_sprBatch.Contains(Chart & "|" & Symd & "|" & Eymd) Then Return

        ' Backslashes are doubled and single quotes are doubled before the chart is placed inside
        ' the quoted literal.
        Dim Query As String = " SELECT wj_suname, wj_sex, wj_birthday FROM wj WHERE wj_chart = '" & Replace(Replace(Chart, "\", "\\"), "'", "''") & "' "

        Dim dt As DataTable = My_SELECT(DbConnection, Query, WSREC.DBDir)

        ' A chart with no wj record adds no row.
        If dt.Rows.Count = 0 Then dt.Dispose() : dt = Nothing : Exit Sub

        Dim row = dt.Rows(0)

        Dim Suname = Trim(row.Item("wj_suname") & "")
        Dim Sex = Trim(row.Item("wj_sex") & "")
        Dim birthday = Trim(row.Item("wj_birthday") & "")
        ' Only the first three characters of AgeCalculate's result go to Val, so the age is the
        ' leading number found there.
        Dim Age = Val(Strings.Left(AgeCalculate(Format(DateTime.Now, "yyyyMMdd"), birthday), 3))

        dt.Dispose()

        Dim row2 = sheet.RowCount
        sheet.RowCount += 1
        With sheet
            .Cells(row2, .Columns("차트").Index).Value = Chart
            .Cells(row2, .Columns("수진자").Index).Value = Suname
            .Cells(row2, .Columns("성/나이").Index).Value = Sex & "/" & Age
            ' Dates are stored with dashes for display, and getChartList_sprBatch strips them
            ' again when building keys.
            .Cells(row2, .Columns("시작일자").Index).Value = vbFormat(Symd, "0000-00-00")
            .Cells(row2, .Columns("종료일자").Index).Value = vbFormat(Eymd, "0000-00-00")
            .Cells(row2, .Columns("생년월일").Index).Value = vbFormat(birthday, "0000-00-00")
        End With

    End Sub

    Private Sub spr일괄조회_KeyDown(sender As Object, e As KeyEventArgs) Handles spr일괄조회.KeyDown

        If e.KeyCode = Keys.Delete Then

            Dim sheets As SheetViewCollection = spr일괄조회.Sheets
            Dim sheet As SheetView = sheets(0)

            ' This guard keeps Delete on an empty sheet from calling RemoveRows.
            If sheet.RowCount = 0 Then Exit Sub

            sheet.RemoveRows(sheet.ActiveRowIndex, 1)

        End If

    End Sub

    Private Sub btnBatch인적_Click(sender As Object, e As EventArgs) Handles btnBatch인적.Click
        InjukSearch(Nothing)
    End Sub

    Private Sub btnBatch입퇴원_Click(sender As Object, e As EventArgs) Handles btnBatch입퇴원.Click
        ibtewonSearch()
    End Sub

    Private Sub btn청구환자리스트_Click(sender As Object, e As EventArgs) Handles btn청구환자리스트.Click

        Dim frm As New frm청구환자리스트
        frm.ShowDialog()
        Dim ListChart = frm.ListChart
        frm.Dispose()

        If ListChart Is Nothing OrElse ListChart.Count = 0 Then Return

        ' Each returned line is "chart|start|end". Missing parts become empty strings, and
        ' Insert_sprChart filters out duplicates.
        For Each Line In ListChart
            Dim arrSplit = Split(Line, "|")
            Dim Chart = arrSplit(0)
            Dim Symd = If(arrSplit.Length > 1, arrSplit(1), "")
            Dim Eymd = If(arrSplit.Length > 2, arrSplit(2), "")
            Insert_sprChart(Chart, Symd, Eymd)
        Next

    End Sub

    ''' <summary>
    ''' Returns False and maximizes the form when no layout has been saved. Otherwise it applies the
    ''' stored layout through ControlsSize_Load and returns True.
    ''' </summary>
    Friend Function ScreenSettingLoad() As Boolean

        Dim s As New My.MySettings

        If s.Viewer_화면저장 Is Nothing Then
            Me.WindowState = FormWindowState.Maximized
            Return False
        End If
        ControlsSize_Load(Me, s.Viewer_화면저장)

        Return True

    End Function

    Private Sub SettingLoad()

        Dim s As New My.MySettings

        chk최신초진차트보기.Checked = s.Viewer_최신초진차트보기
        chk진료기록지최근부터.Checked = s.Viewer_진료기록지최근부터
        chk월집계.Checked = s.Viewer_월집계
        chk원본대조필.Checked = s.Viewer_원본대조필표시
        chk미비기록관리서식.Checked = s.Viewer_미비기록관리서식
        chk충실도관리서식.Checked = s.Viewer_충실도관리서식
        chk필수서식.Checked = s.Viewer_필수서식
        chk미청구항목조회안함.Checked = s.Viewer_미청구항목조회안함
        chk참고사항출력안함.Checked = s.Viewer_참고사항출력안함
        chk주요증상출력안함.Checked = s.Viewer_주요증상출력안함
        chk주상병만출력.Checked = s.Viewer_주상병만출력
        chk상병출력안함.Checked = s.Viewer_상병출력안함
        chk상병구분출력안함.Checked = s.Viewer_상병구분출력안함
        chk대용량출력PDF.Checked = s.Viewer_대용량출력PDF

        chkCover.Checked = s.Viewer_표지출력
        chkNotShrinkToFit.Checked = s.Viewer_NotShrinkToFit
        chk진료기록지작성일시보기.Checked = s.Viewer_진료기록지작성일시보기
        chk제증명출력주민표시.Checked = s.Viewer_제증명출력시주민번호표시
        chk초진차트시간표시.Checked = s.Viewer_초진차트시간표시
        chk묶음출력안함.Checked = s.Viewer_묶음출력안함

        chk병원설정우선조회.Checked = SettingsBase(Of Boolean).GetValue("EMR뷰어_초진차트_병원설정우선조회")

        PDFSaveDirectory = SettingsBase(Of String).GetValue(PDF_PATH_KEY)
        ViewSelectedOnly = SettingsBase(Of Boolean).GetValue(VIEW_SELECTED_ONLY)
        seIbDays.Value = SettingsBase(Of Integer).GetValue(BASE_SEARCH_IbDAYS)
        seWeDays.Value = SettingsBase(Of Integer).GetValue(BASE_SEARCH_WeDAYS)
        chkTabDockLeft.Checked = SettingsBase(Of Boolean).GetValue(TAB_DOCK_LEFT)
        chkJinryoYmdBase.Checked = SettingsBase(Of Boolean).GetValue(Jinryo_Ymd_Base)


        ' A blank saved purpose leaves the combo's current text in place.
        If s.Viewer_표지출력용도 <> "" Then cmbYongdo.Text = s.Viewer_표지출력용도

        ' The saved default reason fills both the setting combo and the working reason combo.
        If Trim(If(s.Viewer_출력사유지정, "")) <> "" Then
            cmbSayuSet.Text = s.Viewer_출력사유지정
            cmbSayu.Text = s.Viewer_출력사유지정
        End If

        ' "1" and "2" select optTrust1 and optTrust2. Any other value, blank included, selects
        ' optTrust0, which matches the "0" that SettingSave writes.
        Select Case Trim(s.Viewer_위탁진료)
            Case "1"
                optTrust1.Checked = True
            Case "2"
                optTrust2.Checked = True
            Case Else
                optTrust0.Checked = True
        End Select

        chk태블릿최근보기.Checked = s.Viewer_태블릿최근보기
        chk투약주사기록지참고사항.Checked = s.Viewer_투약주사기록지참고사항

        chk간호기록지최근부터.Checked = s.Viewer_간호기록지최근부터
        chk경과기록지최근부터.Checked = s.Viewer_경과기록지최근부터
        chk지원실처리기록미처리처방제외.Checked = s.Viewer_지원실처리기록미처리처방제외

    End Sub

    Private Sub SettingSave()

        Dim s As New My.MySettings

        s.Viewer_최신초진차트보기 = chk최신초진차트보기.Checked
        s.Viewer_진료기록지최근부터 = chk진료기록지최근부터.Checked
        s.Viewer_월집계 = chk월집계.Checked
        s.Viewer_원본대조필표시 = chk원본대조필.Checked
        s.Viewer_미비기록관리서식 = chk미비기록관리서식.Checked
        s.Viewer_충실도관리서식 = chk충실도관리서식.Checked
        s.Viewer_필수서식 = chk필수서식.Checked
        s.Viewer_미청구항목조회안함 = chk미청구항목조회안함.Checked
        s.Viewer_참고사항출력안함 = chk참고사항출력안함.Checked
        s.Viewer_주요증상출력안함 = chk주요증상출력안함.Checked
        s.Viewer_주상병만출력 = chk주상병만출력.Checked
        s.Viewer_상병출력안함 = chk상병출력안함.Checked
        s.Viewer_상병구분출력안함 = chk상병구분출력안함.Checked
        s.Viewer_대용량출력PDF = chk대용량출력PDF.Checked

        s.Viewer_표지출력 = chkCover.Checked
        ' The null-conditional Trim stores Nothing rather than throwing when the combo text is
        ' Nothing.
        s.Viewer_표지출력용도 = cmbYongdo.Text?.Trim
        s.Viewer_NotShrinkToFit = chkNotShrinkToFit.Checked
        s.Viewer_진료기록지작성일시보기 = chk진료기록지작성일시보기.Checked
        s.Viewer_제증명출력시주민번호표시 = chk제증명출력주민표시.Checked
        s.Viewer_초진차트시간표시 = chk초진차트시간표시.Checked
        s.Viewer_묶음출력안함 = chk묶음출력안함.Checked
        s.Viewer_위탁진료 = If(optTrust1.Checked, "1", If(optTrust2.Checked, "2", "0"))

        s.Viewer_태블릿최근보기 = chk태블릿최근보기.Checked
        s.Viewer_투약주사기록지참고사항 = chk투약주사기록지참고사항.Checked
        s.Viewer_간호기록지최근부터 = chk간호기록지최근부터.Checked
        s.Viewer_경과기록지최근부터 = chk경과기록지최근부터.Checked
        s.Viewer_지원실처리기록미처리처방제외 = chk지원실처리기록미처리처방제외.Checked

        s.Viewer_출력사유지정 = cmbSayuSet.Text?.Trim
        ' The working reason combo is set to the default that was just saved, trimmed, or to an
        ' empty string when there is none.
        cmbSayu.Text = Trim(If(s.Viewer_출력사유지정, ""))

        SettingsBase(Of Boolean).SetValue("EMR뷰어_초진차트_병원설정우선조회", chk병원설정우선조회.Checked)
        SettingsBase(Of String).SetValue(PDF_PATH_KEY, PDFSaveDirectory)
        SettingsBase(Of Boolean).SetValue(VIEW_SELECTED_ONLY, ViewSelectedOnly)
        SettingsBase(Of Integer).SetValue(BASE_SEARCH_IbDAYS, seIbDays.Value)
        SettingsBase(Of Integer).SetValue(BASE_SEARCH_WeDAYS, seWeDays.Value)
        SettingsBase(Of Boolean).SetValue(TAB_DOCK_LEFT, chkTabDockLeft.Checked)
        SettingsBase(Of Boolean).SetValue(Jinryo_Ymd_Base, chkJinryoYmdBase.Checked)

        ' Save persists the My.MySettings values. The SettingsBase keys above were written through
        ' their own SetValue calls.
        s.Save()

        Msg("저장되었습니다.")

    End Sub

    Private Sub lblSayu_Click(sender As Object, e As EventArgs) Handles lblSayu.Click
        ' As the reason labels of the reading forms do: reloads the print reasons (kt 42xx) and
        ' selects the saved default reason again; the chosen 용도 stays chosen.
        Dim yongdo = cmbYongdo.Text
        YongdoComboSet()
        cmbSayu.Text = Trim(If(New My.MySettings().Viewer_출력사유지정, ""))
        cmbYongdo.Text = yongdo
    End Sub

    Private Sub btn화면저장_Click(sender As Object, e As EventArgs) Handles btn화면저장.Click
        Dim s As New My.MySettings
        ' ControlsSize_MakeCollection fills Viewer_화면저장 from the form's controls. The layout is
        ' used only when ScreenSettingLoad next runs.
        ControlsSize_MakeCollection(Me, s.Viewer_화면저장)
        s.Save()
        Msg("화면을 저장하였습니다. 재접속 시 적용됩니다.")
    End Sub

    Private Sub btn화면초기화_Click(sender As Object, e As EventArgs) Handles btn화면초기화.Click
        Dim s As New My.MySettings
        ' Clearing the stored layout makes ScreenSettingLoad maximize the form and skip layout
        ' loading next time.
        s.Viewer_화면저장 = Nothing
        s.Save()
        Msg("화면을 초기화하였습니다. 재접속 시 적용됩니다.")
    End Sub

    Private Sub btn열람요청_Click(sender As Object, e As EventArgs) Handles btn열람요청.Click
        ' The button caption picks the action. "열람관리" grants permissions, and any other caption
        ' sends a reading request that calls ReadingLoad_OnCellDoubleClicked back.
        Select Case btn열람요청.Text
            Case "열람관리"
                Dim lrr = New clsEMRManagement
                lrr.Permit(CurrentUser)
            Case Else
                Dim lrr = New clsEMRManagement
                Dim act As Action(Of String, String, String) = AddressOf ReadingLoad_OnCellDoubleClicked
                lrr.Request(CurrentUser, ChartRecord.Chart, act)
        End Select
    End Sub

    ''' <summary>
    ''' Loads the patient chosen in the request list. The display and search run only if Set_ijR
    ''' returns a record with a non-blank chart.
    ''' </summary>
    Private Sub ReadingLoad_OnCellDoubleClicked(Chart As String, Symd As String, Eymd As String)
        ChartRecord = Set_ijR(Chart, Eymd, "")
        If Trim(ChartRecord.Chart) <> "" Then
            InjukDisplay(True, Symd, Eymd, False, "")
            FirstChartDisplay(Chart, Eymd)
            cmdSearch.PerformClick()
        End If
    End Sub

    Private Sub btn열람요청_MouseEnter(sender As Object, e As EventArgs) Handles btn열람요청.MouseEnter

        ' Builds the tooltip from the reading periods. A WeibguCode of "2" is labelled 외래 and any
        ' other value 입원.
        Dim dates As List(Of String) = cls열람.ReadingDays(CurrentUser, ChartRecord.Chart, WeibguCode)
        Dim res As New List(Of String) From
            {"검색기준: " & If(WeibguCode = "2", "외래", "입원"),
             "수진자명: " & ChartRecord.Suname,
             "―――――열람가능기간―――――"}

        For Each dayStr In dates
            Dim sp = Split(dayStr, "|")
            ' Entries with fewer than three "|" parts are skipped. Parts 1 and 2 are shown as the
            ' start and end of a period.
            If sp.Length < 3 Then Continue For
            res.Add(" > " & sFormat(sp(1), "0000-00-00") & "~" & sFormat(sp(2), "0000-00-00"))
        Next

        btn열람요청.Tooltip = Join(res.ToArray, vbCrLf)

    End Sub

End Class
