Public Class frmWait
    Dim m_strMessage As String
    Private WithEvents tmr As New Timer
    Dim blnMessage As Boolean

    ''' <summary>
    ''' When blnMsg is True, strMessage is shown as the message text; otherwise the form shows its progress bar.
    ''' </summary>
    Public Sub New(ByVal strMessage As String, ByVal blnMsg As Boolean)
        InitializeComponent()
        m_strMessage = strMessage
        blnMessage = blnMsg
    End Sub

    Private Sub frmWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If blnMessage Then
            lblAction.Visible = False
            ProgressBar1.Visible = False
            lblMessage.Text = m_strMessage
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
