Imports System.IO

<Serializable()> _
Public Class clsSettings
    ''' <summary>
    ''' Default used until a saved file overrides it; frmDatabaseConnection replaces it.
    ''' </summary>
    Public SQLConnectionString As String = "Data Source=.\SQLEXPRESS;Initial Catalog=BrivoVex;Integrated Security=True"

    ''' <summary>
    ''' The ApplicationMode as a numeric string: "0" Backend, "1" Job Queue Display.
    ''' </summary>
    Public AppMode As String = CStr(ApplicationMode.Backend)

    ''' <summary>
    ''' Seconds, not milliseconds; at least 1, since the display's timer needs a positive interval.
    ''' </summary>
    Public UpdateJobInteralInSeconds As Integer = 30

    Public Shared ReadOnly Property SettingsFile() As String
        Get
            ' Shared by all users of the machine, e.g. C:\ProgramData\BrivoVex\AppSettings.xml.
            Return Path.Combine(Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "BrivoVex"), "AppSettings.xml")
        End Get
    End Property

    ''' <summary>
    ''' Unlike a silent save, any failure (folder or file not writable) reaches the caller, which
    ''' reports it and skips what depends on the save, such as a restart.
    ''' </summary>
    Public Sub SaveSettings()
        Dim infoSettingsFile As New FileInfo(SettingsFile)
        If infoSettingsFile.Directory.Exists = False Then infoSettingsFile.Directory.Create()
        Using fsSettings As New FileStream(infoSettingsFile.FullName, IO.FileMode.Create)
            Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
            ser.Serialize(fsSettings, Me)
        End Using
    End Sub

    ''' <summary>
    ''' Never throws: a missing, locked or malformed file gives a fresh instance with defaults.
    ''' </summary>
    Public Shared Function LoadSettings() As clsSettings
        Try
            If File.Exists(SettingsFile) Then
                Using fsSettings As New FileStream(SettingsFile, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
                    Return DirectCast(ser.Deserialize(fsSettings), clsSettings)
                End Using
            End If
        Catch ex As Exception
        End Try
        Return New clsSettings
    End Function

End Class
