Partial Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEMRViewer))
        Dim FarPoint_Win_Spread_FlatScrollBarRenderer5 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FarPoint_Win_Spread_NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerFooterFlatOffice2016White")
        Dim FarPoint_Win_Spread_CellType_FlatCornerFooterRenderer1 As FarPoint.Win.Spread.CellType.FlatCornerFooterRenderer = New FarPoint.Win.Spread.CellType.FlatCornerFooterRenderer()
        Dim FarPoint_Win_Spread_NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderFlatOffice2016White")
        Dim FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.FlatColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatColumnHeaderRenderer()
        Dim FarPoint_Win_Spread_NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarFlatOffice2016White")
        Dim FarPoint_Win_Spread_CellType_FilterBarCellType1 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim FarPoint_Win_Spread_NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarHeaderFlatOffice2016White")
        Dim FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1 As FarPoint.Win.Spread.CellType.FlatFilterBarHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatFilterBarHeaderRenderer()
        Dim FarPoint_Win_Spread_NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterFlatOffice2016White")
        Dim FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1 As FarPoint.Win.Spread.CellType.FlatColumnFooterRenderer = New FarPoint.Win.Spread.CellType.FlatColumnFooterRenderer()
        Dim FarPoint_Win_Spread_NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderFlatOffice2016White")
        Dim FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.FlatRowHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatRowHeaderRenderer()
        Dim FarPoint_Win_Spread_NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerHeaderFlatOffice2016White")
        Dim FarPoint_Win_Spread_CellType_FlatCornerHeaderRenderer1 As FarPoint.Win.Spread.CellType.FlatCornerHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatCornerHeaderRenderer()
        Dim FarPoint_Win_Spread_NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim FarPoint_Win_Spread_CellType_GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim FarPoint_Win_Spread_SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin()
        Dim FarPoint_Win_Spread_FlatFocusIndicatorRenderer1 As FarPoint.Win.Spread.FlatFocusIndicatorRenderer = New FarPoint.Win.Spread.FlatFocusIndicatorRenderer(1, System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(70, Byte), Integer)), System.Drawing.Color.White)
        Dim FarPoint_Win_Spread_FlatInterfaceRenderer1 As FarPoint.Win.Spread.FlatInterfaceRenderer = New FarPoint.Win.Spread.FlatInterfaceRenderer()
        Dim FarPoint_Win_Spread_FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FarPoint_Win_Spread_StatusBarSkin1 As FarPoint.Win.Spread.StatusBarSkin = New FarPoint.Win.Spread.StatusBarSkin()
        Dim FarPoint_Win_Spread_FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FarPoint_Win_Spread_CellType_TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FarPoint_Win_Spread_CellType_CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim FarPoint_Win_Spread_CellType_TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FarPoint_Win_Spread_CellType_TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FarPoint_Win_Spread_CellType_ImageCellType1 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim FarPoint_Win_Spread_CellType_ImageCellType2 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim FarPoint_Win_Spread_CellType_ImageCellType3 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim FarPoint_Win_Spread_CellType_TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FarPoint_Win_Spread_CellType_TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.LabelControl5.Location = New System.Drawing.Point(3, 8)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(119, 14)
        Me.LabelControl5.TabIndex = 97
        Me.LabelControl5.Text = "기본 출력사유 지정"
        Me.cmbSayuSet.DisplayMember = "Text"
        Me.cmbSayuSet.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSayuSet.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbSayuSet.FormattingEnabled = True
        Me.cmbSayuSet.ItemHeight = 17
        Me.cmbSayuSet.Location = New System.Drawing.Point(128, 3)
        Me.cmbSayuSet.Name = "cmbSayuSet"
        Me.cmbSayuSet.Size = New System.Drawing.Size(127, 23)
        Me.cmbSayuSet.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmbSayuSet.TabIndex = 96
        Me.GroupBox3.Controls.Add(Me.btn서식리스트관리)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 530)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 22, 3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(329, 52)
        Me.GroupBox3.TabIndex = 102
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "전체 설정"
        '
        'btn서식리스트관리
        '
        Me.btn서식리스트관리.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn서식리스트관리.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btn서식리스트관리.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btn서식리스트관리.Location = New System.Drawing.Point(10, 20)
        Me.btn서식리스트관리.Name = "btn서식리스트관리"
        Me.btn서식리스트관리.Size = New System.Drawing.Size(130, 23)
        Me.btn서식리스트관리.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btn서식리스트관리.TabIndex = 117
        Me.btn서식리스트관리.Text = "서식리스트관리"
        Me.btn서식리스트관리.TextColor = System.Drawing.Color.White
        '
        'Bar
        '
        Me.Bar.BackColor = System.Drawing.Color.White
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.ChunkColor = System.Drawing.Color.MistyRose
        Me.Bar.ChunkColor2 = System.Drawing.Color.MediumOrchid
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Bar.Location = New System.Drawing.Point(0, 1009)
        Me.Bar.MarqueeAnimationSpeed = 25
        Me.Bar.Name = "Bar"
        Me.Bar.ProgressType = DevComponents.DotNetBar.eProgressItemType.Marquee
        Me.Bar.Size = New System.Drawing.Size(408, 52)
        Me.Bar.Style = CType(1, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.Bar.TabIndex = 110
        Me.Bar.TextVisible = True
        Me.Bar.Value = 99
        Me.Bar.Visible = False
        '
        'sprEMRList
        '
        Me.sprEMRList.AccessibleDescription = "sprEMRList, 서식리스트, Row 0, Column 0, "
        Me.sprEMRList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprEMRList.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprEMRList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprEMRList.HorizontalScrollBar.Name = ""
        FarPoint_Win_Spread_FlatScrollBarRenderer5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEMRList.HorizontalScrollBar.Renderer = FarPoint_Win_Spread_FlatScrollBarRenderer5
        Me.sprEMRList.Location = New System.Drawing.Point(0, 275)
        Me.sprEMRList.Name = "sprEMRList"
        FarPoint_Win_Spread_NamedStyle3.BackColor = System.Drawing.Color.White
        FarPoint_Win_Spread_NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        FarPoint_Win_Spread_NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FarPoint_Win_Spread_NamedStyle3.Renderer = FarPoint_Win_Spread_CellType_FlatCornerFooterRenderer1
        FarPoint_Win_Spread_NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FarPoint_Win_Spread_NamedStyle4.BackColor = System.Drawing.Color.White
        FarPoint_Win_Spread_NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        FarPoint_Win_Spread_NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.ActiveFontStyle = System.Drawing.FontStyle.Regular
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.BackColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.Font = Nothing
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.ForeColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.General
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.Name = "FlatColumnHeaderRenderer36"
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.TextRotationAngle = 0.0R
        FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.General
        FarPoint_Win_Spread_NamedStyle4.Renderer = FarPoint_Win_Spread_CellType_FlatColumnHeaderRenderer1
        FarPoint_Win_Spread_NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FarPoint_Win_Spread_NamedStyle5.BackColor = System.Drawing.Color.White
        FarPoint_Win_Spread_CellType_FilterBarCellType1.FormatString = ""
        FarPoint_Win_Spread_NamedStyle5.CellType = FarPoint_Win_Spread_CellType_FilterBarCellType1
        FarPoint_Win_Spread_NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        FarPoint_Win_Spread_NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FarPoint_Win_Spread_NamedStyle5.Renderer = FarPoint_Win_Spread_CellType_FilterBarCellType1
        FarPoint_Win_Spread_NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FarPoint_Win_Spread_NamedStyle6.BackColor = System.Drawing.Color.White
        FarPoint_Win_Spread_NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        FarPoint_Win_Spread_NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.BackColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.Font = Nothing
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.ForeColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.General
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.Name = "FlatFilterBarHeaderRenderer36"
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.TextRotationAngle = 0.0R
        FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.General
        FarPoint_Win_Spread_NamedStyle6.Renderer = FarPoint_Win_Spread_CellType_FlatFilterBarHeaderRenderer1
        FarPoint_Win_Spread_NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FarPoint_Win_Spread_NamedStyle7.BackColor = System.Drawing.Color.White
        FarPoint_Win_Spread_NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        FarPoint_Win_Spread_NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.ActiveFontStyle = System.Drawing.FontStyle.Regular
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.BackColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.BackColor2 = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.DarkColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.Font = Nothing
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.ForeColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.General
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.LightColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.Name = "FlatColumnFooterRenderer36"
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.TextRotationAngle = 0.0R
        FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.General
        FarPoint_Win_Spread_NamedStyle7.Renderer = FarPoint_Win_Spread_CellType_FlatColumnFooterRenderer1
        FarPoint_Win_Spread_NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FarPoint_Win_Spread_NamedStyle8.BackColor = System.Drawing.Color.White
        FarPoint_Win_Spread_NamedStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        FarPoint_Win_Spread_NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.ActiveFontStyle = System.Drawing.FontStyle.Regular
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.BackColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.Font = Nothing
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.ForeColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.General
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.Name = "FlatRowHeaderRenderer36"
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.TextRotationAngle = 0.0R
        FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.General
        FarPoint_Win_Spread_NamedStyle8.Renderer = FarPoint_Win_Spread_CellType_FlatRowHeaderRenderer1
        FarPoint_Win_Spread_NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FarPoint_Win_Spread_NamedStyle9.BackColor = System.Drawing.Color.White
        FarPoint_Win_Spread_NamedStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        FarPoint_Win_Spread_NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FarPoint_Win_Spread_NamedStyle9.Renderer = FarPoint_Win_Spread_CellType_FlatCornerHeaderRenderer1
        FarPoint_Win_Spread_NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FarPoint_Win_Spread_NamedStyle10.BackColor = System.Drawing.SystemColors.Window
        FarPoint_Win_Spread_NamedStyle10.CellType = FarPoint_Win_Spread_CellType_GeneralCellType1
        FarPoint_Win_Spread_NamedStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        FarPoint_Win_Spread_NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        FarPoint_Win_Spread_NamedStyle10.Renderer = FarPoint_Win_Spread_CellType_GeneralCellType1
        FarPoint_Win_Spread_NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEMRList_등록서식, Me.sprEMRList_서식리스트})
        Me.sprEMRList.Size = New System.Drawing.Size(408, 786)
        FarPoint_Win_Spread_SpreadSkin1.ColumnFooterDefaultStyle = FarPoint_Win_Spread_NamedStyle7
        FarPoint_Win_Spread_SpreadSkin1.ColumnHeaderDefaultStyle = FarPoint_Win_Spread_NamedStyle4
        FarPoint_Win_Spread_SpreadSkin1.CornerDefaultStyle = FarPoint_Win_Spread_NamedStyle9
        FarPoint_Win_Spread_SpreadSkin1.DefaultStyle = FarPoint_Win_Spread_NamedStyle10
        FarPoint_Win_Spread_SpreadSkin1.FilterBarDefaultStyle = FarPoint_Win_Spread_NamedStyle5
        FarPoint_Win_Spread_SpreadSkin1.FilterBarHeaderDefaultStyle = FarPoint_Win_Spread_NamedStyle6
        FarPoint_Win_Spread_FlatFocusIndicatorRenderer1.Thickness = 1
        FarPoint_Win_Spread_SpreadSkin1.FocusRenderer = FarPoint_Win_Spread_FlatFocusIndicatorRenderer1
        FarPoint_Win_Spread_FlatInterfaceRenderer1.ArrowColorDisabled = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        FarPoint_Win_Spread_FlatInterfaceRenderer1.ArrowColorEnabled = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FarPoint_Win_Spread_FlatInterfaceRenderer1.SplitBarBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        FarPoint_Win_Spread_SpreadSkin1.InterfaceRenderer = FarPoint_Win_Spread_FlatInterfaceRenderer1
        FarPoint_Win_Spread_SpreadSkin1.Name = "CustomSkin2"
        FarPoint_Win_Spread_SpreadSkin1.RowHeaderDefaultStyle = FarPoint_Win_Spread_NamedStyle8
        FarPoint_Win_Spread_FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FarPoint_Win_Spread_SpreadSkin1.ScrollBarRenderer = FarPoint_Win_Spread_FlatScrollBarRenderer4
        FarPoint_Win_Spread_SpreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.FlatSelectionRenderer()
        FarPoint_Win_Spread_StatusBarSkin1.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(70, Byte), Integer))
        FarPoint_Win_Spread_StatusBarSkin1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        FarPoint_Win_Spread_StatusBarSkin1.ForeColor = System.Drawing.Color.White
        FarPoint_Win_Spread_StatusBarSkin1.Name = "Office2016White"
        FarPoint_Win_Spread_StatusBarSkin1.ZoomButtonHoverColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(103, Byte), Integer))
        FarPoint_Win_Spread_StatusBarSkin1.ZoomSliderColor = System.Drawing.Color.White
        FarPoint_Win_Spread_StatusBarSkin1.ZoomSliderHoverColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(103, Byte), Integer))
        FarPoint_Win_Spread_StatusBarSkin1.ZoomSliderTrackColor = System.Drawing.Color.White
        FarPoint_Win_Spread_SpreadSkin1.StatusBarSkin = FarPoint_Win_Spread_StatusBarSkin1
        Me.sprEMRList.Skin = FarPoint_Win_Spread_SpreadSkin1
        Me.sprEMRList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {FarPoint_Win_Spread_NamedStyle3, FarPoint_Win_Spread_NamedStyle4, FarPoint_Win_Spread_NamedStyle5, FarPoint_Win_Spread_NamedStyle6, FarPoint_Win_Spread_NamedStyle7, FarPoint_Win_Spread_NamedStyle8, FarPoint_Win_Spread_NamedStyle9, FarPoint_Win_Spread_NamedStyle10})
        Me.sprEMRList.TabIndex = 66
        Me.sprEMRList.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprEMRList.TabStripInsertTab = False
        Me.sprEMRList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprEMRList.VerticalScrollBar.Name = ""
        FarPoint_Win_Spread_FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEMRList.VerticalScrollBar.Renderer = FarPoint_Win_Spread_FlatScrollBarRenderer3
        '
        'sprEMRList_등록서식
        '
        Me.sprEMRList_등록서식.Reset()
        Me.sprEMRList_등록서식.SheetName = "등록서식"
        Me.sprEMRList_등록서식.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEMRList_등록서식.ColumnCount = 5
        Me.sprEMRList_등록서식.RowCount = 0
        Me.sprEMRList_등록서식.ActiveColumnIndex = -1
        Me.sprEMRList_등록서식.ActiveRowIndex = -1
        Me.sprEMRList_등록서식.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprEMRList_등록서식.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_등록서식.ColumnFooter.DefaultStyle.Locked = False
        Me.sprEMRList_등록서식.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprEMRList_등록서식.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_등록서식.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.ColumnHeader.Cells.Get(0, 0).Value = "I"
        Me.sprEMRList_등록서식.ColumnHeader.Cells.Get(0, 1).Value = "C"
        Me.sprEMRList_등록서식.ColumnHeader.Cells.Get(0, 2).Value = "서식명칭"
        Me.sprEMRList_등록서식.ColumnHeader.Cells.Get(0, 3).Value = "시작일자"
        Me.sprEMRList_등록서식.ColumnHeader.Cells.Get(0, 4).Value = "종료일자"
        Me.sprEMRList_등록서식.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_등록서식.ColumnHeader.DefaultStyle.Locked = False
        Me.sprEMRList_등록서식.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprEMRList_등록서식.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_등록서식.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.Columns.Get(0).CellType = FarPoint_Win_Spread_CellType_TextCellType1
        Me.sprEMRList_등록서식.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEMRList_등록서식.Columns.Get(0).Label = "I"
        Me.sprEMRList_등록서식.Columns.Get(0).Locked = False
        Me.sprEMRList_등록서식.Columns.Get(0).Tag = "I"
        Me.sprEMRList_등록서식.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_등록서식.Columns.Get(0).Width = 13.0!
        FarPoint_Win_Spread_CellType_CheckBoxCellType1.Picture.False = CType(resources.GetObject("resource.False"), System.Drawing.Image)
        FarPoint_Win_Spread_CellType_CheckBoxCellType1.Picture.FalseDisabled = CType(resources.GetObject("resource.FalseDisabled"), System.Drawing.Image)
        FarPoint_Win_Spread_CellType_CheckBoxCellType1.Picture.FalsePressed = CType(resources.GetObject("resource.FalsePressed"), System.Drawing.Image)
        FarPoint_Win_Spread_CellType_CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        FarPoint_Win_Spread_CellType_CheckBoxCellType1.Picture.TrueDisabled = CType(resources.GetObject("resource.TrueDisabled"), System.Drawing.Image)
        FarPoint_Win_Spread_CellType_CheckBoxCellType1.Picture.TruePressed = CType(resources.GetObject("resource.TruePressed"), System.Drawing.Image)
        FarPoint_Win_Spread_CellType_CheckBoxCellType1.TextAlign = CType(2, FarPoint.Win.ButtonTextAlign)
        Me.sprEMRList_등록서식.Columns.Get(1).CellType = FarPoint_Win_Spread_CellType_CheckBoxCellType1
        Me.sprEMRList_등록서식.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEMRList_등록서식.Columns.Get(1).Label = "C"
        Me.sprEMRList_등록서식.Columns.Get(1).Tag = "C"
        Me.sprEMRList_등록서식.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_등록서식.Columns.Get(1).Width = 20.0!
        Me.sprEMRList_등록서식.Columns.Get(2).CellType = FarPoint_Win_Spread_CellType_TextCellType2
        Me.sprEMRList_등록서식.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEMRList_등록서식.Columns.Get(2).Label = "서식명칭"
        Me.sprEMRList_등록서식.Columns.Get(2).Locked = True
        Me.sprEMRList_등록서식.Columns.Get(2).Tag = "서식명칭"
        Me.sprEMRList_등록서식.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_등록서식.Columns.Get(2).Width = 168.0!
        Me.sprEMRList_등록서식.Columns.Get(3).Label = "시작일자"
        Me.sprEMRList_등록서식.Columns.Get(3).Locked = True
        Me.sprEMRList_등록서식.Columns.Get(3).Tag = "시작일자"
        Me.sprEMRList_등록서식.Columns.Get(3).Width = 75.0!
        Me.sprEMRList_등록서식.Columns.Get(4).Label = "종료일자"
        Me.sprEMRList_등록서식.Columns.Get(4).Locked = True
        Me.sprEMRList_등록서식.Columns.Get(4).Tag = "종료일자"
        Me.sprEMRList_등록서식.Columns.Get(4).Width = 75.0!
        Me.sprEMRList_등록서식.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_등록서식.DefaultStyle.Locked = False
        Me.sprEMRList_등록서식.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEMRList_등록서식.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_등록서식.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_등록서식.FilterBar.DefaultStyle.Locked = False
        Me.sprEMRList_등록서식.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprEMRList_등록서식.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_등록서식.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_등록서식.FilterBarHeaderStyle.Locked = False
        Me.sprEMRList_등록서식.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprEMRList_등록서식.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_등록서식.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprEMRList_등록서식.RowHeader.Columns.Default.Resizable = False
        Me.sprEMRList_등록서식.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_등록서식.RowHeader.DefaultStyle.Locked = False
        Me.sprEMRList_등록서식.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprEMRList_등록서식.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_등록서식.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_등록서식.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_등록서식.SheetCornerStyle.Locked = False
        Me.sprEMRList_등록서식.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprEMRList_등록서식.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_등록서식.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_등록서식.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprEMRList_서식리스트
        '
        Me.sprEMRList_서식리스트.Reset()
        Me.sprEMRList_서식리스트.SheetName = "서식리스트"
        Me.sprEMRList_서식리스트.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEMRList_서식리스트.ColumnCount = 22
        Me.sprEMRList_서식리스트.RowCount = 10
        Me.sprEMRList_서식리스트.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprEMRList_서식리스트.Cells.Get(0, 1).Value = False
        Me.sprEMRList_서식리스트.Cells.Get(0, 2).Value = False
        Me.sprEMRList_서식리스트.Cells.Get(0, 3).Value = False
        Me.sprEMRList_서식리스트.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_서식리스트.ColumnFooter.DefaultStyle.Locked = False
        Me.sprEMRList_서식리스트.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprEMRList_서식리스트.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_서식리스트.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 0).Value = "서식종류"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 1).Value = "필"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 2).Value = "미"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 3).Value = "충"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 4).Value = "서식명칭"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 5).Value = "일자"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 6).Value = "순번"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 7).Value = "분류"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 8).Value = "Type"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 9).Value = "elAuto"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 10).Value = "분류"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 11).Value = "서식"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 12).Value = "시작일자"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 13).Value = "종료일자"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 14).Value = "서식종류"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 15).Value = "스캔파일타입"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 16).Value = "구서식구분"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 17).Value = "Count"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 18).Value = "oAuto"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 19).Value = "서식명"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 20).Value = "jinchal"
        Me.sprEMRList_서식리스트.ColumnHeader.Cells.Get(0, 21).Value = "C"
        Me.sprEMRList_서식리스트.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_서식리스트.ColumnHeader.DefaultStyle.Locked = False
        Me.sprEMRList_서식리스트.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprEMRList_서식리스트.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_서식리스트.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.ColumnHeader.Rows.Get(0).Height = 25.0!
        Me.sprEMRList_서식리스트.Columns.Get(0).CellType = FarPoint_Win_Spread_CellType_TextCellType4
        Me.sprEMRList_서식리스트.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEMRList_서식리스트.Columns.Get(0).Label = "서식종류"
        Me.sprEMRList_서식리스트.Columns.Get(0).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(0).Tag = "서식종류"
        Me.sprEMRList_서식리스트.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(0).Width = 70.0!
        FarPoint_Win_Spread_CellType_ImageCellType1.Style = FarPoint.Win.RenderStyle.Normal
        FarPoint_Win_Spread_CellType_ImageCellType1.TransparencyColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_ImageCellType1.TransparencyTolerance = 0
        Me.sprEMRList_서식리스트.Columns.Get(1).CellType = FarPoint_Win_Spread_CellType_ImageCellType1
        Me.sprEMRList_서식리스트.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(1).Label = "필"
        Me.sprEMRList_서식리스트.Columns.Get(1).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(1).Tag = "필"
        Me.sprEMRList_서식리스트.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(1).Width = 25.0!
        FarPoint_Win_Spread_CellType_ImageCellType2.Style = FarPoint.Win.RenderStyle.Normal
        FarPoint_Win_Spread_CellType_ImageCellType2.TransparencyColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_ImageCellType2.TransparencyTolerance = 0
        Me.sprEMRList_서식리스트.Columns.Get(2).CellType = FarPoint_Win_Spread_CellType_ImageCellType2
        Me.sprEMRList_서식리스트.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(2).Label = "미"
        Me.sprEMRList_서식리스트.Columns.Get(2).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(2).Tag = "미"
        Me.sprEMRList_서식리스트.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(2).Width = 25.0!
        FarPoint_Win_Spread_CellType_ImageCellType3.Style = FarPoint.Win.RenderStyle.Normal
        FarPoint_Win_Spread_CellType_ImageCellType3.TransparencyColor = System.Drawing.Color.Empty
        FarPoint_Win_Spread_CellType_ImageCellType3.TransparencyTolerance = 0
        Me.sprEMRList_서식리스트.Columns.Get(3).CellType = FarPoint_Win_Spread_CellType_ImageCellType3
        Me.sprEMRList_서식리스트.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(3).Label = "충"
        Me.sprEMRList_서식리스트.Columns.Get(3).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(3).Tag = "충"
        Me.sprEMRList_서식리스트.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(3).Width = 25.0!
        Me.sprEMRList_서식리스트.Columns.Get(4).CellType = FarPoint_Win_Spread_CellType_TextCellType5
        Me.sprEMRList_서식리스트.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEMRList_서식리스트.Columns.Get(4).Label = "서식명칭"
        Me.sprEMRList_서식리스트.Columns.Get(4).Locked = True
        Me.sprEMRList_서식리스트.Columns.Get(4).Tag = "서식명칭"
        Me.sprEMRList_서식리스트.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(4).Width = 190.0!
        Me.sprEMRList_서식리스트.Columns.Get(5).CellType = FarPoint_Win_Spread_CellType_TextCellType6
        Me.sprEMRList_서식리스트.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(5).Label = "일자"
        Me.sprEMRList_서식리스트.Columns.Get(5).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(5).Tag = "일자"
        Me.sprEMRList_서식리스트.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(5).Width = 70.0!
        Me.sprEMRList_서식리스트.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(6).Label = "순번"
        Me.sprEMRList_서식리스트.Columns.Get(6).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(6).Tag = "순번"
        Me.sprEMRList_서식리스트.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(6).Width = 40.0!
        Me.sprEMRList_서식리스트.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEMRList_서식리스트.Columns.Get(7).Label = "분류"
        Me.sprEMRList_서식리스트.Columns.Get(7).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(7).Tag = "분류"
        Me.sprEMRList_서식리스트.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(7).Width = 100.0!
        Me.sprEMRList_서식리스트.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(8).Label = "Type"
        Me.sprEMRList_서식리스트.Columns.Get(8).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(8).Tag = "Type"
        Me.sprEMRList_서식리스트.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(8).Width = 40.0!
        Me.sprEMRList_서식리스트.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(9).Label = "elAuto"
        Me.sprEMRList_서식리스트.Columns.Get(9).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(9).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(9).Width = 50.0!
        Me.sprEMRList_서식리스트.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(10).Label = "분류"
        Me.sprEMRList_서식리스트.Columns.Get(10).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(10).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(10).Width = 40.0!
        Me.sprEMRList_서식리스트.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(11).Label = "서식"
        Me.sprEMRList_서식리스트.Columns.Get(11).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(11).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(11).Width = 40.0!
        Me.sprEMRList_서식리스트.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(12).Label = "시작일자"
        Me.sprEMRList_서식리스트.Columns.Get(12).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(12).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(12).Width = 70.0!
        Me.sprEMRList_서식리스트.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(13).Label = "종료일자"
        Me.sprEMRList_서식리스트.Columns.Get(13).Locked = False
        Me.sprEMRList_서식리스트.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEMRList_서식리스트.Columns.Get(13).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(13).Width = 70.0!
        Me.sprEMRList_서식리스트.Columns.Get(14).Label = "서식종류"
        Me.sprEMRList_서식리스트.Columns.Get(14).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(15).Label = "스캔파일타입"
        Me.sprEMRList_서식리스트.Columns.Get(15).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(16).Label = "구서식구분"
        Me.sprEMRList_서식리스트.Columns.Get(16).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(17).Label = "Count"
        Me.sprEMRList_서식리스트.Columns.Get(17).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(18).Label = "oAuto"
        Me.sprEMRList_서식리스트.Columns.Get(18).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(19).Label = "서식명"
        Me.sprEMRList_서식리스트.Columns.Get(19).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(20).Label = "jinchal"
        Me.sprEMRList_서식리스트.Columns.Get(20).Visible = False
        Me.sprEMRList_서식리스트.Columns.Get(21).Label = "C"
        Me.sprEMRList_서식리스트.Columns.Get(21).Tag = "C"
        Me.sprEMRList_서식리스트.Columns.Get(21).Width = 0.0!
        Me.sprEMRList_서식리스트.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_서식리스트.DefaultStyle.Locked = False
        Me.sprEMRList_서식리스트.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEMRList_서식리스트.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_서식리스트.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_서식리스트.FilterBar.DefaultStyle.Locked = False
        Me.sprEMRList_서식리스트.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprEMRList_서식리스트.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_서식리스트.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_서식리스트.FilterBarHeaderStyle.Locked = False
        Me.sprEMRList_서식리스트.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprEMRList_서식리스트.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_서식리스트.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprEMRList_서식리스트.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprEMRList_서식리스트.RowHeader.Columns.Default.Resizable = False
        Me.sprEMRList_서식리스트.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_서식리스트.RowHeader.DefaultStyle.Locked = False
        Me.sprEMRList_서식리스트.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprEMRList_서식리스트.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_서식리스트.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprEMRList_서식리스트.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprEMRList_서식리스트.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprEMRList_서식리스트.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEMRList_서식리스트.SheetCornerStyle.Locked = False
        Me.sprEMRList_서식리스트.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprEMRList_서식리스트.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEMRList_서식리스트.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprEMRList_서식리스트.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlJogun_
        '
        Me.pnlJogun_.Controls.Add(Me.Panel3)
        Me.pnlJogun_.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlJogun_.Controls.Add(Me.tab개인일괄)
        Me.pnlJogun_.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlJogun_.Location = New System.Drawing.Point(0, 0)
        Me.pnlJogun_.Name = "pnlJogun_"
        Me.pnlJogun_.Size = New System.Drawing.Size(408, 275)
        Me.pnlJogun_.TabIndex = 81
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.btn출력대장)
        Me.Panel3.Controls.Add(Me.cmbJinchal)
        Me.Panel3.Controls.Add(Me.LabelX6)
        Me.Panel3.Controls.Add(Me.btn열람요청)
        Me.Panel3.Controls.Add(Me.LabelX1)
        Me.Panel3.Controls.Add(Me.cmbWeibgu)
        Me.Panel3.Controls.Add(Me.btn선택취소)
        Me.Panel3.Controls.Add(Me.cmbYuhyung)
        Me.Panel3.Controls.Add(Me.btn선택조회)
        Me.Panel3.Controls.Add(Me.dtpEymd)
        Me.Panel3.Controls.Add(Me.dtpSYmd)
        Me.Panel3.Controls.Add(Me.LabelX2)
        Me.Panel3.Controls.Add(Me.btnEMRSetting)
        Me.Panel3.Controls.Add(Me.LabelX21)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 140)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(408, 104)
        Me.Panel3.TabIndex = 122
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.lblSayu)
        Me.Panel2.Controls.Add(Me.cmbSayu)
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(206, 28)
        Me.Panel2.TabIndex = 122
        '
        'lblSayu
        '
        Me.lblSayu.BackColor = System.Drawing.SystemColors.Control
        Me.lblSayu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSayu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSayu.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lblSayu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSayu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSayu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSayu.BackgroundStyle.BorderRightWidth = 1
        Me.lblSayu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSayu.BackgroundStyle.BorderTopWidth = 1
        Me.lblSayu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSayu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSayu.ForeColor = System.Drawing.Color.Black
        Me.lblSayu.Location = New System.Drawing.Point(3, 2)
        Me.lblSayu.Name = "lblSayu"
        Me.lblSayu.Size = New System.Drawing.Size(69, 22)
        Me.lblSayu.TabIndex = 116
        Me.lblSayu.Text = "출력사유"
        Me.lblSayu.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'cmbSayu
        '
        Me.cmbSayu.DisplayMember = "Text"
        Me.cmbSayu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSayu.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbSayu.FormattingEnabled = True
        Me.cmbSayu.ItemHeight = 17
        Me.cmbSayu.Location = New System.Drawing.Point(74, 2)
        Me.cmbSayu.Name = "cmbSayu"
        Me.cmbSayu.Size = New System.Drawing.Size(127, 23)
        Me.cmbSayu.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmbSayu.TabIndex = 95
        '
        'btn출력대장
        '
        Me.btn출력대장.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn출력대장.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btn출력대장.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btn출력대장.Location = New System.Drawing.Point(318, 79)
        Me.btn출력대장.Name = "btn출력대장"
        Me.btn출력대장.Size = New System.Drawing.Size(86, 23)
        Me.btn출력대장.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btn출력대장.TabIndex = 118
        Me.btn출력대장.Text = "출력대장"
        Me.btn출력대장.TextColor = System.Drawing.Color.White
        Me.btn출력대장.Visible = False
        '
        'cmbJinchal
        '
        Me.cmbJinchal.DisplayMember = "Text"
        Me.cmbJinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJinchal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJinchal.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbJinchal.FormattingEnabled = True
        Me.cmbJinchal.ItemHeight = 17
        Me.cmbJinchal.Location = New System.Drawing.Point(51, 79)
        Me.cmbJinchal.Name = "cmbJinchal"
        Me.cmbJinchal.Size = New System.Drawing.Size(186, 23)
        Me.cmbJinchal.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmbJinchal.TabIndex = 116
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX6.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX6.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.LabelX6.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX6.BackgroundStyle.BorderLeftWidth = 1
    End Sub
End Class
