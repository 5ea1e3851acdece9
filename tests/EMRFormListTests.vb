' Exercises EMRFormListController against two tables: the form catalog it lists as the base, and
' the managed list it saves. Only rows under index 05 belong to the managed list; rows under other
' indexes must survive saves and deletes. The constructor drops the test trigger, empties both
' tables, and seeds two catalog forms, one managed row and one row under another index.
Imports pelnodexModComSpread.modComSpread

Public Class EMRFormListTests
    Public Sub New()
        TestDb.Open()
        TestDb.Exec("DROP TRIGGER IF EXISTS hosp.emrformlist_nodelete")
        TestDb.Exec("DELETE FROM emr.mrform")
        TestDb.Exec("DELETE FROM hosp.emrformlist")
        TestDb.Exec("INSERT INTO emr.mrform (mrf_code, mrf_name) VALUES ('B02', '경과지'), ('A01', '입원약정서')")
        TestDb.Exec("INSERT INTO hosp.emrformlist (efl_index, efl_code, efl_name) VALUES ('05', 'Z09', '옛서식'), ('04', 'C01', '진단서')")
    End Sub

    ''' <summary>
    ''' Reads one column, found by its tag through CellX, as strings row by row.
    ''' </summary>
    Private Shared Function Column(sv As FarPoint.Win.Spread.SheetView, tag As String) As String()
        Return Enumerable.Range(0, sv.RowCount).Select(Function(r) CStr(CellX(sv, r, tag).Value)).ToArray()
    End Function

    Private Shared Function SavedCodes(index As String) As String()
        Return TestDb.Rows("SELECT efl_code FROM hosp.emrformlist WHERE efl_index = @p0 ORDER BY efl_code", index).
            Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub LoadSaveAndDeleteTheManagedList()
        Using frm As New FrmEMRFormList, answer As New DialogAnswer(DialogResult.OK)
            Dim cont As New EMRFormListController(frm)
            cont.OnFormLoaded()
            ' The base sheet lists the catalog sorted by code, and the managed sheet only the
            ' index-05 row.
            Assert.Equal({"A01", "B02"}, Column(frm.sprBase.Sheets(0), "서식코드"))
            Assert.Equal({"Z09"}, Column(frm.sprList.Sheets(0), "서식코드"))

            Dim list = frm.sprList.Sheets(0)
            list.RowCount = 2
            CellX(list, 0, "서식코드").Value = "A01"
            CellX(list, 0, "서식명칭").Value = "입원약정서"
            CellX(list, 1, "서식코드").Value = "B02"
            CellX(list, 1, "서식명칭").Value = "경과지"
            ' Saving replaces the index-05 rows with the sheet's rows and leaves the index-04 row
            ' alone.
            cont.OnSaveClicked()
            Assert.Equal({"A01", "B02"}, SavedCodes("05"))
            Assert.Equal({"C01"}, SavedCodes("04"))

            ' Deleting empties both the stored index-05 rows and the sheet.
            cont.OnDeleteClicked()
            Assert.Empty(SavedCodes("05"))
            Assert.Equal(0, list.RowCount)
            Assert.Equal({"C01"}, SavedCodes("04"))
        End Using
    End Sub

    <Fact>
    Public Sub NothingIsSavedWhenClearingTheListFails()
        ' The trigger makes every delete on the list fail, so the save's clearing step fails.
        TestDb.Exec("CREATE TRIGGER hosp.emrformlist_nodelete BEFORE DELETE ON hosp.emrformlist FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'no delete'")
        Try
            Using frm As New FrmEMRFormList, answer As New DialogAnswer(DialogResult.OK)
                Dim cont As New EMRFormListController(frm)
                cont.OnFormLoaded()
                Dim list = frm.sprList.Sheets(0)
                list.RowCount = 2
                CellX(list, 1, "서식코드").Value = "A01"
                CellX(list, 1, "서식명칭").Value = "입원약정서"
                cont.OnSaveClicked()
            End Using
            ' The old row still stands and nothing of the new list is stored, so a failed clear
            ' leaves the saved list unchanged.
            Assert.Equal({"Z09"}, SavedCodes("05"))
        Finally
            ' The trigger is dropped here as well as in the constructor, so it cannot reach other
            ' tests.
            TestDb.Exec("DROP TRIGGER IF EXISTS hosp.emrformlist_nodelete")
        End Try
    End Sub
End Class
