' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: records that the plug-in stand-ins return (made from a DataRow, which Row keeps).
Namespace pelnodexModCommon

    ''' <summary>A restraint record (cspPsyTheraphy.clsPsyTheraphy.psyRDataReadFromDR).</summary>
    Public Class RestraintRecord
        Public Row As DataRow
    End Class

    ''' <summary>A restraint-monitoring record (cspPsyTheraphy.clsPsyTheraphy.psyRMdataReadFromDR).</summary>
    Public Class RestraintRecordMonitoring
        Public Row As DataRow
    End Class

End Namespace
