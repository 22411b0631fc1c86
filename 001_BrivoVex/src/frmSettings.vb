' Lets the user save the shared g_AppSettings object, open the database connection dialog, or
' switch the application into job queue display mode. Only the explorer bar item keyed "Save"
' triggers saving. The load, save and mode-switch paths show any exception in an "Error" message
' box instead of letting it leave the form.
Imports System.Data.OleDb

Public Class frmSettings

    Private Sub LoadBranches()

    End Sub

    Private Sub LoadRivetMiningAcc()

    End Sub

    Private Sub SaveSettings()
        Try
            ' The success message appears only if SaveSettings returns without throwing; an
            ' exception skips it and shows its own text instead.
            g_AppSettings.SaveSettings()
            MessageBox.Show("Saved Successfully!", "Information")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadBranches()
            LoadRivetMiningAcc()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnDatabaseConnection_Click(sender As Object, e As EventArgs) Handles btnDatabaseConnection.Click
        ' Opens modally, so the settings view waits until the connection dialog closes.
        Using objDB As New frmDatabaseConnection
            objDB.ShowDialog()
        End Using
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            ' Clicks on items with any other key fall through and do nothing.
            Case "Save"
                SaveSettings()
        End Select
    End Sub

    Private Sub btnJobQueueDisplayMode_Click(sender As Object, e As EventArgs) Handles btnJobQueueDisplayMode.Click
        Try
            If MessageBox.Show("Are you sure you want to switch to Job Queue Display Mode?" & vbNewLine + vbNewLine +
                               "Application will be restarted after this.", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' The enum value is stored as its string and saved before the restart; if saving
                ' throws, the restart is skipped and the error is shown.
                g_AppSettings.AppMode = CStr(ApplicationMode.JobQueueDisplay)
                g_AppSettings.SaveSettings()
                Application.Restart()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

End Class
