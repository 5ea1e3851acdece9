Partial Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents sprEMRList_등록서식 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprEMRList_서식리스트 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn서식리스트관리 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents sprEMRList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlFormList As Panel
    Friend WithEvents pnlJogun_ As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblSayu As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSayu As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents btn출력대장 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbJinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn열람요청 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbWeibgu As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents btn선택취소 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbYuhyung As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents btn선택조회 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnEMRSetting As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnPDF As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPDF_일괄화면 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPDF_일괄리스트 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn출력 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn출력_일괄화면 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn출력_일괄리스트 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tab개인일괄 As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents txtGigan As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents btn입퇴원리스트 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblweib As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtBirthday As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtSex As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnInjuk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnIbTe As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tabi개인조회 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents btn청구환자리스트 As DevComponents.DotNetBar.ButtonX
    Private WithEvents btn진료환자리스트 As DevComponents.DotNetBar.ButtonX
    Private WithEvents btnBatch입퇴원 As DevComponents.DotNetBar.ButtonX
    Private WithEvents btnBatch인적 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents spr일괄조회 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr일괄조회_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tabi일괄조회 As DevComponents.DotNetBar.TabItem
    Friend WithEvents sprSelect As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSelect_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlcBar As Panel
    Friend WithEvents lblCbar As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Private WithEvents Splitter1 As Splitter
    Private WithEvents pnlMain As Panel
    Private WithEvents splt초진차트 As Splitter
    Private WithEvents pnl초진차트 As Panel
    Private WithEvents Panel4 As Panel
    Private WithEvents btnCancelDefaultSearchInfo As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnSaveDefaultSearchInfo As DevExpress.XtraEditors.SimpleButton
    Private WithEvents tabList As DevComponents.DotNetBar.TabStrip
    Private WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Private WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Private WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Private WithEvents 초진차트1 As 초진차트
    Private WithEvents ctms표지 As ContextMenuStrip
    Private WithEvents 표지총매수지정하기 As ToolStripMenuItem
    Private WithEvents pnlEMRSetting1 As Panel
    Private WithEvents btnEMRSettingExit As DevComponents.DotNetBar.ButtonX
    Private WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Private WithEvents GroupBox2 As GroupBox
    Private WithEvents btn화면저장 As DevComponents.DotNetBar.ButtonX
    Private WithEvents btn화면초기화 As DevComponents.DotNetBar.ButtonX
    Private WithEvents GroupBox1 As GroupBox
    Private WithEvents btnSetSave As DevComponents.DotNetBar.ButtonX
    Private WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Private WithEvents chk최신초진차트보기 As CheckBox
    Private WithEvents chk병원설정우선조회 As CheckBox
    Private WithEvents chk진료기록지최근부터 As CheckBox
    Private WithEvents chk진료기록지작성일시보기 As CheckBox
    Private WithEvents chk월집계 As CheckBox
    Private WithEvents chk원본대조필 As CheckBox
    Private WithEvents chk미비기록관리서식 As CheckBox
    Private WithEvents chk충실도관리서식 As CheckBox
    Private WithEvents chk필수서식 As CheckBox
    Private WithEvents chk미청구항목조회안함 As CheckBox
    Private WithEvents chk묶음출력안함 As CheckBox
    Private WithEvents chk참고사항출력안함 As CheckBox
    Private WithEvents chk주요증상출력안함 As CheckBox
    Private WithEvents chk주상병만출력 As CheckBox
    Private WithEvents chk상병출력안함 As CheckBox
    Private WithEvents chk상병구분출력안함 As CheckBox
    Private WithEvents chkNotShrinkToFit As CheckBox
    Private WithEvents chk대용량출력PDF As CheckBox
    Private WithEvents chk제증명출력주민표시 As CheckBox
    Private WithEvents chk초진차트시간표시 As CheckBox
    Private WithEvents chk선택된항목만보기 As CheckBox
    Private WithEvents chkTabDockLeft As CheckBox
    Private WithEvents Panel1 As Panel
    Private WithEvents cmbYongdo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Private WithEvents chkCover As CheckBox
    Private WithEvents StackPanel1 As DevExpress.Utils.Layout.StackPanel
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents btnEditPDFPath As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents StackPanel2 As DevExpress.Utils.Layout.StackPanel
    Private WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Private WithEvents seIbDays As DevExpress.XtraEditors.SpinEdit
    Private WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Private WithEvents seWeDays As DevExpress.XtraEditors.SpinEdit
    Private WithEvents chkJinryoYmdBase As CheckBox
    Private WithEvents StackPanel3 As DevExpress.Utils.Layout.StackPanel
    Private WithEvents optTrust0 As RadioButton
    Private WithEvents optTrust1 As RadioButton
    Private WithEvents optTrust2 As RadioButton
    Private WithEvents chk태블릿최근보기 As CheckBox
    Private WithEvents chk투약주사기록지참고사항 As CheckBox
    Private WithEvents chk간호기록지최근부터 As CheckBox
    Private WithEvents chk경과기록지최근부터 As CheckBox
    Private WithEvents chk지원실처리기록미처리처방제외 As CheckBox
    Private WithEvents StackPanel4 As DevExpress.Utils.Layout.StackPanel
    Private WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Private WithEvents cmbSayuSet As DevComponents.DotNetBar.Controls.ComboBoxEx
    Private WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Private WithEvents btn초진차트출력 As DevComponents.DotNetBar.ButtonX

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEMRViewer))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.pnlEMRSetting1 = New System.Windows.Forms.Panel()
        Me.btnEMRSettingExit = New DevComponents.DotNetBar.ButtonX()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btn화면저장 = New DevComponents.DotNetBar.ButtonX()
        Me.btn화면초기화 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSetSave = New DevComponents.DotNetBar.ButtonX()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chk최신초진차트보기 = New System.Windows.Forms.CheckBox()
        Me.chk병원설정우선조회 = New System.Windows.Forms.CheckBox()
        Me.chk진료기록지최근부터 = New System.Windows.Forms.CheckBox()
        Me.chk진료기록지작성일시보기 = New System.Windows.Forms.CheckBox()
        Me.chk월집계 = New System.Windows.Forms.CheckBox()
        Me.chk원본대조필 = New System.Windows.Forms.CheckBox()
        Me.chk미비기록관리서식 = New System.Windows.Forms.CheckBox()
        Me.chk충실도관리서식 = New System.Windows.Forms.CheckBox()
        Me.chk필수서식 = New System.Windows.Forms.CheckBox()
        Me.chk미청구항목조회안함 = New System.Windows.Forms.CheckBox()
        Me.chk묶음출력안함 = New System.Windows.Forms.CheckBox()
        Me.chk참고사항출력안함 = New System.Windows.Forms.CheckBox()
        Me.chk주요증상출력안함 = New System.Windows.Forms.CheckBox()
        Me.chk주상병만출력 = New System.Windows.Forms.CheckBox()
        Me.chk상병출력안함 = New System.Windows.Forms.CheckBox()
        Me.chk상병구분출력안함 = New System.Windows.Forms.CheckBox()
        Me.chkNotShrinkToFit = New System.Windows.Forms.CheckBox()
        Me.chk대용량출력PDF = New System.Windows.Forms.CheckBox()
        Me.chk제증명출력주민표시 = New System.Windows.Forms.CheckBox()
        Me.chk초진차트시간표시 = New System.Windows.Forms.CheckBox()
        Me.chk선택된항목만보기 = New System.Windows.Forms.CheckBox()
        Me.chkTabDockLeft = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbYongdo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chkCover = New System.Windows.Forms.CheckBox()
        Me.StackPanel1 = New DevExpress.Utils.Layout.StackPanel()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnEditPDFPath = New DevExpress.XtraEditors.ButtonEdit()
        Me.StackPanel2 = New DevExpress.Utils.Layout.StackPanel()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.seIbDays = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.seWeDays = New DevExpress.XtraEditors.SpinEdit()
        Me.chkJinryoYmdBase = New System.Windows.Forms.CheckBox()
        Me.StackPanel3 = New DevExpress.Utils.Layout.StackPanel()
        Me.optTrust0 = New System.Windows.Forms.RadioButton()
        Me.optTrust1 = New System.Windows.Forms.RadioButton()
        Me.optTrust2 = New System.Windows.Forms.RadioButton()
        Me.chk태블릿최근보기 = New System.Windows.Forms.CheckBox()
        Me.chk투약주사기록지참고사항 = New System.Windows.Forms.CheckBox()
        Me.chk간호기록지최근부터 = New System.Windows.Forms.CheckBox()
        Me.chk경과기록지최근부터 = New System.Windows.Forms.CheckBox()
        Me.chk지원실처리기록미처리처방제외 = New System.Windows.Forms.CheckBox()
        Me.StackPanel4 = New DevExpress.Utils.Layout.StackPanel()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbSayuSet = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btn서식리스트관리 = New DevComponents.DotNetBar.ButtonX()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.sprEMRList = New FarPoint.Win.Spread.FpSpread()
        Me.sprEMRList_등록서식 = New FarPoint.Win.Spread.SheetView()
        Me.sprEMRList_서식리스트 = New FarPoint.Win.Spread.SheetView()
        Me.pnlJogun_ = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblSayu = New DevComponents.DotNetBar.LabelX()
        Me.cmbSayu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btn출력대장 = New DevComponents.DotNetBar.ButtonX()
        Me.cmbJinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.btn열람요청 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmbWeibgu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btn선택취소 = New DevComponents.DotNetBar.ButtonX()
        Me.cmbYuhyung = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btn선택조회 = New DevComponents.DotNetBar.ButtonX()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtpSYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.btnEMRSetting = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnPDF = New DevComponents.DotNetBar.ButtonX()
        Me.btnPDF_일괄화면 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPDF_일괄리스트 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.btn출력 = New DevComponents.DotNetBar.ButtonX()
        Me.btn출력_일괄화면 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn출력_일괄리스트 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdCancel = New DevComponents.DotNetBar.ButtonX()
        Me.tab개인일괄 = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.txtGigan = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btn입퇴원리스트 = New DevComponents.DotNetBar.ButtonX()
        Me.lblweib = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtBirthday = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSex = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.btnInjuk = New DevComponents.DotNetBar.ButtonX()
        Me.btnIbTe = New DevComponents.DotNetBar.ButtonX()
        Me.tabi개인조회 = New DevComponents.DotNetBar.TabItem()
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.btn청구환자리스트 = New DevComponents.DotNetBar.ButtonX()
        Me.btn진료환자리스트 = New DevComponents.DotNetBar.ButtonX()
        Me.btnBatch입퇴원 = New DevComponents.DotNetBar.ButtonX()
        Me.btnBatch인적 = New DevComponents.DotNetBar.ButtonX()
        Me.spr일괄조회 = New FarPoint.Win.Spread.FpSpread()
        Me.spr일괄조회_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabi일괄조회 = New DevComponents.DotNetBar.TabItem()
        Me.sprSelect = New FarPoint.Win.Spread.FpSpread()
        Me.sprSelect_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlcBar = New System.Windows.Forms.Panel()
        Me.lblCbar = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabList = New DevComponents.DotNetBar.TabStrip()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem()
        Me.ctms표지 = New System.Windows.Forms.ContextMenuStrip()
        Me.표지총매수지정하기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.splt초진차트 = New System.Windows.Forms.Splitter()
        Me.pnl초진차트 = New System.Windows.Forms.Panel()
        Me.pnlFormList = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCancelDefaultSearchInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSaveDefaultSearchInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.초진차트1 = New 초진차트()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btn초진차트출력 = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx2.SuspendLayout()
        Me.pnlEMRSetting1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.StackPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel1.SuspendLayout()
        CType(Me.btnEditPDFPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StackPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel2.SuspendLayout()
        CType(Me.seIbDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seWeDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StackPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel3.SuspendLayout()
        CType(Me.StackPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.sprEMRList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEMRList_등록서식, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEMRList_서식리스트, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlJogun_.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.tab개인일괄, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab개인일괄.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.spr일괄조회, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr일괄조회_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSelect_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlcBar.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctms표지.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnl초진차트.SuspendLayout()
        Me.pnlFormList.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.PanelEx2.Controls.Add(Me.pnlEMRSetting1)
        Me.PanelEx2.Controls.Add(Me.Bar)
        Me.PanelEx2.Controls.Add(Me.sprEMRList)
        Me.PanelEx2.Controls.Add(Me.pnlJogun_)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(408, 1061)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx2.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 6
        '
        'pnlEMRSetting1
        '
        Me.pnlEMRSetting1.BackColor = System.Drawing.Color.White
        Me.pnlEMRSetting1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEMRSetting1.Controls.Add(Me.btnEMRSettingExit)
        Me.pnlEMRSetting1.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlEMRSetting1.Location = New System.Drawing.Point(21, 256)
        Me.pnlEMRSetting1.Name = "pnlEMRSetting1"
        Me.pnlEMRSetting1.Size = New System.Drawing.Size(343, 602)
        Me.pnlEMRSetting1.TabIndex = 97
        Me.pnlEMRSetting1.Visible = False
        '
        'btnEMRSettingExit
        '
        Me.btnEMRSettingExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnEMRSettingExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEMRSettingExit.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnEMRSettingExit.Location = New System.Drawing.Point(305, -1)
        Me.btnEMRSettingExit.Name = "btnEMRSettingExit"
        Me.btnEMRSettingExit.Size = New System.Drawing.Size(37, 30)
        Me.btnEMRSettingExit.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnEMRSettingExit.TabIndex = 97
        Me.btnEMRSettingExit.Text = "X"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox2)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox3)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(337, 595)
        Me.FlowLayoutPanel1.TabIndex = 101
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btn화면저장)
        Me.GroupBox2.Controls.Add(Me.btn화면초기화)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 22)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 22, 3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 49)
        Me.GroupBox2.TabIndex = 101
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "화면 설정"
        '
        'btn화면저장
        '
        Me.btn화면저장.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn화면저장.ColorTable = CType(7, DevComponents.DotNetBar.eButtonColor)
        Me.btn화면저장.Location = New System.Drawing.Point(169, 16)
        Me.btn화면저장.Name = "btn화면저장"
        Me.btn화면저장.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn화면저장.Size = New System.Drawing.Size(76, 23)
        Me.btn화면저장.TabIndex = 101
        Me.btn화면저장.Text = "화면저장"
        '
        'btn화면초기화
        '
        Me.btn화면초기화.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn화면초기화.ColorTable = CType(7, DevComponents.DotNetBar.eButtonColor)
        Me.btn화면초기화.Location = New System.Drawing.Point(247, 16)
        Me.btn화면초기화.Name = "btn화면초기화"
        Me.btn화면초기화.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn화면초기화.Size = New System.Drawing.Size(76, 23)
        Me.btn화면초기화.TabIndex = 102
        Me.btn화면초기화.Text = "화면초기화"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSetSave)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(329, 428)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "컴퓨터별 설정"
        '
        'btnSetSave
        '
        Me.btnSetSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSetSave.ColorTable = CType(7, DevComponents.DotNetBar.eButtonColor)
        Me.btnSetSave.Location = New System.Drawing.Point(247, 20)
        Me.btnSetSave.Name = "btnSetSave"
        Me.btnSetSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSetSave.Size = New System.Drawing.Size(76, 23)
        Me.btnSetSave.TabIndex = 105
        Me.btnSetSave.Text = "설정저장"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.AutoScroll = True
        Me.FlowLayoutPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel2.Controls.Add(Me.chk최신초진차트보기)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk병원설정우선조회)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk진료기록지최근부터)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk진료기록지작성일시보기)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk월집계)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk원본대조필)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk미비기록관리서식)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk충실도관리서식)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk필수서식)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk미청구항목조회안함)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk묶음출력안함)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk참고사항출력안함)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk주요증상출력안함)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk주상병만출력)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk상병출력안함)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk상병구분출력안함)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkNotShrinkToFit)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk대용량출력PDF)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk제증명출력주민표시)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk초진차트시간표시)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk선택된항목만보기)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkTabDockLeft)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel2.Controls.Add(Me.StackPanel1)
        Me.FlowLayoutPanel2.Controls.Add(Me.StackPanel2)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkJinryoYmdBase)
        Me.FlowLayoutPanel2.Controls.Add(Me.StackPanel3)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk태블릿최근보기)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk투약주사기록지참고사항)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk간호기록지최근부터)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk경과기록지최근부터)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk지원실처리기록미처리처방제외)
        Me.FlowLayoutPanel2.Controls.Add(Me.StackPanel4)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(6, 49)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(317, 379)
        Me.FlowLayoutPanel2.TabIndex = 104
        Me.FlowLayoutPanel2.WrapContents = False
        '
        'chk최신초진차트보기
        '
        Me.chk최신초진차트보기.AutoSize = True
        Me.chk최신초진차트보기.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk최신초진차트보기.Location = New System.Drawing.Point(3, 1)
        Me.chk최신초진차트보기.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk최신초진차트보기.Name = "chk최신초진차트보기"
        Me.chk최신초진차트보기.Size = New System.Drawing.Size(138, 17)
        Me.chk최신초진차트보기.TabIndex = 100
        Me.chk최신초진차트보기.Text = "최신 초진차트 보기"
        Me.chk최신초진차트보기.UseVisualStyleBackColor = True
        '
        'chk병원설정우선조회
        '
        Me.chk병원설정우선조회.AutoSize = True
        Me.chk병원설정우선조회.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk병원설정우선조회.Location = New System.Drawing.Point(3, 20)
        Me.chk병원설정우선조회.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk병원설정우선조회.Name = "chk병원설정우선조회"
        Me.chk병원설정우선조회.Size = New System.Drawing.Size(151, 17)
        Me.chk병원설정우선조회.TabIndex = 110
        Me.chk병원설정우선조회.Text = " => 병원설정우선조회"
        Me.chk병원설정우선조회.UseVisualStyleBackColor = True
        '
        'chk진료기록지최근부터
        '
        Me.chk진료기록지최근부터.AutoSize = True
        Me.chk진료기록지최근부터.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk진료기록지최근부터.Location = New System.Drawing.Point(3, 39)
        Me.chk진료기록지최근부터.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk진료기록지최근부터.Name = "chk진료기록지최근부터"
        Me.chk진료기록지최근부터.Size = New System.Drawing.Size(177, 17)
        Me.chk진료기록지최근부터.TabIndex = 103
        Me.chk진료기록지최근부터.Text = "진료기록지 최근부터 보기"
        Me.chk진료기록지최근부터.UseVisualStyleBackColor = True
        '
        'chk진료기록지작성일시보기
        '
        Me.chk진료기록지작성일시보기.AutoSize = True
        Me.chk진료기록지작성일시보기.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk진료기록지작성일시보기.Location = New System.Drawing.Point(3, 58)
        Me.chk진료기록지작성일시보기.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk진료기록지작성일시보기.Name = "chk진료기록지작성일시보기"
        Me.chk진료기록지작성일시보기.Size = New System.Drawing.Size(177, 17)
        Me.chk진료기록지작성일시보기.TabIndex = 106
        Me.chk진료기록지작성일시보기.Text = "진료기록지 작성일시 보기"
        Me.chk진료기록지작성일시보기.UseVisualStyleBackColor = True
        '
        'chk월집계
        '
        Me.chk월집계.AutoSize = True
        Me.chk월집계.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk월집계.Location = New System.Drawing.Point(3, 77)
        Me.chk월집계.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk월집계.Name = "chk월집계"
        Me.chk월집계.Size = New System.Drawing.Size(65, 17)
        Me.chk월집계.TabIndex = 99
        Me.chk월집계.Text = "월집계"
        Me.chk월집계.UseVisualStyleBackColor = True
        '
        'chk원본대조필
        '
        Me.chk원본대조필.AutoSize = True
        Me.chk원본대조필.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk원본대조필.Location = New System.Drawing.Point(3, 96)
        Me.chk원본대조필.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk원본대조필.Name = "chk원본대조필"
        Me.chk원본대조필.Size = New System.Drawing.Size(121, 17)
        Me.chk원본대조필.TabIndex = 102
        Me.chk원본대조필.Text = "원본대조필 표시"
        Me.chk원본대조필.UseVisualStyleBackColor = True
        '
        'chk미비기록관리서식
        '
        Me.chk미비기록관리서식.AutoSize = True
        Me.chk미비기록관리서식.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk미비기록관리서식.Location = New System.Drawing.Point(3, 115)
        Me.chk미비기록관리서식.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk미비기록관리서식.Name = "chk미비기록관리서식"
        Me.chk미비기록관리서식.Size = New System.Drawing.Size(130, 17)
        Me.chk미비기록관리서식.TabIndex = 50
        Me.chk미비기록관리서식.Text = "미비기록관리서식"
        Me.chk미비기록관리서식.UseVisualStyleBackColor = True
        Me.chk미비기록관리서식.Visible = False
        '
        'chk충실도관리서식
        '
        Me.chk충실도관리서식.AutoSize = True
        Me.chk충실도관리서식.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk충실도관리서식.Location = New System.Drawing.Point(3, 134)
        Me.chk충실도관리서식.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk충실도관리서식.Name = "chk충실도관리서식"
        Me.chk충실도관리서식.Size = New System.Drawing.Size(117, 17)
        Me.chk충실도관리서식.TabIndex = 49
        Me.chk충실도관리서식.Text = "충실도관리서식"
        Me.chk충실도관리서식.UseVisualStyleBackColor = True
        Me.chk충실도관리서식.Visible = False
        '
        'chk필수서식
        '
        Me.chk필수서식.AutoSize = True
        Me.chk필수서식.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk필수서식.Location = New System.Drawing.Point(3, 153)
        Me.chk필수서식.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk필수서식.Name = "chk필수서식"
        Me.chk필수서식.Size = New System.Drawing.Size(78, 17)
        Me.chk필수서식.TabIndex = 48
        Me.chk필수서식.Text = "필수서식"
        Me.chk필수서식.UseVisualStyleBackColor = True
        Me.chk필수서식.Visible = False
        '
        'chk미청구항목조회안함
        '
        Me.chk미청구항목조회안함.AutoSize = True
        Me.chk미청구항목조회안함.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk미청구항목조회안함.ForeColor = System.Drawing.Color.Red
        Me.chk미청구항목조회안함.Location = New System.Drawing.Point(3, 172)
        Me.chk미청구항목조회안함.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk미청구항목조회안함.Name = "chk미청구항목조회안함"
        Me.chk미청구항목조회안함.Size = New System.Drawing.Size(147, 17)
        Me.chk미청구항목조회안함.TabIndex = 96
        Me.chk미청구항목조회안함.Text = "미청구항목 조회안함"
        Me.chk미청구항목조회안함.UseVisualStyleBackColor = True
        '
        'chk묶음출력안함
        '
        Me.chk묶음출력안함.AutoSize = True
        Me.chk묶음출력안함.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk묶음출력안함.Location = New System.Drawing.Point(3, 191)
        Me.chk묶음출력안함.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk묶음출력안함.Name = "chk묶음출력안함"
        Me.chk묶음출력안함.Size = New System.Drawing.Size(104, 17)
        Me.chk묶음출력안함.TabIndex = 109
        Me.chk묶음출력안함.Text = "묶음출력안함"
        Me.chk묶음출력안함.UseVisualStyleBackColor = True
        '
        'chk참고사항출력안함
        '
        Me.chk참고사항출력안함.AutoSize = True
        Me.chk참고사항출력안함.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk참고사항출력안함.Location = New System.Drawing.Point(3, 210)
        Me.chk참고사항출력안함.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk참고사항출력안함.Name = "chk참고사항출력안함"
        Me.chk참고사항출력안함.Size = New System.Drawing.Size(130, 17)
        Me.chk참고사항출력안함.TabIndex = 101
        Me.chk참고사항출력안함.Text = "참고사항출력안함"
        Me.chk참고사항출력안함.UseVisualStyleBackColor = True
        '
        'chk주요증상출력안함
        '
        Me.chk주요증상출력안함.AutoSize = True
        Me.chk주요증상출력안함.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk주요증상출력안함.Location = New System.Drawing.Point(3, 229)
        Me.chk주요증상출력안함.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk주요증상출력안함.Name = "chk주요증상출력안함"
        Me.chk주요증상출력안함.Size = New System.Drawing.Size(130, 17)
        Me.chk주요증상출력안함.TabIndex = 78
        Me.chk주요증상출력안함.Text = "주요증상출력안함"
        Me.chk주요증상출력안함.UseVisualStyleBackColor = True
        '
        'chk주상병만출력
        '
        Me.chk주상병만출력.AutoSize = True
        Me.chk주상병만출력.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk주상병만출력.Location = New System.Drawing.Point(3, 248)
        Me.chk주상병만출력.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk주상병만출력.Name = "chk주상병만출력"
        Me.chk주상병만출력.Size = New System.Drawing.Size(108, 17)
        Me.chk주상병만출력.TabIndex = 98
        Me.chk주상병만출력.Text = "주상병만 출력"
        Me.chk주상병만출력.UseVisualStyleBackColor = True
        '
        'chk상병출력안함
        '
        Me.chk상병출력안함.AutoSize = True
        Me.chk상병출력안함.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk상병출력안함.Location = New System.Drawing.Point(3, 267)
        Me.chk상병출력안함.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk상병출력안함.Name = "chk상병출력안함"
        Me.chk상병출력안함.Size = New System.Drawing.Size(104, 17)
        Me.chk상병출력안함.TabIndex = 77
        Me.chk상병출력안함.Text = "상병출력안함"
        Me.chk상병출력안함.UseVisualStyleBackColor = True
        '
        'chk상병구분출력안함
        '
        Me.chk상병구분출력안함.AutoSize = True
        Me.chk상병구분출력안함.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk상병구분출력안함.Location = New System.Drawing.Point(3, 286)
        Me.chk상병구분출력안함.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk상병구분출력안함.Name = "chk상병구분출력안함"
        Me.chk상병구분출력안함.Size = New System.Drawing.Size(258, 17)
        Me.chk상병구분출력안함.TabIndex = 116
        Me.chk상병구분출력안함.Text = "초진차트 상병구분(주/부상병) 출력안함"
        Me.chk상병구분출력안함.UseVisualStyleBackColor = True
        '
        'chkNotShrinkToFit
        '
        Me.chkNotShrinkToFit.AutoSize = True
        Me.chkNotShrinkToFit.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkNotShrinkToFit.Location = New System.Drawing.Point(3, 305)
        Me.chkNotShrinkToFit.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chkNotShrinkToFit.Name = "chkNotShrinkToFit"
        Me.chkNotShrinkToFit.Size = New System.Drawing.Size(267, 17)
        Me.chkNotShrinkToFit.TabIndex = 105
        Me.chkNotShrinkToFit.Text = "출력시 글씨 크기 자동 조정기능 사용안함"
        Me.chkNotShrinkToFit.UseVisualStyleBackColor = True
        '
        'chk대용량출력PDF
        '
        Me.chk대용량출력PDF.AutoSize = True
        Me.chk대용량출력PDF.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk대용량출력PDF.Location = New System.Drawing.Point(3, 324)
        Me.chk대용량출력PDF.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk대용량출력PDF.Name = "chk대용량출력PDF"
        Me.chk대용량출력PDF.Size = New System.Drawing.Size(200, 17)
        Me.chk대용량출력PDF.TabIndex = 104
        Me.chk대용량출력PDF.Text = "대용량출력 PDF출력방식 설정"
        Me.chk대용량출력PDF.UseVisualStyleBackColor = True
        Me.chk대용량출력PDF.Visible = False
        '
        'chk제증명출력주민표시
        '
        Me.chk제증명출력주민표시.AutoSize = True
        Me.chk제증명출력주민표시.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk제증명출력주민표시.Location = New System.Drawing.Point(3, 343)
        Me.chk제증명출력주민표시.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk제증명출력주민표시.Name = "chk제증명출력주민표시"
        Me.chk제증명출력주민표시.Size = New System.Drawing.Size(198, 17)
        Me.chk제증명출력주민표시.TabIndex = 107
        Me.chk제증명출력주민표시.Text = "제증명 출력 시 주민번호 표시"
        Me.chk제증명출력주민표시.UseVisualStyleBackColor = True
        '
        'chk초진차트시간표시
        '
        Me.chk초진차트시간표시.AutoSize = True
        Me.chk초진차트시간표시.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk초진차트시간표시.Location = New System.Drawing.Point(3, 362)
        Me.chk초진차트시간표시.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk초진차트시간표시.Name = "chk초진차트시간표시"
        Me.chk초진차트시간표시.Size = New System.Drawing.Size(138, 17)
        Me.chk초진차트시간표시.TabIndex = 108
        Me.chk초진차트시간표시.Text = "초진차트 시간 표시"
        Me.chk초진차트시간표시.UseVisualStyleBackColor = True
        '
        'chk선택된항목만보기
        '
        Me.chk선택된항목만보기.AutoSize = True
        Me.chk선택된항목만보기.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk선택된항목만보기.Location = New System.Drawing.Point(3, 381)
        Me.chk선택된항목만보기.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk선택된항목만보기.Name = "chk선택된항목만보기"
        Me.chk선택된항목만보기.Size = New System.Drawing.Size(138, 17)
        Me.chk선택된항목만보기.TabIndex = 112
        Me.chk선택된항목만보기.Text = "선택된 항목만 보기"
        Me.chk선택된항목만보기.UseVisualStyleBackColor = True
        '
        'chkTabDockLeft
        '
        Me.chkTabDockLeft.AutoSize = True
        Me.chkTabDockLeft.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkTabDockLeft.Location = New System.Drawing.Point(3, 400)
        Me.chkTabDockLeft.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chkTabDockLeft.Name = "chkTabDockLeft"
        Me.chkTabDockLeft.Size = New System.Drawing.Size(116, 17)
        Me.chkTabDockLeft.TabIndex = 114
        Me.chkTabDockLeft.Text = "탭 상단 => 좌측"
        Me.chkTabDockLeft.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbYongdo)
        Me.Panel1.Controls.Add(Me.chkCover)
        Me.Panel1.Location = New System.Drawing.Point(3, 419)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(227, 30)
        Me.Panel1.TabIndex = 100
        '
        'cmbYongdo
        '
        Me.cmbYongdo.DisplayMember = "Text"
        Me.cmbYongdo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbYongdo.Enabled = False
        Me.cmbYongdo.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbYongdo.FormattingEnabled = True
        Me.cmbYongdo.ItemHeight = 17
        Me.cmbYongdo.Location = New System.Drawing.Point(77, 4)
        Me.cmbYongdo.Name = "cmbYongdo"
        Me.cmbYongdo.Size = New System.Drawing.Size(127, 23)
        Me.cmbYongdo.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmbYongdo.TabIndex = 95
        '
        'chkCover
        '
        Me.chkCover.AutoSize = True
        Me.chkCover.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkCover.Location = New System.Drawing.Point(0, 8)
        Me.chkCover.Name = "chkCover"
        Me.chkCover.Size = New System.Drawing.Size(78, 17)
        Me.chkCover.TabIndex = 88
        Me.chkCover.Tag = "0"
        Me.chkCover.Text = "표지출력"
        Me.chkCover.UseVisualStyleBackColor = True
        '
        'StackPanel1
        '
        Me.StackPanel1.Controls.Add(Me.LabelControl1)
        Me.StackPanel1.Controls.Add(Me.btnEditPDFPath)
        Me.StackPanel1.Location = New System.Drawing.Point(3, 453)
        Me.StackPanel1.Name = "StackPanel1"
        Me.StackPanel1.Size = New System.Drawing.Size(279, 30)
        Me.StackPanel1.TabIndex = 111
        '
        'LabelControl1
        '
        Me.LabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl1.ImageOptions.SvgImage = CType(resources.GetObject("LabelControl1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.LabelControl1.ImageOptions.SvgImageSize = New System.Drawing.Size(10, 10)
        Me.LabelControl1.Location = New System.Drawing.Point(3, 8)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "PDF 저장 경로"
        '
        'btnEditPDFPath
        '
        Me.btnEditPDFPath.Location = New System.Drawing.Point(103, 1)
        Me.btnEditPDFPath.Name = "btnEditPDFPath"
        EditorButtonImageOptions1.SvgImage = CType(resources.GetObject("EditorButtonImageOptions1.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        EditorButtonImageOptions1.SvgImageSize = New System.Drawing.Size(20, 20)
        EditorButtonImageOptions2.SvgImage = CType(resources.GetObject("EditorButtonImageOptions2.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        EditorButtonImageOptions2.SvgImageSize = New System.Drawing.Size(20, 20)
        Me.btnEditPDFPath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Cancel", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Open", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnEditPDFPath.Properties.ReadOnly = True
        Me.btnEditPDFPath.Size = New System.Drawing.Size(170, 28)
        Me.btnEditPDFPath.TabIndex = 0
        '
        'StackPanel2
        '
        Me.StackPanel2.Controls.Add(Me.LabelControl2)
        Me.StackPanel2.Controls.Add(Me.LabelControl3)
        Me.StackPanel2.Controls.Add(Me.seIbDays)
        Me.StackPanel2.Controls.Add(Me.LabelControl4)
        Me.StackPanel2.Controls.Add(Me.seWeDays)
        Me.StackPanel2.Location = New System.Drawing.Point(3, 489)
        Me.StackPanel2.Name = "StackPanel2"
        Me.StackPanel2.Size = New System.Drawing.Size(291, 30)
        Me.StackPanel2.TabIndex = 113
        '
        'LabelControl2
        '
        Me.LabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl2.ImageOptions.SvgImage = CType(resources.GetObject("LabelControl2.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.LabelControl2.ImageOptions.SvgImageSize = New System.Drawing.Size(10, 10)
        Me.LabelControl2.Location = New System.Drawing.Point(3, 8)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "기본조회일수"
        '
        'LabelControl3
        '
        Me.LabelControl3.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl3.ImageOptions.SvgImage = CType(resources.GetObject("LabelControl3.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.LabelControl3.ImageOptions.SvgImageSize = New System.Drawing.Size(5, 5)
        Me.LabelControl3.Location = New System.Drawing.Point(96, 9)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(34, 12)
        Me.LabelControl3.TabIndex = 1
        Me.LabelControl3.Text = "입원"
        '
        'seIbDays
        '
        Me.seIbDays.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seIbDays.Location = New System.Drawing.Point(136, 5)
        Me.seIbDays.Name = "seIbDays"
        Me.seIbDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.seIbDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.seIbDays.Properties.IsFloatValue = False
        Me.seIbDays.Properties.MaskSettings.Set("mask", "N00")
        Me.seIbDays.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.seIbDays.Size = New System.Drawing.Size(48, 20)
        Me.seIbDays.TabIndex = 3
        '
        'LabelControl4
        '
        Me.LabelControl4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl4.ImageOptions.SvgImage = CType(resources.GetObject("LabelControl4.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.LabelControl4.ImageOptions.SvgImageSize = New System.Drawing.Size(5, 5)
        Me.LabelControl4.Location = New System.Drawing.Point(190, 9)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(34, 12)
        Me.LabelControl4.TabIndex = 2
        Me.LabelControl4.Text = "외래"
        '
        'seWeDays
        '
        Me.seWeDays.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seWeDays.Location = New System.Drawing.Point(230, 5)
        Me.seWeDays.Name = "seWeDays"
        Me.seWeDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.seWeDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.seWeDays.Properties.IsFloatValue = False
        Me.seWeDays.Properties.MaskSettings.Set("mask", "N00")
        Me.seWeDays.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.seWeDays.Size = New System.Drawing.Size(48, 20)
        Me.seWeDays.TabIndex = 4
        '
        'chkJinryoYmdBase
        '
        Me.chkJinryoYmdBase.AutoSize = True
        Me.chkJinryoYmdBase.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkJinryoYmdBase.Location = New System.Drawing.Point(3, 523)
        Me.chkJinryoYmdBase.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chkJinryoYmdBase.Name = "chkJinryoYmdBase"
        Me.chkJinryoYmdBase.Size = New System.Drawing.Size(294, 30)
        Me.chkJinryoYmdBase.TabIndex = 124
        Me.chkJinryoYmdBase.Text = "기본조회일수를 과거 달력일자 기준으로 조회" & vbCrLf & "(진료실, 지원실 등 달력에서의 해당일자 기준)"
        Me.chkJinryoYmdBase.UseVisualStyleBackColor = True
        '
        'StackPanel3
        '
        Me.StackPanel3.Controls.Add(Me.optTrust0)
        Me.StackPanel3.Controls.Add(Me.optTrust1)
        Me.StackPanel3.Controls.Add(Me.optTrust2)
        Me.StackPanel3.Location = New System.Drawing.Point(3, 557)
        Me.StackPanel3.Name = "StackPanel3"
        Me.StackPanel3.Size = New System.Drawing.Size(290, 30)
        Me.StackPanel3.TabIndex = 115
        '
        'optTrust0
        '
        Me.optTrust0.AutoSize = True
        Me.optTrust0.Checked = True
        Me.optTrust0.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optTrust0.Location = New System.Drawing.Point(3, 7)
        Me.optTrust0.Name = "optTrust0"
        Me.optTrust0.Size = New System.Drawing.Size(47, 16)
        Me.optTrust0.TabIndex = 0
        Me.optTrust0.TabStop = True
        Me.optTrust0.Text = "전체"
        Me.optTrust0.UseVisualStyleBackColor = True
        '
        'optTrust1
        '
        Me.optTrust1.AutoSize = True
        Me.optTrust1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optTrust1.Location = New System.Drawing.Point(56, 7)
        Me.optTrust1.Name = "optTrust1"
        Me.optTrust1.Size = New System.Drawing.Size(119, 16)
        Me.optTrust1.TabIndex = 1
        Me.optTrust1.Text = "위탁진료관리제외"
        Me.optTrust1.UseVisualStyleBackColor = True
        '
        'optTrust2
        '
        Me.optTrust2.AutoSize = True
        Me.optTrust2.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optTrust2.Location = New System.Drawing.Point(181, 7)
        Me.optTrust2.Name = "optTrust2"
        Me.optTrust2.Size = New System.Drawing.Size(107, 16)
        Me.optTrust2.TabIndex = 2
        Me.optTrust2.Text = "위탁진료관리만"
        Me.optTrust2.UseVisualStyleBackColor = True
        '
        'chk태블릿최근보기
        '
        Me.chk태블릿최근보기.AutoSize = True
        Me.chk태블릿최근보기.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk태블릿최근보기.Location = New System.Drawing.Point(3, 591)
        Me.chk태블릿최근보기.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk태블릿최근보기.Name = "chk태블릿최근보기"
        Me.chk태블릿최근보기.Size = New System.Drawing.Size(151, 17)
        Me.chk태블릿최근보기.TabIndex = 117
        Me.chk태블릿최근보기.Text = "태블릿 최근부터 보기"
        Me.chk태블릿최근보기.UseVisualStyleBackColor = True
        '
        'chk투약주사기록지참고사항
        '
        Me.chk투약주사기록지참고사항.AutoSize = True
        Me.chk투약주사기록지참고사항.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk투약주사기록지참고사항.Location = New System.Drawing.Point(3, 610)
        Me.chk투약주사기록지참고사항.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk투약주사기록지참고사항.Name = "chk투약주사기록지참고사항"
        Me.chk투약주사기록지참고사항.Size = New System.Drawing.Size(229, 17)
        Me.chk투약주사기록지참고사항.TabIndex = 118
        Me.chk투약주사기록지참고사항.Text = "투약주사기록지 참고사항 출력안함"
        Me.chk투약주사기록지참고사항.UseVisualStyleBackColor = True
        '
        'chk간호기록지최근부터
        '
        Me.chk간호기록지최근부터.AutoSize = True
        Me.chk간호기록지최근부터.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk간호기록지최근부터.Location = New System.Drawing.Point(3, 629)
        Me.chk간호기록지최근부터.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk간호기록지최근부터.Name = "chk간호기록지최근부터"
        Me.chk간호기록지최근부터.Size = New System.Drawing.Size(177, 17)
        Me.chk간호기록지최근부터.TabIndex = 119
        Me.chk간호기록지최근부터.Text = "간호기록지 최근부터 보기"
        Me.chk간호기록지최근부터.UseVisualStyleBackColor = True
        '
        'chk경과기록지최근부터
        '
        Me.chk경과기록지최근부터.AutoSize = True
        Me.chk경과기록지최근부터.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk경과기록지최근부터.Location = New System.Drawing.Point(3, 648)
        Me.chk경과기록지최근부터.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk경과기록지최근부터.Name = "chk경과기록지최근부터"
        Me.chk경과기록지최근부터.Size = New System.Drawing.Size(177, 17)
        Me.chk경과기록지최근부터.TabIndex = 120
        Me.chk경과기록지최근부터.Text = "경과기록지 최근부터 보기"
        Me.chk경과기록지최근부터.UseVisualStyleBackColor = True
        '
        'chk지원실처리기록미처리처방제외
        '
        Me.chk지원실처리기록미처리처방제외.AutoSize = True
        Me.chk지원실처리기록미처리처방제외.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk지원실처리기록미처리처방제외.Location = New System.Drawing.Point(3, 667)
        Me.chk지원실처리기록미처리처방제외.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.chk지원실처리기록미처리처방제외.Name = "chk지원실처리기록미처리처방제외"
        Me.chk지원실처리기록미처리처방제외.Size = New System.Drawing.Size(272, 17)
        Me.chk지원실처리기록미처리처방제외.TabIndex = 121
        Me.chk지원실처리기록미처리처방제외.Text = "지원실처리기록 미처리 처방제외하고 조회"
        Me.chk지원실처리기록미처리처방제외.UseVisualStyleBackColor = True
        Me.chk지원실처리기록미처리처방제외.Visible = False
        '
        'StackPanel4
        '
        Me.StackPanel4.Controls.Add(Me.LabelControl5)
        Me.StackPanel4.Controls.Add(Me.cmbSayuSet)
        Me.StackPanel4.Location = New System.Drawing.Point(3, 688)
        Me.StackPanel4.Name = "StackPanel4"
        Me.StackPanel4.Size = New System.Drawing.Size(290, 30)
        Me.StackPanel4.TabIndex = 123
        '
        'LabelControl5
        '
        Me.LabelControl5.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl5.ImageOptions.SvgImage = CType(resources.GetObject("LabelControl5.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.LabelControl5.ImageOptions.SvgImageSize = New System.Drawing.Size(10, 10)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
