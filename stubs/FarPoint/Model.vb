' Stand-in for FarPoint Spread (cell store: Cell, Row, Column, Cells, Rows, Columns, headers, StyleInfo):
' written from the callers in src/; not the vendor's code.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>Style settings a cell, row, column or area may carry; an unset field inherits.</summary>
    Friend Class StyleData
        Public CellType As BaseCellType
        Public Font As Font
        Public HAlign As CellHorizontalAlignment?
        Public VAlign As CellVerticalAlignment?
        Public Locked As Boolean?
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Border As FarPoint.Win.ComplexBorder
    End Class

    ''' <summary>One stored cell.</summary>
    Friend Class CellData
        Public Value As Object
        Public Tag As Object
        Public Formula As String
        Public ReadOnly Style As New StyleData
    End Class

    ''' <summary>One row or column; a row also holds its cells, keyed by column.</summary>
    Friend Class AxisItem
        Public Size As Single = -1
        Public Visible As Boolean = True
        Public Tag As Object
        Public Label As String
        Public PageBreak As Boolean
        Public Resizable As Boolean = True
        Public VisualStyles As FarPoint.Win.VisualStyles
        Public ReadOnly Style As New StyleData
        Public ReadOnly Cells As New Dictionary(Of AxisItem, CellData)
    End Class

    ''' <summary>A spanned block of cells.</summary>
    Friend Class SpanData
        Public Row, Column, RowCount, ColumnCount As Integer
        Public Function Contains(r As Integer, c As Integer) As Boolean
            Return r >= Row AndAlso r < Row + RowCount AndAlso c >= Column AndAlso c < Column + ColumnCount
        End Function
    End Class

    ''' <summary>A block of cells: the sheet's data, its column header or its row header.</summary>
    Friend Class CellArea
        Public RowList As List(Of AxisItem)
        Public ColList As List(Of AxisItem)
        Public ReadOnly DefaultRow As New AxisItem
        Public ReadOnly DefaultColumn As New AxisItem
        Public ReadOnly DefaultStyle As New StyleInfo
        Public ReadOnly Spans As New List(Of SpanData)
        Public ReadOnly Sheet As SheetView
        ' A header shares the sheet's rows or columns for their sizes, but not their styles.
        Private ReadOnly _sharedRows, _sharedCols As Boolean

        Public Sub New(sheet As SheetView, rows As List(Of AxisItem), cols As List(Of AxisItem), rowHeight As Single, colWidth As Single)
            Me.Sheet = sheet
            RowList = If(rows, New List(Of AxisItem))
            ColList = If(cols, New List(Of AxisItem))
            _sharedRows = rows IsNot Nothing
            _sharedCols = cols IsNot Nothing
            DefaultRow.Size = rowHeight
            DefaultColumn.Size = colWidth
        End Sub

        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value < RowList.Count Then
                    RowList.RemoveRange(value, RowList.Count - value)
                    Spans.RemoveAll(Function(s) s.Row >= value)
                End If
                While RowList.Count < value
                    RowList.Add(New AxisItem)
                End While
                Sheet?.Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return ColList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value < ColList.Count Then
                    Dim gone = ColList.GetRange(value, ColList.Count - value)
                    ColList.RemoveRange(value, ColList.Count - value)
                    For Each r In RowList
                        For Each c In gone
                            r.Cells.Remove(c)
                        Next
                    Next
                    Spans.RemoveAll(Function(s) s.Column >= value)
                End If
                While ColList.Count < value
                    ColList.Add(New AxisItem)
                End While
                Sheet?.Changed()
            End Set
        End Property

        Public Function RowSize(r As Integer) As Single
            Dim it = RowList(r)
            If Not it.Visible Then Return 0
            Return If(it.Size >= 0, it.Size, DefaultRow.Size)
        End Function

        Public Function ColSize(c As Integer) As Single
            Dim it = ColList(c)
            If Not it.Visible Then Return 0
            Return If(it.Size >= 0, it.Size, DefaultColumn.Size)
        End Function

        Public Function GetCell(r As Integer, c As Integer, create As Boolean) As CellData
            If r < 0 OrElse c < 0 OrElse r >= RowList.Count OrElse c >= ColList.Count Then Return Nothing
            Dim row = RowList(r)
            Dim cd As CellData = Nothing
            If Not row.Cells.TryGetValue(ColList(c), cd) AndAlso create Then
                cd = New CellData
                row.Cells(ColList(c)) = cd
            End If
            Return cd
        End Function

        Public Sub InsertRows(at As Integer, count As Integer)
            For i = 1 To count
                RowList.Insert(at, New AxisItem)
            Next
            For Each s In Spans
                If s.Row >= at Then
                    s.Row += count
                ElseIf s.Row + s.RowCount > at Then
                    s.RowCount += count
                End If
            Next
            Sheet?.Changed()
        End Sub

        Public Sub DeleteRows(at As Integer, count As Integer)
            count = Math.Min(count, RowList.Count - at)
            If count <= 0 Then Return
            RowList.RemoveRange(at, count)
            Spans.RemoveAll(Function(s) s.Row >= at AndAlso s.Row < at + count)
            For Each s In Spans
                If s.Row >= at + count Then
                    s.Row -= count
                ElseIf s.Row + s.RowCount > at Then
                    s.RowCount = Math.Max(1, s.RowCount - Math.Min(count, s.Row + s.RowCount - at))
                End If
            Next
            Sheet?.Changed()
        End Sub

        Public Function SpanAt(r As Integer, c As Integer) As SpanData
            For Each s In Spans
                If s.Contains(r, c) Then Return s
            Next
            Return Nothing
        End Function

        Public Sub AddSpan(r As Integer, c As Integer, rowCount As Integer, colCount As Integer)
            Spans.RemoveAll(Function(s) s.Row < r + rowCount AndAlso r < s.Row + s.RowCount AndAlso s.Column < c + colCount AndAlso c < s.Column + s.ColumnCount)
            If rowCount > 1 OrElse colCount > 1 Then Spans.Add(New SpanData With {.Row = r, .Column = c, .RowCount = Math.Max(1, rowCount), .ColumnCount = Math.Max(1, colCount)})
            Sheet?.Changed()
        End Sub

        ''' <summary>The style that applies to a cell: its own, then its row's, its column's, the area's.</summary>
        Public Function Effective(r As Integer, c As Integer) As StyleData
            Dim result As New StyleData
            Dim cd = GetCell(r, c, False)
            Dim chain As New List(Of StyleData)
            If cd IsNot Nothing Then chain.Add(cd.Style)
            If r >= 0 AndAlso r < RowList.Count AndAlso Not _sharedRows Then chain.Add(RowList(r).Style)
            If c >= 0 AndAlso c < ColList.Count AndAlso Not _sharedCols Then chain.Add(ColList(c).Style)
            chain.Add(DefaultRow.Style)
            chain.Add(DefaultColumn.Style)
            chain.Add(DefaultStyle.Data)
            For Each s In chain
                If result.CellType Is Nothing Then result.CellType = s.CellType
                If result.Font Is Nothing Then result.Font = s.Font
                If Not result.HAlign.HasValue Then result.HAlign = s.HAlign
                If Not result.VAlign.HasValue Then result.VAlign = s.VAlign
                If Not result.Locked.HasValue Then result.Locked = s.Locked
                If result.BackColor.IsEmpty Then result.BackColor = s.BackColor
                If result.ForeColor.IsEmpty Then result.ForeColor = s.ForeColor
                If result.Border Is Nothing Then result.Border = s.Border
            Next
            Return result
        End Function

        ''' <summary>A cell's value, with a SUM formula worked out over its range.</summary>
        Public Function ValueOf(r As Integer, c As Integer) As Object
            Dim cd = GetCell(r, c, False)
            If cd Is Nothing Then Return Nothing
            If Not String.IsNullOrEmpty(cd.Formula) Then Return Formula.Evaluate(Me, cd.Formula)
            Return cd.Value
        End Function

        Public Function TextOf(r As Integer, c As Integer) As String
            Dim v = ValueOf(r, c)
            Dim ct = Effective(r, c).CellType
            If ct IsNot Nothing Then Return ct.FormatValue(v)
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is Image Then Return ""
            Return Convert.ToString(v)
        End Function
    End Class

    ''' <summary>The SUM(A1:B2) formulas the callers write.</summary>
    Friend Module Formula
        Public Function Evaluate(area As CellArea, text As String) As Object
            ' Only a single SUM over one A1-style range is worked out here. Any other formula
            ' gives Nothing as the cell's value, where Spread's formula engine evaluates its full
            ' set of functions and references.
            Dim m = System.Text.RegularExpressions.Regex.Match(text.Trim().TrimStart("="c), "^SUM\(\s*([A-Za-z]+)(\d+)\s*:\s*([A-Za-z]+)(\d+)\s*\)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not m.Success Then Return Nothing
            Dim c1 = ColumnNumber(m.Groups(1).Value), r1 = CInt(m.Groups(2).Value) - 1
            Dim c2 = ColumnNumber(m.Groups(3).Value), r2 = CInt(m.Groups(4).Value) - 1
            Dim total As Double = 0
            For r = Math.Min(r1, r2) To Math.Max(r1, r2)
                For c = Math.Min(c1, c2) To Math.Max(c1, c2)
                    Dim d As Double
                    If Double.TryParse(Convert.ToString(area.ValueOf(r, c)), d) Then total += d
                Next
            Next
            Return total
        End Function

        Private Function ColumnNumber(letters As String) As Integer
            Dim n = 0
            For Each ch In letters.ToUpperInvariant()
                n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            Return n - 1
        End Function
    End Module

    ''' <summary>Style of an area (default style, header style, corner style).</summary>
    Public Class StyleInfo
        Friend ReadOnly Data As New StyleData
        Public Property Parent As String
        Public Property NoteIndicatorColor As Color
        Public Property Renderer As Object
        Public Property VisualStyles As FarPoint.Win.VisualStyles

        Public Property BackColor As Color
            Get
                Return Data.BackColor
            End Get
            Set(value As Color)
                Data.BackColor = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Data.ForeColor
            End Get
            Set(value As Color)
                Data.ForeColor = value
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return If(Data.HAlign, CellHorizontalAlignment.General)
            End Get
            Set(value As CellHorizontalAlignment)
                Data.HAlign = value
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return If(Data.VAlign, CellVerticalAlignment.General)
            End Get
            Set(value As CellVerticalAlignment)
                Data.VAlign = value
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return If(Data.Locked, False)
            End Get
            Set(value As Boolean)
                Data.Locked = value
            End Set
        End Property
    End Class

    ''' <summary>A cell or a block of cells; setting a property sets it on every cell of the block.</summary>
    Public Class Cell
        Friend ReadOnly Area As CellArea
        Friend ReadOnly Row1, Column1, Row2, Column2 As Integer

        Friend Sub New(area As CellArea, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.Area = area
            Row1 = Math.Min(r1, r2) : Row2 = Math.Max(r1, r2)
            Column1 = Math.Min(c1, c2) : Column2 = Math.Max(c1, c2)
        End Sub

        ''' <summary>Sets every cell of the block that lies inside the sheet.</summary>
        Private Sub SetAll(setter As Action(Of CellData))
            For r = Math.Max(0, Row1) To Math.Min(Row2, Area.RowCount - 1)
                For c = Math.Max(0, Column1) To Math.Min(Column2, Area.ColumnCount - 1)
                    setter(Area.GetCell(r, c, True))
                Next
            Next
            Area.Sheet?.Changed()
        End Sub

        Private ReadOnly Property First As CellData
            Get
                Return Area.GetCell(Row1, Column1, False)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return Area.ValueOf(Row1, Column1)
            End Get
            Set(v As Object)
                SetAll(Sub(cd)
                           cd.Value = v
                           cd.Formula = Nothing
                       End Sub)
            End Set
        End Property

        Public Property Text As String
            Get
                Return Area.TextOf(Row1, Column1)
            End Get
            Set(v As String)
                ' The text is stored unchanged as the value, so a number cell holds the string.
                ' Spread parses text set on a cell through the cell's type into its value.
                Value = v
            End Set
        End Property

        Public Property Formula As String
            Get
                Return If(First?.Formula, "")
            End Get
            Set(v As String)
                SetAll(Sub(cd) cd.Formula = v)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return First?.Tag
            End Get
            Set(v As Object)
                SetAll(Sub(cd) cd.Tag = v)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return Area.Effective(Row1, Column1).CellType
            End Get
            Set(v As BaseCellType)
                SetAll(Sub(cd) cd.Style.CellType = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return Area.Effective(Row1, Column1).Font
            End Get
            Set(v As Font)
                SetAll(Sub(cd) cd.Style.Font = v)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return Area.Effective(Row1, Column1).BackColor
            End Get
            Set(v As Color)
                SetAll(Sub(cd) cd.Style.BackColor = v)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Area.Effective(Row1, Column1).ForeColor
            End Get
            Set(v As Color)
                SetAll(Sub(cd) cd.Style.ForeColor = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return If(Area.Effective(Row1, Column1).HAlign, CellHorizontalAlignment.General)
            End Get
            Set(v As CellHorizontalAlignment)
                SetAll(Sub(cd) cd.Style.HAlign = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return If(Area.Effective(Row1, Column1).VAlign, CellVerticalAlignment.General)
            End Get
            Set(v As CellVerticalAlignment)
                SetAll(Sub(cd) cd.Style.VAlign = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return If(Area.Effective(Row1, Column1).Locked, False)
            End Get
            Set(v As Boolean)
                SetAll(Sub(cd) cd.Style.Locked = v)
            End Set
        End Property

        Public Property Border As FarPoint.Win.ComplexBorder
            Get
                Return Area.Effective(Row1, Column1).Border
            End Get
            Set(v As FarPoint.Win.ComplexBorder)
                SetAll(Sub(cd) cd.Style.Border = v)
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Dim s = Area.SpanAt(Row1, Column1)
                Return If(s IsNot Nothing AndAlso s.Row = Row1 AndAlso s.Column = Column1, s.ColumnCount, 1)
            End Get
            Set(v As Integer)
                Area.AddSpan(Row1, Column1, RowSpan, v)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Dim s = Area.SpanAt(Row1, Column1)
                Return If(s IsNot Nothing AndAlso s.Row = Row1 AndAlso s.Column = Column1, s.RowCount, 1)
            End Get
            Set(v As Integer)
                Area.AddSpan(Row1, Column1, v, ColumnSpan)
            End Set
        End Property

        ''' <summary>The row of the (first) cell.</summary>
        Public ReadOnly Property Row As Row
            Get
                Return New Row(Area, Row1, Row1)
            End Get
        End Property
    End Class

    ''' <summary>A row or column run of an area (index -1: the area's default item).</summary>
    Public MustInherit Class AxisRange
        Friend ReadOnly Area As CellArea
        Friend ReadOnly First, Last As Integer

        Friend Sub New(area As CellArea, first As Integer, last As Integer)
            Me.Area = area
            Me.First = Math.Min(first, last)
            Me.Last = Math.Max(first, last)
        End Sub

        Friend MustOverride ReadOnly Property List As List(Of AxisItem)
        Friend MustOverride ReadOnly Property DefaultItem As AxisItem

        Private Iterator Function Items() As IEnumerable(Of AxisItem)
            If First = -1 Then
                Yield DefaultItem
            Else
                For i = Math.Max(0, First) To Math.Min(Last, List.Count - 1)
                    Yield List(i)
                Next
            End If
        End Function

        Friend ReadOnly Property Item0 As AxisItem
            Get
                If First = -1 Then Return DefaultItem
                ' Outside the sheet: a detached item, so reads give defaults and writes go nowhere.
                If First < 0 OrElse First >= List.Count Then Return New AxisItem
                Return List(First)
            End Get
        End Property

        Friend Sub Apply(setter As Action(Of AxisItem))
            For Each it In Items()
                setter(it)
            Next
            Area.Sheet?.Changed()
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return First
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return Item0.Visible
            End Get
            Set(v As Boolean)
                Apply(Sub(it) it.Visible = v)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return Item0.Tag
            End Get
            Set(v As Object)
                Apply(Sub(it) it.Tag = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return Item0.Style.Font
            End Get
            Set(v As Font)
                Apply(Sub(it) it.Style.Font = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return If(Item0.Style.HAlign, CellHorizontalAlignment.General)
            End Get
            Set(v As CellHorizontalAlignment)
                Apply(Sub(it) it.Style.HAlign = v)
            End Set
        End Property

        Public Property VisualStyles As FarPoint.Win.VisualStyles
            Get
                Return Item0.VisualStyles
            End Get
            Set(v As FarPoint.Win.VisualStyles)
                Apply(Sub(it) it.VisualStyles = v)
            End Set
        End Property
    End Class

    ''' <summary>A row or a run of rows (index -1: the area's default row).</summary>
    Public Class Row
        Inherits AxisRange

        Friend Sub New(area As CellArea, first As Integer, last As Integer)
            MyBase.New(area, first, last)
        End Sub

        Friend Overrides ReadOnly Property List As List(Of AxisItem)
            Get
                Return Area.RowList
            End Get
        End Property

        Friend Overrides ReadOnly Property DefaultItem As AxisItem
            Get
                Return Area.DefaultRow
            End Get
        End Property

        Public Property Height As Single
            Get
                Return If(First = -1, Area.DefaultRow.Size, If(Item0.Size >= 0, Item0.Size, Area.DefaultRow.Size))
            End Get
            Set(v As Single)
                Apply(Sub(it) it.Size = Math.Max(0, v))
            End Set
        End Property

        ''' <summary>The height that shows the whole text of the row's cells.</summary>
        Public ReadOnly Property GetPreferredHeight As Single
            Get
                Return Layout.PreferredRowHeight(Area, First)
            End Get
        End Property
    End Class

    ''' <summary>A column or a run of columns (index -1: the area's default column).</summary>
    Public Class Column
        Inherits AxisRange

        Friend Sub New(area As CellArea, first As Integer, last As Integer)
            MyBase.New(area, first, last)
        End Sub

        Friend Overrides ReadOnly Property List As List(Of AxisItem)
            Get
                Return Area.ColList
            End Get
        End Property

        Friend Overrides ReadOnly Property DefaultItem As AxisItem
            Get
                Return Area.DefaultColumn
            End Get
        End Property

        Public Property Width As Single
            Get
                Return If(First = -1, Area.DefaultColumn.Size, If(Item0.Size >= 0, Item0.Size, Area.DefaultColumn.Size))
            End Get
            Set(v As Single)
                Apply(Sub(it) it.Size = Math.Max(0, v))
            End Set
        End Property

        ''' <summary>The header text of the column.</summary>
        Public Property Label As String
            Get
                Return Item0.Label
            End Get
            Set(v As String)
                Apply(Sub(it) it.Label = v)
            End Set
        End Property

        Public Property Resizable As Boolean
            Get
                Return Item0.Resizable
            End Get
            Set(v As Boolean)
                Apply(Sub(it) it.Resizable = v)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return Item0.Style.CellType
            End Get
            Set(v As BaseCellType)
                Apply(Sub(it) it.Style.CellType = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return If(Item0.Style.VAlign, CellVerticalAlignment.General)
            End Get
            Set(v As CellVerticalAlignment)
                Apply(Sub(it) it.Style.VAlign = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return If(Item0.Style.Locked, False)
            End Get
            Set(v As Boolean)
                Apply(Sub(it) it.Style.Locked = v)
            End Set
        End Property

        Public Property Border As FarPoint.Win.ComplexBorder
            Get
                Return Item0.Style.Border
            End Get
            Set(v As FarPoint.Win.ComplexBorder)
                Apply(Sub(it) it.Style.Border = v)
            End Set
        End Property
    End Class

    ''' <summary>The cells of an area, by position or by tag.</summary>
    Public Class Cells
        Friend ReadOnly Area As CellArea

        Friend Sub New(area As CellArea)
            Me.Area = area
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(Area, row, column, row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(Area, row, column, row2, column2)
            End Get
        End Property

        ''' <summary>The first cell whose tag is the given text.</summary>
        Default Public ReadOnly Property Item(tag As String) As Cell
            Get
                Return Area.Sheet.GetCellFromTag(Nothing, tag)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function
    End Class

    ''' <summary>The rows of an area, by index, by range or by tag.</summary>
    Public Class Rows
        Friend ReadOnly Area As CellArea

        Friend Sub New(area As CellArea)
            Me.Area = area
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(Area, index, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(first As Integer, last As Integer) As Row
            Get
                Return New Row(Area, first, last)
            End Get
        End Property

        Default Public ReadOnly Property Item(tag As String) As Row
            Get
                For i = 0 To Area.RowCount - 1
                    If Area.RowList(i).Tag IsNot Nothing AndAlso Convert.ToString(Area.RowList(i).Tag) = tag Then Return New Row(Area, i, i)
                Next
                Return Nothing
            End Get
        End Property

        Public Function [Get](index As Integer) As Row
            Return Item(index)
        End Function

        Public ReadOnly Property [Default] As Row
            Get
                Return New Row(Area, -1, -1)
            End Get
        End Property

        ''' <summary>Inserts count rows before row index.</summary>
        Public Sub Add(index As Integer, count As Integer)
            Area.InsertRows(index, count)
        End Sub
    End Class

    ''' <summary>The columns of an area, by index, by range or by tag.</summary>
    Public Class Columns
        Implements IEnumerable

        Friend ReadOnly Area As CellArea

        Friend Sub New(area As CellArea)
            Me.Area = area
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(Area, index, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(first As Integer, last As Integer) As Column
            Get
                Return New Column(Area, first, last)
            End Get
        End Property

        Default Public ReadOnly Property Item(tag As String) As Column
            Get
                For i = 0 To Area.ColumnCount - 1
                    If Area.ColList(i).Tag IsNot Nothing AndAlso Convert.ToString(Area.ColList(i).Tag) = tag Then Return New Column(Area, i, i)
                Next
                Return Nothing
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function

        Public ReadOnly Property [Default] As Column
            Get
                Return New Column(Area, -1, -1)
            End Get
        End Property

        Public Iterator Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            For i = 0 To Area.ColumnCount - 1
                Yield New Column(Area, i, i)
            Next
        End Function
    End Class

    ''' <summary>The column header rows above the sheet.</summary>
    Public Class ColumnHeader
        Friend ReadOnly Area As CellArea
        Public Property Visible As Boolean = True
        Public Property AutoText As HeaderAutoText = HeaderAutoText.Letters

        Friend Sub New(area As CellArea)
            Me.Area = area
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Area)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Area)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Area)
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return Area.DefaultStyle
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return Area.RowCount
            End Get
            Set(value As Integer)
                Area.RowCount = value
            End Set
        End Property
    End Class

    ''' <summary>The row header columns left of the sheet.</summary>
    Public Class RowHeader
        Friend ReadOnly Area As CellArea
        Public Property Visible As Boolean = True

        Friend Sub New(area As CellArea)
            Me.Area = area
        End Sub

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Area)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Area)
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return Area.DefaultStyle
            End Get
        End Property
    End Class

    ''' <summary>The column footer: kept for the designers, not shown.</summary>
    Public Class ColumnFooter
        Friend ReadOnly Area As CellArea

        Friend Sub New(area As CellArea)
            Me.Area = area
        End Sub

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Area)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Area)
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return Area.DefaultStyle
            End Get
        End Property
    End Class

    ''' <summary>The filter bar: kept for the designers, not shown.</summary>
    Public Class FilterBar
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    ''' <summary>A block of cells (row, column and their counts).</summary>
    Public Class CellRange
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer

        Friend Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub
    End Class

End Namespace
