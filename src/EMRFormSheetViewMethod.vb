' Wraps the Spread SheetView given at construction so callers can hide its grid lines and headers
' and write values into cells found by tag.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class EMRFormSheetViewMethod
    Private ReadOnly sv As SheetView

    Public Sub New(sv As SheetView)
        Me.sv = sv
    End Sub

    Public Sub GridLineClear()
        sv.HorizontalGridLine = New GridLine(GridLineType.None)
        sv.VerticalGridLine = New GridLine(GridLineType.None)
        sv.RowHeader.Visible = False
        sv.ColumnHeader.Visible = False
    End Sub


    ''' <summary>
    ''' Writes Value into the tagged cell and returns that cell's row index, or -1 when no cell has
    ''' the tag.
    ''' </summary>
    Public Function SetValue(CellTag As String, ByVal Value As Object) As Integer
        Dim ReturnVal As Integer
        Dim objCell As Cell
        objCell = sv.GetCellFromTag(Nothing, CellTag)
        If Not objCell Is Nothing Then
            objCell.Value = Value
            ReturnVal = objCell.Row.Index
        Else
            ReturnVal = -1
        End If
        SetValue = ReturnVal
    End Function

End Class
