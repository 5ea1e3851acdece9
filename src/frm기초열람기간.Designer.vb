<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm기초열람기간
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm기초열람기간))
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btn적용 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.iiDay = New DevComponents.Editors.IntegerInput()
        Me.iiYear = New DevComponents.Editors.IntegerInput()
        Me.iiMonth = New DevComponents.Editors.IntegerInput()
        Me.gbYmd = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ii퇴원후기간 = New DevComponents.Editors.IntegerInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.pnlTop.SuspendLayout()
        CType(Me.iiDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbYmd.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ii퇴원후기간, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Controls.Add(Me.btn적용)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(406, 28)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.Style.MarginLeft = 5
        Me.pnlTop.TabIndex = 16
        Me.pnlTop.Text = "열람승인일수 설정"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnExit.Location = New System.Drawing.Point(341, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnExit.Size = New System.Drawing.Size(61, 22)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolSize = 10.0!
        Me.btnExit.TabIndex = 118
        Me.btnExit.Text = "종료"
        '
        'btn적용
        '
        Me.btn적용.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn적용.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn적용.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn적용.Location = New System.Drawing.Point(279, 3)
        Me.btn적용.Name = "btn적용"
        Me.btn적용.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn적용.Size = New System.Drawing.Size(61, 22)
        Me.btn적용.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn적용.Symbol = ChrW(&HF0C7)
        Me.btn적용.SymbolSize = 10.0!
        Me.btn적용.TabIndex = 0
        Me.btn적용.Text = "적용"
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
        Me.LabelX7.Location = New System.Drawing.Point(11, 20)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(46, 22)
        Me.LabelX7.TabIndex = 107
        Me.LabelX7.Text = "년"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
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
        Me.LabelX1.Location = New System.Drawing.Point(132, 20)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(46, 22)
        Me.LabelX1.TabIndex = 108
        Me.LabelX1.Text = "개월"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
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
        Me.LabelX2.Location = New System.Drawing.Point(253, 19)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(46, 22)
        Me.LabelX2.TabIndex = 109
        Me.LabelX2.Text = "일"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'iiDay
        '
        '
        '
        '
        Me.iiDay.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiDay.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiDay.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiDay.Location = New System.Drawing.Point(301, 19)
        Me.iiDay.MaxValue = 99999
        Me.iiDay.MinValue = 0
        Me.iiDay.Name = "iiDay"
        Me.iiDay.ShowUpDown = True
        Me.iiDay.Size = New System.Drawing.Size(67, 21)
        Me.iiDay.TabIndex = 112
        '
        'iiYear
        '
        '
        '
        '
        Me.iiYear.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiYear.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiYear.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiYear.Location = New System.Drawing.Point(59, 20)
        Me.iiYear.MaxValue = 99999
        Me.iiYear.MinValue = 0
        Me.iiYear.Name = "iiYear"
        Me.iiYear.ShowUpDown = True
        Me.iiYear.Size = New System.Drawing.Size(67, 21)
        Me.iiYear.TabIndex = 116
        '
        'iiMonth
        '
        '
        '
        '
        Me.iiMonth.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiMonth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiMonth.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiMonth.Location = New System.Drawing.Point(180, 20)
        Me.iiMonth.MaxValue = 99999
        Me.iiMonth.MinValue = 0
        Me.iiMonth.Name = "iiMonth"
        Me.iiMonth.ShowUpDown = True
        Me.iiMonth.Size = New System.Drawing.Size(67, 21)
        Me.iiMonth.TabIndex = 117
        '
        'gbYmd
        '
        Me.gbYmd.Controls.Add(Me.iiYear)
        Me.gbYmd.Controls.Add(Me.iiDay)
        Me.gbYmd.Controls.Add(Me.iiMonth)
        Me.gbYmd.Controls.Add(Me.LabelX2)
        Me.gbYmd.Controls.Add(Me.LabelX7)
        Me.gbYmd.Controls.Add(Me.LabelX1)
        Me.gbYmd.Location = New System.Drawing.Point(12, 34)
        Me.gbYmd.Name = "gbYmd"
        Me.gbYmd.Size = New System.Drawing.Size(382, 53)
        Me.gbYmd.TabIndex = 122
        Me.gbYmd.TabStop = False
        Me.gbYmd.Text = "외래 열람 가능 기간 설정(과거)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ii퇴원후기간)
        Me.GroupBox2.Controls.Add(Me.LabelX3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(382, 53)
        Me.GroupBox2.TabIndex = 126
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "퇴원 후 열람 가능 기간 설정(미래)"
        '
        'ii퇴원후기간
        '
        '
        '
        '
        Me.ii퇴원후기간.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ii퇴원후기간.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ii퇴원후기간.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ii퇴원후기간.Location = New System.Drawing.Point(59, 19)
        Me.ii퇴원후기간.MaxValue = 99
        Me.ii퇴원후기간.MinValue = 0
        Me.ii퇴원후기간.Name = "ii퇴원후기간"
        Me.ii퇴원후기간.ShowUpDown = True
        Me.ii퇴원후기간.Size = New System.Drawing.Size(67, 21)
        Me.ii퇴원후기간.TabIndex = 112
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
        Me.LabelX3.Location = New System.Drawing.Point(11, 19)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(46, 22)
        Me.LabelX3.TabIndex = 109
        Me.LabelX3.Text = "일"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'frm기초열람기간
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(406, 161)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gbYmd)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm기초열람기간"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "열람승인일수"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.iiDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbYmd.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.ii퇴원후기간, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btn적용 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents iiDay As DevComponents.Editors.IntegerInput
    Friend WithEvents iiYear As DevComponents.Editors.IntegerInput
    Friend WithEvents iiMonth As DevComponents.Editors.IntegerInput
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents gbYmd As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents ii퇴원후기간 As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
End Class
