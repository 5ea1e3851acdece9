' Part of the 초진차트 user control, it supplies a row reader that returns a named column's value, or
' Nothing when the row's table lacks that column, and a value structure that groups one chart's
' patient, visit, insurance and doctor fields with a signature byte array.
Imports pelnodexModels
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Partial Public Class 초진차트
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Row must be assigned before GetFieldValue is called, because the lookup reads Row.Table.
    ''' </summary>
    Friend NotInheritable Class FieldReader
        Public Row As DataRow

        Friend Function GetFieldValue(FieldName As String) As Object
            Dim d As Object
            ' Checking the column first makes an unknown name return Nothing instead of making the
            ' DataRow indexer throw; a present column holding a database null returns
            ' DBNull.Value, not Nothing.
            If Row.Table.Columns.Contains(FieldName) Then
                d = Row(FieldName)
            Else
                d = Nothing
            End If
            Return d
        End Function
    End Class

    ''' <summary>
    ''' As a structure it is copied by value on assignment, but a copy's signFile still refers to
    ''' the same byte array.
    ''' </summary>
    Public Structure emrInjukRecord
        Public jrAuto As Double
        Public Saup As String
        Public Weibgu As String
        Public weibName As String
        Public Chart As String
        Public Yuhyung As String
        Public yuhyungName As String
        Public Jinchal As String
        Public jinchalName As String
        Public Ymd As String
        Public Chojae As String
        Public chojaeName As String
        Public Suname As String
        Public CSuname As String
        Public Sex As String
        Public Age As String
        Public birthDay As String
        Public Jumin As String
        Public saupKiho As String
        Public saupkihoName As String
        Public jungNo As String
        Public piboName As String
        Public piboJumin As String
        Public Kwamok As String
        Public KwamokName As String
        Public docName As String
        Public docMeonheo As String
        Public sjcChamgo As String
        Public esAuto As Double
        Public signFile As Byte()
        Public baseGumsa As String
        Public Juso As String
        Public HP As String
        Public Tel As String
        Public Kwangae As String
        Public Jongbl As String
        Public Upchemyung As String
        Public Sungkiho As String
    End Structure

End Class
