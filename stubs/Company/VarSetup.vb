' Stand-in for the company library pelnodexVarSetup (also named cspVarSetup/rsVarSetup): written from the callers in src/.
Namespace pelnodexVarSetup

    Public Class clsVarSetup

        ''' <summary>The signed-in user, handed in by the host program.</summary>
        Public Structure userRecord
            Public ID As String
            Public Name As String
            Public Part As String
            Public Bu As String
            Public aPrint As String
            Public aSelect As String
            Public ReadingAuth As String
            Public plogAuto As Integer
        End Structure

        ''' <summary>Site configuration (DBDir, JinryoDir and MisDir are database names).</summary>
        Public Structure SuRec
            Public DBDir As String
            Public JinryoDir As String
            Public MisDir As String
            Public DiskDir As String
            Public GdiskDir As String
            Public GanhoGubun As String
            Public JuyoKwamok As String
            Public NewByEntry As String
            Public ReadingSetting As String
            Public KichoGum0 As String
            Public KichoGum1 As String
            Public KichoGum2 As String
            Public KichoGum3 As String
            Public KichoGum4 As String
            Public KichoGum5 As String
            Public KichoGum6 As String
            Public KichoGum7 As String
            Public KichoGum8 As String
            Public KichoGum9 As String
            Public Setup38 As String
            Public Setup39 As String
            Public Setup104 As String
            Public Setup123 As String
            Public Setup153 As String
            Public Setup191 As String
            Public Setup232 As String
            Public Setup240 As String
            Public Setup244 As String
            Public Setup250 As String
            Public PassYn As Boolean
            Public UseReading As Boolean
            Public HanbangYn As Boolean
            Public HanLocalYn As Boolean
            Public XrayYn As Boolean
            Public YakukYn As Boolean
            Public JusasilYn As Boolean
            Public GumsasilYn As Boolean
            Public IhakYn As Boolean
        End Structure

        ''' <summary>One record per business (saup 1..4).</summary>
        Public Structure KwaSuRec
            Public SangHo As String
            Public Address As String
            Public TelNo As String
            Public FaxNo As String
            Public Myung1 As String
            Public Myung2 As String
            Public kSetup10 As String
            Public kSetup11 As String
            Public kSetup28 As String
        End Structure

        ''' <summary>A per-period table to create: database, table name, data directory.</summary>
        Public Class CreateTableRecord
            Public DbName As String
            Public TableName As String
            Public DataDir As String

            Public Sub New(dbName As String, tableName As String, dataDir As String)
                Me.DbName = dbName
                Me.TableName = tableName
                Me.DataDir = dataDir
            End Sub
        End Class

    End Class

End Namespace
