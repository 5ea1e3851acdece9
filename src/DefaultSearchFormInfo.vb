' Plain data holder pairing a string Code with an integer Copies count.
Imports pelnodexModCommon.modCommon
Imports pelnodexModels

Public Class DefaultSearchFormInfo
    Public Property Code As String
    Public Property Copies As Integer
End Class
