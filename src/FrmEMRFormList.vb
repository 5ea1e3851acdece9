' Lets the user build a list of form codes by copying rows from a base sheet into a second list
' sheet, while a controller handles loading, saving and deleting. The form is the view behind
' IEMRFormList. The controller pushes data in through the two Load…ToSheet methods and reads the
' edited list back through GetEmrFormListModelsBySheet. SetController has to be called before the
' form loads, because Load, Save and Delete only forward to that controller. Both sheets are
' addressed by column header through CellX.
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports pelnodexModels
Partial Public Class FrmEMRFormList
    Implements IEMRFormList
    Private _cont As EMRFormListController
#Region "variables"
    Private ReadOnly Property SvB() As FarPoint.Win.Spread.SheetView
        Get
            Return sprBase.Sheets(0)
        End Get
    End Property
    Private ReadOnly Property SvL() As FarPoint.Win.Spread.SheetView
        Get
            Return sprList.Sheets(0)
        End Get
    End Property
#End Region

#Region "User Defined Function"
    ''' <summary>
    ''' Skips a code that is already in the list sheet, so double-clicking the same base row twice,
    ''' or running add-all, adds each code only once. The check rescans every list row, so add-all
    ''' over n base rows costs about n passes over the list.
    ''' </summary>
    Private Sub InsertToEmrFormList(code As String, name As String)
        Dim isExist = GetEmrFormListModelsBySheet.Any(Function(x) x.Code = code)
        If isExist Then Exit Sub
        With SvL
            ' The old row count is the index of the appended row; with 3 rows, the new fourth row
            ' gets index 3.
            Dim row = .RowCount
            .RowCount += 1
            CellX(SvL, row, "서식코드").Value = code
            CellX(SvL, row, "서식명칭").Value = name
        End With
    End Sub
#End Region

#Region "Event"
    Private Sub FrmEMRFormList_Load(sender As Object, e As EventArgs) Handles Me.Load
        _cont.OnFormLoaded()
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        _cont.OnSaveClicked()
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        _cont.OnDeleteClicked()
    End Sub
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub bBtnDelAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bBtnDelAll.ItemClick
        SvL.RowCount = 0
    End Sub
    Private Sub InsertEmrFormCodeFromBaseByRow(row As Integer)
        ' Trims both cells, so a padded code from the base sheet matches an unpadded one in the
        ' duplicate check.
        Dim code = Trim(CellX(SvB, row, "서식코드").Value)
        Dim name = Trim(CellX(SvB, row, "서식명칭").Value)
        InsertToEmrFormList(code, name)
    End Sub
    Private Sub sprBase_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprBase.CellDoubleClick
        InsertEmrFormCodeFromBaseByRow(e.Row)
    End Sub
    Private Sub sprList_KeyDown(sender As Object, e As KeyEventArgs) Handles sprList.KeyDown
        ' Removes only the active row. The row-count check stops a removal on an empty sheet.
        If e.KeyCode = Keys.Delete AndAlso SvL.RowCount > 0 Then
            SvL.RemoveRows(SvL.ActiveRowIndex, 1)
        End If
    End Sub
    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        ' The popup menu, which holds delete-all, opens only on right-click and only when the list
        ' has rows.
        If SvL.RowCount = 0 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            popEfl.ShowPopup(Cursor.Position)
        End If
    End Sub
    Private Sub btnAddAll_Click(sender As Object, e As EventArgs) Handles btnAddAll.Click
        If Msg("서식 전체를 추가하시겠습니까?", MessageBoxButtons.YesNo, 1, "") <> DialogResult.Yes Then Exit Sub
        For r As Integer = 0 To SvB.RowCount - 1
            InsertEmrFormCodeFromBaseByRow(r)
        Next
    End Sub
#End Region
    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        SvB.RowCount = 0
        SvL.RowCount = 0
    End Sub
    Public Sub SetController(controller As EMRFormListController) Implements IEMRFormList.SetController
        _cont = controller
    End Sub
    Public Sub LoadMrFormToSheet(mrfs As List(Of MRFormModel)) Implements IEMRFormList.LoadMrFormToSheet
        With SvB
            Dim row As Integer = -1
            .RowCount = 0

            ' Sizes the sheet to the input count first, then fills it in code order. The row
            ' counter starts at -1, so the first increment writes row 0.
            .RowCount = mrfs.Count
            For Each mrf In mrfs.OrderBy(Function(x) x.Code)
                row += 1
                CellX(SvB, row, "서식코드").Value = mrf.Code
                CellX(SvB, row, "서식명칭").Value = mrf.Name
            Next
        End With
    End Sub
    Public Sub LoadFormListToSheet(efls As List(Of EmrFormListModel)) Implements IEMRFormList.LoadFormListToSheet
        With SvL
            Dim row As Integer = -1
            .RowCount = 0

            .RowCount = efls.Count
            For Each efl In efls.OrderBy(Function(x) x.Code)
                row += 1
                CellX(SvL, row, "서식코드").Value = efl.Code
                CellX(SvL, row, "서식명칭").Value = efl.Name
            Next
        End With
    End Sub
    Public Sub ShowMessage(message As String) Implements IEMRFormList.ShowMessage
        Msg(message, MessageBoxButtons.OK, 1, "")
    End Sub
    ''' <summary>
    ''' Builds the models from the sheet again each time the result is enumerated, so it always
    ''' reflects the current rows. Each model gets the same fixed Index value, and its code and name
    ''' are trimmed.
    ''' </summary>
    Public Iterator Function GetEmrFormListModelsBySheet() As IEnumerable(Of EmrFormListModel) Implements IEMRFormList.GetEmrFormListModelsBySheet
        With SvL
            For r As Integer = 0 To .RowCount - 1
                Dim efl As New EmrFormListModel
                efl.Index = "05"
                efl.Code = Trim(CellX(SvL, r, "서식코드").Value)
                efl.Name = Trim(CellX(SvL, r, "서식명칭").Value)
                Yield efl
            Next
        End With
    End Function
End Class
