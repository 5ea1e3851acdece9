' Shared helpers of the plug-in stand-ins (pelnodexDRG, pelnodexCommonForm, pelnodexEMRJiwon, pelnodexPsyTheraphy, ...):
' written from the callers in src/; they read one record row and show it on a sheet.
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

Namespace pelnodexPlugins

    Friend Module RecordSheet

        ''' <summary>A table of the site database (WSREC.DBDir), qualified with the database name.</summary>
        Friend Function Tbl(name As String) As String
            Dim db = modCommon.WSREC.DBDir
            Return If(String.IsNullOrEmpty(db), name, $"`{db}`.{name}")
        End Function

        ''' <summary>Runs a SELECT with parameters (name, value pairs) and returns its rows.</summary>
        Friend Function Query(sql As String, ParamArray args() As Object) As DataTable
            Dim conn = modCommon.DbConnection
            If conn.State <> ConnectionState.Open Then conn.Open()
            Using cmd As New MySqlCommand(sql, conn)
                For i = 0 To args.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(CStr(args(i)), args(i + 1))
                Next
                Dim dt As New DataTable
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Function

        ''' <summary>The first row a SELECT returns, or Nothing.</summary>
        Friend Function FirstRow(sql As String, ParamArray args() As Object) As DataRow
            Dim dt = Query(sql, args)
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
        End Function

        ''' <summary>A sheet with a title and one line per column of the row (name, value); binary columns and
        ''' resident numbers are left out. Extra (label, value) lines come first.</summary>
        Friend Function RowSheet(title As String, row As DataRow, ParamArray extra() As String) As SheetView
            Dim sv As New SheetView With {.ColumnCount = 2, .RowCount = 1, .SheetName = title}
            sv.Columns(0).Width = 160
            sv.Columns(1).Width = 480
            sv.AddSpanCell(0, 0, 1, 2)
            sv.Cells(0, 0).Value = title
            sv.Cells(0, 0).Font = New Font("돋움", 14, FontStyle.Bold)
            sv.Cells(0, 0).HorizontalAlignment = CellHorizontalAlignment.Center
            sv.Rows(0).Height = 32
            For i = 0 To extra.Length - 2 Step 2
                AddLine(sv, extra(i), extra(i + 1))
            Next
            If row IsNot Nothing Then
                For Each col As DataColumn In row.Table.Columns
                    Dim name = col.ColumnName.ToLowerInvariant()
                    If col.DataType Is GetType(Byte()) OrElse name.Contains("jumin") OrElse name.Contains("enctype") Then Continue For
                    AddLine(sv, col.ColumnName, Trim(row(col) & ""))
                Next
            End If
            Return sv
        End Function

        Private Sub AddLine(sv As SheetView, label As String, value As String)
            Dim r = sv.RowCount
            sv.RowCount += 1
            sv.Cells(r, 0).Value = label
            sv.Cells(r, 1).Value = value
            sv.Cells(r, 0).HorizontalAlignment = CellHorizontalAlignment.Left
            sv.Cells(r, 1).HorizontalAlignment = CellHorizontalAlignment.Left
        End Sub

        ''' <summary>Puts the sheet in place of spr.Sheets(index), keeping that sheet's name and tag.</summary>
        Friend Sub PlaceSheet(spr As FpSpread, index As Integer, sv As SheetView)
            Dim old = spr.Sheets(index)
            sv.SheetName = old.SheetName
            sv.Tag = old.Tag
            spr.Sheets(index) = sv
            spr.ActiveSheetIndex = index
        End Sub

        ''' <summary>A dialog with a search box and a result list: Enter (and opening) runs sql with @like (%input%) and @key (input) plus the
        ''' extra name/value parameters; a double-click or 선택 chooses a row, whose toResult text is returned ("" when none).</summary>
        Friend Function SearchDialog(conn As MySqlConnection, sql As String, title As String, keyword As String,
                                     toResult As Func(Of DataRow, String), ParamArray extra() As Object) As String
            Using dlg As New Form With {.Text = title, .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(520, 400),
                                        .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim txt As New TextBox With {.Location = New Point(8, 10), .Width = 300, .Text = keyword}
                Dim btnFind As New Button With {.Text = "검색", .Location = New Point(315, 8), .Width = 80}
                Dim btnOk As New Button With {.Text = "선택", .Location = New Point(400, 8), .Width = 80, .Visible = toResult IsNot Nothing}
                Dim grid As New DataGridView With {.Location = New Point(8, 40), .Size = New Size(504, 352),
                    .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right,
                    .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
                    .MultiSelect = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
                dlg.Controls.AddRange({txt, btnFind, btnOk, grid})
                dlg.AcceptButton = btnFind
                Dim chosen As String = ""
                Dim find = Sub()
                               If conn.State <> ConnectionState.Open Then conn.Open()
                               Using cmd As New MySqlCommand(sql, conn)
                                   cmd.Parameters.AddWithValue("@like", "%" & Trim(txt.Text) & "%")
                                   cmd.Parameters.AddWithValue("@key", Trim(txt.Text))
                                   For i = 0 To extra.Length - 2 Step 2
                                       cmd.Parameters.AddWithValue(CStr(extra(i)), extra(i + 1))
                                   Next
                                   Dim dt As New DataTable
                                   Using da As New MySqlDataAdapter(cmd)
                                       da.Fill(dt)
                                   End Using
                                   grid.DataSource = dt
                               End Using
                           End Sub
                Dim choose = Sub()
                                 If grid.CurrentRow Is Nothing Then Exit Sub
                                 If toResult IsNot Nothing Then chosen = toResult(DirectCast(grid.CurrentRow.DataBoundItem, DataRowView).Row)
                                 dlg.DialogResult = DialogResult.OK
                             End Sub
                AddHandler btnFind.Click, Sub() find()
                AddHandler btnOk.Click, Sub() choose()
                AddHandler grid.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then choose()
                AddHandler dlg.Shown, Sub() find()
                dlg.ShowDialog()
                Return chosen
            End Using
        End Function

    End Module

End Namespace
