''' <summary>
''' Contract that turns a numeric key and a save-action kind into a byte array.
''' </summary>
Public Interface IFFSaves
    Function ffSetSign(Auto As Integer, Enums As EnumFixedFormSaves) As Byte()
End Interface
