' Stand-in for the plug-in pelnodexCommonForm.dll (also named cspCommonForm.dll), class clsCForm: written from the callers in src/.
' The common-form module of the hospital software is not rebuilt: the form shows the stored fixedform row.
Imports FarPoint.Win.Spread
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexPlugins.RecordSheet

Namespace pelnodexCommonForm

    Public Class clsCForm

        ''' <summary>The record of a fixedform row (the caller fills in the patient fields).</summary>
        Public Function cfDataReadFromDR(row As DataRow) As CommonformRecord
            Return New CommonformRecord With {.Row = row, .WriteYmd = Trim(row("ff_ymd") & "")}
        End Function

        ''' <summary>Shows the record on spr.Sheets(sheetIndex): patient lines, then the row's columns.</summary>
        Public Sub cFormLoad(spr As FpSpread, sheetIndex As Integer, rec As CommonformRecord, gubun As String)
            Dim title = If(rec.Row.Table.Columns.Contains("ff_name"), Trim(rec.Row("ff_name") & ""), "")
            PlaceSheet(spr, sheetIndex, RowSheet(If(title = "", $"공통서식 {gubun}", title), rec.Row,
                                                 "작성일자", rec.WriteYmd, "수진자명", rec.SuName, "성별/나이", $"{rec.Sex}/{rec.Age}", "병실", rec.bsCode))
        End Sub

    End Class

End Namespace
