' Stand-in for ConvenientLib (Compressions.Utils.GZipUtils): written from the callers in src/.
Imports System.IO
Imports System.IO.Compression

Namespace ConvenientLib

    Public Class Compressions
        Public Class Utils
            Public Class GZipUtils
                ''' <summary>GZip-decompresses bytes.</summary>
                Public Shared Function Decompress(bytes As Byte()) As Byte()
                    If bytes Is Nothing Then Return Nothing
                    Using input As New MemoryStream(bytes), gz As New GZipStream(input, CompressionMode.Decompress), output As New MemoryStream()
                        gz.CopyTo(output)
                        Return output.ToArray()
                    End Using
                End Function
            End Class
        End Class
    End Class

End Namespace
