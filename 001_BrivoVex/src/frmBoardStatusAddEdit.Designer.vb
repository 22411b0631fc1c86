<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBoardStatusAddEdit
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.numRemainingMinutes = New System.Windows.Forms.NumericUpDown()
        Me.numRemainingHours = New System.Windows.Forms.NumericUpDown()
        Me.btnSelectColorBg = New System.Windows.Forms.Button()
        Me.txtBoardBgColor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDeleteStatus = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numRemainingMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRemainingHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 13)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(398, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Board Status"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.numRemainingMinutes)
        Me.GroupBox2.Controls.Add(Me.numRemainingHours)
        Me.GroupBox2.Controls.Add(Me.btnSelectColorBg)
        Me.GroupBox2.Controls.Add(Me.txtBoardBgColor)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtName)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(413, 138)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Details"
        '
        'numRemainingMinutes
        '
        Me.numRemainingMinutes.Location = New System.Drawing.Point(166, 80)
        Me.numRemainingMinutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numRemainingMinutes.Name = "numRemainingMinutes"
        Me.numRemainingMinutes.Size = New System.Drawing.Size(180, 20)
        Me.numRemainingMinutes.TabIndex = 11
        '
        'numRemainingHours
        '
        Me.numRemainingHours.Location = New System.Drawing.Point(166, 54)
        Me.numRemainingHours.Name = "numRemainingHours"
        Me.numRemainingHours.Size = New System.Drawing.Size(180, 20)
        Me.numRemainingHours.TabIndex = 11
        '
        'btnSelectColorBg
        '
        Me.btnSelectColorBg.Location = New System.Drawing.Point(352, 103)
        Me.btnSelectColorBg.Name = "btnSelectColorBg"
        Me.btnSelectColorBg.Size = New System.Drawing.Size(51, 23)
        Me.btnSelectColorBg.TabIndex = 10
        Me.btnSelectColorBg.Text = "..."
        Me.btnSelectColorBg.UseVisualStyleBackColor = True
        '
        'txtBoardBgColor
        '
        Me.txtBoardBgColor.Location = New System.Drawing.Point(166, 106)
        Me.txtBoardBgColor.Name = "txtBoardBgColor"
        Me.txtBoardBgColor.ReadOnly = True
        Me.txtBoardBgColor.Size = New System.Drawing.Size(180, 20)
        Me.txtBoardBgColor.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(34, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Board Background Color:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Remaining Minutes:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(166, 27)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(180, 20)
        Me.txtName.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(34, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Remaining Hours:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Name:"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(342, 215)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(233, 215)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(103, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save & Close"
        Me.btnSave.UseMnemonic = False
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDeleteStatus
        '
        Me.btnDeleteStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteStatus.Location = New System.Drawing.Point(41, 215)
        Me.btnDeleteStatus.Name = "btnDeleteStatus"
        Me.btnDeleteStatus.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteStatus.TabIndex = 5
        Me.btnDeleteStatus.Text = "Delete"
        Me.btnDeleteStatus.UseVisualStyleBackColor = True
        Me.btnDeleteStatus.Visible = False
        '
        'frmBoardStatusAddEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 243)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDeleteStatus)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmBoardStatusAddEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Job Add Edit"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numRemainingMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRemainingHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtBoardBgColor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDeleteStatus As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents btnSelectColorBg As System.Windows.Forms.Button
    Friend WithEvents numRemainingMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRemainingHours As System.Windows.Forms.NumericUpDown
End Class
