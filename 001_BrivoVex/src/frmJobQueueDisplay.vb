' Shows one ucJobQueue tile in panMain for each row that GetJobs returns, and rebuilds the tiles
' only when the job monitor reports new jobs. On load the tiles are built once and the timer is
' started. Each tick checks HasNewJobs and rebuilds if it is set. A menu item saves Backend as the
' app mode and restarts the application.
Imports BrivoVex.clsDbJobs
Public Class frmJobQueueDisplay
    Private Sub LoadJobs()
        Dim controlIndex As Integer

        ' Walk backwards because disposing a child removes it from panMain.Controls, so counting
        ' upwards would skip every other tile.
        For controlIndex = panMain.Controls.Count - 1 To 0 Step -1
            Dim oldControl As Control = panMain.Controls()(controlIndex)
            oldControl.Dispose()
        Next

        panMain.Controls.Clear()

        ' Clear the new-jobs flag before the read, so a job added while the tiles are rebuilt
        ' raises it again and the next tick shows that job.
        clsDbJobMonitors.UpdateNewJobsStatus(False)

        Dim dt As DataTable = GetJobs(String.Empty, String.Empty, String.Empty, False)

        For Each row As DataRow In dt.Rows
            ' Each tile is given only the row's ID.
            Dim ucJobQueue As New ucJobQueue(row("ID"))
            panMain.Controls.Add(ucJobQueue)
        Next

    End Sub

    Private Sub frmJobQueueDisplay_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            LoadJobs()

            ' Timer intervals are in milliseconds, so a setting of 5 seconds gives 5000.
            tmrUpdateJobs.Interval = 1000 * g_intUpdateJobInteralInSeconds

            tmrUpdateJobs.Enabled = True


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try

    End Sub

   
#Region "Menu"
    Private Sub BackendModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackendModeToolStripMenuItem.Click

        Try
            If MessageBox.Show("Are you sure you want to switch to Backend Mode?" & System.Environment.NewLine & System.Environment.NewLine & _
                               "Application will be restarted after this.", "Confirmation", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                ' The enum value is stored as a string; it takes effect only after the restart
                ' below.
                g_AppSettings.AppMode = CStr(enmAppsModes.Backend)
                g_AppSettings.SaveSettings()

                Application.Restart()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub
#End Region

    ''' <summary>
    ''' Runs the same rebuild as a timer tick, and the completed handler below then turns the timer
    ''' back on.
    ''' </summary>
    Private Sub bgwUpdateJobs_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwUpdateJobs.DoWork

        LoadJobs()

    End Sub

    Private Sub bgwUpdateJobs_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwUpdateJobs.ProgressChanged

    End Sub

    Private Sub bgwUpdateJobs_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwUpdateJobs.RunWorkerCompleted

        Try
            tmrUpdateJobs.Enabled = True

        Catch ex As Exception

        End Try
    End Sub


    Private Sub tmrUpdateJobs_Tick(sender As Object, e As EventArgs) Handles tmrUpdateJobs.Tick
        Try
            ' Stop the timer while the check and rebuild run so ticks cannot pile up. Finally
            ' restarts it even after an error, which the empty Catch discards.
            tmrUpdateJobs.Enabled = False

            Dim blnHasNewJobs As Boolean = clsDbJobMonitors.HasNewJobs()

            If blnHasNewJobs Then
                LoadJobs()
            End If


        Catch ex As Exception

        Finally
            tmrUpdateJobs.Enabled = True
        End Try
    End Sub
End Class
