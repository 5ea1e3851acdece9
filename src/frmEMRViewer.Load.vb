' Sets up and drives an EMR viewer form. The constructor builds the form-list flyout, loads
' settings and lookup data, and makes sure the temp folders and local tables exist. It also fills
' the filter combos and date range and empties the spreads. The Load handler hides spread entries
' and buttons according to workstation and user settings, applies the tab docking, writes a login
' log and sets FormLoadChk last. ChangeTabDock, FormClear and ResizeTabs share the tab strip
' sizing, and ChartLoading resolves a chart record, displays it and can start a search.
Imports pelnodexChPrint
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports pelnodexControls
Imports pelnodexModComSpread
Imports pelnodexModels
Imports pelnodexModCommon

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The path lives in the button edit's text, so what the user sees is the value used; Cancel
    ''' sets it to Nothing.
    ''' </summary>
    Private Property PDFSaveDirectory As String
        Get
            Return btnEditPDFPath.Text
        End Get
        Set(value As String)
            btnEditPDFPath.Text = value
        End Set
    End Property

    Private Property ViewSelectedOnly As Boolean
        Get
            Return chk선택된항목만보기.Checked
        End Get
        Set(value As Boolean)
            chk선택된항목만보기.Checked = value
        End Set
    End Property

    Private Sub OpenFolderForSavePDFPath()
        Dim dialog = New Ookii.Dialogs.Wpf.VistaFolderBrowserDialog()
        ' GetValueOrDefault turns a Nothing result into False, so the path changes only on a
        ' confirmed selection.
        If dialog.ShowDialog().GetValueOrDefault() Then
            PDFSaveDirectory = dialog.SelectedPath
        End If
    End Sub

    Private Sub btnEditPDFPath_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnEditPDFPath.ButtonClick
        ' Dispatch is by caption string; any other button caption does nothing.
        Select Case e.Button.Caption
            Case "Open"
                OpenFolderForSavePDFPath()
            Case "Cancel"
                PDFSaveDirectory = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Sheets and tabs are cleared before ResizeTabs, so a left-docked strip shrinks to width 1 (0
    ''' + 1).
    ''' </summary>
    Private Sub FormClear()
        sprList.Sheets.Clear()
        tabList.Tabs.Clear()
        ResizeTabs()
        Me.Refresh()
    End Sub

    Private Sub chkTabDockLeft_CheckedChanged(sender As Object, e As EventArgs) Handles chkTabDockLeft.CheckedChanged
        ' FormLoadChk is set at the end of Load, so checkbox changes before then do not rebuild
        ' the tabs.
        If Not FormLoadChk Then Return
        ChangeTabDock()
    End Sub

    ''' <summary>
    ''' Open tab items are closed first, then dock, style and alignment are switched together before
    ''' resizing.
    ''' </summary>
    Private Sub ChangeTabDock()
        CloseAllTabItems()
        If chkTabDockLeft.Checked Then
            tabList.Dock = DockStyle.Left
            tabList.Style = eTabStripStyle.VS2010
            tabList.TabAlignment = eTabStripAlignment.Left
        Else
            tabList.Dock = DockStyle.Top
            tabList.Style = eTabStripStyle.Office2010BackstageBlue
            tabList.TabAlignment = eTabStripAlignment.Top
        End If

        ResizeTabs()
    End Sub

    Private Sub ResizeTabs()
        If chkTabDockLeft.Checked Then
            ' Refresh runs before measuring so DisplayRectangle widths reflect the current layout.
            tabList.Refresh()

            Dim tabs = tabList.Tabs.Cast(Of TabItem)().ToList()
            Dim maxTabWidth As Integer = 0
            If tabs.Count > 0 Then
                maxTabWidth = tabs.Max(Function(x) x.DisplayRectangle.Width)
            End If

            ' For example, tabs 80 and 120 wide give a strip width of 121.
            tabList.Width = maxTabWidth + 1
        Else
            tabList.Height = 22
        End If
    End Sub

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _printFormSetting = New DefaultSearchInfoSetting(sprSelect.Sheets(0))

        ' components may be Nothing when the designer created none, and the flyout needs a
        ' container to be attached to.
        If components Is Nothing Then
            components = New System.ComponentModel.Container
        End If
        ' On mouse click, pnlFormList opens beside btn선택조회 with the pointer on its left.
        flyout = New Flyout(components)
        With flyout
            .PointerSide = ePointerSide.Left
            .TargetControl = btn선택조회
            .Content = pnlFormList
            .DisplayMode = eFlyoutDisplayMode.MouseClick
        End With

        evList = EmrViewerData.GetList()
        YongdoComboSet()
        SettingLoad()
        Visible_FirstChart()

        Dim tmpPath As String = modCommon.BasePath & "\tmp"
        ' Dir returns an empty string when the folder is missing; tmp is made before tmp\sign
        ' because MkDir does not create parent folders.
        If Dir(tmpPath, FileAttribute.Directory) = "" Then
            MkDir(tmpPath)
        End If
        tmpPath = modCommon.BasePath & "\tmp\sign"
        If Dir(tmpPath, FileAttribute.Directory) = "" Then
            MkDir(tmpPath)
        End If

        modComSpread.SpreadSetCursor(Me)

        modCommon.TableCreate(modCommon.DbConnection, "", modCommon.WSREC.DBDir, "emrlist")
        modCommon.TableCreate(modCommon.DbConnection, "", modCommon.WSREC.DBDir, "emrformlist")
        ' Form list data is set up only when the existence check for emrformlist passes after the
        ' create call.
        If modCommon.TableExist(modCommon.DbConnection, "", modCommon.WSREC.DBDir, "emrformlist", False) Then
            EMRFormListDataSetting()
        End If
        modCommon.TableCreate(modCommon.DbConnection, "", modCommon.WSREC.DBDir, "balhanglist")
        modCommon.TableCreate(modCommon.DbConnection, "", modCommon.WSREC.DBDir, "balhanglistDetail")

        ' Each item pairs display text with a code, and selecting index 0 starts every filter on
        ' its first entry.
        csCombo.ItemsAdd(cmbWeibgu, "전체", "0")
        csCombo.ItemsAdd(cmbWeibgu, "입원", "1")
        csCombo.ItemsAdd(cmbWeibgu, "외래", "2")
        cmbWeibgu.SelectedIndex = 0

        csCombo.ItemsAdd(cmbYuhyung, "전체", "")
        csCombo.ItemsAdd(cmbYuhyung, "보험", "04")
        csCombo.ItemsAdd(cmbYuhyung, "의급", "05")
        csCombo.ItemsAdd(cmbYuhyung, "일반", "06")
        csCombo.ItemsAdd(cmbYuhyung, "자보", "07")
        csCombo.ItemsAdd(cmbYuhyung, "산재", "08")
        csCombo.ItemsAdd(cmbYuhyung, "100%", "09")
        cmbYuhyung.SelectedIndex = 0

        modCommon.ComboSet_Doctor(cmbJinchal, DateTime.Now.ToString("yyyyMMdd"), True, True, False)
        cmbJinchal.SelectedIndex = 0

        ' chk병원설정우선조회 is visible only while chk최신초진차트보기 is checked.
        chk병원설정우선조회.DataBindings.Add("Visible", chk최신초진차트보기, "Checked")

        ' Formatting to a date string and back drops the time, so both pickers hold midnight
        ' values one month apart.
        dtpSYmd.Value = CDate(Format(DateAdd(DateInterval.Month, -1, DateTime.Now), "yyyy-MM-dd"))
        dtpEymd.Value = CDate(Format(DateTime.Now, "yyyy-MM-dd"))

        SelectClear()
        cBar_Loading(False)
        tab개인일괄.SelectedTab = tabi개인조회

        For x As Integer = 0 To sprEMRList.Sheets.Count - 1
            sprEMRList.Sheets(x).RowCount = 0
        Next
        spr일괄조회.Sheets(0).RowCount = 0

        sprSelect.Sheets(0).RowHeader.Visible = False
        sprSelect.Sheets(0).ColumnHeader.Visible = False

        pnlJogun_.Height = 275

        ' These handlers are attached in code rather than through Handles clauses.
        AddHandler sprEMRList.ButtonClicked, AddressOf modComSpread.sNode_ButtonClickedEvent
        AddHandler tabList.MouseWheel, AddressOf TabList_MouseWheel
    End Sub

    Private Sub TabList_MouseWheel(sender As Object, e As MouseEventArgs)
        ' A negative delta moves to the next tab and a positive one to the previous tab; both ends
        ' stop without wrapping.
        If e.Delta < 0 Then
            If tabList.SelectedTabIndex < tabList.Tabs.Count - 1 Then
                tabList.SelectedTabIndex += 1
            End If
        ElseIf tabList.SelectedTabIndex > 0 Then
            tabList.SelectedTabIndex -= 1
        End If
    End Sub

    Private Sub FrmEMRList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the first character of NewByEntry is tested.
        If Microsoft.VisualBasic.Left(modCommon.WSREC.NewByEntry, 1) <> "Y" Then
            sprSelectHide("공통서식")
        End If

        If modCommon.WSREC.Setup191 <> "3" Then
            sprSelectHide("정신과기록지")
        End If

        If modCommon.WSREC.UseReading = True Then
            btn열람요청.Visible = True
            ' With ReadingAuth "9" the button becomes a management button; any other user loses
            ' the 일괄조회 tab.
            If CurrentUser.ReadingAuth = "9" Then
                btn열람요청.Text = "열람관리"
            Else
                tabi일괄조회.Visible = False
            End If
        Else
            btn열람요청.Visible = False
        End If

        If Trim(CurrentUser.Part) = "9" Then
            btn출력대장.Visible = True
        End If

        ChangeTabDock()
        ' The returned log value is kept on CurrentUser.plogAuto.
        CurrentUser.plogAuto = modCommon.LoginLogInsert(CurrentUser, "EMR뷰어")
        FormLoadChk = True
    End Sub

    Public Sub ChartLoading(Chart As String, ibymd As String, Selected As Boolean, Optional FirstLoad As Boolean = False, Optional dtpClear As Boolean = True, Optional startYmd As String = Nothing, Optional endYmd As String = Nothing, Optional isIbtewonSelected As Boolean = False, Optional weibgu As String = "")
        Dim isPersonalTab As Boolean = tab개인일괄.SelectedTab Is tabi개인조회
        If isPersonalTab Then
            ' When Selected is False on the personal tab, loading stops if Chart is non-empty and
            ' equals the trimmed txtChart text; for example, "123" against " 123 " exits.
            If Not (Selected) AndAlso Not (Chart = "" Or Chart <> Trim(txtChart.Text)) Then GoTo CHART_LOAD_EXIT
            init(dtpClear)
        End If
        ' The chart record is looked up as of the end date picker, formatted yyyyMMdd.
        Dim ChartSetDate = Format(dtpEymd.Value, "yyyyMMdd")
        ChartRecord = modEMRManagement.Set_ijR(Chart, ChartSetDate, ibymd)

        ' Under the "입원일" setting, a record with both Ibymd and Teymd replaces the passed start
        ' and end dates.
        If modCommon.BaseListR.EMR뷰어.기본조회기간_입원 = "입원일" AndAlso ChartRecord.Ibymd <> "" AndAlso ChartRecord.Teymd <> "" Then
            startYmd = ChartRecord.Ibymd
            endYmd = ChartRecord.Teymd
        End If


        ' A blank chart on the resolved record skips all display and falls through to the exit
        ' label.
        If Trim(ChartRecord.Chart) <> "" Then
            InjukDisplay(Selected, startYmd, endYmd, isIbtewonSelected, weibgu)
            '첫번째탭에(진료일이 설정된날 또는 입원일)에 초진차트가 있으면 해당 날짜에 저장된 진료차트 출력
            FirstChartDisplay(Chart, ChartSetDate)
            ' FirstLoad suppresses the automatic search, which runs only on the personal tab.
            If FirstLoad = False Then
                If isPersonalTab Then cmdSearch.PerformClick()
            End If
        End If

CHART_LOAD_EXIT:
    End Sub
End Class
