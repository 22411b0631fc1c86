' Shared helpers that write CSV text to a file, read a delimited text file into a DataTable, and
' make sure a directory exists. One writer overload runs under other Windows credentials. It gets
' a token from LogonUser, wraps the token in a WindowsIdentity and impersonates it for the write,
' then disposes the identity and closes the token. Both writers replace any existing file and
' return True only when no exception occurs. Errors are rethrown to the caller, except in
' CheckDir.
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Public Class clsMethods

    ' LogonUser's logon type and provider, as CreateCSVFile passes them (9 and 0).
    Public Const LOGON32_LOGON_NEW_CREDENTIALS As Integer = 9
    Public Const LOGON32_PROVIDER_DEFAULT As Integer = 0

    Public Declare Auto Function LogonUser Lib "advapi32.dll" ( _
ByVal un As String, _
ByVal domain As String, _
ByVal pw As String, _
ByVal LogonType As Integer, _
ByVal LogonProvider As Integer, _
ByRef Token As IntPtr) As Boolean
    ''' <summary>
    ''' Releases the token handle that LogonUser returns.
    ''' </summary>
    Public Declare Auto Function CloseHandle Lib "kernel32.dll" _
       (ByVal handle As IntPtr) As Boolean

    Public Shared Function CreateCSVFile(ByVal strCSVContent As String, ByVal strOutputFilePath As String) As Boolean

        Try

            ' StreamWriter(path) overwrites an existing file rather than appending to it.
            Using strwrt As New Global.System.IO.StreamWriter(strOutputFilePath)
                strwrt.Write(strCSVContent)
                strwrt.Close()
            End Using


        Catch ex As Exception
            Throw ex
        End Try

        Return True

    End Function

    Public Shared Function CreateCSVFile(ByVal strCSVContent As String, ByVal strOutputFilePath As String, ByVal strDomain As String, ByVal strUser As String, ByVal strPass As String) As Boolean

        Try
            Dim tokenHandle As New IntPtr(0) ' Initializes token handle to zero
            ' New-credentials logon keeps the local identity and uses these credentials
            ' only for network access, such as the shared folder.
            Dim Result = LogonUser(strUser, strDomain, strPass, LOGON32_LOGON_NEW_CREDENTIALS, LOGON32_PROVIDER_DEFAULT, tokenHandle) ' Gets token handler
            ' When logon fails, no token is used and a general exception is raised instead.
            If Result Then 'If logon succeeds
                Dim newId As New WindowsIdentity(tokenHandle) ' Gets new Windows Identity from token
                Try
                    ' Impersonation lasts only for this Using block, and disposing it restores the
                    ' original identity before the cleanup below.
                    Using impersonatedUser = newId.Impersonate() ' impersonates the user
                        Using strwrt As New Global.System.IO.StreamWriter(strOutputFilePath)
                            strwrt.Write(strCSVContent)
                            strwrt.Close()
                        End Using

                    End Using
                Finally
                    ' The identity is disposed before its token handle is closed, and both run
                    ' even if the write throws.
                    newId.Dispose()
                    CloseHandle(tokenHandle) 'Closes the new token handle
                End Try
            Else
                Throw New Exception("Unable to login into Bulk Load Shared Folder")
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return True

    End Function

    Public Shared Function ReadCSVFileToDataTable(ByVal strSrcFilePath As String, ByVal strDelimited As String, ByVal blnHasHeaderRow As Boolean) As Data.DataTable

        Dim dtFile As New Data.DataTable("CSVData")
        Dim strHDR As String = "No"
        Dim strSql As String

        If blnHasHeaderRow Then strHDR = "Yes"

        Try
            Dim strFileExtn As String = System.IO.Path.GetExtension(strSrcFilePath).ToLower()
            ' Any other extension returns an empty table named CSVData with no columns.
            If (strFileExtn.Trim().ToLower() = ".csv") Then

                Dim strConnection As String = ""
                ' The Jet text driver treats the folder as the database and each file as a table.
                ' For example, a semicolon delimiter with a header row gives
                ' HDR=Yes;FMT=Delimited(;).
                strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & System.IO.Path.GetDirectoryName(strSrcFilePath) & ";Extended Properties=""text;HDR=" & strHDR & ";FMT=Delimited(" & strDelimited & ")"""

                ' The file name in brackets serves as the table name.
                strSql = "SELECT * FROM  [" & System.IO.Path.GetFileName(strSrcFilePath) & "]"

                Using daFile As New OleDbDataAdapter(strSql, strConnection)
                    daFile.Fill(dtFile)
                    daFile.Dispose()
                End Using

            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return dtFile

    End Function

    Public Shared Sub CheckDir(ByVal strDir As String)

        Try
            ' Exceptions from the check or the creation are caught and discarded, so the method
            ' returns normally either way.
            If Not System.IO.Directory.Exists(strDir) Then
                System.IO.Directory.CreateDirectory(strDir)
            End If
        Catch ex As Exception
        End Try

    End Sub

End Class
