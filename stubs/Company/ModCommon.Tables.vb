' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: TableCreate, the tables the library creates on demand (columns from the callers' SQL) and the
' per-period tables (made like the newest existing table of the same kind in that database).
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexModCommon

    Partial Public Module modCommon

        Private Const TableOptions As String = " ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci"

        Private Function TableDdl(name As String) As String
            Select Case name.ToLowerInvariant()
                Case "emrlist"
                    Return "CREATE TABLE IF NOT EXISTS emrlist (" &
                           "el_auto BIGINT NOT NULL AUTO_INCREMENT, el_index VARCHAR(10) NOT NULL DEFAULT '', el_code VARCHAR(50) NOT NULL DEFAULT '', " &
                           "el_chart VARCHAR(50) NOT NULL DEFAULT '', el_ymd VARCHAR(8) NOT NULL DEFAULT '', el_weibgu VARCHAR(10) NOT NULL DEFAULT '', " &
                           "el_oauto BIGINT NOT NULL DEFAULT 0, el_seq BIGINT NOT NULL DEFAULT 0, el_dc VARCHAR(10) NOT NULL DEFAULT '', " &
                           "PRIMARY KEY (el_auto), KEY ix_el_chart (el_chart, el_ymd))" & TableOptions
                Case "emrformlist"
                    Return "CREATE TABLE IF NOT EXISTS emrformlist (" &
                           "efl_index VARCHAR(10) NOT NULL DEFAULT '', efl_code VARCHAR(50) NOT NULL DEFAULT '', efl_name VARCHAR(255) NOT NULL DEFAULT '', " &
                           "efl_essentiality VARCHAR(1) NOT NULL DEFAULT '0', efl_deficiency VARCHAR(1) NOT NULL DEFAULT '0', efl_fidelity VARCHAR(1) NOT NULL DEFAULT '0', " &
                           "PRIMARY KEY (efl_index, efl_code))" & TableOptions
                Case "balhanglist"
                    ' Column order matters: callers write it with REPLACE INTO balhanglist VALUES (...).
                    Return "CREATE TABLE IF NOT EXISTS balhanglist (" &
                           "bhl_ymd VARCHAR(8) NOT NULL DEFAULT '', bhl_num VARCHAR(20) NOT NULL DEFAULT '', bhl_weibgu VARCHAR(10) NOT NULL DEFAULT '', " &
                           "bhl_chart VARCHAR(50) NOT NULL DEFAULT '', bhl_suname VARCHAR(255) NOT NULL DEFAULT '', bhl_birthday VARCHAR(8) NOT NULL DEFAULT '', " &
                           "bhl_sex VARCHAR(10) NOT NULL DEFAULT '', bhl_nai VARCHAR(20) NOT NULL DEFAULT '', bhl_yuhyung VARCHAR(10) NOT NULL DEFAULT '', " &
                           "bhl_symd VARCHAR(8) NOT NULL DEFAULT '', bhl_eymd VARCHAR(8) NOT NULL DEFAULT '', bhl_cover VARCHAR(10) NOT NULL DEFAULT '', " &
                           "bhl_sknotprint VARCHAR(1) NOT NULL DEFAULT '', bhl_jujungnotprint VARCHAR(1) NOT NULL DEFAULT '', bhl_indate VARCHAR(14) NOT NULL DEFAULT '', " &
                           "bhl_inuser VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (bhl_num))" & TableOptions
                Case "balhanglistdetail"
                    Return "CREATE TABLE IF NOT EXISTS balhanglistDetail (" &
                           "bhd_auto BIGINT NOT NULL AUTO_INCREMENT, bhd_num VARCHAR(20) NOT NULL DEFAULT '', bhd_index VARCHAR(10) NOT NULL DEFAULT '', " &
                           "bhd_code VARCHAR(50) NOT NULL DEFAULT '', bhd_name VARCHAR(255) NOT NULL DEFAULT '', PRIMARY KEY (bhd_auto), KEY ix_bhd_num (bhd_num))" & TableOptions
                Case "patienttriplist"
                    Return "CREATE TABLE IF NOT EXISTS patienttriplist (" &
                           "ptl_auto BIGINT NOT NULL AUTO_INCREMENT, ptl_date VARCHAR(14) NOT NULL DEFAULT '', ptl_ymd VARCHAR(8) NOT NULL DEFAULT '', " &
                           "ptl_chart VARCHAR(50) NOT NULL DEFAULT '', ptl_suname VARCHAR(255) NOT NULL DEFAULT '', ptl_gubun VARCHAR(10) NOT NULL DEFAULT '', " &
                           "ptl_gubunname VARCHAR(255) NOT NULL DEFAULT '', ptl_computername VARCHAR(255) NOT NULL DEFAULT '', ptl_inuser VARCHAR(50) NOT NULL DEFAULT '', " &
                           "ptl_etc1 VARCHAR(255) NOT NULL DEFAULT '', ptl_etc2 VARCHAR(255) NOT NULL DEFAULT '', ptl_etc3 VARCHAR(255) NOT NULL DEFAULT '', " &
                           "ptl_etc4 VARCHAR(255) NOT NULL DEFAULT '', ptl_etc5 VARCHAR(255) NOT NULL DEFAULT '', PRIMARY KEY (ptl_auto), KEY ix_ptl_ymd (ptl_ymd, ptl_chart))" & TableOptions
            End Select
            Return Nothing
        End Function

        ''' <summary>Creates one of the library's tables (emrlist, emrformlist, balhanglist, balhanglistDetail,
        ''' patienttriplist) in database db when missing; True when it exists afterwards.</summary>
        Public Function TableCreate(conn As MySqlConnection, server As String, db As String, table As String) As Boolean
            Dim ddl As String = TableDdl(table)
            If ddl Is Nothing Then Return False
            My_EXECUTE(conn, ddl, db)
            Return True
        End Function

        ''' <summary>Creates per-period tables (e.g. jr202701) like the newest existing table of the same kind
        ''' (same letters, then digits) in their database; True when all exist afterwards.</summary>
        Public Function TableCreate(conn As MySqlConnection, tables As List(Of CreateTableRecord)) As Boolean
            Dim ok As Boolean = True
            For Each t In tables
                If TableExist(conn, "", t.DbName, t.TableName) Then Continue For
                Dim m = Regex.Match(t.TableName, "^([A-Za-z_]+)(\d+)$")
                If Not m.Success Then ok = False : Continue For
                Dim template As String = Nothing
                Using cmd As New MySqlCommand("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA = @db AND TABLE_NAME LIKE @p ORDER BY TABLE_NAME DESC", conn)
                    cmd.Parameters.AddWithValue("@db", t.DbName)
                    cmd.Parameters.AddWithValue("@p", m.Groups(1).Value.Replace("_", "\_") & "%")
                    Using rd = cmd.ExecuteReader()
                        While rd.Read()
                            Dim n As String = rd.GetString(0)
                            If Regex.IsMatch(n, "^" & m.Groups(1).Value & "\d{" & m.Groups(2).Value.Length & "}$", RegexOptions.IgnoreCase) Then template = n : Exit While
                        End While
                    End Using
                End Using
                If template Is Nothing Then ok = False : Continue For
                My_EXECUTE(conn, "CREATE TABLE IF NOT EXISTS `" & t.TableName & "` LIKE `" & template & "`", t.DbName)
            Next
            Return ok
        End Function

    End Module

End Namespace
