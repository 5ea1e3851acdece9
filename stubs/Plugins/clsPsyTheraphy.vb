' Stand-in for the plug-in pelnodexPsyTheraphy.dll (also named cspPsyTheraphy.dll), class clsPsyTheraphy: written from the callers in src/.
' The psychiatric-therapy module of the hospital software is not rebuilt: the forms show the stored restraint rows.
Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports pelnodexPlugins.RecordSheet

Namespace pelnodexPsyTheraphy

    Public Class clsPsyTheraphy

        ''' <summary>The record of a restraint row.</summary>
        Public Function psyRDataReadFromDR(row As DataRow) As RestraintRecord
            Return New RestraintRecord With {.Row = row}
        End Function

        ''' <summary>The record of a restraint-monitoring row.</summary>
        Public Function psyRMdataReadFromDR(row As DataRow) As RestraintRecordMonitoring
            Return New RestraintRecordMonitoring With {.Row = row}
        End Function

        ''' <summary>Shows the restraint record on spr.Sheets(sheetIndex).</summary>
        Public Sub PsyTheraphyFormLoad(spr As FpSpread, sheetIndex As Integer, rec As RestraintRecord)
            PlaceSheet(spr, sheetIndex, RowSheet("강박 기록지", rec.Row))
        End Sub

        ''' <summary>Shows the monitoring record on spr.Sheets(sheetIndex); without one, the empty form.</summary>
        Public Sub PsyTheraphyMonitoringFormLoad(spr As FpSpread, sheetIndex As Integer, Optional rec As RestraintRecordMonitoring = Nothing)
            PlaceSheet(spr, sheetIndex, RowSheet("강박 모니터링 기록지", rec?.Row))
        End Sub

    End Class

End Namespace
