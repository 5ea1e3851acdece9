' Searches EMR records and turns the result list into tabbed document sheets. The search button
' builds "chart|start|end" entries from either one chart number or the batch grid. For each entry
' and each entry that ReadingDays returns for it, it looks up the reception record and fills the
' list through a short-lived clsListLoading. In the list grid, clicks toggle group check marks or
' open a column search. A double-click opens the row's record as one tab and one sheet per Seq,
' paired by the shared "UniqueKey_Seq" suffix. ButtonEnabled(False/True) and the ListDbClick flag
' bracket each long operation.
Imports pelnodexVarSetup.clsVarSetup
Imports garviLin.modEMRStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    '화면 DoubleClick으로 List에서 열기

    Public Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        ' 검색 버튼 포커스 여부
        Dim focus As Boolean = cmdSearch.Focused

        '18.01.17 Sheet, 버튼, Tab 모두 삭제
        '시작시 자료 및 화면 정리
        FormClear()
        ' 버튼 비활성화
        ButtonEnabled(False)

        ' These yyyyMMdd strings are defaults only; ParseSettingValue below replaces them with
        ' each entry's own dates.
        Dim StartYmd As String = Format(dtpSYmd.Value, "yyyyMMdd")
        Dim EndYmd As String = Format(dtpEymd.Value, "yyyyMMdd")

        Dim arrChartList As List(Of String) = Nothing

        ' Every early exit in both branches calls ButtonEnabled(True) first, otherwise the buttons
        ' would stay disabled after ButtonEnabled(False) above.
        Select Case tab개인일괄.SelectedTab.Name
            Case tabi개인조회.Name
                '개인조회 선택시 차트목록 배열 생성
                If Me.txtChart.Text = "" Then
                    Msg("차트번호를 선택하세요.!!!", MessageBoxButtons.OK, 1, "")
                    ButtonEnabled(True)
                    Exit Sub
                End If

                ' The chart is padded to eight digits before use, and an empty result from sFormat
                ' aborts the search.
                Dim pChart As String = sFormat(Me.txtChart.Text, "00000000")

                If pChart = "" Then
                    ButtonEnabled(True)
                    Exit Sub
                End If

                arrChartList = New List(Of String)
                ' A single-chart search still uses the same "chart|start|end" entry format as the
                ' batch list, so the loop below handles both cases alike.
                arrChartList.Add(pChart & "|" & StartYmd & "|" & EndYmd)


                If focus Then
                    FirstChartDisplay(pChart, EndYmd)
                End If


                '18.01.17 sheet를 지우지 않는다.
                Me.sprEMRList.Sheets("등록서식").RowCount = 0

            Case tabi일괄조회.Name
                '일괄조회 선택시 환자 리스트 배열 생성
                '조회일 때는 Chart 별로 기간을 주어야 한다.
                arrChartList = getChartList_sprBatch()

                ' An empty batch grid stops the search with a message instead of running an empty
                ' loop.
                If arrChartList.Count = 0 Then
                    Msg("환자를 먼저 등록해주세요.", MessageBoxButtons.OK, 1, "")
                    ButtonEnabled(True)
                    Exit Sub
                End If

                '18.01.17 sheet를 지우지 않는다.
                Me.sprEMRList.Sheets("등록서식").RowCount = 0

        End Select

        'READ dates and FREETEXT 관련 내/외래/ER 접수도 같이 조회한다.
        If arrChartList.Count > 0 Then
            Dim Gubun As String = Nothing

            ' The lambda overwrites the outer Gubun, StartYmd and EndYmd, so after each call every
            ' later line uses that entry's chart and dates; an entry without dates takes the date
            ' pickers'. A value with fewer than three "|" fields throws here.
            Dim ParseSettingValue As ValueAction(Of String) = Sub(value As String)
                                                                   Dim ChartInfo() As String = value.Split("|")

                                                                   Gubun = ChartInfo(0)
                                                                   StartYmd = If(ChartInfo(1) = "", Format(dtpSYmd.Value, "yyyyMMdd"), ChartInfo(1))
                                                                   EndYmd = If(ChartInfo(2) = "", Format(dtpEymd.Value, "yyyyMMdd"), ChartInfo(2))
                                                               End Sub

            For vbx As Integer = 0 To arrChartList.Count - 1
                ParseSettingValue(arrChartList.Item(vbx).ToString)

                '각 환자별로 데이터 조회
                '?읽기, 자유기술, 접수 관련 조회
                Dim arrDays As List(Of String) = cls열람.ReadingDays(CurrentUser, Gubun, WeibguCode, StartYmd, EndYmd)

                For i As Integer = 0 To arrDays.Count - 1

                    Dim collectDay As String = arrDays.Item(i).ToString
                    ParseSettingValue(collectDay)

                    ChartRecord = Set_ijR(Gubun, If(EndYmd = "", Format(dtpEymd.Value, "yyyyMMdd"), EndYmd), "")

                    '접수자료가 없다면...
                    '2012-06-12 Delete 처리
                    If ChartRecord.Chart = "" Then
                        clsList.Dispose()
                        Continue For
                    End If

                    ' A new loader is built for every day entry, bound to the progress bar and the
                    ' first sheet of sprSelect, with 50 passed as its fourth argument; it is
                    ' disposed right after listLoad.
                    clsList = New clsListLoading(ChartRecord.Chart, StartYmd, EndYmd, 50, Me.Bar, sprSelect.Sheets(0))

                    ' bFirst becomes 1 when more than one chart is searched or WSREC.UseReading is
                    ' set; for example, one chart with UseReading off gives 0.
                    Dim bFirst As Integer = If(arrChartList.Count > 1 Or WSREC.UseReading, 1, 0)

                    listLoad(StartYmd, EndYmd, bFirst)
                    clsList.Dispose()

                Next
            Next
        End If

        ' 버튼 재활성화
        ButtonEnabled(True)
        Exit Sub


    End Sub

    Private Sub CheckAllEventInSpread(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        With sprEMRList.ActiveSheet
            If (.RowCount = 0) Then Exit Sub
            If (e.ColumnHeader) Then
                ' Clicking the column C header hands the whole sheet to the shared check-all
                ' helper.
                If (e.Column = .Columns("C").Index) Then modComSpread.CheckAll_SpreadHeader(sprEMRList, e)
            Else
                'XRay, EKG, Endo 3가지만 셀을 클릭했을 때 CheckAll을 적용합니다
                Select Case Color.DodgerBlue
                    Case .Cells(e.Row, .Columns("I").Index).BackColor, .Cells(e.Row, .Columns("C").Index).BackColor
                        Dim strC As String = Trim(.Rows(e.Row).Tag)
                        ' The row Tag records the group's toggle state: blank becomes "1" (check)
                        ' and "1" becomes blank (uncheck).
                        strC = If(strC = "1", "", "1")
                        .Rows(e.Row).Tag = strC

                        '체크한다면 True, 해제시 False 설정
                        Dim bol체크 As Boolean = If(strC = "1", True, False)

                        ' Child rows are set until the next row that has a span in column C, which
                        ' starts the next group, or until the end of the sheet.
                        For j As Integer = e.Row + 1 To .RowCount - 1
                            If .GetSpanCell(j, .Columns("C").Index) IsNot Nothing Then Exit For
                            .Cells(j, .Columns("C").Index).Value = bol체크
                        Next

                End Select

            End If
        End With
    End Sub

    Private Sub SearchEventInSpread(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        If Not e.ColumnHeader Then Exit Sub
        SprSearchShow(sprEMRList, sprEMRList.ActiveSheetIndex, e.Column, 0)
    End Sub

    Private Sub sprEMRList_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEMRList.CellClick
        ' Clicks on the sheet at index 1 are ignored; only other sheets get check-all and search
        ' handling.
        If sprEMRList.ActiveSheetIndex = 1 Then Exit Sub
        'CheckAll Event 호출
        '-------------------
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left
                CheckAllEventInSpread(e)
            Case System.Windows.Forms.MouseButtons.Right
                SearchEventInSpread(e)
        End Select

    End Sub

    Private Sub sprEMRList_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEMRList.CellDoubleClick

        ' ListDbClick blocks a second double-click while a record is still opening, and header
        ' clicks are ignored.
        If e.ColumnHeader Or ListDbClick Then Exit Sub
        With sprEMRList.ActiveSheet
            If .RowCount = 0 Then Exit Sub
            ' Rows with a span in column C are group headers, not openable records.
            If .GetSpanCell(e.Row, .Columns("C").Index) IsNot Nothing Then Exit Sub
        End With

        ListDbClick = True

        ButtonEnabled(False)

        sprList.Dock = DockStyle.Fill
        sprList.Visible = True
        ' FormDisplay is called with display mode on, so the record opens in tabs instead of
        ' reusing sheet 0.
        FormDisplay(sprList, e.Row, True)

        ButtonEnabled(True)
        ListDbClick = False
        Exit Sub

    End Sub

    Private Function TabAdd(ByVal elR As emrListRecord) As Boolean

        ' The tab name and the sheet name in SheetAdd share the "UniqueKey_Seq" suffix, which
        ' GetSheetViewByTabName uses to pair a tab with its sheet.
        Dim sTab As String = "tab" & elR.UniqueKey & "_" & elR.Seq

        ' If a sheet already exists for this key, no tab is added and False tells SheetAdd to
        ' stop.
        If GetSheetViewByTabName(sTab) IsNot Nothing Then Return False

        Dim tabObj As New DevComponents.DotNetBar.TabItem
        tabObj.Name = sTab

        ' For a yyyyMMdd start date, characters 5–6 and 7–8 give "(MM/dd)".
        Dim sRead As String = "(" & Mid(elR.sSymd, 5, 2) & "/" & Mid(elR.sSymd, 7, 2) & ")"

        ' The "(Seq/Count)" suffix is shown only for multi-part records; for example, Seq 2 of
        ' Count 3 adds "(2/3)".
        tabObj.Text = emrCodeNameSeek(elR.Index, elR.Code, elR.Name, elR) & sRead & If(elR.Count = 1, "", "(" & elR.Seq & "/" & elR.Count & ")")

        tabList.Tabs.Add(tabObj)
        tabList.SelectedTab = tabObj

        Return True

    End Function

    Private Function SheetAdd(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal elR As emrListRecord) As Boolean

        ' A sheet is created only when its tab was newly added, so a key never gets a second
        ' sheet.
        If TabAdd(elR) = False Then Return False

        Dim sheetObj As New FarPoint.Win.Spread.SheetView
        sheetObj.SheetName = "spr" & elR.UniqueKey & "_" & elR.Seq
        sheetObj.Tag = elR
        sheetObj.RowHeaderVisible = False
        sheetObj.ColumnHeaderVisible = False


        sprObj.Sheets.Add(sheetObj)
        sprObj.ActiveSheet = sheetObj

        Return True

    End Function

    Private Sub CloseAllTabItems()
        ' The tabs are copied with ToList first because TabClose removes items from tabList.Tabs
        ' during the loop.
        For Each elR As DevComponents.DotNetBar.TabItem In tabList.Tabs.OfType(Of DevComponents.DotNetBar.TabItem).ToList
            TabClose(elR)
        Next
    End Sub

    Private Sub FormDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal aRow As Integer, ByVal disPlay As Boolean)
        cBar_Loading(True)

        tabList.Enabled = False

        If disPlay Then '열기
            ' When only the selected record should be shown, earlier tabs are closed before
            ' opening the new one.
            If ViewSelectedOnly Then CloseAllTabItems()
        End If

        With sprEMRList.ActiveSheet
            Dim elR = New emrListRecord
            ' Only a row whose column C cell Tag holds an emrListRecord is opened; any other row
            ' just toggles the loading bar and tabList.
            If TypeOf (.Cells(aRow, .Columns("C").Index).Tag) Is emrListRecord Then

                elR = CType(.Cells(aRow, .Columns("C").Index).Tag, emrListRecord)

                ' A Count of 0 is treated as 1, so every record produces at least one part; the
                ' count is fixed before the loop runs.
                If elR.Count = 0 Then elR.Count = 1
                Dim lngCount = elR.Count

                For elR.Seq = 1 To lngCount

                    Dim strTabUnique As String = elR.UniqueKey & "_" & elR.Seq
                    Dim strSheetTab As String = "tab" & strTabUnique
                    Dim strMysheet1 As String = "spr" & strTabUnique

                    If disPlay Then
                        If tabList.Tabs.Item(strSheetTab) Is Nothing Then
                            ' With IsAddSheetLater set, no sheet is added here, and
                            ' FormDisplay_sub receives the record without one; a False return
                            ' closes the last tab.
                            If elR.IsAddSheetLater = False Then SheetAdd(sprObj, elR)

                            If Not FormDisplay_sub(sprObj, elR, elR.sEymd) Then LastTabClose()
                        Else
                            ' An already open part is only brought to the front, not reloaded.
                            tabList.SelectedTab = tabList.Tabs.Item(strSheetTab)
                        End If
                    Else
                        ' Without display mode, part 1 reuses the existing first sheet and later
                        ' parts append sheets at index Seq-1.
                        If elR.Seq = 1 Then
                            'sheet 처음
                            sprObj.Sheets.Item(0).Tag = elR
                            sprObj.Sheets.Item(0).SheetName = strMysheet1
                        Else
                            'sheet 추가
                            Dim idx As Integer = elR.Seq - 1
                            '2012-06-12 Vertical Tab 버전을 참조해야 합니다.
                            sprObj.Sheets.Add(New FarPoint.Win.Spread.SheetView)
                            sprObj.Sheets.Item(idx).Tag = elR
                            sprObj.Sheets.Item(idx).SheetName = strMysheet1
                            sprObj.ActiveSheetIndex = idx
                        End If

                        If Not FormDisplay_sub(sprObj, elR, elR.sEymd) Then LastTabClose()

                    End If

                Next

                '18.01.17 등록 처리 일괄, 개인구분 없음(전체등록/전체조회)
                For i As Integer = 0 To sprList.Sheets.Count - 1
                    ' After loading, every sheet of sprList is protected with all columns locked,
                    ' making the opened documents read-only.
                    With sprList.Sheets(i)
                        .Protect = True
                        .Columns(0, .ColumnCount - 1).Locked = True
                    End With
                Next

                ResizeTabs()
            End If
        End With

        cBar_Loading(False)

        ' tabList is enabled again only after all parts are loaded and the tabs resized, so the
        ' user cannot switch tabs while sheets are still being built.
        tabList.Enabled = True

    End Sub

End Class
