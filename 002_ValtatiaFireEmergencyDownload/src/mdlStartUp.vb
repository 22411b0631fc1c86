' Runs a tray application that waits for a mobile device to connect over ActiveSync, moves the
' data files it finds on the device into network folders, and pushes master lists back to it. Main
' loads settings into globals, builds the tray icon and menu, starts a periodic sync timer and the
' RFID reader, then runs a message loop with no main form. The ActiveSync Active handler connects
' RAPI and runs a visible sync. The timer repeats silent syncs only while m_blnIsDeviceConnected
' is True; that flag is set after the first sync and cleared on disconnect. Tags reported by the
' RFID reader go both to a monthly CSV log and to a database table.
Partial Module mdlStartUp
    ''' <summary>
    ''' Closed on exit; nothing in this module opens it.
    ''' </summary>
    Private m_selfHost As System.ServiceModel.ServiceHost
    Private m_dsStockMovement As New DataSet()
    ''' <summary>
    ''' Gates timer-driven syncs: True only from the end of a connect-time sync until the next
    ''' disconnect.
    ''' </summary>
    Private m_blnIsDeviceConnected As Boolean = False

    ''' <summary>
    ''' Its interval comes from the settings in minutes; the tick handler turns it off while a sync
    ''' runs.
    ''' </summary>
    Private WithEvents m_timerSync As New Timer
    ''' <summary>
    ''' Device connection used for every existence check, copy, delete and directory creation on the
    ''' device.
    ''' </summary>
    Public WithEvents x_rapi As New OpenNETCF.Desktop.Communication.RAPI
    ''' <summary>
    ''' Assigned from x_rapi.ActiveSync in Main, which hooks up the Active and Disconnect handlers
    ''' below.
    ''' </summary>
    Public WithEvents x_Activesync As OpenNETCF.Desktop.Communication.ActiveSync
    Private WithEvents m_NotifyIcon As New System.Windows.Forms.NotifyIcon
    Private WithEvents m_RFIDMenu As ToolStripItem
    Private WithEvents m_auditMenu As ToolStripItem
    Private WithEvents m_lastSummaryMenu As ToolStripItem
    Private WithEvents m_settingsMenu As ToolStripItem
    Private WithEvents m_testMenu As ToolStripItem
    Private WithEvents m_exitMenu As ToolStripItem
    ''' <summary>
    ''' Declared WithEvents so TagAdded and TagUpdated reach their handlers. It is Nothing when
    ''' tracking is off or after DisableRFIDReader.
    ''' </summary>
    Private WithEvents m_rrRFID As RfidFX7500
    ''' <summary>
    ''' Stays Nothing if the log file could not be opened, and then LogTag records nothing.
    ''' </summary>
    Private m_clLog As clsCsvLog
    ''' <summary>
    ''' Progress window, created anew on every SyncData call.
    ''' </summary>
    Private m_frmWait As frmWait

    Private Sub m_auditMenu_Click(sender As Object, e As System.EventArgs) Handles m_auditMenu.Click
        OpenForm()
    End Sub

    ''' <summary>
    ''' The reader is closed before the password prompt and reopened afterwards whether or not the
    ''' password is accepted. EnableRFIDReader then builds a fresh reader, so changed host, antenna
    ''' or power settings take effect.
    ''' </summary>
    Private Sub setupMenu_Click(sender As Object, e As System.EventArgs) Handles m_settingsMenu.Click
        Using adminPass As New frmAdminPass
            DisableRFIDReader()
            If adminPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Using objSetupForm As frmSettings = New frmSettings
                    objSetupForm.ShowDialog()
                End Using
            End If
            EnableRFIDReader()
        End Using
    End Sub

    ''' <summary>
    ''' Any error while showing the RFID log dialog is swallowed.
    ''' </summary>
    Private Sub RFIDMenu_Click(sender As Object, e As System.EventArgs) Handles m_RFIDMenu.Click
        Try

            Using RFIDLogForm As New frmRFIDLog
                RFIDLogForm.ShowDialog()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub exitMenu_Click(sender As Object, e As System.EventArgs) Handles m_exitMenu.Click
        ' Closing the service host is best effort; a failure here does not stop the exit.
        Try
            If Not m_selfHost Is Nothing Then
                m_selfHost.Close()
            End If
        Catch ex As Exception
        End Try
        ' A tray icon still shown at exit is removed by its finalizer, which under Mono waits on the
        ' display for good and keeps the process alive.
        m_NotifyIcon.Visible = False
        ' Ends the message loop started by Application.Run in Main.
        Application.Exit()
    End Sub

    ''' <summary>
    ''' A new form instance is built only to read its Name. If a window with that name is already
    ''' open, it is maximised and the new instance is never shown, so this path keeps one
    ''' scanned-stock window.
    ''' </summary>
    Private Sub OpenForm()
        Try
            Dim frmStock As New frmScannedStock
            For Each objForm As Form In Application.OpenForms
                If objForm.Name = frmStock.Name Then
                    objForm.WindowState = FormWindowState.Maximized
                    Exit Sub
                End If
            Next
            frmStock.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves four groups of CSV files from the device: one LoadRic file, one LoadReceipt file,
    ''' every CSV in the stocktake folder, and every CSV in the asset folder. Each group logs on
    ''' with the bulk-load credentials and impersonates that identity only around its copies. Each
    ''' device file is deleted right after it is copied, so the next sync does not copy it again.
    ''' Each group has its own empty catch, so a failure skips only the rest of that group.
    ''' </summary>
    Private Sub SyncDataFromDevice()
        Try
            Dim strSourceFile As String = ""

            Try

                strSourceFile = g_strDeviceLoadRicDir & "\LoadRic.csv"
                If x_rapi.DeviceFileExists(strSourceFile) Then
                    ' A timestamp suffix keeps repeated downloads of the same device file from
                    ' landing on one target name.
                    Dim strTargetFile As String = g_strBulkLoadRICFolder & "\LoadRic_" & Date.Now.ToString("ddMMyyyHHmmssfff") & ".csv"
                    Dim tokenHandle As IntPtr = New IntPtr(0)

                    ' With LOGON32_LOGON_NEW_CREDENTIALS, the token's credentials are used for
                    ' outgoing network access while local access keeps the current identity. That
                    ' is enough to write to the shared folder.
                    If clsMethods.LogonUser(g_strBulkLoadUser, g_strBulkLoadDomain, g_strBulkLoadPass, clsMethods.LOGON32_LOGON_NEW_CREDENTIALS, clsMethods.LOGON32_PROVIDER_DEFAULT, tokenHandle) Then

                        Try
                            Using newID As New System.Security.Principal.WindowsIdentity(tokenHandle)
                                Using newID.Impersonate()
                                    x_rapi.CopyFileFromDevice(strTargetFile, strSourceFile)
                                    x_rapi.DeleteDeviceFile(strSourceFile)
                                End Using
                            End Using
                        Finally
                            ' Closed in Finally, so the handle is released even when a copy or
                            ' delete throws; the identity and impersonation are disposed first by
                            ' their Using blocks.
                            clsMethods.CloseHandle(tokenHandle)
                        End Try
                    Else
                        ' Caught by this group's own catch, so a failed logon skips only the
                        ' LoadRic file.
                        Throw New Exception("Unable to login into Bulk Load Shared Folder")
                    End If
                End If
            Catch ex As Exception
            End Try

            Try

                strSourceFile = g_strDeviceLoadReceiptDir & "\LoadReceipt.csv"
                If x_rapi.DeviceFileExists(strSourceFile) Then
                    Dim strTargetFile As String = g_strBulkLoadReceiptFolder & "\LoadReceipt_" & Date.Now.ToString("ddMMyyyHHmmssfff") & ".csv"
                    Dim tokenHandle As IntPtr = New IntPtr(0)

                    If clsMethods.LogonUser(g_strBulkLoadUser, g_strBulkLoadDomain, g_strBulkLoadPass, clsMethods.LOGON32_LOGON_NEW_CREDENTIALS, clsMethods.LOGON32_PROVIDER_DEFAULT, tokenHandle) Then

                        Try
                            Using newID As New System.Security.Principal.WindowsIdentity(tokenHandle)
                                Using newID.Impersonate()
                                    x_rapi.CopyFileFromDevice(strTargetFile, strSourceFile)
                                    x_rapi.DeleteDeviceFile(strSourceFile)
                                End Using
                            End Using
                        Finally
                            clsMethods.CloseHandle(tokenHandle)
                        End Try
                    Else
                        Throw New Exception("Unable to login into Bulk Load Shared Folder")
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                ' When the folder holds no CSV files, the logon is skipped entirely.
                Dim objFileList As OpenNETCF.Desktop.Communication.FileList = x_rapi.EnumFiles(g_strDeviceStocktakeDir & "\*.csv")
                If objFileList.Count > 0 Then
                    Dim tokenHandle As IntPtr = New IntPtr(0)
                    If clsMethods.LogonUser(g_strBulkLoadUser, g_strBulkLoadDomain, g_strBulkLoadPass, clsMethods.LOGON32_LOGON_NEW_CREDENTIALS, clsMethods.LOGON32_PROVIDER_DEFAULT, tokenHandle) Then
                        Try
                            Using newID As New System.Security.Principal.WindowsIdentity(tokenHandle)
                                Using newID.Impersonate()
                                    For i As Integer = 0 To objFileList.Count - 1
                                        Dim objFile As OpenNETCF.Desktop.Communication.FileInformation = objFileList.Item(i)
                                        ' Stocktake files keep their device file names; unlike the
                                        ' other groups, no timestamp is added.
                                        Dim strTargetFile As String = g_strBulkLoadStocktakeFolder & "\" & objFile.FileName

                                        strSourceFile = g_strDeviceStocktakeDir & "\" & objFile.FileName
                                        x_rapi.CopyFileFromDevice(strTargetFile, strSourceFile)

                                        x_rapi.DeleteDeviceFile(strSourceFile)
                                    Next
                                End Using
                            End Using
                        Finally
                            clsMethods.CloseHandle(tokenHandle)
                        End Try
                    Else
                        Throw New Exception("Unable to login into Bulk Load Shared Folder")
                    End If
                End If
            Catch ex As Exception
            End Try
            Try
                Dim objFileList As OpenNETCF.Desktop.Communication.FileList = x_rapi.EnumFiles(g_strDeviceAssetDir & "\*.csv")
                If objFileList.Count > 0 Then
                    Dim tokenHandle As IntPtr = New IntPtr(0)
                    If clsMethods.LogonUser(g_strBulkLoadUser, g_strBulkLoadDomain, g_strBulkLoadPass, clsMethods.LOGON32_LOGON_NEW_CREDENTIALS, clsMethods.LOGON32_PROVIDER_DEFAULT, tokenHandle) Then
                        Try
                            Using newID As New System.Security.Principal.WindowsIdentity(tokenHandle)
                                Using newID.Impersonate()
                                    For i As Integer = 0 To objFileList.Count - 1
                                        Dim objFile As OpenNETCF.Desktop.Communication.FileInformation = objFileList.Item(i)
                                        ' Example: Asset1.csv becomes Asset1_ followed by the
                                        ' current timestamp and .csv. Replace removes every ".csv"
                                        ' in the name, not only the extension.
                                        Dim strTargetFile As String = g_strBulkLoadAssetFolder & "\" & objFile.FileName.Replace(".csv", "") & "_" & Date.Now.ToString("ddMMyyyHHmmssfff") & ".csv"
                                        strSourceFile = g_strDeviceAssetDir & "\" & objFile.FileName
                                        x_rapi.CopyFileFromDevice(strTargetFile, strSourceFile, True)
                                        x_rapi.DeleteDeviceFile(strSourceFile)
                                    Next
                                End Using
                            End Using
                        Finally
                            clsMethods.CloseHandle(tokenHandle)
                        End Try
                    Else
                        Throw New Exception("Unable to login into Asset Shared Folder")
                    End If
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Throw New Exception("loadRemoteDbInToDataset() : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a wait window, pulls files from the device, then pushes each master list in a fixed
    ''' order. g_blnHasNewSyncFile is cleared before the pushes and read after them. Any exception
    ''' shows a message and restarts the application.
    ''' </summary>
    Private Sub SyncData(ByVal blnSilent As Boolean)
        Try
            ' Set at the start of each sync; the Disconnect handler later moves it to
            ' JustDisconnected.
            g_DeviceSynchronised = DeveiceConnStatus.Connected

            m_frmWait = New frmWait("Downloading data from mobile. Please wait...", True)
            m_frmWait.Text = Application.ProductName
            m_frmWait.TopMost = True
            m_frmWait.Show()
            m_frmWait.BringToFront()
            ' These DoEvents calls let the wait window paint before the long device work blocks
            ' the UI thread.
            Application.DoEvents()

            Application.DoEvents()
            Application.DoEvents()

            g_blnHasNewSyncFile = False

            ' For timer syncs, the window is created and shown and then hidden, so no progress
            ' appears; blnSilent is also passed to every push.
            If blnSilent = True Then
                m_frmWait.Hide()
            End If

            SyncDataFromDevice()

            ' Each push gets a progress caption, the configured source file, a table name, and the
            ' settings key for its last-synced time.
            SyncDataToDevice("Syncing Account", g_strAccountFile, "tbAccount", "AccountLastSynced", blnSilent)
            SyncDataToDevice("Syncing Cost Centre", g_strCostCentreFile, "tbCostCentre", "CostCentreLastSynced", blnSilent)
            SyncDataToDevice("Syncing Fund", g_strFundFile, "tbFund", "FundLastSynced", blnSilent)
            SyncDataToDevice("Syncing Item", g_strItemFile, "tbItem", "ItemLastSynced", blnSilent)
            SyncDataToDevice("Syncing Project", g_strProjectFile, "tbProject", "ProjectLastSynced", blnSilent)
            SyncDataToDevice("Syncing Reason Code", g_strReasonCodeFile, "tbReasonCode", "ReasonCodeLastSynced", blnSilent)
            SyncDataToDevice("Syncing Receipt Ship To", g_strReceiptShipToFile, "tbReceiptShipTo", "ReceiptShipToLastSynced", blnSilent)
            SyncDataToDevice("Syncing Requestor", g_strRequestorFile, "tbRequestor", "RequestorLastSynced", blnSilent)
            SyncDataToDevice("Syncing Unit Of Measure", g_strUnitOFMeasureFile, "tbUnitOfMeasure", "UOMLastSynced", blnSilent)
            SyncDataToDevice("Syncing Valid Account Link", g_strValidAccLinkFile, "tbValidAccountLink", "ValidAccLinkLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset", g_strAssetFile, "tbAsset", "AssetLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Status", g_strAssetStatusFile, "tbAssetStatus", "AssetStatusLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Work Area", g_strAssetWorkAreaFile, "tbAssetWorkArea", "AssetWorkAreaLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Critical Factor", g_strAssetCriticalFactorFile, "tbAssetCriticalFactor", "AssetCriticalFactorLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Cost Center", g_strAssetCostCenterFile, "tbAssetCostCenter", "AssetCostCenterLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset code", g_strAssetCodeFile, "tbAssetCode", "AssetCodeLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Location", g_strAssetLocationFile, "tbAssetLocation", "AssetLocationLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Group Code", g_strAssetGroupCodeFile, "tbAssetGroupCode", "AssetGroupCodeLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Manufacturer", g_strAssetManufacturerFile, "tbAssetManufacturer", "AssetManufacturerLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Model", g_strAssetModelFile, "tbAssetModel", "AssetModelLastSynced", blnSilent)
            SyncDataToDevice("Syncing Asset Work Group", g_strAssetWorkGroupFile, "tbAssetWorkGroup", "AssetWorkGroupLastSynced", blnSilent)


            ' The existence of this directory on the device is the signal; it is created only when
            ' absent.
            If g_blnHasNewSyncFile Then
                If Not x_rapi.DeviceFileExists(g_strDeviceIndicateSyncDir) Then
                    x_rapi.CreateDeviceDirectory(g_strDeviceIndicateSyncDir)
                End If
            End If

            m_frmWait.Close()
            m_frmWait.Dispose()
            Application.DoEvents()
        Catch ex As Exception
            ' The wait window is closed here too, because the restart would otherwise leave it
            ' open until the process ends.
            MessageBox.Show("Error: " & ex.Message & vbNewLine & vbNewLine & "Application will be restarted!", "Error")
            m_frmWait.Close()
            m_frmWait.Dispose()
            Application.DoEvents()
            Application.Restart()
        End Try

    End Sub

    Private Sub x_Activesync_Active() Handles x_Activesync.Active
        x_rapi.Connect()
        Application.DoEvents()
        ' Kept False during the sync, so a timer tick processed by DoEvents inside SyncData does
        ' not start a nested sync.
        m_blnIsDeviceConnected = False
        SyncData(False)
        ' Only from here on may the timer run silent syncs.
        m_blnIsDeviceConnected = True
        ' The connect time is saved only after the first sync returns; SyncData handles its own
        ' errors by restarting.
        g_AppSettings.LastSynced = Date.Now
        g_AppSettings.SaveSettings()
    End Sub

    Private Sub x_Activesync_Disconnect() Handles x_Activesync.Disconnect
        Try
            m_blnIsDeviceConnected = False
            x_rapi.Disconnect()
            Application.DoEvents()
            ' A ProgramStart status is left as it is, per the comments below; any other status
            ' becomes JustDisconnected.
            If g_DeviceSynchronised = DeveiceConnStatus.ProgramStart Then
                ' the device SyncData will exit clean itself
                ' so dont bother here
            Else
                g_DeviceSynchronised = DeveiceConnStatus.JustDisconnected
            End If
        Catch ex As Exception
            MessageBox.Show("x_Activesync_Disconnect :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies saved settings into globals. Main calls this first, before anything reads them,
    ''' including the timer interval from g_intSyncDataInMinutes.
    ''' </summary>
    Private Sub ConfigurationSettings()
        g_strSQLCEConnectionString = g_AppSettings.SQLCEConnectionString
        g_strConnectionString = g_AppSettings.SQLConnectionString
        g_strDeviceMasterListDir = g_AppSettings.MasterListDir
        g_strDeviceIndicateSyncDir = g_AppSettings.IndicateSyncDir
        g_strDeviceAssetDir = g_AppSettings.AssetDir
        g_strDeviceLoadRicDir = g_AppSettings.LoadRicDir
        g_strDeviceLoadReceiptDir = g_AppSettings.LoadReceiptDir
        g_strDeviceStocktakeDir = g_AppSettings.StocktakeDir
        g_strDeviceRFIDTagDir = g_AppSettings.RFIDTagDir

        g_strAccountFile = g_AppSettings.AccountFile
        g_strCostCentreFile = g_AppSettings.CostCentreFile
        g_strFundFile = g_AppSettings.FundFile
        g_strItemFile = g_AppSettings.ItemFile
        g_strProjectFile = g_AppSettings.ProjectFile
        g_strReasonCodeFile = g_AppSettings.ReasonCodeFile
        g_strReceiptShipToFile = g_AppSettings.ReceiptShipToFile
        g_strRequestorFile = g_AppSettings.RequestorFile
        g_strUnitOFMeasureFile = g_AppSettings.UnitOFMeasureFile
        g_strValidAccLinkFile = g_AppSettings.ValidAccLinkFile
        g_strAssetFile = g_AppSettings.AssetFile

        g_strAssetStatusFile = g_AppSettings.AssetStatusFile
        g_strAssetWorkAreaFile = g_AppSettings.AssetWorkAreaFile
        g_strAssetCriticalFactorFile = g_AppSettings.AssetCriticalFactorFile
        g_strAssetCostCenterFile = g_AppSettings.AssetCostCenterFile
        g_strAssetCodeFile = g_AppSettings.AssetCodeFile
        g_strAssetLocationFile = g_AppSettings.AssetLocationFile
        g_strAssetGroupCodeFile = g_AppSettings.AssetGroupCodeFile
        g_strAssetManufacturerFile = g_AppSettings.AssetManufacturerFile
        g_strAssetModelFile = g_AppSettings.AssetModelFile
        g_strAssetWorkGroupFile = g_AppSettings.AssetWorkGroupFile

        g_strBulkLoadStocktakeFolder = g_AppSettings.BulkLoadStocktakeFolder
        g_strBulkLoadRICFolder = g_AppSettings.BulkLoadRICFolder
        g_strBulkLoadReceiptFolder = g_AppSettings.BulkLoadReceiptFolder
        g_strBulkLoadDomain = g_AppSettings.BulkLoadDomain
        g_strBulkLoadAssetFolder = g_AppSettings.BulkLoadAssetFolder
        g_strBulkLoadUser = g_AppSettings.BulkLoadUser
        g_strBulkLoadPass = g_AppSettings.BulkLoadPassword

        g_intSyncDataInMinutes = g_AppSettings.SyncDataInMinutes
        g_intShowFileDateDelayInSeconds = g_AppSettings.ShowFileDateDelayInSeconds


    End Sub


    ''' <summary>
    ''' Does nothing unless tracking is enabled. It reuses or creates the reader for the configured
    ''' host, opens it, sets the transmit power on each enabled antenna, and starts reading on those
    ''' antennas. Example: with only antenna 2 enabled, lstAntenna is {2} and antennas becomes a
    ''' one-element array holding 2.
    ''' </summary>
    Private Sub EnableRFIDReader()
        If g_AppSettings.RFIDEnableTracking Then
            If m_rrRFID Is Nothing Then
                m_rrRFID = New RfidFX7500(g_AppSettings.RFIDDeviceHost)
            End If
            m_rrRFID.Open()

            Dim lstAntenna As New List(Of Integer)
            Dim antennas() As UShort
            If g_AppSettings.RFIDAntenna1Enable Then
                lstAntenna.Add(1)
                Dim antennaConfig As Symbol.RFID3.Antennas.Config = m_rrRFID.Device.Config.Antennas(1).GetConfig
                antennaConfig.TransmitPowerIndex = g_AppSettings.RFIDAntenna1TransmitPowerIndex
                m_rrRFID.Device.Config.Antennas(1).SetConfig(antennaConfig)
            End If
            If g_AppSettings.RFIDAntenna2Enable Then
                lstAntenna.Add(2)
                Dim antennaConfig As Symbol.RFID3.Antennas.Config = m_rrRFID.Device.Config.Antennas(2).GetConfig
                antennaConfig.TransmitPowerIndex = g_AppSettings.RFIDAntenna2TransmitPowerIndex
                m_rrRFID.Device.Config.Antennas(2).SetConfig(antennaConfig)
            End If

            ' With neither antenna enabled, Count - 1 is -1, and ReDim yields an empty array.
            ReDim antennas(lstAntenna.Count - 1)
            For i As Integer = 0 To lstAntenna.Count - 1
                antennas(i) = CUShort(lstAntenna(i))
            Next

            Dim antennaInfo As New Symbol.RFID3.AntennaInfo
            antennaInfo.AntennaID = antennas
            ' Only the antenna list is supplied; the first two arguments are Nothing.
            m_rrRFID.Perform(Nothing, Nothing, antennaInfo)
        End If
    End Sub

    ''' <summary>
    ''' Setting the field to Nothing makes the next EnableRFIDReader create a reader from current
    ''' settings instead of reopening this one.
    ''' </summary>
    Private Sub DisableRFIDReader()
        If Not m_rrRFID Is Nothing Then
            m_rrRFID.Close()
            m_rrRFID.Dispose()
            m_rrRFID = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The timer is off while a sync runs, so a long sync cannot overlap the next tick. Finally
    ''' turns it back on even after an error. A silent sync runs only while a device is marked
    ''' connected.
    ''' </summary>
    Private Sub m_timerSync_Tick(sender As Object, e As System.EventArgs) Handles m_timerSync.Tick
        Try
            m_timerSync.Enabled = False
            If m_blnIsDeviceConnected Then
                SyncData(True)
            End If
        Catch ex As Exception
        Finally
            m_timerSync.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Every newly seen tag is logged.
    ''' </summary>
    Private Sub m_rrRFID_TagAdded(sender As Object, e As TagEventArgs) Handles m_rrRFID.TagAdded
        LogTag(e.Tag)
    End Sub

    ''' <summary>
    ''' A repeat read of a known tag is logged only when it arrives on a different antenna, so reads
    ''' on the same antenna are not logged again.
    ''' </summary>
    Private Sub m_rrRFID_TagUpdated(sender As Object, e As TagEventArgs) Handles m_rrRFID.TagUpdated
        If e.DifferentAntenna Then
            LogTag(e.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Opens a CSV log with four columns in the configured folder, creating the folder first. The
    ''' file name carries year and month, for example RFIDLog_ with yyyyMM appended. Main calls this
    ''' once, so the name is fixed for the life of the process.
    ''' </summary>
    Private Sub IniRFIDLogging()
        Dim strFolder As String = g_AppSettings.RFIDLogFolder
        clsMethods.CheckDir(strFolder)
        Dim strTextFile As String = strFolder & "\RFIDLog_" & Date.Now.ToString("yyyyMM") & ".csv"
        Try
            Dim lstField As New List(Of String)
            lstField.Add("EventTimestamp")
            lstField.Add("TagID")
            lstField.Add("AntennaID")
            lstField.Add("RSSI")
            m_clLog = New clsCsvLog(strTextFile, lstField)
        Catch ex As Exception
            ' After this failure m_clLog stays Nothing, and tag events are then dropped.
            MsgBox("Failed to open log file." & vbCrLf & vbCrLf & ex.GetType.Name & ": " & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Writes one CSV row and one database row per tag. The two timestamps are read separately, so
    ''' they may differ slightly. Any failure is swallowed, and a CSV row may exist without its
    ''' database row.
    ''' </summary>
    Private Sub LogTag(ByVal tTag As Tag)
        Dim objEventData As New Dictionary(Of String, String)

        Dim dt As DateTime = DateTime.Now()
        If Not m_clLog Is Nothing Then
            Try
                objEventData.Add("EventTimestamp", dt.ToString("yyyy/MM/dd HH:mm:ss.fffff"))
                objEventData.Add("TagID", tTag.TagID)
                objEventData.Add("AntennaID", tTag.AntennaID.ToString)
                objEventData.Add("RSSI", tTag.RSSI)
                m_clLog.LogItem(objEventData)
                clsDbtbRFIDLog.Insert(Date.Now, tTag.TagID, tTag.AntennaID.ToString, tTag.RSSI)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Startup: checks for a second instance, loads settings, builds the tray icon and timer,
    ''' starts the RFID reader and logging, then runs the message loop.
    ''' </summary>
    Public Sub Main()
        Try
            For Each pr As Process In Process.GetProcesses()
                ' A process that ends during the loop has no name left to read; it is skipped.
                Try
                    ' Another running process with the same name but a different Id makes this
                    ' instance quit before any setup.
                    If pr.ProcessName = Process.GetCurrentProcess().ProcessName And pr.Id <> Process.GetCurrentProcess().Id Then
                        Exit Sub
                    End If
                Catch ex As InvalidOperationException
                End Try
            Next
            ConfigurationSettings()
            ' Taking ActiveSync from x_rapi hooks the Active and Disconnect handlers through
            ' WithEvents.
            x_Activesync = x_rapi.ActiveSync
            m_NotifyIcon.Icon = New Icon("Images\Cyrofen.ico")
            m_NotifyIcon.Text = Application.ProductName & " - Waiting for Connection"
            m_NotifyIcon.Visible = True
            Dim iconMenu As New System.Windows.Forms.ContextMenuStrip()
            ' Each menu item is kept in a WithEvents field, so its Click reaches the handlers
            ' above.
            m_RFIDMenu = CType(iconMenu.Items.Add("&RFID Tracking"), ToolStripItem)
            m_settingsMenu = CType(iconMenu.Items.Add("&Settings"), ToolStripItem)
            m_auditMenu = CType(iconMenu.Items.Add("&Audit"), ToolStripItem)
            m_exitMenu = CType(iconMenu.Items.Add("&Exit"), ToolStripItem)
            m_NotifyIcon.BalloonTipTitle = Application.ProductName & " " & Application.ProductVersion
            m_NotifyIcon.BalloonTipText = "Please connect mobile device via USB to download database"
            m_NotifyIcon.BalloonTipIcon = ToolTipIcon.Info
            m_NotifyIcon.ContextMenuStrip = iconMenu
            m_NotifyIcon.Visible = True
            m_NotifyIcon.ShowBalloonTip(10)

            m_timerSync = New Timer
            ' Interval in milliseconds: a setting of 5 gives 5 * 1000 * 60 = 300000. A setting of
            ' 0 is rejected by Timer.Interval, and the exception lands in Main's catch before the
            ' loop starts.
            m_timerSync.Interval = g_intSyncDataInMinutes * 1000 * 60
            m_timerSync.Start()
            m_timerSync.Enabled = True

            ' The reader starts before the log is opened, so tags reported in between find m_clLog
            ' Nothing and are not recorded.
            EnableRFIDReader()
            IniRFIDLogging()

            ' Running without a form keeps the process alive until Application.Exit is called from
            ' the Exit menu.
            System.Windows.Forms.Application.Run()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Module
