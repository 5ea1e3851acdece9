' Loads a patient's insulin records for a date range and renders them onto the first sheet of the
' `spr` spread control. `getSheetView` queries the rows and writes patient details into tagged
' header cells through `SetValue`. It then groups the records by date and inserts one sheet row
' per record below the row named "Frozen". The constructor must run first, because it strips the
' grid lines and headers and freezes every row up to and including that "Frozen" row.
Imports pelnodexModCommon.modCommon
Imports FarPoint.Win.Spread

Partial Public Class 인슐린

#Region "인슐린표 Record"

    ''' <summary>
    ''' One insulin row as read from the table, with every column kept as trimmed text except the
    ''' key.
    ''' </summary>
    Public Structure insulinRecord
        Dim Auto As Integer
        Dim [Date] As String '일자
        Dim AdmissionDate As String '입원일자
        Dim time As String '시간
        Dim blood As String 'Blood
        Dim urine As String 'Urine
        Dim ysCode As String '코드
        Dim myung As String '명칭
        Dim volume As String '용량
        Dim part As String '부위
        Dim memo As String '메모
    End Structure

#End Region

#Region " [Function] - 인슐린표 가져오기 "

    Friend Function getSheetView(ByVal PatientInfo As modEMRStructure.injukRecord, ByVal Symd As String, ByVal Eymd As String) As SheetView

        Dim SQL As String
        Dim dt As DataTable
        Dim IjTable As Dictionary(Of String, List(Of insulinRecord))

        ' Each value passes through `EscapeString` after `& ""`, so a `Nothing` argument becomes
        ' an empty string instead of failing. The date bounds are compared as strings and are
        ' inclusive at both ends.
        SQL = String.Format("
        SELECT * FROM insulin 
        WHERE is_chart = '{0}' 
        AND is_ymd >= '{1}' 
        AND is_ymd <= '{2}' 
        AND is_dc <> '1' 
        ORDER BY is_ymd, is_time ", MySql.Data.MySqlClient.MySqlHelper.EscapeString(PatientInfo.Chart & ""), MySql.Data.MySqlClient.MySqlHelper.EscapeString(Symd & ""), MySql.Data.MySqlClient.MySqlHelper.EscapeString(Eymd & ""))

        dt = MY_SELECT(DbConnection, SQL, WSREC.DBDir)

        '시트 윗쪽에 환자정보 표시 
        If dt.Rows.Count = 0 Then
            dt.Dispose()

            dt.Dispose()
            Return Nothing
        End If

        ' A tag that is not present on the sheet is skipped silently, because `SetValue` then
        ' returns -1.
        SetValue("차트번호", PatientInfo.Chart)
        SetValue("수진자명", PatientInfo.CSuname)
        SetValue("성/나이", PatientInfo.Sex & "/" & PatientInfo.Age)
        SetValue("병실", pelnodexModCommon.BedCodeHelper.GetBsCodeStr(PatientInfo.bsCode))
        SetValue("입원일자", sFormat(PatientInfo.Ibymd, "0000-00-00"))
        SetValue("기간", sFormat(Symd, "0000-00-00") & " ~ " & sFormat(Eymd, "0000-00-00"))

        ' The query already sorts by date and time, so each date's list stays in time order as
        ' rows are appended.
        IjTable = New Dictionary(Of String, List(Of insulinRecord))
        For Each cRow As DataRow In dt.Rows

            Dim data As New insulinRecord
            data.Auto = cRow.Item("is_auto")
            data.Date = Trim(cRow.Item("is_ymd") & "")
            data.time = Trim(cRow.Item("is_time") & "")
            data.blood = Trim(cRow.Item("is_blood") & "")
            data.urine = Trim(cRow.Item("is_urine") & "")
            data.ysCode = Trim(cRow.Item("is_yscode") & "")
            data.myung = Trim(cRow.Item("is_myung") & "")
            data.volume = Trim(cRow.Item("is_volume") & "")
            data.part = Trim(cRow.Item("is_part") & "")
            data.memo = Trim(cRow.Item("is_memo") & "")

            If Not IjTable.ContainsKey(data.Date) Then
                IjTable.Add(data.Date, New List(Of insulinRecord)({data}))
            Else
                Dim lst As List(Of insulinRecord) = IjTable(data.Date)
                lst.Add(data)
                IjTable(data.Date) = lst
            End If
        Next
        dt.Dispose()

        With spr.Sheets(0)

            spr.SuspendLayout()

            Dim BorderSide As New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Gray, 1)

            Dim BorderOK As New FarPoint.Win.ComplexBorder( _
                                       BorderSide, _
                                       Nothing, Nothing, _
                                       BorderSide)

            Dim BorderNO As New FarPoint.Win.ComplexBorder( _
                                       BorderSide, _
                                       Nothing, Nothing, Nothing)

            Dim tCellType As New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType
            tCellType.Multiline = True

            ' The border constructor takes left, top, right and bottom, so `BorderOK` draws a left
            ' and bottom line and `BorderNO` draws only the left line. Column 0 is never touched.
            ' The last column always gets `BorderNO`, even when `onlyLeft` is False.
            Dim chkOnlyLeft = Sub(tRow As Integer, onlyLeft As Boolean)
                                  Dim cols As Integer = .ColumnCount - 1
                                  For i As Integer = 1 To cols
                                      If i = cols OrElse onlyLeft Then
                                          .Cells(tRow, i).Border = BorderNO
                                      Else
                                          .Cells(tRow, i).Border = BorderOK
                                      End If
                                  Next
                              End Sub

            ' `sRow` is incremented before each insert, so the first record lands directly under
            ' the "Frozen" row and each later one under the previous record.
            Dim sRow As Integer = .Rows("Frozen").Index

            For Each keyYmd As String In IjTable.Keys
                Dim lst As List(Of insulinRecord) = IjTable(keyYmd)
                Dim maxR As Integer = lst.Count - 1
                For i As Integer = 0 To maxR
                    Dim rcd As insulinRecord = lst(i)
                    sRow += 1
                    .AddRows(sRow, 1)
                    ' The date appears only on the first row of its group, so each day reads as
                    ' one block.
                    If i = 0 Then
                        .Cells(sRow, .Columns("일자").Index).Value = sFormat(rcd.Date, "0000-00-00")
                    End If
                    .Cells(sRow, .Columns("시간").Index).Value = sFormat(rcd.time, "00:00")
                    .Cells(sRow, .Columns("Blood").Index).Value = rcd.blood
                    .Cells(sRow, .Columns("Urine").Index).Value = rcd.urine
                    .Cells(sRow, .Columns("코드").Index).Value = rcd.ysCode
                    .Cells(sRow, .Columns("명칭").Index).Value = rcd.myung
                    .Cells(sRow, .Columns("명칭").Index).CellType = tCellType
                    .Cells(sRow, .Columns("용량").Index).Value = rcd.volume
                    .Cells(sRow, .Columns("부위").Index).Value = rcd.part
                    .Cells(sRow, .Columns("메모").Index).Value = rcd.memo
                    ' The name and memo cells each span two columns, taking over the column to
                    ' their right.
                    .AddSpanCell(sRow, .Columns("명칭").Index, 1, 2)
                    .AddSpanCell(sRow, .Columns("메모").Index, 1, 2)

                    ' `onlyLeft` is False only for a date's last record, so only that row gets a
                    ' bottom line. For example, with three records on one day, rows 0 and 1 get
                    ' left lines only and row 2 closes the block.
                    chkOnlyLeft(sRow, (i <> maxR))

                Next
            Next

            spr.ResumeLayout()

        End With

        ' The same sheet object that was just filled in place is returned.
        Return spr.Sheets(0)
    End Function

#End Region

#Region " [Function] - SetValue "

    ''' <summary>
    ''' Looks up the cell by its tag anywhere on the first sheet and writes the value there. Returns
    ''' that cell's row index, or -1 when no cell carries the tag.
    ''' </summary>
    Private Function SetValue(ByVal CellTag As String, ByVal Value As Object) As Integer
        Dim tCell As Cell = spr.Sheets(0).GetCellFromTag(Nothing, CellTag)

        If Not tCell Is Nothing Then
            tCell.Value = Value
            Return tCell.Row.Index
        Else
            Return -1
        End If

    End Function

#End Region

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        With spr.Sheets(0)
            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(GridLineType.None)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(GridLineType.None)
            .RowHeader.Visible = False
            .ColumnHeader.Visible = False

            ' Freezing through the "Frozen" row keeps the patient header and the column titles in
            ' view while the records scroll beneath them.
            .FrozenRowCount = .Rows("Frozen").Index + 1

        End With
    End Sub

End Class
