<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm청구환자리스트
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
        Dim FlatFocusIndicatorRenderer1 As FarPoint.Win.Spread.FlatFocusIndicatorRenderer = New FarPoint.Win.Spread.FlatFocusIndicatorRenderer()
        Dim FpScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FpScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FpScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FpScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm청구환자리스트))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btn조회 = New DevComponents.DotNetBar.ButtonX()
        Me.dtpSYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.btn추가 = New DevComponents.DotNetBar.ButtonX()
        Me.btn종료 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.spr차수리스트 = New FarPoint.Win.Spread.FpSpread()
        Me.spr차수리스트_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.spr환자리스트 = New FarPoint.Win.Spread.FpSpread()
        Me.spr환자리스트_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx1.SuspendLayout()
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.spr차수리스트, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr차수리스트_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.spr환자리스트, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr환자리스트_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btn조회)
        Me.PanelEx1.Controls.Add(Me.dtpSYmd)
        Me.PanelEx1.Controls.Add(Me.LabelX7)
        Me.PanelEx1.Controls.Add(Me.btn추가)
        Me.PanelEx1.Controls.Add(Me.btn종료)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(527, 28)
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.Style.MarginLeft = 5
        Me.PanelEx1.TabIndex = 8
        '
        'btn조회
        '
        Me.btn조회.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn조회.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn조회.Location = New System.Drawing.Point(173, 2)
        Me.btn조회.Name = "btn조회"
        Me.btn조회.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn조회.Size = New System.Drawing.Size(61, 24)
        Me.btn조회.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn조회.Symbol = ChrW(&HF002)
        Me.btn조회.SymbolSize = 10.0!
        Me.btn조회.TabIndex = 110
        Me.btn조회.Text = "조회"
        '
        'dtpSYmd
        '
        Me.dtpSYmd.AutoAdvance = True
        Me.dtpSYmd.AutoSelectDate = True
        '
        '
        '
        Me.dtpSYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpSYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpSYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpSYmd.ButtonDropDown.Visible = True
        Me.dtpSYmd.CustomFormat = "yyyy-MM"
        Me.dtpSYmd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpSYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Near
        Me.dtpSYmd.IsPopupCalendarOpen = False
        Me.dtpSYmd.Location = New System.Drawing.Point(75, 4)
        '
        '
        '
        '
        '
        '
        Me.dtpSYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpSYmd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpSYmd.Name = "dtpSYmd"
        Me.dtpSYmd.Size = New System.Drawing.Size(96, 21)
        Me.dtpSYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpSYmd.TabIndex = 109
        Me.dtpSYmd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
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
        Me.LabelX7.Location = New System.Drawing.Point(3, 3)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(69, 22)
        Me.LabelX7.TabIndex = 108
        Me.LabelX7.Text = "청구년월"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btn추가
        '
        Me.btn추가.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn추가.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn추가.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn추가.Location = New System.Drawing.Point(400, 2)
        Me.btn추가.Name = "btn추가"
        Me.btn추가.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn추가.Size = New System.Drawing.Size(61, 24)
        Me.btn추가.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn추가.Symbol = ChrW(&HF00C)
        Me.btn추가.SymbolSize = 10.0!
        Me.btn추가.TabIndex = 2
        Me.btn추가.Text = "추가"
        '
        'btn종료
        '
        Me.btn종료.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn종료.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn종료.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn종료.Location = New System.Drawing.Point(463, 2)
        Me.btn종료.Name = "btn종료"
        Me.btn종료.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn종료.Size = New System.Drawing.Size(61, 24)
        Me.btn종료.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn종료.Symbol = ChrW(&HF011)
        Me.btn종료.SymbolSize = 10.0!
        Me.btn종료.TabIndex = 0
        Me.btn종료.Text = "종료"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.spr차수리스트)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 171)
        Me.Panel1.TabIndex = 9
        '
        'spr차수리스트
        '
        Me.spr차수리스트.AccessibleDescription = "spr차수리스트, Sheet1, Row 0, Column 0, "
        Me.spr차수리스트.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spr차수리스트.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.spr차수리스트.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr차수리스트.HorizontalScrollBar.Name = ""
        FpScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FpScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FpScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.spr차수리스트.HorizontalScrollBar.Renderer = FpScrollBarRenderer1
        Me.spr차수리스트.HorizontalScrollBar.TabIndex = 28
        Me.spr차수리스트.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spr차수리스트.Location = New System.Drawing.Point(0, 23)
        Me.spr차수리스트.Name = "spr차수리스트"
        Me.spr차수리스트.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr차수리스트_Sheet1})
        Me.spr차수리스트.Size = New System.Drawing.Size(527, 148)
        Me.spr차수리스트.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016Colorful
        Me.spr차수리스트.TabIndex = 1
        Me.spr차수리스트.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr차수리스트.VerticalScrollBar.Name = ""
        FpScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FpScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FpScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.spr차수리스트.VerticalScrollBar.Renderer = FpScrollBarRenderer2
        Me.spr차수리스트.VerticalScrollBar.TabIndex = 29
        '
        'spr차수리스트_Sheet1
        '
        Me.spr차수리스트_Sheet1.Reset()
        Me.spr차수리스트_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr차수리스트_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr차수리스트_Sheet1.ColumnCount = 7
        Me.spr차수리스트_Sheet1.RowCount = 1
        Me.spr차수리스트_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr차수리스트_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr차수리스트_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016Colorful"
        Me.spr차수리스트_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr차수리스트_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr차수리스트_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr차수리스트_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016Colorful"
        Me.spr차수리스트_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr차수리스트_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.spr차수리스트_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "외/입"
        Me.spr차수리스트_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "차수"
        Me.spr차수리스트_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구구분"
        Me.spr차수리스트_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "유형"
        Me.spr차수리스트_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "청구단위"
        Me.spr차수리스트_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구유형"
        Me.spr차수리스트_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr차수리스트_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr차수리스트_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016Colorful"
        Me.spr차수리스트_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr차수리스트_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr차수리스트_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(0).Label = "구분"
        Me.spr차수리스트_Sheet1.Columns.Get(0).Locked = True
        Me.spr차수리스트_Sheet1.Columns.Get(0).Tag = "구분"
        Me.spr차수리스트_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(0).Width = 35.0!
        Me.spr차수리스트_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spr차수리스트_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(1).Label = "외/입"
        Me.spr차수리스트_Sheet1.Columns.Get(1).Locked = True
        Me.spr차수리스트_Sheet1.Columns.Get(1).Tag = "외/입"
        Me.spr차수리스트_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(1).Width = 40.0!
        Me.spr차수리스트_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.spr차수리스트_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(2).Label = "차수"
        Me.spr차수리스트_Sheet1.Columns.Get(2).Locked = True
        Me.spr차수리스트_Sheet1.Columns.Get(2).Tag = "차수"
        Me.spr차수리스트_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(2).Width = 35.0!
        Me.spr차수리스트_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.spr차수리스트_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(3).Label = "청구구분"
        Me.spr차수리스트_Sheet1.Columns.Get(3).Locked = True
        Me.spr차수리스트_Sheet1.Columns.Get(3).Tag = "청구구분"
        Me.spr차수리스트_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(3).Width = 130.0!
        Me.spr차수리스트_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.spr차수리스트_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr차수리스트_Sheet1.Columns.Get(4).Label = "유형"
        Me.spr차수리스트_Sheet1.Columns.Get(4).Locked = True
        Me.spr차수리스트_Sheet1.Columns.Get(4).Tag = "유형"
        Me.spr차수리스트_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(4).Width = 80.0!
        Me.spr차수리스트_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.spr차수리스트_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(5).Label = "청구단위"
        Me.spr차수리스트_Sheet1.Columns.Get(5).Locked = True
        Me.spr차수리스트_Sheet1.Columns.Get(5).Tag = "청구단위"
        Me.spr차수리스트_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.spr차수리스트_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(6).Label = "청구유형"
        Me.spr차수리스트_Sheet1.Columns.Get(6).Locked = True
        Me.spr차수리스트_Sheet1.Columns.Get(6).Tag = "청구유형"
        Me.spr차수리스트_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr차수리스트_Sheet1.Columns.Get(6).Width = 90.0!
        Me.spr차수리스트_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr차수리스트_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr차수리스트_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016Colorful"
        Me.spr차수리스트_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr차수리스트_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr차수리스트_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr차수리스트_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016Colorful"
        Me.spr차수리스트_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr차수리스트_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr차수리스트_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr차수리스트_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr차수리스트_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016Colorful"
        Me.spr차수리스트_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr차수리스트_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr차수리스트_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr차수리스트_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016Colorful"
        Me.spr차수리스트_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr차수리스트_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX1.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(0, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(527, 23)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "  ◆ 차수리스트"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 199)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(527, 3)
        Me.Splitter1.TabIndex = 10
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.spr환자리스트)
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 202)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(527, 438)
        Me.Panel2.TabIndex = 11
        '
        'spr환자리스트
        '
        Me.spr환자리스트.AccessibleDescription = "spr환자리스트, Sheet1, Row 0, Column 0, "
        Me.spr환자리스트.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spr환자리스트.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.spr환자리스트.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr환자리스트.HorizontalScrollBar.Name = ""
        FpScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FpScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FpScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.spr환자리스트.HorizontalScrollBar.Renderer = FpScrollBarRenderer3
        Me.spr환자리스트.HorizontalScrollBar.TabIndex = 40
        Me.spr환자리스트.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spr환자리스트.Location = New System.Drawing.Point(0, 23)
        Me.spr환자리스트.Name = "spr환자리스트"
        Me.spr환자리스트.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr환자리스트_Sheet1})
        Me.spr환자리스트.Size = New System.Drawing.Size(527, 415)
        Me.spr환자리스트.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016Colorful
        Me.spr환자리스트.TabIndex = 2
        Me.spr환자리스트.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr환자리스트.VerticalScrollBar.Name = ""
        FpScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FpScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FpScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.spr환자리스트.VerticalScrollBar.Renderer = FpScrollBarRenderer4
        Me.spr환자리스트.VerticalScrollBar.TabIndex = 41
        '
        'spr환자리스트_Sheet1
        '
        Me.spr환자리스트_Sheet1.Reset()
        Me.spr환자리스트_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr환자리스트_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr환자리스트_Sheet1.ColumnCount = 6
        Me.spr환자리스트_Sheet1.RowCount = 1
        Me.spr환자리스트_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr환자리스트_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr환자리스트_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016Colorful"
        Me.spr환자리스트_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr환자리스트_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr환자리스트_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr환자리스트_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016Colorful"
        Me.spr환자리스트_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr환자리스트_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.spr환자리스트_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.spr환자리스트_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.spr환자리스트_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.spr환자리스트_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "시작일자"
        Me.spr환자리스트_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "종료일자"
        Me.spr환자리스트_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr환자리스트_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr환자리스트_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016Colorful"
        Me.spr환자리스트_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr환자리스트_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.spr환자리스트_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(0).Label = "C"
        Me.spr환자리스트_Sheet1.Columns.Get(0).Locked = False
        Me.spr환자리스트_Sheet1.Columns.Get(0).Tag = "C"
        Me.spr환자리스트_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(0).Width = 20.0!
        Me.spr환자리스트_Sheet1.Columns.Get(1).CellType = TextCellType8
        Me.spr환자리스트_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.spr환자리스트_Sheet1.Columns.Get(1).Locked = True
        Me.spr환자리스트_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.spr환자리스트_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(1).Width = 90.0!
        Me.spr환자리스트_Sheet1.Columns.Get(2).CellType = TextCellType9
        Me.spr환자리스트_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(2).Label = "유형"
        Me.spr환자리스트_Sheet1.Columns.Get(2).Locked = True
        Me.spr환자리스트_Sheet1.Columns.Get(2).Tag = "유형"
        Me.spr환자리스트_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(2).Width = 90.0!
        Me.spr환자리스트_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr환자리스트_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.spr환자리스트_Sheet1.Columns.Get(3).Locked = True
        Me.spr환자리스트_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.spr환자리스트_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(3).Width = 90.0!
        Me.spr환자리스트_Sheet1.Columns.Get(4).CellType = TextCellType10
        Me.spr환자리스트_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(4).Label = "시작일자"
        Me.spr환자리스트_Sheet1.Columns.Get(4).Locked = True
        Me.spr환자리스트_Sheet1.Columns.Get(4).Tag = "시작일자"
        Me.spr환자리스트_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(4).Width = 90.0!
        Me.spr환자리스트_Sheet1.Columns.Get(5).CellType = TextCellType11
        Me.spr환자리스트_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(5).Label = "종료일자"
        Me.spr환자리스트_Sheet1.Columns.Get(5).Locked = True
        Me.spr환자리스트_Sheet1.Columns.Get(5).Tag = "종료일자"
        Me.spr환자리스트_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr환자리스트_Sheet1.Columns.Get(5).Width = 90.0!
        Me.spr환자리스트_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr환자리스트_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr환자리스트_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016Colorful"
        Me.spr환자리스트_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr환자리스트_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr환자리스트_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr환자리스트_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016Colorful"
        Me.spr환자리스트_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr환자리스트_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr환자리스트_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr환자리스트_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr환자리스트_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016Colorful"
        Me.spr환자리스트_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr환자리스트_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr환자리스트_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr환자리스트_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016Colorful"
        Me.spr환자리스트_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr환자리스트_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX2.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(0, 0)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(527, 23)
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "  ◆ 환자리스트"
        '
        'frm청구환자리스트
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(527, 640)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm청구환자리스트"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm청구환자리스트"
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.spr차수리스트, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr차수리스트_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.spr환자리스트, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr환자리스트_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btn추가 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn종료 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn조회 As DevComponents.DotNetBar.ButtonX
    Public WithEvents dtpSYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents spr차수리스트 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr차수리스트_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents spr환자리스트 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr환자리스트_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
