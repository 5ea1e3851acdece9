' Stand-in for the plug-in pelnodexSeek.dll (also named cspSeek.dll), class clsSeek: written from the callers in src/.
Imports MySql.Data.MySqlClient
Imports pelnodexPlugins.RecordSheet
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexSeek

    ''' <summary>Patient and admission search dialogs. The result string holds the chart in characters 1-8, then two
    ''' spaces, the admission date in 11-18 and the discharge date in 19-26 (blank for a patient search), then the name.</summary>
    Public Class clsSeek

        ''' <summary>Searches patients (wj) by name or chart number; result is "" when nothing is chosen.</summary>
        Public Sub InjukSearch(wsRec As SuRec, conn As MySqlConnection, field As String, ByRef result As String)
            Dim sql = $"SELECT wj_chart AS 차트, wj_suname AS 수진자명, wj_sex AS 성별, wj_birthday AS 생년월일 FROM {Table(wsRec, "wj")}" &
                      " WHERE wj_suname LIKE @like OR wj_chart = @key ORDER BY wj_suname, wj_chart LIMIT 500"
            result = SearchDialog(conn, sql, $"{field} 검색", "", Function(r) Line(r("차트"), "", "", r("수진자명")))
        End Sub

        ''' <summary>Searches admissions (it with wj) by name or chart number, newest first; result is "" when nothing is chosen.
        ''' kwaRecords, gubun and etc are the host's settings for the search and are not needed to list admissions.</summary>
        Public Sub IbSearch(wsRec As SuRec, kwaRecords As Object, conn As MySqlConnection, keyword As String, field As String,
                            ByRef result As String, gubun As String, etc As String)
            Dim sql = $"SELECT it_chart AS 차트, wj_suname AS 수진자명, it_ibymd AS 입원일, it_teymd AS 퇴원일, it_bscode AS 병실" &
                      $" FROM {Table(wsRec, "it")} INNER JOIN {Table(wsRec, "wj")} ON wj_chart = it_chart" &
                      " WHERE (wj_suname LIKE @like OR it_chart = @key) AND it_dc <> '1' ORDER BY it_ibymd DESC LIMIT 500"
            result = SearchDialog(conn, sql, $"입/퇴원 {field} 검색", keyword, Function(r) Line(r("차트"), r("입원일"), r("퇴원일"), r("수진자명")))
        End Sub

        Private Shared Function Table(wsRec As SuRec, name As String) As String
            Return If(String.IsNullOrEmpty(wsRec.DBDir), name, $"`{wsRec.DBDir}`.{name}")
        End Function

        Private Shared Function Line(chart As Object, ibymd As Object, teymd As Object, suname As Object) As String
            Return Trim(chart & "").PadRight(8) & "  " & Trim(ibymd & "").PadRight(8) & Trim(teymd & "").PadRight(8) & Trim(suname & "")
        End Function

    End Class

End Namespace
