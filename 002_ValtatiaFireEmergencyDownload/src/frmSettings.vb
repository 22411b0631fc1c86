''' <summary>
''' A settings dialog that copies values from the shared g_AppSettings object into controls on three
''' groups of fields (general, RFID and asset) when it opens, and writes them back when Save is
''' pressed. frmSettings_Load fills the groups in the order general, RFID, asset, all inside one
''' Try. btnSave_Click reads them back in that same order, then calls g_AppSettings.SaveSettings and
''' returns DialogResult.Yes. Most values also pass through module-level g_str and g_int globals, so
''' those globals and g_AppSettings end up holding the same values. Browse buttons share one file
''' dialog and one folder dialog and pick the target text box by comparing sender. Each antenna's
''' calibrate button opens frmRFIDCalibrate and copies its result back into the RFID fields.
''' </summary>
Public Class frmSettings
    ''' <summary>
    ''' Both constructors only run the designer's InitializeComponent; every setting is read later,
    ''' in frmSettings_Load.
    ''' </summary>
    Public Sub New(ByVal SWVer As String)
        InitializeComponent()
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' LOAD TAB ASSET
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTabAsset()

        ' Called last from frmSettings_Load, so an exception thrown while the general or RFID
        ' fields load leaves these boxes as the designer left them.
        txtAssetFile.Text = g_AppSettings.AssetFile
        txtAssetLocationFile.Text = g_AppSettings.AssetLocationFile
        txtAssetStatusFile.Text = g_AppSettings.AssetStatusFile
        txtAssetWorkAreaFile.Text = g_AppSettings.AssetWorkAreaFile
        txtAssetCriticalFactorFile.Text = g_AppSettings.AssetCriticalFactorFile
        txtAssetCostCenterFile.Text = g_AppSettings.AssetCostCenterFile
        txtAssetCodeFile.Text = g_AppSettings.AssetCodeFile
        txtAssetGroupCodeFile.Text = g_AppSettings.AssetGroupCodeFile
        txtAssetManufacturerFile.Text = g_AppSettings.AssetManufacturerFile
        txtAssetModelFile.Text = g_AppSettings.AssetModelFile
        txtAssetWorkGroupFile.Text = g_AppSettings.AssetWorkGroupFile

    End Sub

    ''' <summary>
    ''' SAVETABASSET
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveTabAsset()

        ' Unlike SaveTabGeneral, these values are not trimmed. Because btnSave_Click calls this
        ' after SaveTabGeneral, the untrimmed text wins for the asset, asset location and asset
        ' status files, which both methods write.
        g_strAssetFile = txtAssetFile.Text
        g_strAssetStatusFile = txtAssetStatusFile.Text
        g_strAssetWorkAreaFile = txtAssetWorkAreaFile.Text
        g_strAssetCriticalFactorFile = txtAssetCriticalFactorFile.Text
        g_strAssetCostCenterFile = txtAssetCostCenterFile.Text
        g_strAssetCodeFile = txtAssetCodeFile.Text
        g_strAssetLocationFile = txtAssetLocationFile.Text
        g_strAssetGroupCodeFile = txtAssetGroupCodeFile.Text
        g_strAssetManufacturerFile = txtAssetManufacturerFile.Text
        g_strAssetModelFile = txtAssetModelFile.Text
        g_strAssetWorkGroupFile = txtAssetWorkGroupFile.Text

        ' Copying from the globals keeps them equal to g_AppSettings. Nothing reaches storage
        ' until btnSave_Click calls SaveSettings.
        g_AppSettings.AssetFile = g_strAssetFile
        g_AppSettings.AssetStatusFile = g_strAssetStatusFile
        g_AppSettings.AssetWorkAreaFile = g_strAssetWorkAreaFile
        g_AppSettings.AssetCriticalFactorFile = g_strAssetCriticalFactorFile
        g_AppSettings.AssetCostCenterFile = g_strAssetCostCenterFile
        g_AppSettings.AssetCodeFile = g_strAssetCodeFile
        g_AppSettings.AssetLocationFile = g_strAssetLocationFile
        g_AppSettings.AssetGroupCodeFile = g_strAssetGroupCodeFile
        g_AppSettings.AssetManufacturerFile = g_strAssetManufacturerFile
        g_AppSettings.AssetModelFile = g_strAssetModelFile
        g_AppSettings.AssetWorkGroupFile = g_strAssetWorkGroupFile

    End Sub

    ''' <summary>
    ''' LOAD TAB GENERAL
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTabGeneral()

        ' Runs first in frmSettings_Load, inside its Try, so an exception here stops the RFID and
        ' asset fields from loading.
        txtItemFile.Text = g_AppSettings.ItemFile
        txtRequestorFile.Text = g_AppSettings.RequestorFile
        txtAccountFile.Text = g_AppSettings.AccountFile
        txtCostCentreFile.Text = g_AppSettings.CostCentreFile
        txtFundFile.Text = g_AppSettings.FundFile
        txtProjectFile.Text = g_AppSettings.ProjectFile
        txtReasonCodeFile.Text = g_AppSettings.ReasonCodeFile
        txtReceiptShipToFile.Text = g_AppSettings.ReceiptShipToFile
        txtUnitOfMeasureFile.Text = g_AppSettings.UnitOFMeasureFile
        txtValidAccLinkFile.Text = g_AppSettings.ValidAccLinkFile
        txtStocktakeFolder.Text = g_AppSettings.BulkLoadStocktakeFolder
        txtLoadRICFolder.Text = g_AppSettings.BulkLoadRICFolder
        txtLoadReceiptFolder.Text = g_AppSettings.BulkLoadReceiptFolder
        txtAssetFolder.Text = g_AppSettings.BulkLoadAssetFolder
        txtBuldLoadDomain.Text = g_AppSettings.BulkLoadDomain
        txtBulkLoadUser.Text = g_AppSettings.BulkLoadUser
        txtBulkLoadPass.Text = g_AppSettings.BulkLoadPassword
        ' No range check here. Setting NumericUpDown.Value outside Minimum..Maximum throws
        ' ArgumentOutOfRangeException, which frmSettings_Load catches and shows, and the later
        ' loads are then skipped.
        numSchedule.Value = g_AppSettings.SyncDataInMinutes
        ' The range check keeps a stored value the control cannot hold from throwing.
        If g_AppSettings.ShowFileDateDelayInSeconds >= numShowFileDateDelay.Minimum AndAlso _
            g_AppSettings.ShowFileDateDelayInSeconds <= numShowFileDateDelay.Maximum Then
            ' If the stored value is outside the range, the control keeps its designer value, and
            ' Save then writes that value back over the stored one.
            numShowFileDateDelay.Value = g_AppSettings.ShowFileDateDelayInSeconds
        End If

    End Sub

    ''' <summary>
    ''' SAVE TAB GENERAL
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveTabGeneral()

        ' Trimming means a path typed as " C:\data\item.csv " is stored without the outer spaces.
        g_strItemFile = txtItemFile.Text.Trim
        g_strRequestorFile = txtRequestorFile.Text.Trim
        g_strAccountFile = txtAccountFile.Text.Trim
        g_strCostCentreFile = txtCostCentreFile.Text.Trim
        g_strFundFile = txtFundFile.Text.Trim
        g_strProjectFile = txtProjectFile.Text.Trim
        g_strReasonCodeFile = txtReasonCodeFile.Text.Trim
        g_strReceiptShipToFile = txtReceiptShipToFile.Text.Trim
        g_strUnitOFMeasureFile = txtUnitOfMeasureFile.Text.Trim
        g_strValidAccLinkFile = txtValidAccLinkFile.Text.Trim

        ' These three asset paths are also written by SaveTabAsset, which runs later and stores
        ' them untrimmed, so the values set here do not last.
        g_strAssetFile = txtAssetFile.Text.Trim
        g_strAssetLocationFile = txtAssetLocationFile.Text.Trim
        g_strAssetStatusFile = txtAssetStatusFile.Text.Trim

        g_strBulkLoadStocktakeFolder = txtStocktakeFolder.Text.Trim
        g_strBulkLoadRICFolder = txtLoadRICFolder.Text.Trim
        g_strBulkLoadReceiptFolder = txtLoadReceiptFolder.Text.Trim
        g_strBulkLoadAssetFolder = txtAssetFolder.Text.Trim

        g_strBulkLoadDomain = txtBuldLoadDomain.Text.Trim
        g_strBulkLoadUser = txtBulkLoadUser.Text.Trim
        ' The password is trimmed like the other fields, so any leading or trailing spaces in it
        ' are dropped.
        g_strBulkLoadPass = txtBulkLoadPass.Text.Trim

        ' For Mono: its NumericUpDown can take the user's first edit for its own text change and
        ' keep the old Value (a stored 0 shows the designer's "0"). Setting the shown text again
        ' makes Value read what was typed.
        Dim strTyped As String = numSchedule.Text
        numSchedule.Text = ""
        numSchedule.Text = strTyped
        ' Read only after the text round-trip above, so Value reflects what the user typed and not
        ' the previous value.
        g_intSyncDataInMinutes = numSchedule.Value
        g_intShowFileDateDelayInSeconds = numShowFileDateDelay.Value

        ' The g_AppSettings values are set from the globals just filled, so the two stay equal.
        g_AppSettings.ItemFile = g_strItemFile
        g_AppSettings.RequestorFile = g_strRequestorFile
        g_AppSettings.AccountFile = g_strAccountFile
        g_AppSettings.CostCentreFile = g_strCostCentreFile
        g_AppSettings.FundFile = g_strFundFile
        g_AppSettings.ProjectFile = g_strProjectFile
        g_AppSettings.ReasonCodeFile = g_strReasonCodeFile
        g_AppSettings.ReceiptShipToFile = g_strReceiptShipToFile
        g_AppSettings.UnitOFMeasureFile = g_strUnitOFMeasureFile
        g_AppSettings.ValidAccLinkFile = g_strValidAccLinkFile

        g_AppSettings.AssetFile = g_strAssetFile
        g_AppSettings.AssetLocationFile = g_strAssetLocationFile
        g_AppSettings.AssetStatusFile = g_strAssetStatusFile

        g_AppSettings.BulkLoadStocktakeFolder = g_strBulkLoadStocktakeFolder
        g_AppSettings.BulkLoadRICFolder = g_strBulkLoadRICFolder
        g_AppSettings.BulkLoadReceiptFolder = g_strBulkLoadReceiptFolder
        g_AppSettings.BulkLoadAssetFolder = g_strBulkLoadAssetFolder

        g_AppSettings.BulkLoadDomain = g_strBulkLoadDomain
        g_AppSettings.BulkLoadUser = g_strBulkLoadUser
        g_AppSettings.BulkLoadPassword = g_strBulkLoadPass

        g_AppSettings.SyncDataInMinutes = g_intSyncDataInMinutes
        g_AppSettings.ShowFileDateDelayInSeconds = g_intShowFileDateDelayInSeconds

    End Sub

    ''' <summary>
    ''' LOAD TAB RFID
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTabRFID()

        ' The transmit-power index is shown in a label, not a text box, so only the calibrate
        ' buttons can change it.
        chkRFIDEnableTracking.Checked = g_AppSettings.RFIDEnableTracking
        txtRFIDHostName.Text = g_AppSettings.RFIDDeviceHost
        txtRFIDPort.Text = g_AppSettings.RFIDDevicePort
        chkRFIDAntEnable1.Checked = g_AppSettings.RFIDAntenna1Enable
        txtRFIDAntTransmitPower1.Text = g_AppSettings.RFIDAntenna1TransmitPower
        lblRFIDAntTransmitPowerIndex1.Text = g_AppSettings.RFIDAntenna1TransmitPowerIndex
        chkRFIDAntEnable2.Checked = g_AppSettings.RFIDAntenna2Enable
        txtRFIDAntTransmitPower2.Text = g_AppSettings.RFIDAntenna2TransmitPower
        lblRFIDAntTransmitPowerIndex2.Text = g_AppSettings.RFIDAntenna2TransmitPowerIndex
        txtRFIDLogFolder.Text = g_AppSettings.RFIDLogFolder

    End Sub

    ''' <summary>
    ''' SAVE TAB RFID
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveTabRFID()

        ' Host and port are stored exactly as typed, with no trimming or checks.
        g_AppSettings.RFIDEnableTracking = chkRFIDEnableTracking.Checked
        g_AppSettings.RFIDDeviceHost = txtRFIDHostName.Text
        g_AppSettings.RFIDDevicePort = txtRFIDPort.Text
        g_AppSettings.RFIDAntenna1Enable = chkRFIDAntEnable1.Checked
        ' CInt rounds a decimal to the nearest even number, so "24.5" is stored as 24. Empty or
        ' non-numeric text throws here. btnSave_Click has no handler, so SaveSettings is never
        ' reached, although the general values are already copied into g_AppSettings in memory.
        g_AppSettings.RFIDAntenna1TransmitPower = CInt(txtRFIDAntTransmitPower1.Text)
        ' The label holds whatever frmRFIDCalibrate returned or what was loaded, so it parses
        ' unless the stored index was non-numeric.
        g_AppSettings.RFIDAntenna1TransmitPowerIndex = CInt(lblRFIDAntTransmitPowerIndex1.Text)
        g_AppSettings.RFIDAntenna2Enable = chkRFIDAntEnable2.Checked
        g_AppSettings.RFIDAntenna2TransmitPower = CInt(txtRFIDAntTransmitPower2.Text)
        g_AppSettings.RFIDAntenna2TransmitPowerIndex = CInt(lblRFIDAntTransmitPowerIndex2.Text)
        g_AppSettings.RFIDLogFolder = txtRFIDLogFolder.Text

    End Sub

    ''' <summary>
    ''' Nothing is copied back or saved. For a form opened with ShowDialog, Close leaves
    ''' DialogResult as Cancel, so the caller can tell this apart from a save.
    ''' </summary>
    Private Sub btnExitProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitProgram.Click
        Me.Close()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The title comes from the application's product name and version, not from any
            ' setting.
            Me.Text = Application.ProductName & " - Version " & Application.ProductVersion

            'LOAD TAB GENERAL
            LoadTabGeneral()

            'LOAD TAB RFID
            LoadTabRFID()

            'LOAD TAB ASSET
            LoadTabAsset()

        Catch ex As Exception
            ' Any load failure is only shown to the user, and the form still opens with whichever
            ' fields were filled before the exception.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: SaveTabAsset runs after SaveTabGeneral, so its untrimmed asset paths are
    ''' what get saved. A CInt failure in SaveTabRFID ends the handler before SaveTabAsset and
    ''' SaveSettings run.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        'SAVE TAB GENERAL
        SaveTabGeneral()
        'SAVE TAB RFID
        SaveTabRFID()
        'SAVE TAB ASSET
        SaveTabAsset()

        'SAVE APPSETTINGS
        g_AppSettings.SaveSettings()

        ' Shown only after SaveSettings returns without throwing.
        MessageBox.Show("Saved successfully!")

        ' Setting DialogResult on a form opened with ShowDialog also closes it, and Yes tells the
        ' caller that the settings were saved.
        Me.DialogResult = Windows.Forms.DialogResult.Yes

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseItem.Click, _
        btnBrowseAccount.Click, btnBrowseCostCentre.Click, btnBrowseFund.Click, btnBrowseProject.Click, _
        btnBrowseReasonCode.Click, btnBrowseReceiptShipTo.Click, btnBrowseValidAccLink.Click, _
        btnBrowseRequestor.Click, btnBrowseUOM.Click, btnBrowseAsset.Click, _
        btnBrowseAssetStatus.Click, btnBrowseAssetWorkArea.Click, btnBrowseAssetCriticalFactor.Click, _
        btnBrowseAssetCostCenter.Click, btnBrowseAssetCode.Click, btnBrowseAssetLocation.Click, _
        btnBrowseAssetGroupCode.Click, btnBrowseAssetManufacturer.Click, btnBrowseAssetModel.Click, _
        btnBrowseAssetWorkGroup.Click

        ' One OpenFileDialog serves every file button, so its FileName from the previous pick is
        ' still set the next time it opens. Cancel leaves all text boxes unchanged.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The clicked button is found by comparing references, so a new button needs both a
            ' Handles entry and a branch here. Without the branch, the chosen file is ignored.
            If sender Is Me.btnBrowseAccount Then
                txtAccountFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseCostCentre Then
                txtCostCentreFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseFund Then
                txtFundFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseItem Then
                txtItemFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseProject Then
                txtProjectFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseReasonCode Then
                txtReasonCodeFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseReceiptShipTo Then
                txtReceiptShipToFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseRequestor Then
                txtRequestorFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseUOM Then
                txtUnitOfMeasureFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseValidAccLink Then
                txtValidAccLinkFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAsset Then
                txtAssetFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetStatus Then
                txtAssetStatusFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetWorkArea Then
                txtAssetWorkAreaFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetCriticalFactor Then
                txtAssetCriticalFactorFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetCostCenter Then
                txtAssetCostCenterFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetCode Then
                txtAssetCodeFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetLocation Then
                txtAssetLocationFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetGroupCode Then
                txtAssetGroupCodeFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetManufacturer Then
                txtAssetManufacturerFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetModel Then
                txtAssetModelFile.Text = OpenFileDialog1.FileName

            ElseIf sender Is Me.btnBrowseAssetWorkGroup Then
                txtAssetWorkGroupFile.Text = OpenFileDialog1.FileName
            End If
        End If

    End Sub

    Private Sub btnBrowseBulkLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseStocktake.Click, _
        btnBrowseLoadRIC.Click, btnBrowseLoadReceipt.Click, btnBrowseAssetFolder.Click, btnBrowseRFIDLogFolder.Click
        ' All five folder buttons share one FolderBrowserDialog; Cancel changes nothing.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The dispatch works like the file buttons: a button listed in Handles but missing
            ' here opens the dialog and discards the chosen path.
            If sender Is Me.btnBrowseLoadRIC Then
                txtLoadRICFolder.Text = FolderBrowserDialog1.SelectedPath
            ElseIf sender Is Me.btnBrowseLoadReceipt Then
                txtLoadReceiptFolder.Text = FolderBrowserDialog1.SelectedPath
            ElseIf sender Is Me.btnBrowseStocktake Then
                txtStocktakeFolder.Text = FolderBrowserDialog1.SelectedPath
            ElseIf sender Is Me.btnBrowseAssetFolder Then
                txtAssetFolder.Text = FolderBrowserDialog1.SelectedPath
            ElseIf sender Is Me.btnBrowseRFIDLogFolder Then
                txtRFIDLogFolder.Text = FolderBrowserDialog1.SelectedPath
            End If

        End If
    End Sub

    Private Sub btnDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatabase.Click
        ' The connection dialog's result is ignored. Using disposes the dialog once it closes.
        Using objDB As New frmDatabaseConnection
            objDB.ShowDialog()
        End Using
    End Sub

    Private Sub btnRFIDCalibrateAnt1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRFIDCalibrateAnt1.Click

        Try
            ' Calibration starts from index 0 unless a transmit power is already shown.
            Dim intTransmitPowerIndex As Integer = 0
            ' The label text is converted to Integer on assignment, so a non-numeric label throws,
            ' and the Catch below shows the error. For example, an empty power box passes 0 even
            ' if the label shows 12.
            If txtRFIDAntTransmitPower1.Text <> "" Then intTransmitPowerIndex = lblRFIDAntTransmitPowerIndex1.Text

            ' The second argument is the antenna number, 1 here. The Ant2 handler passes 2 with
            ' the antenna 2 controls.
            Using frmRFID As New frmRFIDCalibrate(intTransmitPowerIndex, 1)
                If frmRFID.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Only an OK result changes the fields. Any other result keeps the previous
                    ' power and index. Nothing is persisted until Save.
                    txtRFIDAntTransmitPower1.Text = frmRFID.TransmitPower
                    lblRFIDAntTransmitPowerIndex1.Text = frmRFID.TransmitPowerIndex
                End If
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub btnRFIDCalibrateAnt2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRFIDCalibrateAnt2.Click
        Try
            Dim intTransmitPowerIndex As Integer = 0

            ' Same rule as antenna 1: without a shown transmit power, calibration starts from
            ' index 0.
            If txtRFIDAntTransmitPower2.Text <> "" Then intTransmitPowerIndex = lblRFIDAntTransmitPowerIndex2.Text

            Using frmRFID As New frmRFIDCalibrate(intTransmitPowerIndex, 2)
                If frmRFID.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Only an OK result from calibration replaces antenna 2's power and index.
                    ' They are saved later by SaveTabRFID.
                    txtRFIDAntTransmitPower2.Text = frmRFID.TransmitPower
                    lblRFIDAntTransmitPowerIndex2.Text = frmRFID.TransmitPowerIndex
                End If
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
