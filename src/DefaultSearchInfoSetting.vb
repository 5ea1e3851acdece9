' Stores the codes of checked sheet rows and their copy counts as a JSON list in one string
' setting, and puts them back on the sheet. SaveSetting gathers the checked rows through
' GetDefaultSearchInfos and writes them through the DefaultSearchInfos property. LoadSetting reads
' the list back, ticks the cell found by each stored code and fills that row's "매수" cell.
' ClearSetting writes Nothing for the setting.
Imports pelnodexModels
Imports pelnodexModComSpread
Imports pelnodexModCommon
Imports Newtonsoft.Json
Imports FarPoint.Win.Spread
Imports System.Drawing.Text
Imports FarPoint.Win

Public Class DefaultSearchInfoSetting
    Private ReadOnly _sv As SheetView
    Private Const PRINT_FORM_INFO_KEY As String = "EMRViewerDefaultSearchInfo"

    Private Property DefaultSearchInfos As IEnumerable(Of DefaultSearchFormInfo)
        Get
            Dim dsInfos = JsonConvert.DeserializeObject(Of IEnumerable(Of DefaultSearchFormInfo))(
                SettingsBase(Of String).GetValue(PRINT_FORM_INFO_KEY))
            ' If deserializing yields Nothing, an empty sequence is returned, so LoadSetting's
            ' loop simply runs zero times.
            Return If(dsInfos, Enumerable.Empty(Of DefaultSearchFormInfo))
        End Get
        Set
            ' Nothing is passed to SetValue as is, not serialized to a JSON string.
            Dim printInfos = If(Value Is Nothing, Nothing, JsonConvert.SerializeObject(Value))
            SettingsBase(Of String).SetValue(PRINT_FORM_INFO_KEY, printInfos)
        End Set
    End Property

    Public Sub New(sv As SheetView)
        _sv = sv
    End Sub

    Public Sub LoadSetting()
        For Each dsInfo In DefaultSearchInfos
            Dim fCell = _sv.Cells(dsInfo.Code)
            ' Stored codes with no matching cell are skipped.
            If fCell Is Nothing Then Continue For

            fCell.Value = True
            CellX(_sv, fCell.Row.Index, "매수").Value = dsInfo.Copies
        Next
    End Sub

    Public Sub SaveSetting()
        ' The iterator is lazy, so the sheet is read while the setter serializes it.
        DefaultSearchInfos = GetDefaultSearchInfos()
    End Sub

    Public Sub ClearSetting()
        DefaultSearchInfos = Nothing
    End Sub

    Private Iterator Function GetDefaultSearchInfos() As IEnumerable(Of DefaultSearchFormInfo)
        For nRow As Integer = 0 To _sv.RowCount - 1
            Dim checkBoxCell = CellX(_sv, nRow, "Check1")
            ' Rows whose Check1 cell is not a checkbox, or is unchecked, are left out.
            If TypeOf (checkBoxCell.CellType) IsNot CellType.CheckBoxCellType OrElse Not CBool(checkBoxCell.Value) Then Continue For

            Dim copiesCell = CellX(_sv, nRow, "매수")
            ' Copy counts are floored at 1, so a value of 0 or -3 is saved as 1.
            Dim copies As Integer = Math.Max(1, copiesCell.Value)
            Yield New DefaultSearchFormInfo() With {.Code = checkBoxCell.Tag.ToString, .Copies = copies}
        Next
    End Function

End Class
