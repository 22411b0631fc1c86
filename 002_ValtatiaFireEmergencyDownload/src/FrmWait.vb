Public Class frmWait
    Dim m_strMessage As String
    Private WithEvents tmr As New Timer
    Dim blnMessage As Boolean

    ''' <summary>
    ''' Constructor: when blnMsg is True, strMessage is shown as the message text; otherwise the
    ''' form shows its progress bar.
    ''' </summary>
    Public Sub New(ByVal strMessage As String, ByVal blnMsg As Boolean)
        InitializeComponent()
        m_strMessage = strMessage
        blnMessage = blnMsg
    End Sub
    Private Sub frmWait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnMessage Then
            lblAction.Visible = False
            ProgressBar1.Visible = False
            lblMessage.Text = m_strMessage
        Else
            lblAction.Visible = True
            ProgressBar1.Visible = True

            ' Progress mode only; the timer stops itself after its first 500 ms tick.
            tmr.Interval = 500
            tmr.Enabled = True
            tmr.Start()
        End If

        ' Lets pending window messages run so the form paints before the caller continues.
        Application.DoEvents()

    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        tmr.Stop()
        tmr.Enabled = False
    End Sub
End Class
