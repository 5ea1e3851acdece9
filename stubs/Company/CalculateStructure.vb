' Stand-in for the company library pelnodexCalculateStructure (also named cspCalculateStructure/rsCalculateStructure): written from the callers in src/.
' The records are made by the plug-in stand-ins from a DataRow and handed back to them; Row keeps that row.
Namespace pelnodexCalculateStructure

    Public Class clsCalculateStructure

        ''' <summary>A common-form record (pelnodexCommonForm.clsCForm.cfDataReadFromDR).</summary>
        Public Class CommonformRecord
            Public Row As DataRow
            Public WriteYmd As String
            Public SuName As String
            Public Sex As String
            Public Age As Double
            Public bsCode As String
        End Class

        ''' <summary>A treatment-sheet record (cspEMRJiwon.clsEMRJiwon.CheopDataReadFromDR).</summary>
        Public Class hCheopDataRecord
            Public Row As DataRow
        End Class

    End Class

End Namespace
