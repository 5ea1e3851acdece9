' Stand-in for the plug-in pelnodexDRG.dll (also named cspDRG.dll), class clsDRG: written from the callers in src/.
' The DRG module of the hospital software is not rebuilt: its sheets show the stored record row.
Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports pelnodexPlugins.RecordSheet

Namespace pelnodexDRG

    Public Class clsDRG

        Private Shared ReadOnly LtcDrgTitles As String() = {"환자평가표", "폐렴점검표", "패혈증점검표", "체내출혈점검표"}

        ''' <summary>The DRG check sheet (drgreport row drr_auto), or Nothing when it is missing or cancelled.</summary>
        Public Function GetSheetView_DRG(auto As Integer) As SheetView
            Dim row = FirstRow($"SELECT * FROM {Tbl("drgreport")} WHERE drr_auto = @auto AND drr_dc <> '1'", "@auto", auto)
            Return If(row Is Nothing, Nothing, RowSheet("DRG점검표", row))
        End Function

        ''' <summary>The long-term-care DRG sheet of kind index (0 환자평가표 .. 3 체내출혈점검표), ltcdrglist row ldl_auto.</summary>
        Public Function GetSheetView_LtcDRG(auto As Integer, index As Integer) As SheetView
            Dim row = FirstRow($"SELECT * FROM {Tbl("ltcdrglist")} WHERE ldl_auto = @auto AND ldl_index = @index AND ldl_dc <> '1'",
                               "@auto", auto, "@index", CStr(index))
            If row Is Nothing Then Return Nothing
            Return RowSheet(If(index >= 0 AndAlso index < LtcDrgTitles.Length, LtcDrgTitles(index), "DRG평가표"), row)
        End Function

        ''' <summary>In the hospital software this copies the patient's assessment records, kept in the DRG module's own
        ''' tables, into ltcdrglist. Those tables are not part of this program's schema, so there is nothing to copy.</summary>
        Public Sub pneToLdlTableInsert(saup As String, chart As String)
        End Sub

        ''' <summary>As pneToLdlTableInsert, for the sepsis check records.</summary>
        Public Sub sepToLdlTableInsert(saup As String, chart As String)
        End Sub

        ''' <summary>Keyword search in the patient's ward nursing records (ns) between symd and eymd: lists the entries whose
        ''' text contains the keyword. program, selected, gubun and mode are the host's settings and do not change the search.</summary>
        Public Sub Ns_SelectKeyWord(owner As Form, program As String, keyword As String, selected As Integer(), gubun As String,
                                    chart As String, symd As String, eymd As String, mode As Integer)
            SearchDialog(modCommon.DbConnection,
                         $"SELECT ns_ymd AS 일자, ns_time AS 시간, ns_neyong1 AS 내용, ns_neyong2 AS 내용2, ns_username AS 작성자 FROM {Tbl("ns")}" &
                         " WHERE ns_chart = @chart AND ns_ymd BETWEEN @symd AND @eymd AND ns_dc <> '1'" &
                         " AND (ns_neyong1 LIKE @like OR ns_neyong2 LIKE @like) ORDER BY ns_ymd, ns_time, ns_dup",
                         "간호기록 검색", keyword, Nothing, "@chart", chart, "@symd", symd, "@eymd", eymd)
        End Sub

    End Class

End Namespace
