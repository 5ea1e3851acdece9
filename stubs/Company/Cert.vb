' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: the EMR certification gate and the request kinds.
Namespace pelnodexModCommon

    ''' <summary>What a certification check is asked for.</summary>
    Public Enum RequestKind
        인증만료
        입원간호기록지조회
        EMRCertMdFormDisplay
        차트인증_첫페이지
        EMR_Progress
        EMR_Pres_Progress
    End Enum

    Namespace Cert

        ''' <summary>Checks the hospital's EMR certification before a record is shown. The certification
        ''' rules are not part of this program: while EMR certification is off in baselist (EMR인증/사용)
        ''' the record is shown; while it is on, the check refuses and says why.</summary>
        Public Class EMRCertCheck
            Public saup As String
            Public saupList As New List(Of String)
            Public chart As String
            Public weibgu As String
            Public ymd As String
            Public sYmd As String
            Public eYmd As String
            Public jinchal As String
            Public code As String
            Public eAuto As Integer

            Private ReadOnly _kind As RequestKind

            Public Sub New(kind As RequestKind)
                _kind = kind
            End Sub

            Public Function CertCheck() As Boolean
                If Not modCommon.BaseListR.EMR인증.사용 Then Return True
                modCommon.Msg("EMR 인증을 확인할 수 없어 표시하지 않습니다." & vbCrLf &
                              "(EMR 인증 규칙이 이 프로그램에 없습니다: " & _kind.ToString() & ")", MessageBoxButtons.OK, 3, "EMR 인증")
                Return False
            End Function
        End Class

    End Namespace

End Namespace
