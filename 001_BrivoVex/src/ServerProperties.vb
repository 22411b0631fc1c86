''' <summary>
''' Holds four settable string properties, each starting as an empty string rather than Nothing.
''' </summary>
Public Class ServerProperties
    Public Property ServerName As String = ""
    Public Property DatabaseName As String = ""
    Public Property Username As String = ""
    Public Property Password As String = ""

End Class
