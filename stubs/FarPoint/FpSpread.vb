' Stand-in for FarPoint Spread (FpSpread control, its events and event args): written from the callers in src/;
' not the vendor's code.
Imports System.ComponentModel

Namespace FarPoint.Win.Spread

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
        Public Property Cancel As Boolean

        Friend Sub New(row As Integer, column As Integer, button As MouseButtons, columnHeader As Boolean, rowHeader As Boolean)
            Me.Row = row
            Me.Column = column
            Me.Button = button
            Me.ColumnHeader = columnHeader
            Me.RowHeader = rowHeader
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Friend Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class SheetTabClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property SheetTabIndex As Integer
        Public Property Cancel As Boolean

        Friend Sub New(index As Integer)
            SheetTabIndex = index
        End Sub
    End Class

    ''' <summary>The spread control: holds its sheets and shows the active one as a grid.</summary>
    Partial Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event ButtonClicked As EventHandler(Of EditorNotifyEventArgs)
        Public Event SheetTabClick As EventHandler(Of SheetTabClickEventArgs)

        Public ReadOnly Property Sheets As SheetViewCollection
        Public ReadOnly Property HorizontalScrollBar As FpScrollBar
        Public ReadOnly Property VerticalScrollBar As FpScrollBar
        Public ReadOnly Property NamedStyles As New NamedStyleCollection
        Public ReadOnly Property TabStrip As New TabStrip
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
        Public Property BorderStyle As BorderStyle = BorderStyle.Fixed3D
        Public Property EditModePermanent As Boolean
        Public Property EditModeReplace As Boolean
        Public Property RetainSelectionBlock As Boolean
        Public Property FocusRenderer As Object
        Public Property Skin As SpreadSkin
        Public Property TabStripInsertTab As Boolean = True
        Public Property TabStripRatio As Double = 0.5

        Private _activeIndex As Integer

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Sheets = New SheetViewCollection(Me)
            HorizontalScrollBar = New FpScrollBar(False)
            VerticalScrollBar = New FpScrollBar(True)
            InitView()
        End Sub

        Public Property ActiveSheetIndex As Integer
            Get
                Return _activeIndex
            End Get
            Set(value As Integer)
                _activeIndex = value
                SheetsChanged()
            End Set
        End Property

        Public Property ActiveSheet As SheetView
            Get
                If _activeIndex < 0 OrElse _activeIndex >= Sheets.Count Then Return Nothing
                Return Sheets(_activeIndex)
            End Get
            Set(value As SheetView)
                Dim i = Sheets.IndexOf(value)
                If i < 0 Then
                    Sheets.Add(value)
                    i = Sheets.Count - 1
                End If
                ActiveSheetIndex = i
            End Set
        End Property

        ''' <summary>Called when sheets are added, removed or replaced, or the active one changes.</summary>
        Friend Sub SheetsChanged()
            If Sheets.Count = 0 Then
                _activeIndex = 0
            ElseIf _activeIndex >= Sheets.Count Then
                _activeIndex = Sheets.Count - 1
            ElseIf _activeIndex < 0 Then
                _activeIndex = 0
            End If
            ResetScroll()
            UpdateView()
        End Sub

        ''' <summary>Called when a cell, row, column or setting of a sheet changes.</summary>
        Friend Sub SheetChanged(sheet As SheetView)
            If sheet Is ActiveSheet Then UpdateView()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            SheetsChanged()
        End Sub
    End Class

End Namespace
