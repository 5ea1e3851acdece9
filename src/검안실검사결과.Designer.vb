<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 검안실검사결과
  Inherits System.Windows.Forms.UserControl

  'UserControl은 구성 요소 목록을 정리하는 Dispose 메서드를 재정의합니다.
  <System.Diagnostics.DebuggerNonUserCode()>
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
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
    Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
    Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim GcTextBoxCellType31 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType32 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType33 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType34 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType35 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType36 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType37 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType38 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType39 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType40 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType41 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType42 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType43 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType44 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType45 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType46 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType47 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType48 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType49 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType50 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType51 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType52 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType53 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType54 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType55 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType56 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType57 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType58 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType59 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim GcTextBoxCellType60 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
    Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Me.spr = New FarPoint.Win.Spread.FpSpread()
    Me.spr_Sheet1 = New FarPoint.Win.Spread.SheetView()
    CType(Me.spr, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.spr_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'spr
    '
    Me.spr.AccessibleDescription = "spr, Sheet1, Row 0, Column 0"
    Me.spr.Dock = System.Windows.Forms.DockStyle.Fill
    Me.spr.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
    Me.spr.HorizontalScrollBar.Name = ""
    FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
    FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
    FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
    Me.spr.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
    Me.spr.Location = New System.Drawing.Point(0, 0)
    Me.spr.Name = "spr"
    Me.spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Sheet1})
    Me.spr.Size = New System.Drawing.Size(820, 583)
    Me.spr.TabIndex = 1
    Me.spr.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
    Me.spr.VerticalScrollBar.Name = ""
    FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
    FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
    FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
    Me.spr.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
    '
    'spr_Sheet1
    '
    Me.spr_Sheet1.Reset()
    Me.spr_Sheet1.SheetName = "Sheet1"
    Me.spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
    Me.spr_Sheet1.ColumnCount = 32
    Me.spr_Sheet1.RowCount = 6
    Me.spr_Sheet1.Cells.Get(0, 0).ColumnSpan = 32
    Me.spr_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("돋움", 14.0!, System.Drawing.FontStyle.Bold)
    Me.spr_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Cells.Get(0, 0).RowSpan = 2
    Me.spr_Sheet1.Cells.Get(0, 0).Tag = "Title"
    Me.spr_Sheet1.Cells.Get(0, 0).Value = "검안실 검사결과"
    Me.spr_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(0, 31).Font = New System.Drawing.Font("돋움", 14.0!, System.Drawing.FontStyle.Bold)
    Me.spr_Sheet1.Cells.Get(0, 31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Cells.Get(0, 31).Value = "인슐린"
    Me.spr_Sheet1.Cells.Get(0, 31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(2, 31).Value = " "
    Me.spr_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
    Me.spr_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
    Me.spr_Sheet1.Cells.Get(3, 1).Value = "차트번호 :"
    Me.spr_Sheet1.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(3, 2).ColumnSpan = 3
    Me.spr_Sheet1.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.spr_Sheet1.Cells.Get(3, 2).Tag = "차트번호"
    Me.spr_Sheet1.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(3, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.spr_Sheet1.Cells.Get(3, 5).ColumnSpan = 2
    Me.spr_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
    Me.spr_Sheet1.Cells.Get(3, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
    Me.spr_Sheet1.Cells.Get(3, 5).Value = "수진자명 :"
    Me.spr_Sheet1.Cells.Get(3, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(3, 7).ColumnSpan = 4
    Me.spr_Sheet1.Cells.Get(3, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.spr_Sheet1.Cells.Get(3, 7).Tag = "수진자명"
    Me.spr_Sheet1.Cells.Get(3, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(3, 11).ColumnSpan = 2
    Me.spr_Sheet1.Cells.Get(3, 11).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
    Me.spr_Sheet1.Cells.Get(3, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
    Me.spr_Sheet1.Cells.Get(3, 11).Value = "성/나이 :"
    Me.spr_Sheet1.Cells.Get(3, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(3, 13).ColumnSpan = 2
    Me.spr_Sheet1.Cells.Get(3, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.spr_Sheet1.Cells.Get(3, 13).Tag = "성/나이"
    Me.spr_Sheet1.Cells.Get(3, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
    Me.spr_Sheet1.Cells.Get(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
    Me.spr_Sheet1.Cells.Get(4, 1).Value = "입원일자 :"
    Me.spr_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(4, 2).ColumnSpan = 3
    Me.spr_Sheet1.Cells.Get(4, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.spr_Sheet1.Cells.Get(4, 2).Tag = "입원일자"
    Me.spr_Sheet1.Cells.Get(4, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(4, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.spr_Sheet1.Cells.Get(4, 5).ColumnSpan = 2
    Me.spr_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
    Me.spr_Sheet1.Cells.Get(4, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
    Me.spr_Sheet1.Cells.Get(4, 5).Value = "기간 :"
    Me.spr_Sheet1.Cells.Get(4, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(4, 7).ColumnSpan = 4
    Me.spr_Sheet1.Cells.Get(4, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.spr_Sheet1.Cells.Get(4, 7).Tag = "기간"
    Me.spr_Sheet1.Cells.Get(4, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(4, 11).ColumnSpan = 2
    Me.spr_Sheet1.Cells.Get(4, 11).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
    Me.spr_Sheet1.Cells.Get(4, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
    Me.spr_Sheet1.Cells.Get(4, 11).Value = "병실 :"
    Me.spr_Sheet1.Cells.Get(4, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(4, 13).ColumnSpan = 3
    Me.spr_Sheet1.Cells.Get(4, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.spr_Sheet1.Cells.Get(4, 13).Tag = "병실"
    Me.spr_Sheet1.Cells.Get(4, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Cells.Get(5, 31).Value = " "
    Me.spr_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.ColumnFooter.DefaultStyle.Locked = False
    Me.spr_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[Default]
    Me.spr_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
    Me.spr_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
    Me.spr_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.ColumnHeader.DefaultStyle.Locked = False
    Me.spr_Sheet1.Columns.Get(0).CellType = TextCellType16
    Me.spr_Sheet1.Columns.Get(0).Width = 10.0!
    GcTextBoxCellType31.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType31.ClearCollection = True
    GcTextBoxCellType31.Multiline = True
    GcTextBoxCellType31.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(1).CellType = GcTextBoxCellType31
    Me.spr_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(1).Tag = "검사일자"
    Me.spr_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(1).Width = 75.0!
    GcTextBoxCellType32.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType32.ClearCollection = True
    GcTextBoxCellType32.Multiline = True
    GcTextBoxCellType32.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(2).CellType = GcTextBoxCellType32
    Me.spr_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(2).Tag = "시간"
    Me.spr_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(2).Width = 50.0!
    GcTextBoxCellType33.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType33.ClearCollection = True
    GcTextBoxCellType33.Multiline = True
    GcTextBoxCellType33.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(3).CellType = GcTextBoxCellType33
    Me.spr_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(3).Tag = "우좌"
    Me.spr_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(3).Width = 30.0!
    GcTextBoxCellType34.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType34.ClearCollection = True
    GcTextBoxCellType34.Multiline = True
    GcTextBoxCellType34.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(4).CellType = GcTextBoxCellType34
    Me.spr_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(4).Tag = "."
    Me.spr_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(4).Width = 35.0!
    GcTextBoxCellType35.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType35.ClearCollection = True
    GcTextBoxCellType35.Multiline = True
    GcTextBoxCellType35.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(5).CellType = GcTextBoxCellType35
    Me.spr_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(5).Tag = "user"
    Me.spr_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(5).Width = 40.0!
    GcTextBoxCellType36.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType36.ClearCollection = True
    GcTextBoxCellType36.Multiline = True
    GcTextBoxCellType36.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(6).CellType = GcTextBoxCellType36
    Me.spr_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(6).Tag = "start_col"
    Me.spr_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(6).Width = 45.0!
    GcTextBoxCellType37.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType37.ClearCollection = True
    GcTextBoxCellType37.Multiline = True
    GcTextBoxCellType37.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(7).CellType = GcTextBoxCellType37
    Me.spr_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(7).Tag = ""
    Me.spr_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(7).Width = 45.0!
    GcTextBoxCellType38.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType38.ClearCollection = True
    GcTextBoxCellType38.Multiline = True
    GcTextBoxCellType38.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(8).CellType = GcTextBoxCellType38
    Me.spr_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(8).Tag = ""
    Me.spr_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(8).Width = 45.0!
    GcTextBoxCellType39.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType39.ClearCollection = True
    GcTextBoxCellType39.Multiline = True
    GcTextBoxCellType39.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(9).CellType = GcTextBoxCellType39
    Me.spr_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(9).Tag = ""
    Me.spr_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(9).Width = 45.0!
    GcTextBoxCellType40.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType40.ClearCollection = True
    GcTextBoxCellType40.Multiline = True
    GcTextBoxCellType40.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(10).CellType = GcTextBoxCellType40
    Me.spr_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(10).Tag = ""
    Me.spr_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(10).Width = 45.0!
    GcTextBoxCellType41.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType41.ClearCollection = True
    GcTextBoxCellType41.Multiline = True
    GcTextBoxCellType41.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(11).CellType = GcTextBoxCellType41
    Me.spr_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(11).Tag = ""
    Me.spr_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(11).Width = 45.0!
    GcTextBoxCellType42.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType42.ClearCollection = True
    GcTextBoxCellType42.Multiline = True
    GcTextBoxCellType42.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(12).CellType = GcTextBoxCellType42
    Me.spr_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(12).Tag = ""
    Me.spr_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(12).Width = 45.0!
    GcTextBoxCellType43.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType43.ClearCollection = True
    GcTextBoxCellType43.Multiline = True
    GcTextBoxCellType43.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(13).CellType = GcTextBoxCellType43
    Me.spr_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(13).Tag = ""
    Me.spr_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(13).Width = 45.0!
    GcTextBoxCellType44.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType44.ClearCollection = True
    GcTextBoxCellType44.Multiline = True
    GcTextBoxCellType44.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(14).CellType = GcTextBoxCellType44
    Me.spr_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(14).Tag = ""
    Me.spr_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(14).Width = 45.0!
    GcTextBoxCellType45.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType45.ClearCollection = True
    GcTextBoxCellType45.Multiline = True
    GcTextBoxCellType45.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(15).CellType = GcTextBoxCellType45
    Me.spr_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(15).Tag = ""
    Me.spr_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(15).Width = 45.0!
    GcTextBoxCellType46.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType46.ClearCollection = True
    GcTextBoxCellType46.Multiline = True
    GcTextBoxCellType46.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(16).CellType = GcTextBoxCellType46
    Me.spr_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(16).Tag = ""
    Me.spr_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(16).Width = 45.0!
    GcTextBoxCellType47.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType47.ClearCollection = True
    GcTextBoxCellType47.Multiline = True
    GcTextBoxCellType47.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(17).CellType = GcTextBoxCellType47
    Me.spr_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(17).Tag = ""
    Me.spr_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(17).Width = 45.0!
    GcTextBoxCellType48.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType48.ClearCollection = True
    GcTextBoxCellType48.Multiline = True
    GcTextBoxCellType48.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(18).CellType = GcTextBoxCellType48
    Me.spr_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(18).Tag = ""
    Me.spr_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(18).Width = 45.0!
    GcTextBoxCellType49.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType49.ClearCollection = True
    GcTextBoxCellType49.Multiline = True
    GcTextBoxCellType49.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(19).CellType = GcTextBoxCellType49
    Me.spr_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(19).Tag = ""
    Me.spr_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(19).Width = 45.0!
    GcTextBoxCellType50.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType50.ClearCollection = True
    GcTextBoxCellType50.Multiline = True
    GcTextBoxCellType50.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(20).CellType = GcTextBoxCellType50
    Me.spr_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(20).Tag = ""
    Me.spr_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(20).Width = 45.0!
    GcTextBoxCellType51.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType51.ClearCollection = True
    GcTextBoxCellType51.Multiline = True
    GcTextBoxCellType51.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(21).CellType = GcTextBoxCellType51
    Me.spr_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(21).Tag = ""
    Me.spr_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(21).Width = 45.0!
    GcTextBoxCellType52.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType52.ClearCollection = True
    GcTextBoxCellType52.Multiline = True
    GcTextBoxCellType52.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(22).CellType = GcTextBoxCellType52
    Me.spr_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(22).Tag = ""
    Me.spr_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(22).Width = 45.0!
    GcTextBoxCellType53.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType53.ClearCollection = True
    GcTextBoxCellType53.Multiline = True
    GcTextBoxCellType53.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(23).CellType = GcTextBoxCellType53
    Me.spr_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(23).Tag = ""
    Me.spr_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(23).Width = 45.0!
    GcTextBoxCellType54.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType54.ClearCollection = True
    GcTextBoxCellType54.Multiline = True
    GcTextBoxCellType54.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(24).CellType = GcTextBoxCellType54
    Me.spr_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(24).Tag = ""
    Me.spr_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(24).Width = 45.0!
    GcTextBoxCellType55.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType55.ClearCollection = True
    GcTextBoxCellType55.Multiline = True
    GcTextBoxCellType55.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(25).CellType = GcTextBoxCellType55
    Me.spr_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(25).Tag = ""
    Me.spr_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(25).Width = 45.0!
    GcTextBoxCellType56.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType56.ClearCollection = True
    GcTextBoxCellType56.Multiline = True
    GcTextBoxCellType56.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(26).CellType = GcTextBoxCellType56
    Me.spr_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(26).Tag = ""
    Me.spr_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(26).Width = 45.0!
    GcTextBoxCellType57.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType57.ClearCollection = True
    GcTextBoxCellType57.Multiline = True
    GcTextBoxCellType57.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(27).CellType = GcTextBoxCellType57
    Me.spr_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(27).Tag = ""
    Me.spr_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(27).Width = 45.0!
    GcTextBoxCellType58.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType58.ClearCollection = True
    GcTextBoxCellType58.Multiline = True
    GcTextBoxCellType58.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(28).CellType = GcTextBoxCellType58
    Me.spr_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(28).Tag = ""
    Me.spr_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(28).Width = 45.0!
    GcTextBoxCellType59.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType59.ClearCollection = True
    GcTextBoxCellType59.Multiline = True
    GcTextBoxCellType59.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(29).CellType = GcTextBoxCellType59
    Me.spr_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(29).Tag = ""
    Me.spr_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(29).Width = 45.0!
    GcTextBoxCellType60.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
    GcTextBoxCellType60.ClearCollection = True
    GcTextBoxCellType60.Multiline = True
    GcTextBoxCellType60.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
    Me.spr_Sheet1.Columns.Get(30).CellType = GcTextBoxCellType60
    Me.spr_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.spr_Sheet1.Columns.Get(30).Tag = "end_col"
    Me.spr_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.Columns.Get(30).Width = 45.0!
    Me.spr_Sheet1.Columns.Get(31).CellType = TextCellType17
    Me.spr_Sheet1.Columns.Get(31).Width = 10.0!
    Me.spr_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.DefaultStyle.Locked = False
    Me.spr_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.FilterBar.DefaultStyle.Locked = False
    Me.spr_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[Default]
    Me.spr_Sheet1.FilterBarHeaderStyle.Locked = False
    Me.spr_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
    Me.spr_Sheet1.Protect = True
    Me.spr_Sheet1.RowHeader.Columns.Default.Resizable = False
    Me.spr_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.RowHeader.DefaultStyle.Locked = False
    Me.spr_Sheet1.Rows.Get(4).Tag = ""
    Me.spr_Sheet1.Rows.Get(5).Tag = "info_end"
    Me.spr_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
    Me.spr_Sheet1.SheetCornerStyle.Locked = False
    Me.spr_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
    '
    '검안실검사결과
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.spr)
    Me.Name = "검안실검사결과"
    Me.Size = New System.Drawing.Size(820, 583)
    CType(Me.spr, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.spr_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents spr As FarPoint.Win.Spread.FpSpread
  Friend WithEvents spr_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
