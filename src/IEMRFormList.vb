' View contract: takes its controller, fills sheets from form lists, shows messages, returns list
' models read back from the sheet.
Imports pelnodexModCommon

Public Interface IEMRFormList
    Sub SetController(controller As EMRFormListController)
    Sub LoadMrFormToSheet(mrfs As List(Of MRFormModel))
    Sub LoadFormListToSheet(efls As List(Of EmrFormListModel))
    Sub ShowMessage(v As String)
    Function GetEmrFormListModelsBySheet() As IEnumerable(Of EmrFormListModel)
End Interface
