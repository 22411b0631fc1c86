<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucJobQueue
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblPaintCode = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblPickupTime = New System.Windows.Forms.Label()
        Me.lblPaintMixer = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.DimGray
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(228, 30)
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCustomer
        '
        Me.lblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer.Location = New System.Drawing.Point(6, 36)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(216, 20)
        '
        'lblColor
        '
        Me.lblColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblColor.Location = New System.Drawing.Point(6, 58)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(216, 20)
        '
        'lblPaintCode
        '
        Me.lblPaintCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPaintCode.Location = New System.Drawing.Point(6, 80)
        Me.lblPaintCode.Name = "lblPaintCode"
        Me.lblPaintCode.Size = New System.Drawing.Size(216, 20)
        '
        'lblQty
        '
        Me.lblQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblQty.Location = New System.Drawing.Point(6, 102)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(216, 20)
        '
        'lblPickupTime
        '
        Me.lblPickupTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickupTime.Location = New System.Drawing.Point(6, 124)
        Me.lblPickupTime.Name = "lblPickupTime"
        Me.lblPickupTime.Size = New System.Drawing.Size(216, 20)
        '
        'lblPaintMixer
        '
        Me.lblPaintMixer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPaintMixer.Location = New System.Drawing.Point(6, 146)
        Me.lblPaintMixer.Name = "lblPaintMixer"
        Me.lblPaintMixer.Size = New System.Drawing.Size(216, 20)
        '
        'ucJobQueue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblPaintMixer)
        Me.Controls.Add(Me.lblPickupTime)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblPaintCode)
        Me.Controls.Add(Me.lblColor)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.lblHeader)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "ucJobQueue"
        Me.Size = New System.Drawing.Size(230, 172)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents lblPaintCode As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblPickupTime As System.Windows.Forms.Label
    Friend WithEvents lblPaintMixer As System.Windows.Forms.Label
End Class
