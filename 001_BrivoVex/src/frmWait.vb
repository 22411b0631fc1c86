Public Class frmWait
    Dim strPath As String
    Private WithEvents tmr As New Timer
    Dim blnMessage As Boolean

    ''' <summary>
    ''' When blnMsg is True, strFilePath is shown as the message text; otherwise it is not used.
    ''' </summary>
    Public Sub New(ByVal strFilePath As String, ByVal blnMsg As Boolean)
        InitializeComponent()
        strPath = strFilePath
        blnMessage = blnMsg
    End Sub

    Private Sub frmWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If blnMessage Then
            lblAction.Visible = False
            ProgressBar1.Visible = False
            lblMessage.Text = strPath
        Else
            lblAction.Visible = True
            ProgressBar1.Visible = True
            ' Ticks once after 500 ms; the handler then stops the timer.
            tmr.Interval = 500
            tmr.Enabled = True
            tmr.Start()
        End If
        Application.DoEvents()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        tmr.Stop()
        tmr.Enabled = False
    End Sub
End Class
