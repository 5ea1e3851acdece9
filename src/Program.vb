Imports System.Configuration
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup

''' <summary>
''' The host's part. The hospital's main program opens the connection, signs the user in and fills
''' the site settings before it calls clsEMRManagement; here they come from the program's config
''' file. Usage: garviLin.exe [viewer [chart] | triplist | request [chart]] [user=ID]
''' </summary>
Public Module Program
    <STAThread>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        LoadHostSettings(config)

        Dim words = args.Where(Function(a) Not a.StartsWith("user=")).ToArray()
        Dim user As New userRecord With {.ID = If(args.Where(Function(a) a.StartsWith("user=")).Select(Function(a) a.Substring(5)).FirstOrDefault(),
                                                  config.AppSettings.Settings("UserId")?.Value)}
        modCommon.authReadFromID(user, "", False)
        Dim chart As String = If(words.Length > 1, words(1), "")
        Dim host As New clsEMRManagement
        Select Case If(words.Length > 0, words(0), "viewer")
            Case "triplist"
                modCommon.authReadFromID(user, "지원실방문기록", False)
                host.EMRPatientTripList(modCommon.DbConnection, modCommon.WSREC, modCommon.WorkKwaSuRecords, user, Application.StartupPath)
            Case "request"
                host.ShowDialogRequest(user, chart, Sub(c, s, e) host.EMRViewer(Nothing, user, c, "", Nothing, s, e))
            Case Else
                host.EMRViewer(Nothing, user, chart)
        End Select
        ' The entries show their screen and return; the messages run until every screen is closed.
        Do While Application.OpenForms.Count > 0
            Application.Run(Application.OpenForms(0))
        Loop
    End Sub

    ''' <summary>
    ''' Opens modCommon.DbConnection from the "garviLin" connection string, fills the fields of
    ''' WSREC from the "WSREC.&lt;field&gt;" keys and each site n of WorkKwaSuRecords from the
    ''' "KwaSu&lt;n&gt;.&lt;field&gt;" keys; BasePath is the program's folder (with its temp folder)
    ''' and BaseListR is read from the database.
    ''' </summary>
    Public Sub LoadHostSettings(config As Configuration)
        modCommon.DbConnection = New MySqlConnection(config.ConnectionStrings.ConnectionStrings("garviLin").ConnectionString)
        modCommon.DbConnection.Open()
        modCommon.WSREC = FromSettings(config, "WSREC.", modCommon.WSREC)
        Dim sites = config.AppSettings.Settings.AllKeys.Where(Function(k) k.StartsWith("KwaSu")).Select(Function(k) CInt(Val(Mid(k, 6)))).DefaultIfEmpty(0).Max()
        Dim kwaSu(sites) As KwaSuRec
        For n = 1 To sites
            kwaSu(n) = FromSettings(config, $"KwaSu{n}.", kwaSu(n))
        Next
        modCommon.WorkKwaSuRecords = kwaSu
        modCommon.BasePath = Application.StartupPath
        ' The host's folder holds its temp folder, where the screens put their working files.
        IO.Directory.CreateDirectory(IO.Path.Combine(modCommon.BasePath, "temp"))
        modCommon.BaseListDataRead()
    End Sub

    Private Function FromSettings(Of T As Structure)(config As Configuration, prefix As String, record As T) As T
        ' A ValueType variable, not Object, so the fields are set on this one boxed copy.
        Dim boxed As ValueType = record
        For Each field In GetType(T).GetFields()
            Dim setting = config.AppSettings.Settings(prefix & field.Name)
            If setting IsNot Nothing Then field.SetValue(boxed, Convert.ChangeType(setting.Value, field.FieldType))
        Next
        Return DirectCast(boxed, T)
    End Function
End Module
