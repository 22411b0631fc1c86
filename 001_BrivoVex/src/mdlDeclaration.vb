Module mdlDeclaration

    ''' <summary>
    ''' The program's two modes. AppMode keeps the value as a numeric string: CStr(Backend) is "0",
    ''' and "1" is Job Queue Display. frmJobQueueDisplay names this enum enmAppsModes (a project
    ''' import alias).
    ''' </summary>
    Public Enum ApplicationMode As Integer
        Backend = 0
        JobQueueDisplay = 1
    End Enum

    Public g_strConnectionString As String
    Public g_ApplicationMode As ApplicationMode = ApplicationMode.Backend
    ''' <summary>
    ''' Seconds between the job queue display's checks for new jobs.
    ''' </summary>
    Public g_intUpdateJobInteralInSeconds As Integer = 30

End Module

Module MyAppSettingsModule
    Friend g_AppSettings As clsSettings = clsSettings.LoadSettings()
End Module
