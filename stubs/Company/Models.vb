' Stand-in for the company library pelnodexModels (also named cspModels/rsModels): written from the callers in src/.
' Only the types the callers use; the many sub-namespaces the files import are otherwise unused.
Namespace pelnodexModels

    Namespace Cs2002
        ''' <summary>A dialysis order row of cs2002.gd20 (columns gd_xxx map to Xxx).</summary>
        Public Class Gd
            Public Auto As Long
            Public Saup As String
            Public Ymd As String
            Public Jinchal As String
            Public Weibgu As String
            Public Yuhyung As String
            Public Sex As String
            Public Nai As String
        End Class
    End Namespace

    Public Class clsModels
        Public Class KIHO
            Public Class SAUP
            End Class
            Public Class WKSAUP
            End Class
        End Class
    End Class

End Namespace
