' Stand-in for FarPoint Spread (SheetView, SheetViewCollection, GridLine): written from the callers in src/; not the vendor's code.
Imports System.ComponentModel

Namespace FarPoint.Win.Spread

    Public Class GridLine
        Public ReadOnly Property Type As GridLineType
        Public ReadOnly Property Color As Color = Color.FromArgb(208, 215, 229)

        Public Sub New(type As GridLineType)
            Me.Type = type
        End Sub
    End Class

    ''' <summary>One sheet: its cells, rows, columns, headers, spans and print settings.</summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend ReadOnly Data As CellArea
        Friend ReadOnly HeaderArea As CellArea
        Friend ReadOnly RowHeaderArea As CellArea
        Friend ReadOnly FooterArea As CellArea
        Friend Parent As FpSpread

        Public Property SheetName As String = "Sheet1"
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Protect As Boolean = True
        Public Property FrozenRowCount As Integer
        Public Property ActiveRowIndex As Integer
        Public Property ActiveColumnIndex As Integer
        Public Property HorizontalGridLine As New GridLine(GridLineType.Flat)
        Public Property VerticalGridLine As New GridLine(GridLineType.Flat)
        Public Property GrayAreaBackColor As Color = Color.Gray
        Public Property OperationMode As OperationMode
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property SelectionPolicy As Model.SelectionPolicy
        Public Property SelectionUnit As Model.SelectionUnit
        Public Property ActiveSkin As Object
        Public Property PrintInfo As New PrintInfo
        Public ReadOnly Property ColumnHeader As ColumnHeader
        Public ReadOnly Property RowHeader As RowHeader
        Public ReadOnly Property ColumnFooter As ColumnFooter
        Public ReadOnly Property FilterBar As New FilterBar
        Public ReadOnly Property SheetCornerStyle As New StyleInfo
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo

        Public Sub New()
            Data = New CellArea(Me, Nothing, Nothing, 20, 60)
            HeaderArea = New CellArea(Me, Nothing, Data.ColList, 20, 60)
            RowHeaderArea = New CellArea(Me, Data.RowList, Nothing, 20, 40)
            FooterArea = New CellArea(Me, Nothing, Data.ColList, 20, 60)
            HeaderArea.RowCount = 1
            RowHeaderArea.ColumnCount = 1
            ColumnHeader = New ColumnHeader(HeaderArea)
            RowHeader = New RowHeader(RowHeaderArea)
            ColumnFooter = New ColumnFooter(FooterArea)
            RowCount = 3
            ColumnCount = 3
        End Sub

        ''' <summary>Repaints the spread that shows this sheet.</summary>
        Friend Sub Changed()
            Parent?.SheetChanged(Me)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return SheetName
            End Get
        End Property

        Public ReadOnly Property FpSpread As FpSpread
            Get
                Return Parent
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return Data.RowCount
            End Get
            Set(value As Integer)
                Data.RowCount = value
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Data.ColumnCount
            End Get
            Set(value As Integer)
                Data.ColumnCount = value
            End Set
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Data)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Data)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Data)
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return Data.DefaultStyle
            End Get
        End Property

        Public Property ColumnHeaderVisible As Boolean
            Get
                Return ColumnHeader.Visible
            End Get
            Set(value As Boolean)
                ColumnHeader.Visible = value
                Changed()
            End Set
        End Property

        Public Property RowHeaderVisible As Boolean
            Get
                Return RowHeader.Visible
            End Get
            Set(value As Boolean)
                RowHeader.Visible = value
                Changed()
            End Set
        End Property

        ''' <summary>Inserts count empty rows before row.</summary>
        Public Sub AddRows(row As Integer, count As Integer)
            Data.InsertRows(row, count)
        End Sub

        Public Sub RemoveRows(row As Integer, count As Integer)
            Data.DeleteRows(row, count)
        End Sub

        Public Sub AddSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Data.AddSpan(row, column, rowCount, columnCount)
        End Sub

        Public Sub RemoveSpanCell(row As Integer, column As Integer)
            Data.Spans.RemoveAll(Function(s) s.Row = row AndAlso s.Column = column)
            Changed()
        End Sub

        ''' <summary>The span that holds the cell, or Nothing.</summary>
        Public Function GetSpanCell(row As Integer, column As Integer) As Model.CellRange
            Dim s = Data.SpanAt(row, column)
            If s Is Nothing Then Return Nothing
            Return New Model.CellRange(s.Row, s.Column, s.RowCount, s.ColumnCount)
        End Function

        Public Sub SetRowHeight(row As Integer, height As Single)
            Rows(row).Height = height
        End Sub

        Public Sub SetRowPageBreak(row As Integer, value As Boolean)
            If row >= 0 AndAlso row < RowCount Then Data.RowList(row).PageBreak = value
        End Sub

        ''' <summary>The height that shows the whole text of the row's cells.</summary>
        Public Function GetPreferredRowHeight(row As Integer, Optional ignoreHidden As Boolean = False) As Single
            Return Layout.PreferredRowHeight(Data, row)
        End Function

        ''' <summary>The last row holding a value, or -1.</summary>
        Public Function GetLastNonEmptyRow(flag As NonEmptyItemFlag) As Integer
            ' The flag is ignored in this stub, so only a non-empty value or a formula makes a row
            ' count. In Spread the flag chooses which kinds of content, such as data, style or
            ' tag, make a row non-empty.
            For r = RowCount - 1 To 0 Step -1
                For Each cd In Data.RowList(r).Cells.Values
                    If Not IsEmptyValue(cd.Value) OrElse Not String.IsNullOrEmpty(cd.Formula) Then Return r
                Next
            Next
            Return -1
        End Function

        Friend Shared Function IsEmptyValue(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "")
        End Function

        ''' <summary>The first cell after start (row by row) whose tag is the text, or Nothing.</summary>
        Public Function GetCellFromTag(start As Cell, tag As String) As Cell
            Return FindTag(start, -1, tag)
        End Function

        ''' <summary>The first cell of the column after start whose tag is the text, or Nothing.</summary>
        Public Function GetCellFromTag(start As Cell, column As Integer, tag As String) As Cell
            Return FindTag(start, column, tag)
        End Function

        Private Function FindTag(start As Cell, column As Integer, tag As String) As Cell
            Dim r0 = 0, c0 = 0
            If start IsNot Nothing Then
                r0 = start.Row1 : c0 = start.Column1 + 1
            End If
            For r = r0 To RowCount - 1
                For c = If(r = r0, c0, 0) To ColumnCount - 1
                    If column >= 0 AndAlso c <> column Then Continue For
                    Dim cd = Data.GetCell(r, c, False)
                    If cd IsNot Nothing AndAlso cd.Tag IsNot Nothing AndAlso Convert.ToString(cd.Tag) = tag Then Return New Cell(Data, r, c, r, c)
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>Empties the sheet: cells, spans, sizes and settings back to a new sheet's.</summary>
        Public Sub Reset()
            Data.RowList.Clear()
            Data.ColList.Clear()
            Data.Spans.Clear()
            HeaderArea.RowList.Clear()
            HeaderArea.Spans.Clear()
            RowHeaderArea.ColList.Clear()
            HeaderArea.RowCount = 1
            RowHeaderArea.ColumnCount = 1
            RowCount = 3
            ColumnCount = 3
            PrintInfo = New PrintInfo
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class

    ''' <summary>The sheets of a spread.</summary>
    Public Class SheetViewCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of SheetView)
        Private ReadOnly _owner As FpSpread

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public Property Item(index As Integer) As SheetView
            Get
                Return _list(index)
            End Get
            Set(value As SheetView)
                Dim old = _list(index)
                Attach(value)
                _list(index) = value
                Detach(old)
                _owner.SheetsChanged()
            End Set
        End Property

        ''' <summary>The sheet with that name, or Nothing.</summary>
        Default Public ReadOnly Property Item(name As String) As SheetView
            Get
                Return _list.FirstOrDefault(Function(s) s.SheetName = name)
            End Get
        End Property

        Public Sub Add(sheet As SheetView)
            Attach(sheet)
            _list.Add(sheet)
            _owner.SheetsChanged()
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Attach(s)
                _list.Add(s)
            Next
            _owner.SheetsChanged()
        End Sub

        Public Sub Remove(sheet As SheetView)
            If _list.Remove(sheet) Then Detach(sheet)
            _owner.SheetsChanged()
        End Sub

        Public Sub Clear()
            For Each s In _list
                Detach(s)
            Next
            _list.Clear()
            _owner.SheetsChanged()
        End Sub

        Friend Function IndexOf(sheet As SheetView) As Integer
            Return _list.IndexOf(sheet)
        End Function

        Private Sub Attach(sheet As SheetView)
            ' A sheet lives in one spread: moving it takes it out of the other one.
            If sheet.Parent IsNot Nothing AndAlso sheet.Parent IsNot _owner Then sheet.Parent.Sheets.Remove(sheet)
            sheet.Parent = _owner
        End Sub

        Private Sub Detach(sheet As SheetView)
            If sheet IsNot Nothing AndAlso sheet.Parent Is _owner AndAlso Not _list.Contains(sheet) Then sheet.Parent = Nothing
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

End Namespace
