Imports System.Configuration
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

''' <summary>
''' The host's part. The hospital's main program opens the connection and fills the site settings
''' before it calls clsEMRManagement; here they come from the program's config file.
''' </summary>
Public Module Program
    ''' <summary>
    ''' Opens modCommon.DbConnection from the "garviLin" connection string and fills the fields of
    ''' WSREC from the "WSREC.&lt;field&gt;" keys.
    ''' </summary>
    Public Sub LoadHostSettings(config As Configuration)
        modCommon.DbConnection = New MySqlConnection(config.ConnectionStrings.ConnectionStrings("garviLin").ConnectionString)
        modCommon.DbConnection.Open()
        Dim wsRec As Object = modCommon.WSREC
        For Each field In wsRec.GetType().GetFields()
            Dim setting = config.AppSettings.Settings("WSREC." & field.Name)
            If setting IsNot Nothing Then field.SetValue(wsRec, Convert.ChangeType(setting.Value, field.FieldType))
        Next
        modCommon.WSREC = wsRec
    End Sub
End Module
