' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: the shared state the host hands in and the database core.
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexModCommon

    Partial Public Module modCommon

        ''' <summary>The program's connection, filled by the host entry.</summary>
        Public DbConnection As MySqlConnection
        ''' <summary>Site configuration, filled by the host entry.</summary>
        Public WSREC As SuRec
        ''' <summary>Business records indexed by saup (1..4).</summary>
        Public WorkKwaSuRecords() As KwaSuRec
        ''' <summary>The program's folder.</summary>
        Public BasePath As String = ""
        ''' <summary>This computer's name.</summary>
        Public COMNAME As String = Environment.MachineName
        ''' <summary>The current business number.</summary>
        Public Saup As String = "1"

        ''' <summary>Opens the connection if needed and switches it to database db (when given).</summary>
        Private Sub UseDatabase(conn As MySqlConnection, db As String)
            If conn.State <> ConnectionState.Open Then conn.Open()
            If db IsNot Nothing AndAlso db.Trim() <> "" AndAlso Not String.Equals(conn.Database, db.Trim(), StringComparison.OrdinalIgnoreCase) Then
                conn.ChangeDatabase(db.Trim())
            End If
        End Sub

        ''' <summary>Runs a SELECT in database db and returns its rows.</summary>
        Public Function My_SELECT(conn As MySqlConnection, sql As String, Optional db As Object = "") As DataTable
            UseDatabase(conn, If(db Is Nothing, "", db.ToString()))
            Dim dt As New DataTable
            Using cmd As New MySqlCommand(sql, conn)
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>Runs an INSERT/UPDATE/DELETE in database db; returns the rows affected.</summary>
        Public Function My_EXECUTE(conn As MySqlConnection, sql As String, Optional db As String = "") As Integer
            UseDatabase(conn, db)
            Using cmd As New MySqlCommand(sql, conn)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Runs a SELECT in database db and returns an open reader.</summary>
        Public Function MyReader(conn As MySqlConnection, sql As String, Optional db As String = "") As MySqlDataReader
            UseDatabase(conn, db)
            Using cmd As New MySqlCommand(sql, conn)
                Return cmd.ExecuteReader()
            End Using
        End Function

        ''' <summary>Runs a SELECT with parameters from param's properties (@Name) and maps each row to T
        ''' (columns to members by name; a simple T takes the first column).</summary>
        Public Function DpQuery(Of T)(conn As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "") As IEnumerable(Of T)
            UseDatabase(conn, db)
            Dim dt As New DataTable
            Using cmd As New MySqlCommand(sql, conn)
                If param IsNot Nothing Then
                    For Each p As PropertyInfo In param.GetType().GetProperties()
                        cmd.Parameters.AddWithValue("@" & p.Name, p.GetValue(param, Nothing))
                    Next
                End If
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Dim list As New List(Of T)
            For Each r As DataRow In dt.Rows
                list.Add(MapRow(Of T)(r))
            Next
            Return list
        End Function

        ''' <summary>Builds a T from a row: a simple type from the first column, otherwise as FillFromRow.</summary>
        Friend Function MapRow(Of T)(r As DataRow) As T
            Dim tt As Type = GetType(T)
            If tt Is GetType(String) OrElse tt.IsPrimitive OrElse tt Is GetType(Decimal) OrElse tt Is GetType(Date) Then
                Return ConvertValue(r(0), tt)
            End If
            Dim o As Object = Activator.CreateInstance(tt)
            FillFromRow(o, r)
            Return DirectCast(o, T)
        End Function

        ''' <summary>Sets o's public fields and properties from the row's columns of the same name
        ''' (case-insensitive); a column "xx_name" also fills member "name".</summary>
        Friend Sub FillFromRow(o As Object, r As DataRow)
            Dim tt As Type = o.GetType()
            Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
            For Each c As DataColumn In r.Table.Columns
                Dim v As Object = r(c)
                Dim names As New List(Of String) From {c.ColumnName}
                If c.ColumnName.Contains("_") Then names.Add(c.ColumnName.Substring(c.ColumnName.IndexOf("_"c) + 1))
                For Each n In names
                    Dim f As FieldInfo = tt.GetField(n, flags)
                    If f IsNot Nothing Then
                        f.SetValue(o, ConvertValue(v, f.FieldType))
                        Exit For
                    End If
                    Dim p As PropertyInfo = tt.GetProperty(n, flags)
                    If p IsNot Nothing AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0 Then
                        p.SetValue(o, ConvertValue(v, p.PropertyType), Nothing)
                        Exit For
                    End If
                Next
            Next
        End Sub

        Private Function ConvertValue(v As Object, tt As Type) As Object
            If v Is Nothing OrElse IsDBNull(v) Then
                If tt Is GetType(String) Then Return Nothing
                Return If(tt.IsValueType, Activator.CreateInstance(tt), Nothing)
            End If
            If tt.IsAssignableFrom(v.GetType()) Then Return v
            If tt Is GetType(String) Then Return If(TypeOf v Is Byte(), Text.Encoding.UTF8.GetString(DirectCast(v, Byte())), v.ToString())
            If GetType(Image).IsAssignableFrom(tt) AndAlso TypeOf v Is Byte() Then Return ImgLoad(DirectCast(v, Byte()))
            Dim u As Type = If(Nullable.GetUnderlyingType(tt), tt)
            Return Convert.ChangeType(v, u)
        End Function

        ''' <summary>Whether table exists in database db.</summary>
        Public Function TableExists(db As Object, table As Object) As Boolean
            Return TableExist(DbConnection, "", If(db Is Nothing, "", db.ToString()), If(table Is Nothing, "", table.ToString()), False)
        End Function

        ''' <summary>Whether table exists in database db, asked of the server.</summary>
        Public Function TableExist(conn As MySqlConnection, server As String, db As String, table As String, Optional showMsg As Boolean = False) As Boolean
            If conn.State <> ConnectionState.Open Then conn.Open()
            Using cmd As New MySqlCommand("SELECT COUNT(*) FROM information_schema.TABLES WHERE TABLE_SCHEMA = @db AND TABLE_NAME = @tbl", conn)
                cmd.Parameters.AddWithValue("@db", If(db = "", conn.Database, db))
                cmd.Parameters.AddWithValue("@tbl", table)
                Return Convert.ToInt64(cmd.ExecuteScalar()) > 0
            End Using
        End Function

        ''' <summary>Runs one statement with values as parameters (name/value pairs) in database db.</summary>
        Friend Function ExecParams(db As String, sql As String, ParamArray nameValues() As Object) As Integer
            UseDatabase(DbConnection, db)
            Using cmd As New MySqlCommand(sql, DbConnection)
                AddParams(cmd, nameValues)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Runs one SELECT with values as parameters (name/value pairs) in database db.</summary>
        Friend Function SelectParams(db As String, sql As String, ParamArray nameValues() As Object) As DataTable
            UseDatabase(DbConnection, db)
            Dim dt As New DataTable
            Using cmd As New MySqlCommand(sql, DbConnection)
                AddParams(cmd, nameValues)
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        Private Sub AddParams(cmd As MySqlCommand, nameValues() As Object)
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), If(nameValues(i + 1), DBNull.Value))
            Next
        End Sub

    End Module

End Namespace
