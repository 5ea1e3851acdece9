' Checks that DefaultSearchInfoSetting saves which forms are ticked on a selection sheet, together
' with their copy counts. It restores them into a fresh sheet built the same way, and after
' clearing it restores no ticks.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class DefaultSearchInfoSettingTests
    ''' <summary>The viewer's 서식 selection sheet: a tagged check column and a copies column.</summary>
    Private Shared Function SelectionSheet() As SheetView
        Dim sv As New SheetView With {.RowCount = 3, .ColumnCount = 2}
        sv.Columns(0).Tag = "Check1"
        sv.Columns(1).Tag = "매수"
        For r = 0 To 2
            sv.Cells(r, 0).CellType = New CheckBoxCellType
            ' Each check cell carries its own tag, so rows differ by more than position.
            sv.Cells(r, 0).Tag = "F" & r
            sv.Cells(r, 0).Value = False
            sv.Cells(r, 1).Value = 1
        Next
        Return sv
    End Function

    <Fact>
    Public Sub SavedSelectionComesBackInANewSheetAndClearEmptiesIt()
        Dim sv = SelectionSheet()
        sv.Cells(0, 0).Value = True
        sv.Cells(0, 1).Value = 3
        sv.Cells(2, 0).Value = True
        ' A ticked row with zero copies is expected back with one copy, as the third row's
        ' assertion shows.
        sv.Cells(2, 1).Value = 0
        Call New DefaultSearchInfoSetting(sv).SaveSetting()

        Dim reopened = SelectionSheet()
        Call New DefaultSearchInfoSetting(reopened).LoadSetting()
        Assert.Equal({True, False, True}, Enumerable.Range(0, 3).Select(Function(r) CBool(reopened.Cells(r, 0).Value)))
        Assert.Equal(3, CInt(reopened.Cells(0, 1).Value))
        Assert.Equal(1, CInt(reopened.Cells(2, 1).Value))

        Call New DefaultSearchInfoSetting(reopened).ClearSetting()
        Dim cleared = SelectionSheet()
        Call New DefaultSearchInfoSetting(cleared).LoadSetting()
        ' After clearing, a freshly built sheet loads with no row ticked.
        Assert.All(Enumerable.Range(0, 3), Sub(r) Assert.False(CBool(cleared.Cells(r, 0).Value)))
    End Sub
End Class
