<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm열람요청관리
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CheckBoxCellType22 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm열람요청관리))
        Dim TextCellType100 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType101 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType102 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType103 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType104 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType105 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType106 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType107 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType108 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType109 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btn외래기간 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbSayu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lbl사유 = New DevComponents.DotNetBar.LabelX()
        Me.btn거절 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl년월일 = New DevComponents.DotNetBar.LabelX()
        Me.iiMonth = New DevComponents.Editors.IntegerInput()
        Me.iiDay = New DevComponents.Editors.IntegerInput()
        Me.iiYear = New DevComponents.Editors.IntegerInput()
        Me.dtiPermit = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.btn승인 = New DevComponents.DotNetBar.ButtonX()
        Me.lbl기간 = New DevComponents.DotNetBar.LabelX()
        Me.btn종료 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.cmb처리 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btnListLoad = New DevComponents.DotNetBar.ButtonX()
        Me.dtiEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtiSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.iiMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiPermit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dtiEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiSymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.PanelEx1.Controls.Add(Me.btn외래기간)
        Me.PanelEx1.Controls.Add(Me.GroupBox2)
        Me.PanelEx1.Controls.Add(Me.GroupBox1)
        Me.PanelEx1.Controls.Add(Me.btn종료)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(940, 79)
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.Style.MarginLeft = 5
        Me.PanelEx1.TabIndex = 12
        '
        'btn외래기간
        '
        Me.btn외래기간.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn외래기간.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn외래기간.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn외래기간.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn외래기간.Location = New System.Drawing.Point(803, 12)
        Me.btn외래기간.Name = "btn외래기간"
        Me.btn외래기간.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn외래기간.Size = New System.Drawing.Size(68, 60)
        Me.btn외래기간.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn외래기간.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF013)
        Me.btn외래기간.SymbolSize = 10.0!
        Me.btn외래기간.TabIndex = 251
        Me.btn외래기간.Text = "기간설정 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(외래포함)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbSayu)
        Me.GroupBox2.Controls.Add(Me.lbl사유)
        Me.GroupBox2.Controls.Add(Me.btn거절)
        Me.GroupBox2.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(307, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(314, 72)
        Me.GroupBox2.TabIndex = 250
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "거절"
        '
        'cmbSayu
        '
        Me.cmbSayu.DisplayMember = "Text"
        Me.cmbSayu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSayu.FormattingEnabled = True
        Me.cmbSayu.ItemHeight = 20
        Me.cmbSayu.Location = New System.Drawing.Point(49, 20)
        Me.cmbSayu.Name = "cmbSayu"
        Me.cmbSayu.Size = New System.Drawing.Size(198, 26)
        Me.cmbSayu.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmbSayu.TabIndex = 250
        '
        'lbl사유
        '
        Me.lbl사유.BackColor = System.Drawing.Color.Bisque
        '
        '
        '
        Me.lbl사유.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl사유.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl사유.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl사유.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl사유.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl사유.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl사유.BackgroundStyle.BorderRightWidth = 1
        Me.lbl사유.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl사유.BackgroundStyle.BorderTopWidth = 1
        Me.lbl사유.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl사유.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl사유.ForeColor = System.Drawing.Color.Black
        Me.lbl사유.Location = New System.Drawing.Point(6, 20)
        Me.lbl사유.Name = "lbl사유"
        Me.lbl사유.Size = New System.Drawing.Size(42, 25)
        Me.lbl사유.TabIndex = 249
        Me.lbl사유.Text = "사유"
        Me.lbl사유.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btn거절
        '
        Me.btn거절.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn거절.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn거절.Location = New System.Drawing.Point(249, 20)
        Me.btn거절.Name = "btn거절"
        Me.btn거절.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn거절.Size = New System.Drawing.Size(61, 25)
        Me.btn거절.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn거절.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF00D)
        Me.btn거절.SymbolSize = 10.0!
        Me.btn거절.TabIndex = 2
        Me.btn거절.Text = "거절"
        Me.btn거절.TextColor = System.Drawing.Color.Red
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl년월일)
        Me.GroupBox1.Controls.Add(Me.iiMonth)
        Me.GroupBox1.Controls.Add(Me.iiDay)
        Me.GroupBox1.Controls.Add(Me.iiYear)
        Me.GroupBox1.Controls.Add(Me.dtiPermit)
        Me.GroupBox1.Controls.Add(Me.btn승인)
        Me.GroupBox1.Controls.Add(Me.lbl기간)
        Me.GroupBox1.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(297, 72)
        Me.GroupBox1.TabIndex = 249
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "승인"
        '
        'lbl년월일
        '
        Me.lbl년월일.BackColor = System.Drawing.Color.Bisque
        '
        '
        '
        Me.lbl년월일.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl년월일.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl년월일.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl년월일.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl년월일.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl년월일.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl년월일.BackgroundStyle.BorderRightWidth = 1
        Me.lbl년월일.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl년월일.BackgroundStyle.BorderTopWidth = 1
        Me.lbl년월일.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl년월일.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl년월일.ForeColor = System.Drawing.Color.Black
        Me.lbl년월일.Location = New System.Drawing.Point(8, 46)
        Me.lbl년월일.Name = "lbl년월일"
        Me.lbl년월일.Size = New System.Drawing.Size(70, 23)
        Me.lbl년월일.TabIndex = 252
        Me.lbl년월일.Text = "년/월/일"
        Me.lbl년월일.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'iiMonth
        '
        Me.iiMonth.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiMonth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiMonth.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiMonth.Font = New System.Drawing.Font("맑은 고딕 Semilight", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.iiMonth.ForeColor = System.Drawing.Color.Black
        Me.iiMonth.Location = New System.Drawing.Point(129, 46)
        Me.iiMonth.MinValue = 0
        Me.iiMonth.Name = "iiMonth"
        Me.iiMonth.ShowUpDown = True
        Me.iiMonth.Size = New System.Drawing.Size(46, 23)
        Me.iiMonth.TabIndex = 250
        '
        'iiDay
        '
        Me.iiDay.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiDay.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiDay.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiDay.Font = New System.Drawing.Font("맑은 고딕 Semilight", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.iiDay.ForeColor = System.Drawing.Color.Black
        Me.iiDay.Location = New System.Drawing.Point(177, 46)
        Me.iiDay.MinValue = 0
        Me.iiDay.Name = "iiDay"
        Me.iiDay.ShowUpDown = True
        Me.iiDay.Size = New System.Drawing.Size(46, 23)
        Me.iiDay.TabIndex = 251
        '
        'iiYear
        '
        Me.iiYear.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiYear.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiYear.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiYear.Font = New System.Drawing.Font("맑은 고딕 Semilight", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.iiYear.ForeColor = System.Drawing.Color.Black
        Me.iiYear.Location = New System.Drawing.Point(81, 46)
        Me.iiYear.MinValue = 0
        Me.iiYear.Name = "iiYear"
        Me.iiYear.ShowUpDown = True
        Me.iiYear.Size = New System.Drawing.Size(46, 23)
        Me.iiYear.TabIndex = 249
        '
        'dtiPermit
        '
        Me.dtiPermit.AutoAdvance = True
        Me.dtiPermit.AutoSelectDate = True
        '
        '
        '
        Me.dtiPermit.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiPermit.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiPermit.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiPermit.ButtonDropDown.Visible = True
        Me.dtiPermit.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.dtiPermit.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtiPermit.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtiPermit.IsPopupCalendarOpen = False
        Me.dtiPermit.Location = New System.Drawing.Point(51, 20)
        '
        '
        '
        Me.dtiPermit.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiPermit.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtiPermit.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtiPermit.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiPermit.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiPermit.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiPermit.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiPermit.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiPermit.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiPermit.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiPermit.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtiPermit.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiPermit.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiPermit.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiPermit.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiPermit.MonthCalendar.TodayButtonVisible = True
        Me.dtiPermit.Name = "dtiPermit"
        Me.dtiPermit.Size = New System.Drawing.Size(172, 25)
        Me.dtiPermit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.dtiPermit.TabIndex = 250
        Me.dtiPermit.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'btn승인
        '
        Me.btn승인.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn승인.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn승인.Location = New System.Drawing.Point(229, 20)
        Me.btn승인.Name = "btn승인"
        Me.btn승인.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn승인.Size = New System.Drawing.Size(61, 25)
        Me.btn승인.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn승인.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF00C)
        Me.btn승인.SymbolSize = 10.0!
        Me.btn승인.TabIndex = 2
        Me.btn승인.Text = "승인"
        Me.btn승인.TextColor = System.Drawing.Color.Blue
        '
        'lbl기간
        '
        Me.lbl기간.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.lbl기간.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl기간.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl기간.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl기간.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl기간.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl기간.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl기간.BackgroundStyle.BorderRightWidth = 1
        Me.lbl기간.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl기간.BackgroundStyle.BorderTopWidth = 1
        Me.lbl기간.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl기간.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl기간.ForeColor = System.Drawing.Color.Black
        Me.lbl기간.Location = New System.Drawing.Point(8, 20)
        Me.lbl기간.Name = "lbl기간"
        Me.lbl기간.Size = New System.Drawing.Size(42, 25)
        Me.lbl기간.TabIndex = 248
        Me.lbl기간.Text = "기간"
        Me.lbl기간.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btn종료
        '
        Me.btn종료.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn종료.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn종료.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn종료.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn종료.Location = New System.Drawing.Point(876, 12)
        Me.btn종료.Name = "btn종료"
        Me.btn종료.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn종료.Size = New System.Drawing.Size(61, 60)
        Me.btn종료.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn종료.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF011)
        Me.btn종료.SymbolColor = System.Drawing.Color.Red
        Me.btn종료.SymbolSize = 10.0!
        Me.btn종료.TabIndex = 0
        Me.btn종료.Text = "종료"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnExcel)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.LabelX4)
        Me.Panel1.Controls.Add(Me.cmb처리)
        Me.Panel1.Controls.Add(Me.btnListLoad)
        Me.Panel1.Controls.Add(Me.dtiEymd)
        Me.Panel1.Controls.Add(Me.dtiSymd)
        Me.Panel1.Controls.Add(Me.LabelX3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 79)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(940, 32)
        Me.Panel1.TabIndex = 13
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExcel.Location = New System.Drawing.Point(339, 6)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnExcel.Size = New System.Drawing.Size(57, 21)
        Me.btnExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnExcel.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF1C3)
        Me.btnExcel.SymbolSize = 11.0!
        Me.btnExcel.TabIndex = 256
        Me.btnExcel.Text = "엑셀"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Location = New System.Drawing.Point(399, 6)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPrint.Size = New System.Drawing.Size(57, 21)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnPrint.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF016)
        Me.btnPrint.SymbolSize = 11.0!
        Me.btnPrint.TabIndex = 255
        Me.btnPrint.Text = "출력"
        '
        'LabelX4
        '
        Me.LabelX4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.LabelX4.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX4.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX4.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.LabelX4.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX4.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX4.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX4.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX4.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX4.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(810, 6)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(42, 20)
        Me.LabelX4.TabIndex = 254
        Me.LabelX4.Text = "처리"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'cmb처리
        '
        Me.cmb처리.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb처리.DisplayMember = "Text"
        Me.cmb처리.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb처리.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb처리.FormattingEnabled = True
        Me.cmb처리.ItemHeight = 16
        Me.cmb처리.Location = New System.Drawing.Point(854, 5)
        Me.cmb처리.Name = "cmb처리"
        Me.cmb처리.Size = New System.Drawing.Size(83, 22)
        Me.cmb처리.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmb처리.TabIndex = 253
        '
        'btnListLoad
        '
        Me.btnListLoad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnListLoad.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnListLoad.Location = New System.Drawing.Point(305, 6)
        Me.btnListLoad.Name = "btnListLoad"
        Me.btnListLoad.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnListLoad.Size = New System.Drawing.Size(31, 21)
        Me.btnListLoad.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnListLoad.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF002)
        Me.btnListLoad.SymbolSize = 13.0!
        Me.btnListLoad.TabIndex = 248
        '
        'dtiEymd
        '
        Me.dtiEymd.AutoAdvance = True
        Me.dtiEymd.AutoSelectDate = True
        '
        '
        '
        Me.dtiEymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiEymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiEymd.ButtonDropDown.Visible = True
        Me.dtiEymd.CustomFormat = "yyyy-MM-dd"
        Me.dtiEymd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtiEymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtiEymd.IsPopupCalendarOpen = False
        Me.dtiEymd.Location = New System.Drawing.Point(189, 6)
        '
        '
        '
        Me.dtiEymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiEymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtiEymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtiEymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiEymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiEymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiEymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiEymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiEymd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtiEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiEymd.MonthCalendar.TodayButtonVisible = True
        Me.dtiEymd.Name = "dtiEymd"
        Me.dtiEymd.Size = New System.Drawing.Size(114, 21)
        Me.dtiEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.dtiEymd.TabIndex = 250
        Me.dtiEymd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'dtiSymd
        '
        Me.dtiSymd.AutoAdvance = True
        Me.dtiSymd.AutoSelectDate = True
        '
        '
        '
        Me.dtiSymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiSymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiSymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiSymd.ButtonDropDown.Visible = True
        Me.dtiSymd.CustomFormat = "yyyy-MM-dd"
        Me.dtiSymd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtiSymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtiSymd.IsPopupCalendarOpen = False
        Me.dtiSymd.Location = New System.Drawing.Point(74, 6)
        '
        '
        '
        Me.dtiSymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiSymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtiSymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiSymd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtiSymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiSymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiSymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiSymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiSymd.MonthCalendar.TodayButtonVisible = True
        Me.dtiSymd.Name = "dtiSymd"
        Me.dtiSymd.Size = New System.Drawing.Size(114, 21)
        Me.dtiSymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.dtiSymd.TabIndex = 249
        Me.dtiSymd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'LabelX3
        '
        '
        '
        '
        Me.LabelX3.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX3.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX3.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.LabelX3.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX3.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX3.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX3.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX3.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX3.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(4, 6)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(69, 21)
        Me.LabelX3.TabIndex = 247
        Me.LabelX3.Text = "신청일자"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0"
        Me.sprList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprList.Location = New System.Drawing.Point(0, 111)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(940, 389)
        Me.sprList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprList.TabIndex = 245
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 11
        Me.sprList_Sheet1.RowCount = 1
        Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.NotSet
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.NotSet
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "신청일시"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "상태"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "요청자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "처리자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "차트번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "수진자명"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "시작일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "종료일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "요청사유"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "요청승인기간"
        Me.sprList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.NotSet
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        CheckBoxCellType22.Picture.False = CType(resources.GetObject("resource.False"), System.Drawing.Image)
        CheckBoxCellType22.Picture.FalseDisabled = CType(resources.GetObject("resource.FalseDisabled"), System.Drawing.Image)
        CheckBoxCellType22.Picture.FalsePressed = CType(resources.GetObject("resource.FalsePressed"), System.Drawing.Image)
        CheckBoxCellType22.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        CheckBoxCellType22.Picture.TrueDisabled = CType(resources.GetObject("resource.TrueDisabled"), System.Drawing.Image)
        CheckBoxCellType22.Picture.TruePressed = CType(resources.GetObject("resource.TruePressed"), System.Drawing.Image)
        Me.sprList_Sheet1.Columns.Get(0).CellType = CheckBoxCellType22
        Me.sprList_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "C"
        Me.sprList_Sheet1.Columns.Get(0).Locked = False
        Me.sprList_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 20.0!
        TextCellType100.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(1).CellType = TextCellType100
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "신청일시"
        Me.sprList_Sheet1.Columns.Get(1).Locked = False
        Me.sprList_Sheet1.Columns.Get(1).Tag = "신청일시"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 140.0!
        TextCellType101.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(2).CellType = TextCellType101
        Me.sprList_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "상태"
        Me.sprList_Sheet1.Columns.Get(2).Locked = False
        Me.sprList_Sheet1.Columns.Get(2).Tag = "상태"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 40.0!
        TextCellType102.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(3).CellType = TextCellType102
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(3).Label = "요청자"
        Me.sprList_Sheet1.Columns.Get(3).Locked = False
        Me.sprList_Sheet1.Columns.Get(3).Tag = "요청자"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 78.0!
        TextCellType103.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(4).CellType = TextCellType103
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(4).Label = "처리자"
        Me.sprList_Sheet1.Columns.Get(4).Locked = False
        Me.sprList_Sheet1.Columns.Get(4).Tag = "처리자"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 78.0!
        TextCellType104.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(5).CellType = TextCellType104
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(5).Locked = False
        Me.sprList_Sheet1.Columns.Get(5).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType105.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(6).CellType = TextCellType105
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(6).Label = "수진자명"
        Me.sprList_Sheet1.Columns.Get(6).Locked = False
        Me.sprList_Sheet1.Columns.Get(6).Tag = "수진자명"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 75.0!
        TextCellType106.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(7).CellType = TextCellType106
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Label = "시작일자"
        Me.sprList_Sheet1.Columns.Get(7).Locked = False
        Me.sprList_Sheet1.Columns.Get(7).Tag = "시작일자"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 75.0!
        TextCellType107.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(8).CellType = TextCellType107
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Label = "종료일자"
        Me.sprList_Sheet1.Columns.Get(8).Locked = False
        Me.sprList_Sheet1.Columns.Get(8).Tag = "종료일자"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 75.0!
        TextCellType108.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(9).CellType = TextCellType108
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(9).Label = "요청사유"
        Me.sprList_Sheet1.Columns.Get(9).Locked = False
        Me.sprList_Sheet1.Columns.Get(9).Tag = "요청사유"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Width = 135.0!
        TextCellType109.ReadOnly = True
        Me.sprList_Sheet1.Columns.Get(10).CellType = TextCellType109
        Me.sprList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Label = "요청승인기간"
        Me.sprList_Sheet1.Columns.Get(10).Locked = False
        Me.sprList_Sheet1.Columns.Get(10).Tag = "요청승인기간"
        Me.sprList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Width = 110.0!
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.NotSet
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.NotSet
        Me.sprList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.NotSet
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.NotSet
        Me.sprList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frm열람요청관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(940, 500)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm열람요청관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "열람요청관리"
        Me.PanelEx1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.iiMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiPermit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dtiEymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiSymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btn승인 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn종료 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnListLoad As DevComponents.DotNetBar.ButtonX
    Public WithEvents dtiEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents dtiSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl사유 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn거절 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents dtiPermit As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents lbl기간 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmb처리 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmbSayu As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents iiMonth As DevComponents.Editors.IntegerInput
    Friend WithEvents iiYear As DevComponents.Editors.IntegerInput
    Friend WithEvents iiDay As DevComponents.Editors.IntegerInput
    Friend WithEvents lbl년월일 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn외래기간 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
End Class
