Partial Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.LabelX6.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX6.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX6.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX6.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(4, 79)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(46, 23)
        Me.LabelX6.TabIndex = 115
        Me.LabelX6.Text = "진료실"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btn열람요청
        '
        Me.btn열람요청.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn열람요청.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btn열람요청.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn열람요청.Location = New System.Drawing.Point(238, 53)
        Me.btn열람요청.Name = "btn열람요청"
        Me.btn열람요청.Size = New System.Drawing.Size(78, 23)
        Me.btn열람요청.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn열람요청.TabIndex = 114
        Me.btn열람요청.Text = "열람요청"
        Me.btn열람요청.TextColor = System.Drawing.Color.White
        Me.btn열람요청.Visible = False
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX1.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.LabelX1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(4, 29)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(46, 21)
        Me.LabelX1.TabIndex = 104
        Me.LabelX1.Text = "기간"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'cmbWeibgu
        '
        Me.cmbWeibgu.DisplayMember = "Text"
        Me.cmbWeibgu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWeibgu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeibgu.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbWeibgu.FormattingEnabled = True
        Me.cmbWeibgu.ItemHeight = 17
        Me.cmbWeibgu.Location = New System.Drawing.Point(51, 53)
        Me.cmbWeibgu.Name = "cmbWeibgu"
        Me.cmbWeibgu.Size = New System.Drawing.Size(66, 23)
        Me.cmbWeibgu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbWeibgu.TabIndex = 37
        '
        'btn선택취소
        '
        Me.btn선택취소.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn선택취소.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn선택취소.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn선택취소.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn선택취소.Location = New System.Drawing.Point(381, 28)
        Me.btn선택취소.Name = "btn선택취소"
        Me.btn선택취소.Size = New System.Drawing.Size(23, 23)
        Me.btn선택취소.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn선택취소.Symbol = ChrW(&HF00D)
        Me.btn선택취소.SymbolSize = 13.0!
        Me.btn선택취소.TabIndex = 113
        Me.btn선택취소.TextColor = System.Drawing.Color.DarkSlateGray
        '
        'cmbYuhyung
        '
        Me.cmbYuhyung.DisplayMember = "Text"
        Me.cmbYuhyung.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbYuhyung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYuhyung.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbYuhyung.FormattingEnabled = True
        Me.cmbYuhyung.ItemHeight = 17
        Me.cmbYuhyung.Location = New System.Drawing.Point(165, 53)
        Me.cmbYuhyung.Name = "cmbYuhyung"
        Me.cmbYuhyung.Size = New System.Drawing.Size(72, 23)
        Me.cmbYuhyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbYuhyung.TabIndex = 79
        '
        'btn선택조회
        '
        Me.btn선택조회.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn선택조회.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn선택조회.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn선택조회.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn선택조회.Location = New System.Drawing.Point(318, 28)
        Me.btn선택조회.Name = "btn선택조회"
        Me.btn선택조회.Size = New System.Drawing.Size(61, 23)
        Me.btn선택조회.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn선택조회.Symbol = ChrW(&HF00C)
        Me.btn선택조회.SymbolSize = 13.0!
        Me.btn선택조회.TabIndex = 112
        Me.btn선택조회.Text = "서식"
        Me.btn선택조회.TextColor = System.Drawing.Color.DarkSlateGray
        '
        'dtpEymd
        '
        Me.dtpEymd.AutoAdvance = True
        Me.dtpEymd.AutoSelectDate = True
        Me.dtpEymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEymd.ButtonDropDown.Visible = True
        Me.dtpEymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtpEymd.IsPopupCalendarOpen = False
        Me.dtpEymd.Location = New System.Drawing.Point(165, 29)
        Me.dtpEymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEymd.MonthCalendar.ClearButtonVisible = True
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.DaySize = New System.Drawing.Size(29, 18)
        Me.dtpEymd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(113, 21)
        Me.dtpEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpEymd.TabIndex = 94
        Me.dtpEymd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'dtpSYmd
        '
        Me.dtpSYmd.AutoAdvance = True
        Me.dtpSYmd.AutoSelectDate = True
        Me.dtpSYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpSYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpSYmd.ButtonDropDown.Visible = True
        Me.dtpSYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtpSYmd.IsPopupCalendarOpen = False
        Me.dtpSYmd.Location = New System.Drawing.Point(51, 29)
        Me.dtpSYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpSYmd.MonthCalendar.ClearButtonVisible = True
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpSYmd.Name = "dtpSYmd"
        Me.dtpSYmd.Size = New System.Drawing.Size(113, 21)
        Me.dtpSYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpSYmd.TabIndex = 93
        Me.dtpSYmd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX2.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX2.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.LabelX2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX2.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX2.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX2.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(118, 53)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(46, 23)
        Me.LabelX2.TabIndex = 98
        Me.LabelX2.Text = "유형"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnEMRSetting
        '
        Me.btnEMRSetting.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnEMRSetting.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnEMRSetting.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnEMRSetting.Location = New System.Drawing.Point(318, 53)
        Me.btnEMRSetting.Name = "btnEMRSetting"
        Me.btnEMRSetting.Size = New System.Drawing.Size(86, 23)
        Me.btnEMRSetting.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnEMRSetting.Symbol = ChrW(&HF013)
        Me.btnEMRSetting.SymbolSize = 10.0!
        Me.btnEMRSetting.TabIndex = 96
        Me.btnEMRSetting.Text = "설정"
        Me.btnEMRSetting.TextColor = System.Drawing.Color.White
        '
        'LabelX21
        '
        Me.LabelX21.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX21.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX21.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.LabelX21.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX21.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX21.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX21.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX21.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX21.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX21.ForeColor = System.Drawing.Color.Black
        Me.LabelX21.Location = New System.Drawing.Point(4, 53)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(46, 23)
        Me.LabelX21.TabIndex = 97
        Me.LabelX21.Text = "외/입"
        Me.LabelX21.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSearch, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPDF, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdExit, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn출력, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdCancel, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 244)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(408, 31)
        Me.TableLayoutPanel1.TabIndex = 121
        '
        'cmdSearch
        '
        Me.cmdSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdSearch.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdSearch.Location = New System.Drawing.Point(2, 2)
        Me.cmdSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdSearch.Size = New System.Drawing.Size(77, 27)
        Me.cmdSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdSearch.Symbol = ChrW(&HF144)
        Me.cmdSearch.SymbolColor = System.Drawing.Color.Black
        Me.cmdSearch.SymbolSize = 12.0!
        Me.cmdSearch.TabIndex = 46
        Me.cmdSearch.Text = "조회"
        '
        'btnPDF
        '
        Me.btnPDF.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPDF.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPDF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPDF.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPDF.Location = New System.Drawing.Point(245, 2)
        Me.btnPDF.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPDF.Size = New System.Drawing.Size(77, 27)
        Me.btnPDF.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPDF.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPDF_일괄화면, Me.btnPDF_일괄리스트})
        Me.btnPDF.SubItemsExpandWidth = 15
        Me.btnPDF.Symbol = ChrW(&HF0C7)
        Me.btnPDF.SymbolSize = 12.0!
        Me.btnPDF.TabIndex = 70
        Me.btnPDF.Text = "PDF"
        Me.btnPDF.TextColor = System.Drawing.Color.Black
        '
        'btnPDF_일괄화면
        '
        Me.btnPDF_일괄화면.GlobalItem = False
        Me.btnPDF_일괄화면.Name = "btnPDF_일괄화면"
        Me.btnPDF_일괄화면.Text = "일괄저장(화면)"
        '
        'btnPDF_일괄리스트
        '
        Me.btnPDF_일괄리스트.GlobalItem = False
        Me.btnPDF_일괄리스트.Name = "btnPDF_일괄리스트"
        Me.btnPDF_일괄리스트.Text = "일괄저장(리스트)"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(326, 2)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdExit.Size = New System.Drawing.Size(80, 27)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.SubItemsExpandWidth = 15
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(192, 0, 0)
        Me.cmdExit.SymbolSize = 12.0!
        Me.cmdExit.TabIndex = 45
        Me.cmdExit.Text = "종료"
        '
        'btn출력
        '
        Me.btn출력.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn출력.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn출력.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn출력.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn출력.Location = New System.Drawing.Point(164, 2)
        Me.btn출력.Margin = New System.Windows.Forms.Padding(2)
        Me.btn출력.Name = "btn출력"
        Me.btn출력.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn출력.Size = New System.Drawing.Size(77, 27)
        Me.btn출력.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn출력_일괄화면, Me.btn출력_일괄리스트})
        Me.btn출력.SubItemsExpandWidth = 15
        Me.btn출력.Symbol = ChrW(&HF02F)
        Me.btn출력.SymbolSize = 12.0!
        Me.btn출력.TabIndex = 44
        Me.btn출력.Text = "출력"
        '
        'btn출력_일괄화면
        '
        Me.btn출력_일괄화면.GlobalItem = False
        Me.btn출력_일괄화면.Name = "btn출력_일괄화면"
        Me.btn출력_일괄화면.Text = "일괄출력(화면)"
        '
        'btn출력_일괄리스트
        '
        Me.btn출력_일괄리스트.GlobalItem = False
        Me.btn출력_일괄리스트.Name = "btn출력_일괄리스트"
        Me.btn출력_일괄리스트.Text = "일괄출력(리스트)"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCancel.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(83, 2)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdCancel.Size = New System.Drawing.Size(77, 27)
        Me.cmdCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCancel.Symbol = ChrW(&HF01E)
        Me.cmdCancel.SymbolColor = System.Drawing.Color.Black
        Me.cmdCancel.SymbolSize = 12.0!
        Me.cmdCancel.TabIndex = 43
        Me.cmdCancel.Text = "취소"
        '
        'tab개인일괄
        '
        Me.tab개인일괄.BackColor = System.Drawing.Color.Transparent
        Me.tab개인일괄.CanReorderTabs = True
        Me.tab개인일괄.Controls.Add(Me.TabControlPanel1)
        Me.tab개인일괄.Controls.Add(Me.TabControlPanel2)
        Me.tab개인일괄.Dock = System.Windows.Forms.DockStyle.Top
        Me.tab개인일괄.Location = New System.Drawing.Point(0, 0)
        Me.tab개인일괄.Name = "tab개인일괄"
        Me.tab개인일괄.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tab개인일괄.SelectedTabIndex = 0
        Me.tab개인일괄.Size = New System.Drawing.Size(408, 140)
        Me.tab개인일괄.TabIndex = 121
        Me.tab개인일괄.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.tab개인일괄.Tabs.Add(Me.tabi개인조회)
        Me.tab개인일괄.Tabs.Add(Me.tabi일괄조회)
        Me.tab개인일괄.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.txtGigan)
        Me.TabControlPanel1.Controls.Add(Me.btn입퇴원리스트)
        Me.TabControlPanel1.Controls.Add(Me.lblweib)
        Me.TabControlPanel1.Controls.Add(Me.LabelX5)
        Me.TabControlPanel1.Controls.Add(Me.LabelX4)
        Me.TabControlPanel1.Controls.Add(Me.LabelX3)
        Me.TabControlPanel1.Controls.Add(Me.txtSuname)
        Me.TabControlPanel1.Controls.Add(Me.txtBirthday)
        Me.TabControlPanel1.Controls.Add(Me.txtSex)
        Me.TabControlPanel1.Controls.Add(Me.txtChart)
        Me.TabControlPanel1.Controls.Add(Me.LabelX7)
        Me.TabControlPanel1.Controls.Add(Me.btnInjuk)
        Me.TabControlPanel1.Controls.Add(Me.btnIbTe)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(408, 114)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(142, 179, 231)
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(223, 237, 254)
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(59, 97, 156)
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.tabi개인조회
        '
        'txtGigan
        '
        Me.txtGigan.BackColor = System.Drawing.Color.Gainsboro
        Me.txtGigan.Border.Class = "TextBoxBorder"
        Me.txtGigan.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtGigan.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtGigan.Location = New System.Drawing.Point(74, 52)
        Me.txtGigan.Name = "txtGigan"
        Me.txtGigan.PreventEnterBeep = True
        Me.txtGigan.ReadOnly = True
        Me.txtGigan.Size = New System.Drawing.Size(226, 22)
        Me.txtGigan.TabIndex = 120
        '
        'btn입퇴원리스트
        '
        Me.btn입퇴원리스트.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn입퇴원리스트.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btn입퇴원리스트.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn입퇴원리스트.Location = New System.Drawing.Point(303, 52)
        Me.btn입퇴원리스트.Name = "btn입퇴원리스트"
        Me.btn입퇴원리스트.Size = New System.Drawing.Size(102, 22)
        Me.btn입퇴원리스트.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn입퇴원리스트.TabIndex = 108
        Me.btn입퇴원리스트.Text = "입퇴원 리스트"
        Me.btn입퇴원리스트.TextColor = System.Drawing.Color.White
        '
        'lblweib
        '
        Me.lblweib.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblweib.BackgroundStyle.BorderBottomWidth = 1
        Me.lblweib.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lblweib.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblweib.BackgroundStyle.BorderLeftWidth = 1
        Me.lblweib.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblweib.BackgroundStyle.BorderRightWidth = 1
        Me.lblweib.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblweib.BackgroundStyle.BorderTopWidth = 1
        Me.lblweib.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblweib.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblweib.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblweib.Location = New System.Drawing.Point(4, 52)
        Me.lblweib.Name = "lblweib"
        Me.lblweib.Size = New System.Drawing.Size(69, 22)
        Me.lblweib.TabIndex = 119
        Me.lblweib.Text = "입원"
        Me.lblweib.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX5.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX5.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.LabelX5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX5.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX5.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX5.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(141, 28)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(69, 22)
        Me.LabelX5.TabIndex = 115
        Me.LabelX5.Text = "생년월일"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX4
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
        Me.LabelX4.Location = New System.Drawing.Point(4, 28)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(69, 22)
        Me.LabelX4.TabIndex = 111
        Me.LabelX4.Text = "성/나이"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX3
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
        Me.LabelX3.Location = New System.Drawing.Point(141, 4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(69, 22)
        Me.LabelX3.TabIndex = 110
        Me.LabelX3.Text = "수진자명"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'txtSuname
        '
        Me.txtSuname.BackColor = System.Drawing.Color.Gainsboro
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSuname.Location = New System.Drawing.Point(211, 4)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.ReadOnly = True
        Me.txtSuname.Size = New System.Drawing.Size(89, 22)
        Me.txtSuname.TabIndex = 108
        '
        'txtBirthday
        '
        Me.txtBirthday.BackColor = System.Drawing.Color.Gainsboro
        Me.txtBirthday.Border.Class = "TextBoxBorder"
        Me.txtBirthday.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBirthday.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBirthday.Location = New System.Drawing.Point(211, 28)
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.PreventEnterBeep = True
        Me.txtBirthday.ReadOnly = True
        Me.txtBirthday.Size = New System.Drawing.Size(89, 22)
        Me.txtBirthday.TabIndex = 109
        '
        'txtSex
        '
        Me.txtSex.BackColor = System.Drawing.Color.Gainsboro
        Me.txtSex.Border.Class = "TextBoxBorder"
        Me.txtSex.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSex.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSex.Location = New System.Drawing.Point(74, 28)
        Me.txtSex.Name = "txtSex"
        Me.txtSex.PreventEnterBeep = True
        Me.txtSex.ReadOnly = True
        Me.txtSex.Size = New System.Drawing.Size(66, 22)
        Me.txtSex.TabIndex = 107
        '
        'txtChart
        '
        Me.txtChart.BackColor = System.Drawing.Color.White
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtChart.Location = New System.Drawing.Point(74, 4)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.Size = New System.Drawing.Size(66, 22)
        Me.txtChart.TabIndex = 106
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX7.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX7.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.LabelX7.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX7.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX7.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX7.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX7.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX7.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(4, 4)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(69, 22)
        Me.LabelX7.TabIndex = 105
        Me.LabelX7.Text = "차트번호"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnInjuk
        '
        Me.btnInjuk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnInjuk.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnInjuk.Location = New System.Drawing.Point(303, 4)
        Me.btnInjuk.Name = "btnInjuk"
        Me.btnInjuk.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnInjuk.Size = New System.Drawing.Size(51, 46)
        Me.btnInjuk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnInjuk.TabIndex = 56
        Me.btnInjuk.Text = "인적"
        '
        'btnIbTe
        '
        Me.btnIbTe.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnIbTe.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnIbTe.Location = New System.Drawing.Point(355, 4)
        Me.btnIbTe.Name = "btnIbTe"
        Me.btnIbTe.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnIbTe.Size = New System.Drawing.Size(50, 46)
        Me.btnIbTe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnIbTe.TabIndex = 57
        Me.btnIbTe.Text = "입/퇴원"
        '
        'tabi개인조회
        '
        Me.tabi개인조회.AttachedControl = Me.TabControlPanel1
        Me.tabi개인조회.Name = "tabi개인조회"
        Me.tabi개인조회.Text = "개인조회"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.btn청구환자리스트)
        Me.TabControlPanel2.Controls.Add(Me.btn진료환자리스트)
        Me.TabControlPanel2.Controls.Add(Me.btnBatch입퇴원)
        Me.TabControlPanel2.Controls.Add(Me.btnBatch인적)
        Me.TabControlPanel2.Controls.Add(Me.spr일괄조회)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(408, 114)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(142, 179, 231)
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(223, 237, 254)
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(59, 97, 156)
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 5
        Me.TabControlPanel2.TabItem = Me.tabi일괄조회
        '
        'btn청구환자리스트
        '
        Me.btn청구환자리스트.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn청구환자리스트.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn청구환자리스트.Location = New System.Drawing.Point(339, 80)
        Me.btn청구환자리스트.Name = "btn청구환자리스트"
        Me.btn청구환자리스트.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn청구환자리스트.Size = New System.Drawing.Size(67, 32)
        Me.btn청구환자리스트.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn청구환자리스트.TabIndex = 124
        Me.btn청구환자리스트.Text = "청구환자" & vbCrLf & "리스트"
        '
        'btn진료환자리스트
        '
        Me.btn진료환자리스트.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn진료환자리스트.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn진료환자리스트.Location = New System.Drawing.Point(339, 1)
        Me.btn진료환자리스트.Name = "btn진료환자리스트"
        Me.btn진료환자리스트.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn진료환자리스트.Size = New System.Drawing.Size(67, 32)
        Me.btn진료환자리스트.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn진료환자리스트.TabIndex = 123
        Me.btn진료환자리스트.Text = "진료환자" & vbCrLf & "리스트"
        '
        'btnBatch입퇴원
        '
        Me.btnBatch입퇴원.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBatch입퇴원.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnBatch입퇴원.Location = New System.Drawing.Point(339, 57)
        Me.btnBatch입퇴원.Name = "btnBatch입퇴원"
        Me.btnBatch입퇴원.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnBatch입퇴원.Size = New System.Drawing.Size(67, 22)
        Me.btnBatch입퇴원.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnBatch입퇴원.TabIndex = 122
        Me.btnBatch입퇴원.Text = "입/퇴원"
        '
        'btnBatch인적
        '
        Me.btnBatch인적.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBatch인적.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnBatch인적.Location = New System.Drawing.Point(339, 34)
        Me.btnBatch인적.Name = "btnBatch인적"
        Me.btnBatch인적.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnBatch인적.Size = New System.Drawing.Size(67, 22)
        Me.btnBatch인적.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnBatch인적.TabIndex = 121
        Me.btnBatch인적.Text = "인적"
        '
        'spr일괄조회
        '
        Me.spr일괄조회.AccessibleDescription = "spr일괄조회, Sheet1, Row 0, Column 0, "
        Me.spr일괄조회.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spr일괄조회.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr일괄조회.HorizontalScrollBar.Name = ""
    End Sub

End Class
