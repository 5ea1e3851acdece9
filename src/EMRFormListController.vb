' Connects an IEMRFormList view to stored form data: the constructor registers itself with the
' view, loading fills both sheets, and save or delete first clears every entry under index "05".
Imports pelnodexModCommon
Imports pelnodexModCommon.EmrFormListRepository

Public Class EMRFormListController

    Private ReadOnly _view As IEMRFormList

    Private Sub LoadMrFormToSheet()
        Dim lstMrForm = MRFormData.GetList("mrf_code, mrf_name", Nothing)
        _view.LoadMrFormToSheet(lstMrForm)
    End Sub

    Private Sub LoadFormListToSheet()
        Dim lstEmrFormlist = GetAllByIndex("05")
        _view.LoadFormListToSheet(lstEmrFormlist)
    End Sub

    Public Sub New(ByVal view As IEMRFormList)
        _view = view
        ' The view keeps this controller so that its events can call the Friend handlers.
        _view.SetController(Me)
    End Sub

    Friend Sub OnFormLoaded()
        LoadMrFormToSheet()
        LoadFormListToSheet()
    End Sub

    Friend Sub OnSaveClicked()
        ' Rows are read before the delete runs. If DeleteAllByIndex returns False, nothing is
        ' saved and no message is shown, but the list is still reloaded.
        Dim emrFormlistModels = _view.GetEmrFormListModelsBySheet()
        If DeleteAllByIndex("05") Then
            For Each emrForm In emrFormlistModels
                Save(emrForm)
            Next
            _view.ShowMessage("저장되었습니다.!!")
        End If
        LoadFormListToSheet()
    End Sub

    Friend Sub OnDeleteClicked()
        If DeleteAllByIndex("05") Then
            _view.ShowMessage("삭제되었습니다.!!")
            LoadFormListToSheet()
        End If
    End Sub
End Class
