' Shows a progress dialog with a caller-supplied title for a BackgroundWorker the caller passes
' in. Loading resets the bar to 0 on a 0–100 scale. Confirming Cancel asks the worker to stop,
' then closes and disposes the form.
Imports System.ComponentModel

Public Class frmWatingStatus
    Private m_bgWorker As BackgroundWorker = Nothing

    ''' <summary>
    ''' bgWorker must not be Nothing, because Cancel calls CancelAsync on it.
    ''' </summary>
    Public Sub New(ByVal strFormTitle As String, ByVal bgWorker As BackgroundWorker)
        InitializeComponent()
        m_bgWorker = bgWorker
        Text = strFormTitle
    End Sub

    Private Sub frmWatingStatus_Load(ByVal sender As System.Object, _
                     ByVal e As System.EventArgs) Handles Me.Load
        progressBar.Minimum = 0
        progressBar.Maximum = 100
        progressBar.Value = 0

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnCancel.Click
        If (MessageBox.Show("Are you sure you want to stop it?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
            ' CancelAsync only sets CancellationPending, so the worker's own code must check that
            ' flag; the form closes without waiting for the worker to stop.
            m_bgWorker.CancelAsync()
            Me.Close()
            MyBase.Dispose()
        End If
    End Sub

End Class
