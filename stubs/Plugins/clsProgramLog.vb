' Stand-in for the plug-in pelnodexLogin.dll (also named cspLogin.dll), class clsProgramLog: written from the callers in src/.
Imports pelnodexModCommon
Imports pelnodexPlugins.RecordSheet
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexLogin

    Public Class clsProgramLog

        ''' <summary>The print register: the rows programLogTableInsert wrote (programlog), newest first, searchable by chart,
        ''' user name, form or remark.</summary>
        Public Sub callProgramLog(user As userRecord)
            SearchDialog(modCommon.DbConnection,
                         "SELECT pl_date AS 일시, pl_gubun AS 구분, pl_name AS 사용자, pl_chart AS 차트, pl_subprogram AS 서식, pl_bigo AS 비고," &
                         $" pl_reason AS 사유, pl_computer AS 컴퓨터 FROM {Tbl("programlog")}" &
                         " WHERE pl_chart = @key OR pl_name LIKE @like OR pl_subprogram LIKE @like OR pl_bigo LIKE @like" &
                         " ORDER BY pl_date DESC LIMIT 1000",
                         "출력대장", "", Nothing)
        End Sub

    End Class

End Namespace
