' Lists one chart's admission records in a grid so a user can pick one admission. The caller gets
' the rows from GetDataTable and passes them to the constructor, and the Load handler fills the
' grid. A double-click on a row stores its admission and discharge dates as 8-digit strings in
' SelectedAdmitDate and rtTeymd, then closes the form. The caller reads these fields afterwards;
' closing with Exit leaves them unset.
Imports pelnodexModels
Imports pelnodexModComSpread
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frm입퇴원리스트
    Friend SourceTable As DataTable
    Friend SelectedAdmitDate As String
    Friend rtTeymd As String

    Sub New(dT As DataTable)
        InitializeComponent()
        modComSpread.SpreadSetCursor(Me)
        Me.SourceTable = dT
    End Sub

    Friend Shared Function GetDataTable(Chart As String) As DataTable
        Dim sSql As String = " SELECT it_fymd, it_ibymd, it_teymd, it_bscode FROM it "
        ' A Nothing chart becomes an empty string, and the value is escaped before being put into
        ' the SQL text.
        sSql = sSql & " WHERE it_chart = '" & MySqlHelper.EscapeString(If(Chart, "")) & "' "
        ' Rows whose it_dc is '1' are left out.
        sSql = sSql & " AND it_dc <> '1' "
        sSql = sSql & " ORDER BY it_ibymd "
        Dim dT = My_SELECT(DbConnection, sSql, WSREC.DBDir)

        GetDataTable = dT
    End Function

    Private Sub ListLoad()
        Dim ROWNO As Integer
        spr.Sheets(0).RowCount = 0
        With spr.Sheets(0)
            Dim day = Format(Date.Now, "yyyyMMdd")
            ROWNO = -1
            .RowCount = SourceTable.Rows.Count

            For Each dRow As DataRow In SourceTable.Rows
                ' Appending "" turns DBNull into an empty string before trimming.
                Dim fymd As String = Trim(dRow("it_fymd") & "")
                Dim ibymd As String = Trim(dRow("it_ibymd") & "")
                Dim teymd As String = Trim(dRow("it_teymd") & "")
                Dim bscode As String = Trim(dRow("it_bscode") & "")

                ' Dates are compared as yyyyMMdd strings, which sort the same way as the dates. A
                ' discharge date later than today still shows the row as admitted.
                Dim State As String = If(teymd <> "" AndAlso teymd <= day, "퇴원", "입원")

                ROWNO += 1
                .Cells(ROWNO, .Columns("상태").Index).Value = State
                .Cells(ROWNO, .Columns("최초입원일").Index).Value = vbFormat(fymd, "0000-00-00")
                .Cells(ROWNO, .Columns("입원일자").Index).Value = vbFormat(ibymd, "0000-00-00")
                .Cells(ROWNO, .Columns("퇴원일자").Index).Value = vbFormat(teymd, "0000-00-00")
                ' The room code is split into 3, 4 and 2 characters, so "ABCDEFGHI" is shown as
                ' "ABC/DEFG/HI".
                .Cells(ROWNO, .Columns("병실").Index).Value = If(bscode = "", "", Strings.Left(bscode, 3) + "/" + Mid(bscode, 4, 4) + "/" + Mid(bscode, 8, 2))
            Next
        End With
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmIbteList_Load(sender As Object, e As EventArgs) Handles Me.Load
        ListLoad()
    End Sub

    Private Sub spr_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellDoubleClick
        ' Double-clicks on the column header are ignored.
        If e.ColumnHeader Then Exit Sub

        With spr.Sheets(0)
            ' Removing the dashes that vbFormat added turns the shown value back into its 8-digit
            ' form.
            SelectedAdmitDate = Replace(.Cells(e.Row, .Columns("입원일자").Index).Value, "-", "")
            rtTeymd = Replace(.Cells(e.Row, .Columns("퇴원일자").Index).Value, "-", "")
            Me.Close()
        End With
    End Sub
End Class
