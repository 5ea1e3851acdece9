Imports System.Configuration
Imports System.IO
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's connection as its start does, from the program's own config file, and
''' runs the tests' own SQL with parameters.
''' </summary>
Friend Module TestDb
    Friend Sub Open(Optional again As Boolean = False)
        ' An open connection is put back on the main database, wherever the last test left it.
        If Not again AndAlso modCommon.DbConnection IsNot Nothing AndAlso modCommon.DbConnection.State = ConnectionState.Open Then modCommon.DbConnection.ChangeDatabase(modCommon.WSREC.DBDir) : Exit Sub
        Program.LoadHostSettings(ConfigurationManager.OpenExeConfiguration(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "garviLin.exe")))
    End Sub

    Friend Sub Exec(sql As String, ParamArray values() As Object)
        Using cmd As New MySqlCommand(sql, modCommon.DbConnection)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Friend Function Rows(sql As String, ParamArray values() As Object) As DataTable
        Using cmd As New MySqlCommand(sql, modCommon.DbConnection)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim table As New DataTable
            Using reader = cmd.ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Using
    End Function
End Module

''' <summary>
''' Answers every modal dialog (message boxes included) that opens while it lives.
''' </summary>
Friend NotInheritable Class DialogAnswer
    Implements IDisposable
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Friend Sub New(answer As DialogResult)
        AddHandler _timer.Tick, Sub()
                                    For Each modal In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                        modal.DialogResult = answer
                                    Next
                                End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class

''' <summary>The text of a PDF file, as pdftotext (poppler-utils) reads it.</summary>
Friend Module TestPdf
    Friend Function PdfText(file As String) As String
        Dim info As New ProcessStartInfo("pdftotext", $"-enc UTF-8 ""{file}"" -") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function
End Module
