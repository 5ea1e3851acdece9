' Stand-in for the plug-in pelnodexEMRJiwon.dll (also named cspEMRJiwon.dll), class clsEMRJiwon: written from the callers in src/.
' The support-department module of the hospital software is not rebuilt: the sheet shows the stored treatment row.
Imports FarPoint.Win.Spread
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexPlugins.RecordSheet

Namespace pelnodexEMRJiwon

    Public Class clsEMRJiwon

        ''' <summary>The record of a treatment row (hch joined with hcheopdata).</summary>
        Public Function CheopDataReadFromDR(row As DataRow) As hCheopDataRecord
            Return New hCheopDataRecord With {.Row = row}
        End Function

        ''' <summary>Shows the record on spr.Sheets(sheetIndex).</summary>
        Public Sub CheopLoad(spr As FpSpread, sheetIndex As Integer, rec As hCheopDataRecord)
            PlaceSheet(spr, sheetIndex, RowSheet("한방첩약", rec.Row))
        End Sub

    End Class

End Namespace
