''' <summary>
''' Shows one child form at a time, docked inside the right panel of a split container, and swaps it
''' when an explorer-bar item is clicked. The m_frm field holds the child that is showing, and each
''' click closes it before building the next one. Load opens the Jobs view first and starts the
''' timer that refreshes the server and database names in the status strip from
''' g_strConnectionString.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Stays Nothing until Load runs. It always points at the last child built, which the click
    ''' handler closes before replacing it.
    ''' </summary>
    Dim m_frm As System.Windows.Forms.Form
    Private Sub LoadStatusStrip()
        ' Read from the current connection string each time, so a change saved in
        ' frmDatabaseConnection shows at the next tick.
        Dim scsbBuilder As New System.Data.SqlClient.SqlConnectionStringBuilder(g_strConnectionString)
        tstripServerName.Text = scsbBuilder.DataSource
        tstripDatabase.Text = scsbBuilder.InitialCatalog
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' The "Close" key is left out here, so the current view stays open if the user answers No
        ' to the confirmation.
        If m_frm IsNot Nothing AndAlso e.Item.Key <> "Close" Then
            m_frm.Close()
        End If
        Select Case e.Item.Key
            Case "Jobs"
                m_frm = New frmJobView
                m_frm.TopLevel = False
                ' TopLevel must be cleared first: WinForms rejects a top-level form as a child of
                ' the panel, and Mono also rejects an MDI child there.
                m_frm.Parent = SplitContainer1.Panel2
                m_frm.Dock = DockStyle.Fill
                m_frm.Show()
            Case "Paint Mixer"
                m_frm = New frmPaintMixerView
                m_frm.TopLevel = False
                m_frm.Parent = SplitContainer1.Panel2
                m_frm.Dock = DockStyle.Fill
                m_frm.Show()
            Case "Board Status"
                m_frm = New frmBoardStatus
                m_frm.TopLevel = False
                m_frm.Parent = SplitContainer1.Panel2
                m_frm.Dock = DockStyle.Fill
                m_frm.Show()
            Case "Settings"
                m_frm = New frmSettings
                m_frm.TopLevel = False
                m_frm.Parent = SplitContainer1.Panel2
                m_frm.Dock = DockStyle.Fill
                m_frm.Show()
            Case "Close"
                If System.Windows.Forms.MessageBox.Show("Are you sure you want to close it?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    Try
                        ' Any exception from ExitThread is swallowed, so Application.Exit below
                        ' still runs.
                        System.Windows.Forms.Application.ExitThread()
                    Catch ex As Exception

                    End Try
                    Application.Exit()
                End If

        End Select
    End Sub

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Text = System.Windows.Forms.Application.ProductName & " - " & _
            "Version " & System.Windows.Forms.Application.ProductVersion
        tmrUpdateStatusStrip.Enabled = True

        Try
            ' Activating the Jobs item makes the bar's selection match the view built below. If
            ' either step throws, the error goes to a message box and the panel may stay empty.
            Me.UltraExplorerBar1.Groups(0).Items("Jobs").Active = True
            m_frm = New frmJobView
            m_frm.TopLevel = False
            m_frm.Parent = SplitContainer1.Panel2
            m_frm.Dock = DockStyle.Fill
            m_frm.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub tmrUpdateStatusStrip_Tick(sender As Object, e As EventArgs) Handles tmrUpdateStatusStrip.Tick
        Try
            ' The timer is paused while the status strip refreshes. Finally turns it back on even
            ' when the connection string cannot be parsed, and that error is dropped, so the strip
            ' keeps its previous text.
            tmrUpdateStatusStrip.Enabled = False
            Call LoadStatusStrip()
        Catch ex As Exception

        Finally
            tmrUpdateStatusStrip.Enabled = True
        End Try
    End Sub
End Class
