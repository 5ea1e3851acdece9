' Shows the viewing-request or viewing-refusal reason list in a grid, lets the user edit it and
' mark one reason as the default, and returns the reason whose button is clicked in ReturnSayu.
' Gubun selects which category of baselist rows is loaded by ListLoad and rewritten by Save. The
' grid is saved whenever the form closes and before switching category, so each category's edits
' are written under its own Gubun.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frm기초열람사유
    ''' <summary>
    ''' Set only when a row button is clicked on a non-empty reason; otherwise it stays Nothing.
    ''' </summary>
    Friend ReturnSayu As String
    ''' <summary>
    ''' Stays False until Load, so setting the combo in the constructor skips the save-and-reload in
    ''' cmbGubun_SelectedIndexChanged.
    ''' </summary>
    Dim FormLoadChk As Boolean
    Dim Gubun As String

    Public Sub New(Gubun As String)
        ' InitializeComponent는 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        Me.Gubun = Gubun

        csCombo.ItemsAdd(Me.cmbGubun, "열람요청사유", New Object() {"열람요청사유"})
        csCombo.ItemsAdd(Me.cmbGubun, "열람거절사유", New Object() {"열람거절사유"})

        csCombo.SelectedValue(Me.cmbGubun, 0) = Gubun

        ListLoad()
    End Sub

    Private Sub frm열람사유_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Save()
    End Sub

    Private Sub frm열람사유_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormLoadChk = True
    End Sub

    Private Sub cmbGubun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGubun.SelectedIndexChanged
        If FormLoadChk Then
            ' Save must run before Gubun changes, because it deletes and rewrites rows under the
            ' current Gubun.
            Save()

            Gubun = csCombo.SelectedValue(cmbGubun, 0)
            ListLoad()
        End If
    End Sub

    Private Sub ListLoad()
        ' Clearing to 0 discards old cells, then 50 blank rows are left for entry; more rows are
        ' added ten at a time if the data needs them.
        spr.Sheets(0).RowCount = 0
        spr.Sheets(0).RowCount = 50

        Dim dt As DataTable = cls열람.GetDT_Sayu(Gubun)

        If dt.Rows.Count > 0 Then
            With spr.Sheets(0)
                Dim Row As Integer = -1

                For Each dr As DataRow In dt.Rows
                    Dim v_Myung As String = Trim(dr("bl_myung") & "")
                    Dim v_Etc1 As String = Trim(dr("bl_etc1") & "")

                    Row += 1
                    If Row >= .RowCount Then .RowCount += 10

                    .Cells(Row, .Columns("사유").Index).Value = v_Myung
                    ' Val turns "1" into 1, which shows as checked, and blank text into 0.
                    .Cells(Row, .Columns("기본").Index).Value = Val(v_Etc1)
                Next
            End With
        End If

        dt.Dispose()
    End Sub

    Private Sub Save()
        Dim SQL As String

        ' The whole category is replaced: all its rows are deleted, then non-empty grid rows are
        ' reinserted with codes 1, 2, 3 in grid order, so reasons in rows 0 and 3 get codes 1 and
        ' 2.
        SQL = " DELETE FROM baselist WHERE bl_gubun = '" + MySqlHelper.EscapeString(If(Gubun, "")) + "' "
        Call My_EXECUTE(DbConnection, SQL, WSREC.DBDir)

        With spr.Sheets(0)
            Dim nSeq As Integer = 0
            Dim stArr As New List(Of String)

            For i As Integer = 0 To .RowCount - 1
                Dim sayu As String = Trim(.Cells(i, .Columns("사유").Index).Value)

                If sayu <> "" Then
                    Dim bl_etc1 As String = If(CType(.Cells(i, .Columns("기본").Index).Value, Boolean) = True, "1", "0")

                    nSeq += 1
                    stArr.Add("('" + MySqlHelper.EscapeString(If(Gubun, "")) + "', '" + CStr(nSeq) + "', '" + MySqlHelper.EscapeString(sayu) + "', '" + bl_etc1 + "') ")
                End If
            Next

            ' With no reasons in the grid, the category stays empty after the delete.
            If stArr.Count > 0 Then
                SQL = " REPLACE INTO baselist(bl_gubun, bl_code, bl_myung, bl_etc1) "
                SQL = SQL + " VALUES "
                SQL = SQL + Join(stArr.ToArray, ", ")

                Call My_EXECUTE(DbConnection, SQL, WSREC.DBDir)
            End If
        End With
    End Sub

    Private Sub spr_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles spr.ButtonClicked
        With spr.Sheets(0)
            Dim sayu As String = Trim(.Cells(e.Row, .Columns("사유").Index).Value)

            If sayu <> "" Then
                Me.ReturnSayu = sayu

                ' Closing raises FormClosing, so edits are saved before the caller reads
                ' ReturnSayu.
                Me.Close()
            End If
        End With
    End Sub

    Private Sub spr_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellClick
        With spr.Sheets(0)
            ' Default clicks are cancelled and handled here so at most one row is checked: a
            ' checked row is unchecked, otherwise this row is checked and all others cleared; rows
            ' without a reason can't be toggled.
            If e.ColumnHeader = False And e.Column = .Columns("기본").Index Then
                e.Cancel = True

                If Trim(.Cells(e.Row, .Columns("사유").Index).Value) <> "" Then
                    If CType(.Cells(e.Row, .Columns("기본").Index).Value, Boolean) Then
                        .Cells(e.Row, .Columns("기본").Index).Value = False
                    Else
                        For i As Integer = 0 To .RowCount - 1
                            .Cells(i, .Columns("기본").Index).Value = If(i = e.Row, True, False)
                        Next
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub spr_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellDoubleClick
        e.Cancel = True
    End Sub

    Private Sub btn종료_Click(sender As Object, e As EventArgs) Handles btn종료.Click
        ' Closing also runs Save through FormClosing.
        Me.Close()
    End Sub
End Class
