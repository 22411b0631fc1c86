Public Class frmWait
    Dim strPath As String
    Private WithEvents tmr As New Timer
    Dim blnMessage As Boolean

    ''' <summary>
    ''' Constructor: when blnMsg is True, strFilePath is shown as the message text rather than used
    ''' as a path.
    ''' </summary>
    Public Sub New(ByVal strFilePath As String, ByVal blnMsg As Boolean)
        InitializeComponent()
        strPath = strFilePath
        blnMessage = blnMsg
    End Sub
    Private Sub frmWait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnMessage Then
            lblAction.Visible = False
            ProgressBar1.Visible = False
            lblMessage.Text = strPath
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
