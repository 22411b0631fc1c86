<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFIDReader
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbConnection = New System.Windows.Forms.GroupBox
        Me.txtNetworkAddress = New System.Windows.Forms.TextBox
        Me.port_TB = New System.Windows.Forms.TextBox
        Me.portLabel = New System.Windows.Forms.Label
        Me.readerIPLabel = New System.Windows.Forms.Label
        Me.gbConnection.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbConnection
        '
        Me.gbConnection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbConnection.Controls.Add(Me.port_TB)
        Me.gbConnection.Controls.Add(Me.portLabel)
        Me.gbConnection.Controls.Add(Me.readerIPLabel)
        Me.gbConnection.Controls.Add(Me.txtNetworkAddress)
        Me.gbConnection.Location = New System.Drawing.Point(12, 12)
        Me.gbConnection.Name = "gbConnection"
        Me.gbConnection.Size = New System.Drawing.Size(294, 77)
        Me.gbConnection.TabIndex = 1
        Me.gbConnection.TabStop = False
        Me.gbConnection.Text = "Connection"
        '
        'txtNetworkAddress
        '
        Me.txtNetworkAddress.Location = New System.Drawing.Point(136, 19)
        Me.txtNetworkAddress.Name = "txtNetworkAddress"
        Me.txtNetworkAddress.Size = New System.Drawing.Size(142, 20)
        Me.txtNetworkAddress.TabIndex = 3
        Me.txtNetworkAddress.Text = "192.168.32.34"
        '
        'port_TB
        '
        Me.port_TB.Location = New System.Drawing.Point(136, 45)
        Me.port_TB.Name = "port_TB"
        Me.port_TB.Size = New System.Drawing.Size(71, 20)
        Me.port_TB.TabIndex = 10
        Me.port_TB.Text = "5084"
        '
        'portLabel
        '
        Me.portLabel.AutoSize = True
        Me.portLabel.Location = New System.Drawing.Point(6, 48)
        Me.portLabel.Name = "portLabel"
        Me.portLabel.Size = New System.Drawing.Size(26, 13)
        Me.portLabel.TabIndex = 12
        Me.portLabel.Text = "Port"
        '
        'readerIPLabel
        '
        Me.readerIPLabel.AutoSize = True
        Me.readerIPLabel.Location = New System.Drawing.Point(6, 22)
        Me.readerIPLabel.Name = "readerIPLabel"
        Me.readerIPLabel.Size = New System.Drawing.Size(113, 13)
        Me.readerIPLabel.TabIndex = 11
        Me.readerIPLabel.Text = "Host Name/Reader IP"
        '
        'frmRFIDReader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(937, 624)
        Me.Controls.Add(Me.gbConnection)
        Me.Name = "frmRFIDReader"
        Me.Text = "frmRFIDReader"
        Me.gbConnection.ResumeLayout(False)
        Me.gbConnection.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbConnection As System.Windows.Forms.GroupBox
    Friend WithEvents txtNetworkAddress As System.Windows.Forms.TextBox
    Friend WithEvents port_TB As System.Windows.Forms.TextBox
    Private WithEvents portLabel As System.Windows.Forms.Label
    Private WithEvents readerIPLabel As System.Windows.Forms.Label
End Class
