' Builds a printable FarPoint sheet of eye-exam results for one patient over a date range.
' GetSheetView fills the patient info cells by tag and loads the records. It splits the fields
' that hold any value into blocks of up to 25 columns. Then, for each exam date, it appends a
' header row and that date's value rows for each block. Each draw step grows RowCount and finds
' its row from the last row holding data, so DrawHeader and DrawValue must alternate in that
' order.
Imports pelnodexModels
Imports pelnodexModComSpread
Imports pelnodexModCommon
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Partial Public Class 검안실검사결과
  ''' <summary>
  ''' Largest number of field columns in one header/value block; SetDictListOfHeader cuts the field
  ''' list at this size.
  ''' </summary>
  Const display_column_count = 25
  Private input As InputData
  Private ReadOnly Property StartColumn As Integer
    Get
      Return Sv.Columns("start_col").Index
    End Get
  End Property
  Private ReadOnly Property EndColumn As Integer
    Get
      Return Sv.Columns("end_col").Index
    End Get
  End Property
  Private ReadOnly Property Sv As SheetView
    Get
      Return spr.Sheets(0)
    End Get
  End Property
  Private borderside_gray As ComplexBorderSide = New ComplexBorderSide(Color.Gray)
  Private borderside_black As ComplexBorderSide = New ComplexBorderSide(Color.Black)
  ''' <summary>
  ''' One dictionary per block, mapping a field index in InputModel.var to its header label, in
  ''' ascending index order.
  ''' </summary>
  Private header_dict_list As New List(Of Dictionary(Of Integer, String))

  Public Sub New()
    ' 화면 디자이너에서 이 호출이 필요합니다.
    InitializeComponent()

    ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
    With Me.spr.Sheets(0)
      .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape

      .HorizontalGridLine = New GridLine(GridLineType.None)
      .VerticalGridLine = New GridLine(GridLineType.None)
      .RowHeader.Visible = False
      .ColumnHeader.Visible = False
      ' Rows above the info_end row stay fixed while scrolling; the info_end row itself is not
      ' frozen.
      .FrozenRowCount = .Rows("info_end").Index
    End With
  End Sub

  ''' <summary>
  ''' Returns the row of the cell carrying the tag, or -1 when no cell has that tag.
  ''' </summary>
  Private Function SetValue(CellTag As String, Value As Object) As Integer
    Dim cell As FarPoint.Win.Spread.Cell = spr.Sheets(0).GetCellFromTag(Nothing, CellTag)
    If cell IsNot Nothing Then
      cell.Value = Value
      Return cell.Row.Index
    Else
      Return -1
    End If
  End Function

  Friend Function GetSheetView(gubun As String, PatientInfo As injukRecord, Symd As String, Eymd As String) As SheetView
    'Initialize
    input = New InputData(gubun)

    'Layout
    With New SheetViewTagEditor(spr.Sheets(0))
      Dim 분류 As String = Nothing
      ' "O" and "A" pick their own title suffix; any other code, including Nothing, gets the
      ' basic/detailed one.
      Select Case gubun
        Case "O" : 분류 = "(수술)"
        Case "A" : 분류 = "(ARK)"
        Case Else : 분류 = "(기초 및 정밀)"
      End Select

      .SetValue("Title", $"검안실{분류} 검사 결과")
      .SetValue("차트번호", PatientInfo.Chart)
      .SetValue("수진자명", PatientInfo.CSuname)
      .SetValue("성/나이", PatientInfo.Sex & "/" & PatientInfo.Age)
      .SetValue("병실", BedCodeHelper.GetBsCodeStr(PatientInfo.bsCode))
      .SetValue("입원일자", sFormat(PatientInfo.Ibymd, "0000-00-00"))
      .SetValue("기간", sFormat(Symd, "0000-00-00") & " ~ " & sFormat(Eymd, "0000-00-00"))
    End With

    '선택된 기간동안의 전체 데이터
    Dim bodyList As List(Of InputModel) = input.GetBodyModels(PatientInfo.Chart, Symd, Eymd)
    '데이터없는경우
    If bodyList.Count = 0 Then
      ' With no records, the sheet keeps only the patient info layout.
      Return Sv
    End If
    'dataList 헤더 리스트 : 화면에 표시할 칼럼의 list, 한화면에 space(25)개씩
    SetDictListOfHeader(bodyList)

    ' Records are grouped by date in first-seen order. Each date gets, for every block, a header
    ' row followed by its value rows, so 60 used fields give three header/value pairs per date.
    For Each eachList In From s In bodyList Group By Ymd = s.Ymd Into Group
      For col = 0 To header_dict_list.Count - 1
        ' Only the first block (col = 0) shows the date and time headings.
        DrawHeader(header_dict_list(col).Values.ToArray, col = 0)
        DrawValue(eachList.Group.ToList, header_dict_list(col).Keys.ToArray, col = 0)
      Next
    Next

    DrawBottomborder(Sv.RowCount - 1, Sv.Columns("검사일자").Index, EndColumn)

    Return Sv
  End Function

  Private Sub DrawValue(inList As List(Of InputModel), indexArray As Integer(), isTopHeader As Boolean)
    With Sv
      ' Rows are added first. GetNextRow then returns the first new row, because the header row
      ' DrawHeader just wrote is the last one with data.
      .RowCount += inList.Count
    End With
    Dim scol As Integer = StartColumn
    Dim ecol As Integer = EndColumn
    Dim startRow As Integer = GetNextRow()
    Dim endRow As Integer = startRow + inList.Count - 1

    Dim prevYmd As String = Nothing
    Dim row_index As Integer = startRow
    For Each item In inList
      ' All items in a date group share Ymd, so the date is written only on the group's first row
      ' in the top block.
      If isTopHeader AndAlso prevYmd <> item.Ymd Then
        CellX(Sv, row_index, "검사일자").Value = sFormat(item.Ymd, "0000-00-00")
      End If
      CellX(Sv, row_index, "시간").Value = sFormat(item.Time, "00:00")
      CellX(Sv, row_index, "우좌").Value = item.RL
      CellX(Sv, row_index, ".").Value = item.section
      CellX(Sv, row_index, "user").Value = item.user

      ' Rows whose RL is not "우" get a light green background across the field columns; "우" rows
      ' get an empty Color.
      CellX(Sv, row_index, scol, row_index, ecol).BackColor =
        If(item.RL <> "우", Color.FromArgb(200, 220, 200), New Color)

      For col_index = scol To ecol
        Dim arrayIndex As Integer = col_index - scol
        ' A block with fewer fields than the columns from start_col to end_col leaves the
        ' remaining columns blank.
        If indexArray.Length <= arrayIndex Then Exit For
        CellX(Sv, row_index, col_index).Value = item.var(indexArray(arrayIndex))
      Next
      prevYmd = item.Ymd
      row_index += 1
    Next

    Dim sCol2 As Integer = Sv.Columns("검사일자").Index
    Dim sCol3 As Integer = If(isTopHeader, Sv.Columns("시간").Index, sCol2)
    DrawBottomborder(endRow, sCol3, ecol)

    scol = sCol2 - 1
    ' Borders run from the column left of 검사일자 through end_col, black on the two outer columns and
    ' gray between them.
    For col_index = scol To ecol
      BorderSet(Sv, startRow, col_index, endRow, col_index,
           If(col_index = scol OrElse col_index = ecol, borderside_black, borderside_gray), False, False, True, False)
    Next
  End Sub

  Private Sub DrawBottomborder(row As Integer, sCol As Integer, eCol As Integer)
    BorderSet(Sv, row, sCol, row, eCol, borderside_black, False, False, False, True)
  End Sub

  Private Function DrawHeader(headerArr As String(), isTopHeader As Boolean) As Boolean
    With Sv
      .RowCount += 1
    End With
    Dim rowIdx As Integer = GetNextRow()
    Sv.Rows(rowIdx).Height = 40
    If isTopHeader Then
      CellX(Sv, rowIdx, "검사일자").Value = "검사일자"
      CellX(Sv, rowIdx, "시간").Value = "시간"
    End If
    CellX(Sv, rowIdx, "우좌").Value = $"우{vbCrLf}좌"
    CellX(Sv, rowIdx, ".").Value = "."
    CellX(Sv, rowIdx, "user").Value = "user"

    Dim scol As Integer = StartColumn
    Dim ecol As Integer = EndColumn
    Dim i As Integer = 0
    For col = scol To ecol
      ' i runs over every column from start_col to end_col, independent of headerArr's length.
      CellX(Sv, rowIdx, col).Value = modCommon.[get](headerArr, i)
      i += 1
    Next

    '날짜 및 시간의 왼쪽윗선 색으로 변경 : 검정
    Dim sCol2 As Integer = Sv.Columns("검사일자").Index
    ' Applies the black line to both the row above the header and the header row itself.
    For row = rowIdx - 1 To rowIdx
      Dim sCol3 As Integer = If(isTopHeader = True, sCol2, Sv.Columns("시간").Index)
      BorderSet(Sv, row, sCol3, row, ecol, borderside_black, False, False, False, True)
    Next
    '칼럼헤더의 윗선 색변경 : 검정
    scol = sCol2 - 1
    For col = scol To ecol
      BorderSet(Sv, rowIdx, col, rowIdx, col,
        If(col = scol OrElse col = ecol, borderside_black, borderside_gray), False, False, True, False)
    Next

    Return True
  End Function

  Private Sub SetDictListOfHeader(inList As List(Of InputModel))
    ' Labels come from the header model with key "1", read by the same var indexes as the body
    ' records.
    Dim headerModel As InputModel = input.GetHeaderModel("1")
    'body record중 값이 존재하는 칼럼 인덱스
    Dim exists_index_list As List(Of Integer) = GetExistsFieldIndexList(inList)
    Dim displayedDict As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
    For Each index In exists_index_list
      displayedDict.Add(index, headerModel.var(index))
      ' Example: 60 used fields become blocks of 25, 25 and 10; the partial last block is added
      ' after the loop.
      If displayedDict.Count = display_column_count Then
        header_dict_list.Add(displayedDict)
        displayedDict = New Dictionary(Of Integer, String)
      End If
    Next
    If displayedDict.Count > 0 Then
      header_dict_list.Add(displayedDict)
    End If
  End Sub

  Private Function GetExistsFieldIndexList(inList As List(Of InputModel)) As List(Of Integer)
    Dim list As New List(Of Integer)
    If inList.Count = 0 Then Return list

    For Each model As InputModel In inList
      For i As Integer = 0 To UBound(model.var)
        ' In VB, = "" is also true for Nothing, so a field holding only empty or missing values is
        ' never shown.
        If model.var(i) = "" Then Continue For
        If list.Contains(i) Then Continue For
        list.Add(i)
      Next
    Next
    ' Sorting keeps field columns in var order, whichever record first held a value.
    list.Sort()
    Return list
  End Function

  Private Function GetNextRow() As Integer
    Return spr.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
  End Function


End Class
