' Entry point that copies the connection string, application mode and update interval from
' g_AppSettings into globals. It then loops until a database connection succeeds or the user gives
' up. On success, Backend mode runs frmMain and any other mode runs frmJobQueueDisplay as the
' message loop, and the loop ends when that form closes.
Imports System.Reflection
Module mdlStartup


    Private Sub KillProcess()
        Try
            Dim p As Process() = Process.GetProcesses
            For Each pr In p
                If pr.ProcessName = Process.GetCurrentProcess.ProcessName Then
                    If pr.Id <> Process.GetCurrentProcess.Id Then
                        pr.Kill()
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ConfigurationSetttings()
        g_strConnectionString = g_AppSettings.SQLConnectionString
        g_ApplicationMode = g_AppSettings.AppMode
        g_intUpdateJobInteralInSeconds = g_AppSettings.UpdateJobInteralInSeconds
    End Sub

    Sub Main()
        Try

            ConfigurationSetttings()
            While True
                ' On failure frmDatabaseConnection is shown; a Yes result retries the connection,
                ' and any other result ends Main without opening a main form.
                If (clsMethods.ConnectToDatabase(g_strConnectionString)) Then

                    If (g_ApplicationMode = ApplicationMode.Backend) Then
                        Application.Run(New frmMain)
                    Else
                        Application.Run(New frmJobQueueDisplay)
                    End If
                    Exit While
                Else
                    Dim frm As New frmDatabaseConnection
                    Dim result = frm.ShowDialog
                    frm.Dispose()
                    If (result = DialogResult.Yes) Then

                    Else
                        Exit While
                    End If
                End If
            End While

        Catch ex As Exception
            ' Exceptions from settings, connecting or the running form end in this single message
            ' box, after which Main returns.
            MessageBox.Show("mdlStartUp Main: " & ex.Message, "Error")
        End Try
    End Sub

End Module
