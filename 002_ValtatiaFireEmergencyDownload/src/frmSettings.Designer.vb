<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.btnExitProgram = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtItemFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseItem = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtValidAccLinkFile = New System.Windows.Forms.TextBox()
        Me.txtUnitOfMeasureFile = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtReceiptShipToFile = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtReasonCodeFile = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtProjectFile = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFundFile = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnBrowseValidAccLink = New System.Windows.Forms.Button()
        Me.txtCostCentreFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseUOM = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnBrowseReceiptShipTo = New System.Windows.Forms.Button()
        Me.txtAccountFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseReasonCode = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnBrowseProject = New System.Windows.Forms.Button()
        Me.txtRequestorFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseFund = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnBrowseCostCentre = New System.Windows.Forms.Button()
        Me.btnBrowseAccount = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBrowseRequestor = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtLoadRICFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowseLoadRIC = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBrowseAssetFolder = New System.Windows.Forms.Button()
        Me.txtAssetFolder = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBulkLoadPass = New System.Windows.Forms.TextBox()
        Me.txtBuldLoadDomain = New System.Windows.Forms.TextBox()
        Me.txtBulkLoadUser = New System.Windows.Forms.TextBox()
        Me.txtStocktakeFolder = New System.Windows.Forms.TextBox()
        Me.txtLoadReceiptFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowseStocktake = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnBrowseLoadReceipt = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.numShowFileDateDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.numSchedule = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnDatabase = New System.Windows.Forms.Button()
        Me.tabControlMain = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.tabRFID = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtRFIDLogFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowseRFIDLogFolder = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkRFIDEnableTracking = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblRFIDAntTransmitPowerIndex2 = New System.Windows.Forms.Label()
        Me.txtRFIDAntTransmitPower2 = New System.Windows.Forms.TextBox()
        Me.chkRFIDAntEnable2 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnRFIDCalibrateAnt2 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblRFIDAntTransmitPowerIndex1 = New System.Windows.Forms.Label()
        Me.txtRFIDAntTransmitPower1 = New System.Windows.Forms.TextBox()
        Me.chkRFIDAntEnable1 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnRFIDCalibrateAnt1 = New System.Windows.Forms.Button()
        Me.gbConnection = New System.Windows.Forms.GroupBox()
        Me.txtRFIDPort = New System.Windows.Forms.TextBox()
        Me.portLabel = New System.Windows.Forms.Label()
        Me.readerIPLabel = New System.Windows.Forms.Label()
        Me.txtRFIDHostName = New System.Windows.Forms.TextBox()
        Me.tabAsset = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtAssetCodeFile = New System.Windows.Forms.TextBox()
        Me.txtAssetCostCenterFile = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtAssetCriticalFactorFile = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtAssetWorkAreaFile = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtAssetStatusFile = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtAssetWorkGroupFile = New System.Windows.Forms.TextBox()
        Me.txtAssetModelFile = New System.Windows.Forms.TextBox()
        Me.txtAssetManufacturerFile = New System.Windows.Forms.TextBox()
        Me.txtAssetGroupCodeFile = New System.Windows.Forms.TextBox()
        Me.txtAssetLocationFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseAssetCode = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btnBrowseAssetCostCenter = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtAssetFile = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnBrowseAssetCriticalFactor = New System.Windows.Forms.Button()
        Me.btnBrowseAssetWorkGroup = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnBrowseAssetModel = New System.Windows.Forms.Button()
        Me.btnBrowseAssetWorkArea = New System.Windows.Forms.Button()
        Me.btnBrowseAssetManufacturer = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnBrowseAssetGroupCode = New System.Windows.Forms.Button()
        Me.btnBrowseAssetStatus = New System.Windows.Forms.Button()
        Me.btnBrowseAssetLocation = New System.Windows.Forms.Button()
        Me.btnBrowseAsset = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numShowFileDateDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControlMain.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabRFID.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbConnection.SuspendLayout()
        Me.tabAsset.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExitProgram
        '
        Me.btnExitProgram.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExitProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExitProgram.Location = New System.Drawing.Point(1005, 541)
        Me.btnExitProgram.Name = "btnExitProgram"
        Me.btnExitProgram.Size = New System.Drawing.Size(100, 30)
        Me.btnExitProgram.TabIndex = 6
        Me.btnExitProgram.Text = "Exit"
        Me.btnExitProgram.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(899, 541)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 30)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save/Exit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.Color.Maroon
        Me.lblCopyright.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.Color.White
        Me.lblCopyright.Location = New System.Drawing.Point(0, 583)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(1148, 20)
        Me.lblCopyright.TabIndex = 28
        Me.lblCopyright.Text = "Copyright © Valtatia Pty Ltd 2015"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "CSV file|*.csv"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1127, 29)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "SETTINGS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Item:"
        '
        'txtItemFile
        '
        Me.txtItemFile.Location = New System.Drawing.Point(149, 21)
        Me.txtItemFile.Name = "txtItemFile"
        Me.txtItemFile.Size = New System.Drawing.Size(330, 22)
        Me.txtItemFile.TabIndex = 0
        '
        'btnBrowseItem
        '
        Me.btnBrowseItem.Location = New System.Drawing.Point(485, 21)
        Me.btnBrowseItem.Name = "btnBrowseItem"
        Me.btnBrowseItem.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseItem.TabIndex = 1
        Me.btnBrowseItem.Text = "..."
        Me.btnBrowseItem.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtValidAccLinkFile)
        Me.GroupBox2.Controls.Add(Me.txtUnitOfMeasureFile)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtReceiptShipToFile)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtReasonCodeFile)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtProjectFile)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtFundFile)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.btnBrowseValidAccLink)
        Me.GroupBox2.Controls.Add(Me.txtCostCentreFile)
        Me.GroupBox2.Controls.Add(Me.btnBrowseUOM)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.btnBrowseReceiptShipTo)
        Me.GroupBox2.Controls.Add(Me.txtAccountFile)
        Me.GroupBox2.Controls.Add(Me.btnBrowseReasonCode)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.btnBrowseProject)
        Me.GroupBox2.Controls.Add(Me.txtRequestorFile)
        Me.GroupBox2.Controls.Add(Me.btnBrowseFund)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.btnBrowseCostCentre)
        Me.GroupBox2.Controls.Add(Me.txtItemFile)
        Me.GroupBox2.Controls.Add(Me.btnBrowseAccount)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.btnBrowseRequestor)
        Me.GroupBox2.Controls.Add(Me.btnBrowseItem)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(545, 406)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lookup files"
        '
        'txtValidAccLinkFile
        '
        Me.txtValidAccLinkFile.Location = New System.Drawing.Point(149, 274)
        Me.txtValidAccLinkFile.Name = "txtValidAccLinkFile"
        Me.txtValidAccLinkFile.Size = New System.Drawing.Size(330, 22)
        Me.txtValidAccLinkFile.TabIndex = 18
        '
        'txtUnitOfMeasureFile
        '
        Me.txtUnitOfMeasureFile.Location = New System.Drawing.Point(149, 246)
        Me.txtUnitOfMeasureFile.Name = "txtUnitOfMeasureFile"
        Me.txtUnitOfMeasureFile.Size = New System.Drawing.Size(330, 22)
        Me.txtUnitOfMeasureFile.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 16)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Valid Account Link:"
        '
        'txtReceiptShipToFile
        '
        Me.txtReceiptShipToFile.Location = New System.Drawing.Point(149, 218)
        Me.txtReceiptShipToFile.Name = "txtReceiptShipToFile"
        Me.txtReceiptShipToFile.Size = New System.Drawing.Size(330, 22)
        Me.txtReceiptShipToFile.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 249)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 16)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Unit Of Measure:"
        '
        'txtReasonCodeFile
        '
        Me.txtReasonCodeFile.Location = New System.Drawing.Point(149, 189)
        Me.txtReasonCodeFile.Name = "txtReasonCodeFile"
        Me.txtReasonCodeFile.Size = New System.Drawing.Size(330, 22)
        Me.txtReasonCodeFile.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Requestor:"
        '
        'txtProjectFile
        '
        Me.txtProjectFile.Location = New System.Drawing.Point(149, 161)
        Me.txtProjectFile.Name = "txtProjectFile"
        Me.txtProjectFile.Size = New System.Drawing.Size(330, 22)
        Me.txtProjectFile.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 16)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Receipt Ship To:"
        '
        'txtFundFile
        '
        Me.txtFundFile.Location = New System.Drawing.Point(149, 133)
        Me.txtFundFile.Name = "txtFundFile"
        Me.txtFundFile.Size = New System.Drawing.Size(330, 22)
        Me.txtFundFile.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 16)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Reason Code:"
        '
        'btnBrowseValidAccLink
        '
        Me.btnBrowseValidAccLink.Location = New System.Drawing.Point(485, 274)
        Me.btnBrowseValidAccLink.Name = "btnBrowseValidAccLink"
        Me.btnBrowseValidAccLink.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseValidAccLink.TabIndex = 19
        Me.btnBrowseValidAccLink.Text = "..."
        Me.btnBrowseValidAccLink.UseVisualStyleBackColor = True
        '
        'txtCostCentreFile
        '
        Me.txtCostCentreFile.Location = New System.Drawing.Point(149, 105)
        Me.txtCostCentreFile.Name = "txtCostCentreFile"
        Me.txtCostCentreFile.Size = New System.Drawing.Size(330, 22)
        Me.txtCostCentreFile.TabIndex = 6
        '
        'btnBrowseUOM
        '
        Me.btnBrowseUOM.Location = New System.Drawing.Point(485, 246)
        Me.btnBrowseUOM.Name = "btnBrowseUOM"
        Me.btnBrowseUOM.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseUOM.TabIndex = 17
        Me.btnBrowseUOM.Text = "..."
        Me.btnBrowseUOM.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 16)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Project:"
        '
        'btnBrowseReceiptShipTo
        '
        Me.btnBrowseReceiptShipTo.Location = New System.Drawing.Point(485, 218)
        Me.btnBrowseReceiptShipTo.Name = "btnBrowseReceiptShipTo"
        Me.btnBrowseReceiptShipTo.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseReceiptShipTo.TabIndex = 15
        Me.btnBrowseReceiptShipTo.Text = "..."
        Me.btnBrowseReceiptShipTo.UseVisualStyleBackColor = True
        '
        'txtAccountFile
        '
        Me.txtAccountFile.Location = New System.Drawing.Point(149, 77)
        Me.txtAccountFile.Name = "txtAccountFile"
        Me.txtAccountFile.Size = New System.Drawing.Size(330, 22)
        Me.txtAccountFile.TabIndex = 4
        '
        'btnBrowseReasonCode
        '
        Me.btnBrowseReasonCode.Location = New System.Drawing.Point(485, 189)
        Me.btnBrowseReasonCode.Name = "btnBrowseReasonCode"
        Me.btnBrowseReasonCode.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseReasonCode.TabIndex = 13
        Me.btnBrowseReasonCode.Text = "..."
        Me.btnBrowseReasonCode.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 16)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Fund:"
        '
        'btnBrowseProject
        '
        Me.btnBrowseProject.Location = New System.Drawing.Point(485, 161)
        Me.btnBrowseProject.Name = "btnBrowseProject"
        Me.btnBrowseProject.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseProject.TabIndex = 11
        Me.btnBrowseProject.Text = "..."
        Me.btnBrowseProject.UseVisualStyleBackColor = True
        '
        'txtRequestorFile
        '
        Me.txtRequestorFile.Location = New System.Drawing.Point(149, 49)
        Me.txtRequestorFile.Name = "txtRequestorFile"
        Me.txtRequestorFile.Size = New System.Drawing.Size(330, 22)
        Me.txtRequestorFile.TabIndex = 2
        '
        'btnBrowseFund
        '
        Me.btnBrowseFund.Location = New System.Drawing.Point(485, 133)
        Me.btnBrowseFund.Name = "btnBrowseFund"
        Me.btnBrowseFund.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseFund.TabIndex = 9
        Me.btnBrowseFund.Text = "..."
        Me.btnBrowseFund.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Cost Centre:"
        '
        'btnBrowseCostCentre
        '
        Me.btnBrowseCostCentre.Location = New System.Drawing.Point(485, 105)
        Me.btnBrowseCostCentre.Name = "btnBrowseCostCentre"
        Me.btnBrowseCostCentre.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseCostCentre.TabIndex = 7
        Me.btnBrowseCostCentre.Text = "..."
        Me.btnBrowseCostCentre.UseVisualStyleBackColor = True
        '
        'btnBrowseAccount
        '
        Me.btnBrowseAccount.Location = New System.Drawing.Point(485, 77)
        Me.btnBrowseAccount.Name = "btnBrowseAccount"
        Me.btnBrowseAccount.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAccount.TabIndex = 5
        Me.btnBrowseAccount.Text = "..."
        Me.btnBrowseAccount.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 16)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Account:"
        '
        'btnBrowseRequestor
        '
        Me.btnBrowseRequestor.Location = New System.Drawing.Point(485, 49)
        Me.btnBrowseRequestor.Name = "btnBrowseRequestor"
        Me.btnBrowseRequestor.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseRequestor.TabIndex = 3
        Me.btnBrowseRequestor.Text = "..."
        Me.btnBrowseRequestor.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(25, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 16)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "RIC Folder:"
        '
        'txtLoadRICFolder
        '
        Me.txtLoadRICFolder.Location = New System.Drawing.Point(149, 80)
        Me.txtLoadRICFolder.Name = "txtLoadRICFolder"
        Me.txtLoadRICFolder.Size = New System.Drawing.Size(330, 22)
        Me.txtLoadRICFolder.TabIndex = 27
        '
        'btnBrowseLoadRIC
        '
        Me.btnBrowseLoadRIC.Location = New System.Drawing.Point(485, 80)
        Me.btnBrowseLoadRIC.Name = "btnBrowseLoadRIC"
        Me.btnBrowseLoadRIC.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseLoadRIC.TabIndex = 28
        Me.btnBrowseLoadRIC.Text = "..."
        Me.btnBrowseLoadRIC.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBrowseAssetFolder)
        Me.GroupBox1.Controls.Add(Me.txtAssetFolder)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txtBulkLoadPass)
        Me.GroupBox1.Controls.Add(Me.txtBuldLoadDomain)
        Me.GroupBox1.Controls.Add(Me.txtBulkLoadUser)
        Me.GroupBox1.Controls.Add(Me.txtStocktakeFolder)
        Me.GroupBox1.Controls.Add(Me.txtLoadReceiptFolder)
        Me.GroupBox1.Controls.Add(Me.btnBrowseStocktake)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.btnBrowseLoadReceipt)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtLoadRICFolder)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.btnBrowseLoadRIC)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Location = New System.Drawing.Point(562, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(545, 253)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bulk Load Export Folder"
        '
        'btnBrowseAssetFolder
        '
        Me.btnBrowseAssetFolder.Location = New System.Drawing.Point(485, 164)
        Me.btnBrowseAssetFolder.Name = "btnBrowseAssetFolder"
        Me.btnBrowseAssetFolder.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetFolder.TabIndex = 38
        Me.btnBrowseAssetFolder.Text = "..."
        Me.btnBrowseAssetFolder.UseVisualStyleBackColor = True
        '
        'txtAssetFolder
        '
        Me.txtAssetFolder.Location = New System.Drawing.Point(149, 164)
        Me.txtAssetFolder.Name = "txtAssetFolder"
        Me.txtAssetFolder.Size = New System.Drawing.Size(330, 22)
        Me.txtAssetFolder.TabIndex = 36
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(25, 167)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(87, 16)
        Me.Label31.TabIndex = 37
        Me.Label31.Text = "Asset Folder:"
        '
        'txtBulkLoadPass
        '
        Me.txtBulkLoadPass.Location = New System.Drawing.Point(149, 49)
        Me.txtBulkLoadPass.Name = "txtBulkLoadPass"
        Me.txtBulkLoadPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtBulkLoadPass.Size = New System.Drawing.Size(330, 22)
        Me.txtBulkLoadPass.TabIndex = 26
        '
        'txtBuldLoadDomain
        '
        Me.txtBuldLoadDomain.Location = New System.Drawing.Point(149, 21)
        Me.txtBuldLoadDomain.Name = "txtBuldLoadDomain"
        Me.txtBuldLoadDomain.Size = New System.Drawing.Size(160, 22)
        Me.txtBuldLoadDomain.TabIndex = 24
        '
        'txtBulkLoadUser
        '
        Me.txtBulkLoadUser.Location = New System.Drawing.Point(330, 21)
        Me.txtBulkLoadUser.Name = "txtBulkLoadUser"
        Me.txtBulkLoadUser.Size = New System.Drawing.Size(149, 22)
        Me.txtBulkLoadUser.TabIndex = 25
        '
        'txtStocktakeFolder
        '
        Me.txtStocktakeFolder.Location = New System.Drawing.Point(149, 136)
        Me.txtStocktakeFolder.Name = "txtStocktakeFolder"
        Me.txtStocktakeFolder.Size = New System.Drawing.Size(330, 22)
        Me.txtStocktakeFolder.TabIndex = 31
        '
        'txtLoadReceiptFolder
        '
        Me.txtLoadReceiptFolder.Location = New System.Drawing.Point(149, 108)
        Me.txtLoadReceiptFolder.Name = "txtLoadReceiptFolder"
        Me.txtLoadReceiptFolder.Size = New System.Drawing.Size(330, 22)
        Me.txtLoadReceiptFolder.TabIndex = 29
        '
        'btnBrowseStocktake
        '
        Me.btnBrowseStocktake.Location = New System.Drawing.Point(485, 136)
        Me.btnBrowseStocktake.Name = "btnBrowseStocktake"
        Me.btnBrowseStocktake.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseStocktake.TabIndex = 32
        Me.btnBrowseStocktake.Text = "..."
        Me.btnBrowseStocktake.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 16)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Password:"
        '
        'btnBrowseLoadReceipt
        '
        Me.btnBrowseLoadReceipt.Location = New System.Drawing.Point(485, 108)
        Me.btnBrowseLoadReceipt.Name = "btnBrowseLoadReceipt"
        Me.btnBrowseLoadReceipt.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseLoadReceipt.TabIndex = 30
        Me.btnBrowseLoadReceipt.Text = "..."
        Me.btnBrowseLoadReceipt.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(313, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(12, 16)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "\"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(25, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(91, 16)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Domain\User:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(25, 139)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(113, 16)
        Me.Label23.TabIndex = 31
        Me.Label23.Text = "Stocktake Folder:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 16)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Receipt Folder:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.numShowFileDateDelay)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.numSchedule)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Location = New System.Drawing.Point(562, 279)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(545, 84)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Syncing"
        '
        'numShowFileDateDelay
        '
        Me.numShowFileDateDelay.Location = New System.Drawing.Point(152, 48)
        Me.numShowFileDateDelay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numShowFileDateDelay.Name = "numShowFileDateDelay"
        Me.numShowFileDateDelay.Size = New System.Drawing.Size(120, 22)
        Me.numShowFileDateDelay.TabIndex = 2
        Me.numShowFileDateDelay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(278, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(68, 16)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "(seconds)"
        '
        'numSchedule
        '
        Me.numSchedule.Location = New System.Drawing.Point(152, 20)
        Me.numSchedule.Name = "numSchedule"
        Me.numSchedule.Size = New System.Drawing.Size(120, 22)
        Me.numSchedule.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(28, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 16)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "Show File Date:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(278, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 16)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "(minutes)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(28, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 16)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Schedule:"
        '
        'btnDatabase
        '
        Me.btnDatabase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatabase.Location = New System.Drawing.Point(574, 539)
        Me.btnDatabase.Name = "btnDatabase"
        Me.btnDatabase.Size = New System.Drawing.Size(100, 30)
        Me.btnDatabase.TabIndex = 4
        Me.btnDatabase.Text = "Database"
        Me.btnDatabase.UseVisualStyleBackColor = True
        '
        'tabControlMain
        '
        Me.tabControlMain.Controls.Add(Me.tabGeneral)
        Me.tabControlMain.Controls.Add(Me.tabRFID)
        Me.tabControlMain.Controls.Add(Me.tabAsset)
        Me.tabControlMain.Location = New System.Drawing.Point(12, 44)
        Me.tabControlMain.Name = "tabControlMain"
        Me.tabControlMain.SelectedIndex = 0
        Me.tabControlMain.Size = New System.Drawing.Size(1129, 489)
        Me.tabControlMain.TabIndex = 31
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.GroupBox2)
        Me.tabGeneral.Controls.Add(Me.GroupBox1)
        Me.tabGeneral.Controls.Add(Me.GroupBox3)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 25)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(1121, 460)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'tabRFID
        '
        Me.tabRFID.Controls.Add(Me.GroupBox6)
        Me.tabRFID.Controls.Add(Me.chkRFIDEnableTracking)
        Me.tabRFID.Controls.Add(Me.GroupBox5)
        Me.tabRFID.Controls.Add(Me.GroupBox4)
        Me.tabRFID.Controls.Add(Me.gbConnection)
        Me.tabRFID.Location = New System.Drawing.Point(4, 25)
        Me.tabRFID.Name = "tabRFID"
        Me.tabRFID.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRFID.Size = New System.Drawing.Size(1121, 460)
        Me.tabRFID.TabIndex = 1
        Me.tabRFID.Text = "RFID Device"
        Me.tabRFID.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtRFIDLogFolder)
        Me.GroupBox6.Controls.Add(Me.btnBrowseRFIDLogFolder)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 248)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(676, 77)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "RFID Log File"
        '
        'txtRFIDLogFolder
        '
        Me.txtRFIDLogFolder.Location = New System.Drawing.Point(172, 21)
        Me.txtRFIDLogFolder.Name = "txtRFIDLogFolder"
        Me.txtRFIDLogFolder.Size = New System.Drawing.Size(335, 22)
        Me.txtRFIDLogFolder.TabIndex = 29
        '
        'btnBrowseRFIDLogFolder
        '
        Me.btnBrowseRFIDLogFolder.Location = New System.Drawing.Point(513, 20)
        Me.btnBrowseRFIDLogFolder.Name = "btnBrowseRFIDLogFolder"
        Me.btnBrowseRFIDLogFolder.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseRFIDLogFolder.TabIndex = 30
        Me.btnBrowseRFIDLogFolder.Text = "..."
        Me.btnBrowseRFIDLogFolder.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(27, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 16)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Log File Folder:"
        '
        'chkRFIDEnableTracking
        '
        Me.chkRFIDEnableTracking.AutoSize = True
        Me.chkRFIDEnableTracking.Location = New System.Drawing.Point(11, 13)
        Me.chkRFIDEnableTracking.Name = "chkRFIDEnableTracking"
        Me.chkRFIDEnableTracking.Size = New System.Drawing.Size(160, 20)
        Me.chkRFIDEnableTracking.TabIndex = 4
        Me.chkRFIDEnableTracking.Text = "Enable RFID Tracking"
        Me.chkRFIDEnableTracking.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.lblRFIDAntTransmitPowerIndex2)
        Me.GroupBox5.Controls.Add(Me.txtRFIDAntTransmitPower2)
        Me.GroupBox5.Controls.Add(Me.chkRFIDAntEnable2)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.btnRFIDCalibrateAnt2)
        Me.GroupBox5.Location = New System.Drawing.Point(352, 122)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(335, 120)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Antenna 2"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(169, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 16)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Tx Index:"
        '
        'lblRFIDAntTransmitPowerIndex2
        '
        Me.lblRFIDAntTransmitPowerIndex2.AutoSize = True
        Me.lblRFIDAntTransmitPowerIndex2.Location = New System.Drawing.Point(235, 22)
        Me.lblRFIDAntTransmitPowerIndex2.Name = "lblRFIDAntTransmitPowerIndex2"
        Me.lblRFIDAntTransmitPowerIndex2.Size = New System.Drawing.Size(15, 16)
        Me.lblRFIDAntTransmitPowerIndex2.TabIndex = 16
        Me.lblRFIDAntTransmitPowerIndex2.Text = "0"
        '
        'txtRFIDAntTransmitPower2
        '
        Me.txtRFIDAntTransmitPower2.Enabled = False
        Me.txtRFIDAntTransmitPower2.Location = New System.Drawing.Point(172, 41)
        Me.txtRFIDAntTransmitPower2.Name = "txtRFIDAntTransmitPower2"
        Me.txtRFIDAntTransmitPower2.Size = New System.Drawing.Size(142, 22)
        Me.txtRFIDAntTransmitPower2.TabIndex = 15
        '
        'chkRFIDAntEnable2
        '
        Me.chkRFIDAntEnable2.AutoSize = True
        Me.chkRFIDAntEnable2.Location = New System.Drawing.Point(28, 21)
        Me.chkRFIDAntEnable2.Name = "chkRFIDAntEnable2"
        Me.chkRFIDAntEnable2.Size = New System.Drawing.Size(70, 20)
        Me.chkRFIDAntEnable2.TabIndex = 1
        Me.chkRFIDAntEnable2.Text = "Enable"
        Me.chkRFIDAntEnable2.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(25, 44)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(109, 47)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Transmit Power (100*dBm)"
        '
        'btnRFIDCalibrateAnt2
        '
        Me.btnRFIDCalibrateAnt2.Location = New System.Drawing.Point(172, 69)
        Me.btnRFIDCalibrateAnt2.Name = "btnRFIDCalibrateAnt2"
        Me.btnRFIDCalibrateAnt2.Size = New System.Drawing.Size(75, 23)
        Me.btnRFIDCalibrateAnt2.TabIndex = 0
        Me.btnRFIDCalibrateAnt2.Text = "Calibrate"
        Me.btnRFIDCalibrateAnt2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.lblRFIDAntTransmitPowerIndex1)
        Me.GroupBox4.Controls.Add(Me.txtRFIDAntTransmitPower1)
        Me.GroupBox4.Controls.Add(Me.chkRFIDAntEnable1)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.btnRFIDCalibrateAnt1)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 122)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(335, 120)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Antenna 1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(169, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 16)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Tx Index:"
        '
        'lblRFIDAntTransmitPowerIndex1
        '
        Me.lblRFIDAntTransmitPowerIndex1.AutoSize = True
        Me.lblRFIDAntTransmitPowerIndex1.Location = New System.Drawing.Point(232, 18)
        Me.lblRFIDAntTransmitPowerIndex1.Name = "lblRFIDAntTransmitPowerIndex1"
        Me.lblRFIDAntTransmitPowerIndex1.Size = New System.Drawing.Size(15, 16)
        Me.lblRFIDAntTransmitPowerIndex1.TabIndex = 16
        Me.lblRFIDAntTransmitPowerIndex1.Text = "0"
        '
        'txtRFIDAntTransmitPower1
        '
        Me.txtRFIDAntTransmitPower1.Enabled = False
        Me.txtRFIDAntTransmitPower1.Location = New System.Drawing.Point(172, 41)
        Me.txtRFIDAntTransmitPower1.Name = "txtRFIDAntTransmitPower1"
        Me.txtRFIDAntTransmitPower1.Size = New System.Drawing.Size(142, 22)
        Me.txtRFIDAntTransmitPower1.TabIndex = 15
        '
        'chkRFIDAntEnable1
        '
        Me.chkRFIDAntEnable1.AutoSize = True
        Me.chkRFIDAntEnable1.Location = New System.Drawing.Point(28, 21)
        Me.chkRFIDAntEnable1.Name = "chkRFIDAntEnable1"
        Me.chkRFIDAntEnable1.Size = New System.Drawing.Size(70, 20)
        Me.chkRFIDAntEnable1.TabIndex = 1
        Me.chkRFIDAntEnable1.Text = "Enable"
        Me.chkRFIDAntEnable1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(25, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(109, 47)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Transmit Power (100*dBm)"
        '
        'btnRFIDCalibrateAnt1
        '
        Me.btnRFIDCalibrateAnt1.Location = New System.Drawing.Point(172, 69)
        Me.btnRFIDCalibrateAnt1.Name = "btnRFIDCalibrateAnt1"
        Me.btnRFIDCalibrateAnt1.Size = New System.Drawing.Size(75, 23)
        Me.btnRFIDCalibrateAnt1.TabIndex = 0
        Me.btnRFIDCalibrateAnt1.Text = "Calibrate"
        Me.btnRFIDCalibrateAnt1.UseVisualStyleBackColor = True
        '
        'gbConnection
        '
        Me.gbConnection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbConnection.Controls.Add(Me.txtRFIDPort)
        Me.gbConnection.Controls.Add(Me.portLabel)
        Me.gbConnection.Controls.Add(Me.readerIPLabel)
        Me.gbConnection.Controls.Add(Me.txtRFIDHostName)
        Me.gbConnection.Location = New System.Drawing.Point(11, 39)
        Me.gbConnection.Name = "gbConnection"
        Me.gbConnection.Size = New System.Drawing.Size(335, 77)
        Me.gbConnection.TabIndex = 2
        Me.gbConnection.TabStop = False
        Me.gbConnection.Text = "Connection"
        '
        'txtRFIDPort
        '
        Me.txtRFIDPort.Location = New System.Drawing.Point(172, 46)
        Me.txtRFIDPort.Name = "txtRFIDPort"
        Me.txtRFIDPort.Size = New System.Drawing.Size(142, 22)
        Me.txtRFIDPort.TabIndex = 10
        Me.txtRFIDPort.Text = "5084"
        '
        'portLabel
        '
        Me.portLabel.AutoSize = True
        Me.portLabel.Location = New System.Drawing.Point(25, 49)
        Me.portLabel.Name = "portLabel"
        Me.portLabel.Size = New System.Drawing.Size(35, 16)
        Me.portLabel.TabIndex = 12
        Me.portLabel.Text = "Port:"
        '
        'readerIPLabel
        '
        Me.readerIPLabel.AutoSize = True
        Me.readerIPLabel.Location = New System.Drawing.Point(25, 24)
        Me.readerIPLabel.Name = "readerIPLabel"
        Me.readerIPLabel.Size = New System.Drawing.Size(144, 16)
        Me.readerIPLabel.TabIndex = 11
        Me.readerIPLabel.Text = "Host Name/Reader IP:"
        '
        'txtRFIDHostName
        '
        Me.txtRFIDHostName.Location = New System.Drawing.Point(172, 18)
        Me.txtRFIDHostName.Name = "txtRFIDHostName"
        Me.txtRFIDHostName.Size = New System.Drawing.Size(142, 22)
        Me.txtRFIDHostName.TabIndex = 3
        Me.txtRFIDHostName.Text = "192.168.32.34"
        '
        'tabAsset
        '
        Me.tabAsset.Controls.Add(Me.GroupBox7)
        Me.tabAsset.Location = New System.Drawing.Point(4, 25)
        Me.tabAsset.Name = "tabAsset"
        Me.tabAsset.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAsset.Size = New System.Drawing.Size(1121, 460)
        Me.tabAsset.TabIndex = 2
        Me.tabAsset.Text = "Asset"
        Me.tabAsset.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.txtAssetCodeFile)
        Me.GroupBox7.Controls.Add(Me.txtAssetCostCenterFile)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.txtAssetCriticalFactorFile)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.txtAssetWorkAreaFile)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.txtAssetStatusFile)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.txtAssetWorkGroupFile)
        Me.GroupBox7.Controls.Add(Me.txtAssetModelFile)
        Me.GroupBox7.Controls.Add(Me.txtAssetManufacturerFile)
        Me.GroupBox7.Controls.Add(Me.txtAssetGroupCodeFile)
        Me.GroupBox7.Controls.Add(Me.txtAssetLocationFile)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetCode)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetCostCenter)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.txtAssetFile)
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetCriticalFactor)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetWorkGroup)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetModel)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetWorkArea)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetManufacturer)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetGroupCode)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetStatus)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAssetLocation)
        Me.GroupBox7.Controls.Add(Me.btnBrowseAsset)
        Me.GroupBox7.Location = New System.Drawing.Point(11, 20)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1087, 347)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Lookup Files"
        '
        'txtAssetCodeFile
        '
        Me.txtAssetCodeFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetCodeFile.Location = New System.Drawing.Point(151, 163)
        Me.txtAssetCodeFile.Name = "txtAssetCodeFile"
        Me.txtAssetCodeFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetCodeFile.TabIndex = 32
        '
        'txtAssetCostCenterFile
        '
        Me.txtAssetCostCenterFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetCostCenterFile.Location = New System.Drawing.Point(151, 135)
        Me.txtAssetCostCenterFile.Name = "txtAssetCostCenterFile"
        Me.txtAssetCostCenterFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetCostCenterFile.TabIndex = 32
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(24, 166)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 16)
        Me.Label34.TabIndex = 38
        Me.Label34.Text = "Asset Code:"
        '
        'txtAssetCriticalFactorFile
        '
        Me.txtAssetCriticalFactorFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetCriticalFactorFile.Location = New System.Drawing.Point(151, 107)
        Me.txtAssetCriticalFactorFile.Name = "txtAssetCriticalFactorFile"
        Me.txtAssetCriticalFactorFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetCriticalFactorFile.TabIndex = 32
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(24, 138)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(117, 16)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "Asset Cost Center:"
        '
        'txtAssetWorkAreaFile
        '
        Me.txtAssetWorkAreaFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetWorkAreaFile.Location = New System.Drawing.Point(151, 79)
        Me.txtAssetWorkAreaFile.Name = "txtAssetWorkAreaFile"
        Me.txtAssetWorkAreaFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetWorkAreaFile.TabIndex = 32
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(24, 110)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(92, 16)
        Me.Label32.TabIndex = 38
        Me.Label32.Text = "Critical Factor:"
        '
        'txtAssetStatusFile
        '
        Me.txtAssetStatusFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetStatusFile.Location = New System.Drawing.Point(151, 51)
        Me.txtAssetStatusFile.Name = "txtAssetStatusFile"
        Me.txtAssetStatusFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetStatusFile.TabIndex = 32
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 16)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Work Area:"
        '
        'txtAssetWorkGroupFile
        '
        Me.txtAssetWorkGroupFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetWorkGroupFile.Location = New System.Drawing.Point(151, 303)
        Me.txtAssetWorkGroupFile.Name = "txtAssetWorkGroupFile"
        Me.txtAssetWorkGroupFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetWorkGroupFile.TabIndex = 33
        '
        'txtAssetModelFile
        '
        Me.txtAssetModelFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetModelFile.Location = New System.Drawing.Point(151, 275)
        Me.txtAssetModelFile.Name = "txtAssetModelFile"
        Me.txtAssetModelFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetModelFile.TabIndex = 33
        '
        'txtAssetManufacturerFile
        '
        Me.txtAssetManufacturerFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetManufacturerFile.Location = New System.Drawing.Point(151, 247)
        Me.txtAssetManufacturerFile.Name = "txtAssetManufacturerFile"
        Me.txtAssetManufacturerFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetManufacturerFile.TabIndex = 33
        '
        'txtAssetGroupCodeFile
        '
        Me.txtAssetGroupCodeFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetGroupCodeFile.Location = New System.Drawing.Point(151, 219)
        Me.txtAssetGroupCodeFile.Name = "txtAssetGroupCodeFile"
        Me.txtAssetGroupCodeFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetGroupCodeFile.TabIndex = 33
        '
        'txtAssetLocationFile
        '
        Me.txtAssetLocationFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetLocationFile.Location = New System.Drawing.Point(151, 191)
        Me.txtAssetLocationFile.Name = "txtAssetLocationFile"
        Me.txtAssetLocationFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetLocationFile.TabIndex = 33
        '
        'btnBrowseAssetCode
        '
        Me.btnBrowseAssetCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetCode.Location = New System.Drawing.Point(999, 163)
        Me.btnBrowseAssetCode.Name = "btnBrowseAssetCode"
        Me.btnBrowseAssetCode.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetCode.TabIndex = 35
        Me.btnBrowseAssetCode.Text = "..."
        Me.btnBrowseAssetCode.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(24, 306)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 16)
        Me.Label39.TabIndex = 39
        Me.Label39.Text = "Work Group:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(24, 54)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(85, 16)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "Asset Status:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(24, 278)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(49, 16)
        Me.Label38.TabIndex = 39
        Me.Label38.Text = "Model:"
        '
        'btnBrowseAssetCostCenter
        '
        Me.btnBrowseAssetCostCenter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetCostCenter.Location = New System.Drawing.Point(999, 135)
        Me.btnBrowseAssetCostCenter.Name = "btnBrowseAssetCostCenter"
        Me.btnBrowseAssetCostCenter.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetCostCenter.TabIndex = 35
        Me.btnBrowseAssetCostCenter.Text = "..."
        Me.btnBrowseAssetCostCenter.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(24, 250)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(88, 16)
        Me.Label37.TabIndex = 39
        Me.Label37.Text = "Manufacturer:"
        '
        'txtAssetFile
        '
        Me.txtAssetFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetFile.Location = New System.Drawing.Point(151, 23)
        Me.txtAssetFile.Name = "txtAssetFile"
        Me.txtAssetFile.Size = New System.Drawing.Size(842, 22)
        Me.txtAssetFile.TabIndex = 34
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(24, 222)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(121, 16)
        Me.Label36.TabIndex = 39
        Me.Label36.Text = "Asset Group Code:"
        '
        'btnBrowseAssetCriticalFactor
        '
        Me.btnBrowseAssetCriticalFactor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetCriticalFactor.Location = New System.Drawing.Point(999, 107)
        Me.btnBrowseAssetCriticalFactor.Name = "btnBrowseAssetCriticalFactor"
        Me.btnBrowseAssetCriticalFactor.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetCriticalFactor.TabIndex = 35
        Me.btnBrowseAssetCriticalFactor.Text = "..."
        Me.btnBrowseAssetCriticalFactor.UseVisualStyleBackColor = True
        '
        'btnBrowseAssetWorkGroup
        '
        Me.btnBrowseAssetWorkGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetWorkGroup.Location = New System.Drawing.Point(999, 303)
        Me.btnBrowseAssetWorkGroup.Name = "btnBrowseAssetWorkGroup"
        Me.btnBrowseAssetWorkGroup.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetWorkGroup.TabIndex = 36
        Me.btnBrowseAssetWorkGroup.Text = "..."
        Me.btnBrowseAssetWorkGroup.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(24, 194)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(99, 16)
        Me.Label29.TabIndex = 39
        Me.Label29.Text = "Asset Location:"
        '
        'btnBrowseAssetModel
        '
        Me.btnBrowseAssetModel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetModel.Location = New System.Drawing.Point(999, 275)
        Me.btnBrowseAssetModel.Name = "btnBrowseAssetModel"
        Me.btnBrowseAssetModel.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetModel.TabIndex = 36
        Me.btnBrowseAssetModel.Text = "..."
        Me.btnBrowseAssetModel.UseVisualStyleBackColor = True
        '
        'btnBrowseAssetWorkArea
        '
        Me.btnBrowseAssetWorkArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetWorkArea.Location = New System.Drawing.Point(999, 79)
        Me.btnBrowseAssetWorkArea.Name = "btnBrowseAssetWorkArea"
        Me.btnBrowseAssetWorkArea.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetWorkArea.TabIndex = 35
        Me.btnBrowseAssetWorkArea.Text = "..."
        Me.btnBrowseAssetWorkArea.UseVisualStyleBackColor = True
        '
        'btnBrowseAssetManufacturer
        '
        Me.btnBrowseAssetManufacturer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetManufacturer.Location = New System.Drawing.Point(999, 247)
        Me.btnBrowseAssetManufacturer.Name = "btnBrowseAssetManufacturer"
        Me.btnBrowseAssetManufacturer.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetManufacturer.TabIndex = 36
        Me.btnBrowseAssetManufacturer.Text = "..."
        Me.btnBrowseAssetManufacturer.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(24, 26)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 16)
        Me.Label28.TabIndex = 40
        Me.Label28.Text = "Asset:"
        '
        'btnBrowseAssetGroupCode
        '
        Me.btnBrowseAssetGroupCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetGroupCode.Location = New System.Drawing.Point(999, 219)
        Me.btnBrowseAssetGroupCode.Name = "btnBrowseAssetGroupCode"
        Me.btnBrowseAssetGroupCode.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetGroupCode.TabIndex = 36
        Me.btnBrowseAssetGroupCode.Text = "..."
        Me.btnBrowseAssetGroupCode.UseVisualStyleBackColor = True
        '
        'btnBrowseAssetStatus
        '
        Me.btnBrowseAssetStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetStatus.Location = New System.Drawing.Point(999, 51)
        Me.btnBrowseAssetStatus.Name = "btnBrowseAssetStatus"
        Me.btnBrowseAssetStatus.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetStatus.TabIndex = 35
        Me.btnBrowseAssetStatus.Text = "..."
        Me.btnBrowseAssetStatus.UseVisualStyleBackColor = True
        '
        'btnBrowseAssetLocation
        '
        Me.btnBrowseAssetLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAssetLocation.Location = New System.Drawing.Point(999, 191)
        Me.btnBrowseAssetLocation.Name = "btnBrowseAssetLocation"
        Me.btnBrowseAssetLocation.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAssetLocation.TabIndex = 36
        Me.btnBrowseAssetLocation.Text = "..."
        Me.btnBrowseAssetLocation.UseVisualStyleBackColor = True
        '
        'btnBrowseAsset
        '
        Me.btnBrowseAsset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseAsset.Location = New System.Drawing.Point(999, 23)
        Me.btnBrowseAsset.Name = "btnBrowseAsset"
        Me.btnBrowseAsset.Size = New System.Drawing.Size(48, 23)
        Me.btnBrowseAsset.TabIndex = 37
        Me.btnBrowseAsset.Text = "..."
        Me.btnBrowseAsset.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1148, 603)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabControlMain)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.btnExitProgram)
        Me.Controls.Add(Me.btnDatabase)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numShowFileDateDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControlMain.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabRFID.ResumeLayout(False)
        Me.tabRFID.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbConnection.ResumeLayout(False)
        Me.gbConnection.PerformLayout()
        Me.tabAsset.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnExitProgram As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtItemFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseItem As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtValidAccLinkFile As System.Windows.Forms.TextBox
    Friend WithEvents txtUnitOfMeasureFile As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtReceiptShipToFile As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtReasonCodeFile As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtProjectFile As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFundFile As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseValidAccLink As System.Windows.Forms.Button
    Friend WithEvents txtCostCentreFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseUOM As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseReceiptShipTo As System.Windows.Forms.Button
    Friend WithEvents txtAccountFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseReasonCode As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseProject As System.Windows.Forms.Button
    Friend WithEvents txtRequestorFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseFund As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseCostCentre As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAccount As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseRequestor As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtLoadRICFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseLoadRIC As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLoadReceiptFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseLoadReceipt As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBulkLoadPass As System.Windows.Forms.TextBox
    Friend WithEvents txtBulkLoadUser As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtBuldLoadDomain As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents numSchedule As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnDatabase As System.Windows.Forms.Button
    Friend WithEvents numShowFileDateDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtStocktakeFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseStocktake As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabRFID As System.Windows.Forms.TabPage
    Friend WithEvents gbConnection As System.Windows.Forms.GroupBox
    Friend WithEvents txtRFIDPort As System.Windows.Forms.TextBox
    Private WithEvents portLabel As System.Windows.Forms.Label
    Private WithEvents readerIPLabel As System.Windows.Forms.Label
    Friend WithEvents txtRFIDHostName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRFIDCalibrateAnt1 As System.Windows.Forms.Button
    Friend WithEvents chkRFIDAntEnable1 As System.Windows.Forms.CheckBox
    Private WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkRFIDEnableTracking As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRFIDAntEnable2 As System.Windows.Forms.CheckBox
    Private WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnRFIDCalibrateAnt2 As System.Windows.Forms.Button
    Friend WithEvents txtRFIDAntTransmitPower1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRFIDAntTransmitPower2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblRFIDAntTransmitPowerIndex2 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblRFIDAntTransmitPowerIndex1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRFIDLogFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseRFIDLogFolder As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtAssetFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseAssetFolder As System.Windows.Forms.Button
    Friend WithEvents tabAsset As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAssetStatusFile As System.Windows.Forms.TextBox
    Friend WithEvents txtAssetLocationFile As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtAssetFile As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseAssetStatus As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAssetLocation As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAsset As System.Windows.Forms.Button
    Friend WithEvents txtAssetCodeFile As System.Windows.Forms.TextBox
    Friend WithEvents txtAssetCostCenterFile As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtAssetCriticalFactorFile As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtAssetWorkAreaFile As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseAssetCode As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAssetCostCenter As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAssetCriticalFactor As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAssetWorkArea As System.Windows.Forms.Button
    Friend WithEvents txtAssetWorkGroupFile As System.Windows.Forms.TextBox
    Friend WithEvents txtAssetModelFile As System.Windows.Forms.TextBox
    Friend WithEvents txtAssetManufacturerFile As System.Windows.Forms.TextBox
    Friend WithEvents txtAssetGroupCodeFile As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseAssetWorkGroup As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAssetModel As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAssetManufacturer As System.Windows.Forms.Button
    Friend WithEvents btnBrowseAssetGroupCode As System.Windows.Forms.Button
End Class
