<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFIDCalibrate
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTagFilter = New System.Windows.Forms.Label
        Me.lvTags = New System.Windows.Forms.ListView
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.cboRFIDAntTransmitPower = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnSet = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(372, 237)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(102, 30)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(264, 237)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(102, 30)
        Me.btnOk.TabIndex = 14
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 218)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Filter By Tags:"
        '
        'lblTagFilter
        '
        Me.lblTagFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTagFilter.AutoSize = True
        Me.lblTagFilter.Location = New System.Drawing.Point(111, 218)
        Me.lblTagFilter.Name = "lblTagFilter"
        Me.lblTagFilter.Size = New System.Drawing.Size(63, 16)
        Me.lblTagFilter.TabIndex = 17
        Me.lblTagFilter.Text = "Unknown"
        '
        'lvTags
        '
        Me.lvTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvTags.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeader1, Me.columnHeader2, Me.columnHeader3, Me.ColumnHeader4})
        Me.lvTags.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvTags.FullRowSelect = True
        Me.lvTags.GridLines = True
        Me.lvTags.HideSelection = False
        Me.lvTags.Location = New System.Drawing.Point(12, 66)
        Me.lvTags.MultiSelect = False
        Me.lvTags.Name = "lvTags"
        Me.lvTags.Size = New System.Drawing.Size(462, 149)
        Me.lvTags.TabIndex = 18
        Me.lvTags.UseCompatibleStateImageBehavior = False
        Me.lvTags.View = System.Windows.Forms.View.Details
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "EPC ID"
        Me.columnHeader1.Width = 202
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Antenna"
        Me.columnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader2.Width = 80
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "RSSI"
        Me.columnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader3.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Tag Count"
        Me.ColumnHeader4.Width = 90
        '
        'cboRFIDAntTransmitPower
        '
        Me.cboRFIDAntTransmitPower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRFIDAntTransmitPower.FormattingEnabled = True
        Me.cboRFIDAntTransmitPower.Location = New System.Drawing.Point(127, 16)
        Me.cboRFIDAntTransmitPower.Name = "cboRFIDAntTransmitPower"
        Me.cboRFIDAntTransmitPower.Size = New System.Drawing.Size(142, 24)
        Me.cboRFIDAntTransmitPower.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(109, 47)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Transmit Power (100*dBm)"
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(292, 17)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(111, 23)
        Me.btnSet.TabIndex = 21
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmRFIDCalibrate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 279)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.cboRFIDAntTransmitPower)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lvTags)
        Me.Controls.Add(Me.lblTagFilter)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmRFIDCalibrate"
        Me.Text = "frmRFIDCalibrate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTagFilter As System.Windows.Forms.Label
    Friend WithEvents lvTags As System.Windows.Forms.ListView
    Private WithEvents columnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboRFIDAntTransmitPower As System.Windows.Forms.ComboBox
    Private WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents btnSet As System.Windows.Forms.Button
End Class
