''' <summary>
''' Shows progress for a BackgroundWorker supplied by the caller and resets the bar to a 0–100 range
''' on load. After a Yes on the Cancel prompt, it asks that worker to cancel and then closes. The
''' worker must not be Nothing and must allow cancellation, or CancelAsync throws.
''' </summary>
Public Class frmWatingStatus
    Dim m_bgWorkerSyncData As System.ComponentModel.BackgroundWorker = Nothing
    Public Sub New(ByVal strFormTitle As String, ByVal bgWorkerSyncData As System.ComponentModel.BackgroundWorker)
        InitializeComponent()
        m_bgWorkerSyncData = bgWorkerSyncData
        Me.Text = strFormTitle
    End Sub

    Private Sub frmWatingStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        progressBar.Minimum = 0
        progressBar.Maximum = 100
        progressBar.Value = 0
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If MessageBox.Show("Are you sure you want to stop it?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            m_bgWorkerSyncData.CancelAsync()
            MyBase.Dispose()
            Me.Close()
        End If
    End Sub

End Class
