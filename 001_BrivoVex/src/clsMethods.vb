Imports System.Data.SqlClient

Public Class clsMethods

    ''' <summary>
    ''' True when a connection opens with strConnectionString. Any failure (no server, refused
    ''' login, a malformed or empty string) gives False instead of an exception.
    ''' </summary>
    Public Shared Function ConnectToDatabase(ByVal strConnectionString As String) As Boolean
        Try
            Using scConnection As New SqlConnection(strConnectionString)
                scConnection.Open()
                scConnection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
