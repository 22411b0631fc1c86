' The tray utility's jobs, each from mdlStartUp.Main or the window it opens: the tray menu, a docked
' handheld (a folder named by RAPI_DEVICE_DIR, the OpenNETCF stand-in), RFID reads from a reader on
' 127.0.0.1:5084 (a TcpListener here, the Symbol.RFID3 stand-in's peer), the RFID log and scanned
' stock windows, the admin password and the settings form, on the SQL Server stand-in.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports NPOI.HSSF.UserModel
Imports Valtatia.FireEmergencyDownload

''' <summary>
''' The constructor gives each test its own temp folder, an undocked device folder and fresh
''' settings. Dispose undocks, puts the shared settings file back and deletes the folder.
''' </summary>
Public Class TrayTests
    Implements IDisposable

    ''' <summary>
    ''' The settings file's bytes, or Nothing when there was no file. Dispose restores the file from
    ''' these bytes or deletes the one the test created.
    ''' </summary>
    Private ReadOnly m_abytSavedSettings As Byte()
    ''' <summary>
    ''' A separate folder for each test instance. The device folder, the log folder and the exported
    ''' files all go here.
    ''' </summary>
    Private ReadOnly m_strTemp As String = Path.Combine(Path.GetTempPath(), "valtatia-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The device counts as docked while this folder exists. Tests create it, and deleting it
    ''' undocks the device.
    ''' </summary>
    Private ReadOnly m_strDevice As String

    ' The settings file is the program's own (shared) one: kept here and put back afterwards.
    Public Sub New()
        ' Runs before anything can write the settings file, so it keeps the file as it was.
        If File.Exists(clsSettings.SettingsFile) Then m_abytSavedSettings = File.ReadAllBytes(clsSettings.SettingsFile)
        Directory.CreateDirectory(m_strTemp)
        ' Mono's file dialog opens on the desktop folder when the folder it last used (an earlier
        ' test's, gone now) is missing, and stops on a message box when that is missing too.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        m_strDevice = Path.Combine(m_strTemp, "device")
        ' This folder is not created yet, so each test starts with no device docked.
        Environment.SetEnvironmentVariable("RAPI_DEVICE_DIR", m_strDevice)
        ' Main loads Images\Cyrofen.ico from the working folder, which is the exe's.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' Fresh settings for every test. The reader host is loopback, where the RFID tests listen
        ' on port 5084, and the log folder is under the temp folder.
        g_AppSettings = New clsSettings With {
            .SQLConnectionString = TestDb.ConnectionString("ValtatiaStocktake_DRAVITEC"),
            .RFIDDeviceHost = "127.0.0.1", .RFIDLogFolder = Path.Combine(m_strTemp, "rfidlog")}
        ' The DAL classes read g_strConnectionString, so it is kept equal to the settings'
        ' connection string.
        g_strConnectionString = g_AppSettings.SQLConnectionString
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(m_strDevice) Then
            ' Undock and let the watcher see it, so the next test starts undocked.
            Directory.Delete(m_strDevice, True)
            ' The condition never holds, so PumpUntil pumps the UI thread's messages for its whole
            ' time limit, which gives the watcher time to see the undock.
            UiThread.Run(Sub() PumpUntil(Function() False, 2))
        End If
        If m_abytSavedSettings IsNot Nothing Then
            File.WriteAllBytes(clsSettings.SettingsFile, m_abytSavedSettings)
        ElseIf File.Exists(clsSettings.SettingsFile) Then
            File.Delete(clsSettings.SettingsFile)
        End If
        ' The temp folder goes last, after the settings file has been handled.
        Directory.Delete(m_strTemp, True)
    End Sub

    Private Shared Function TrayItem(ByVal strField As String) As ToolStripItem
        ' Reads a private shared field of mdlStartUp by name through GetMember.
        Return DirectCast(GetMember(GetType(mdlStartUp), strField), ToolStripItem)
    End Function

    ' Runs Main on the UI thread with these steps inside its message loop; the tray's Exit ends it.
    Private Shared Sub RunMain(ParamArray afunSteps() As Func(Of Boolean))
        UiThread.Run(Sub()
                         ' The steps are copied so that the Exit click can be added as the last
                         ' one. Main's loop ends only after every earlier step has passed.
                         Dim lstSteps As New List(Of Func(Of Boolean))(afunSteps)
                         lstSteps.Add(Function()
                                          TrayItem("m_exitMenu").PerformClick()
                                          Return True
                                      End Function)
                         Try
                             ' The driver is made before Main because Main blocks in its message
                             ' loop. The steps run inside that loop, and AssertDone checks them
                             ' after Main has returned.
                             Using objDriver As New UiDriver(lstSteps.ToArray())
                                 ' Runs on the UI thread given by UiThread.Run, so all forms
                                 ' opened from the tray live on that thread.
                                 mdlStartUp.Main()
                                 objDriver.AssertDone()
                             End Using
                         Finally
                             ' A failed step ends Main without the tray's Exit, which is what hides the icon.
                             DirectCast(GetMember(GetType(mdlStartUp), "m_NotifyIcon"), NotifyIcon).Visible = False
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Start_PutsTheTrayIconWithItsMenuAndSyncTimer_ExitEnds()
        Dim lstItems As List(Of String) = Nothing, blnTimer As Boolean, strBalloon As String = Nothing
        RunMain(Function()
                    Dim niTray = DirectCast(GetMember(GetType(mdlStartUp), "m_NotifyIcon"), NotifyIcon)
                    lstItems = niTray.ContextMenuStrip.Items.Cast(Of ToolStripItem).Select(Function(tsi) tsi.Text).ToList()
                    strBalloon = niTray.BalloonTipText
                    Dim tmrSync = DirectCast(GetMember(GetType(mdlStartUp), "m_timerSync"), Timer)
                    ' 10 * 60 * 1000 is 600000 ms, a ten-minute sync timer.
                    blnTimer = tmrSync.Enabled AndAlso tmrSync.Interval = 10 * 60 * 1000
                    ' The step keeps failing until the tray icon is visible. Only then are the
                    ' menu, balloon and timer values read as set.
                    Return niTray.Visible
                End Function)
        ' The "&" in each text marks the menu item's access key.
        Assert.Equal(New String() {"&RFID Tracking", "&Settings", "&Audit", "&Exit"}, lstItems)
        Assert.Contains("connect mobile device", strBalloon)
        Assert.True(blnTimer)
    End Sub

    <Fact>
    Public Sub Docked_ResyncPushesOnlyChangedLists_SavesLastSynced_UndockHandled()
        Dim strItems As String = Path.Combine(m_strTemp, "items.csv")
        ' A one-line item list written now, after the LastSynced value set below, so it counts as
        ' changed at the first sync.
        File.WriteAllText(strItems, "ITEM1,Hose" & vbCrLf)
        g_AppSettings.ItemFile = strItems
        ' The account file doesn't exist, so the item list is the only list to push.
        g_AppSettings.AccountFile = Path.Combine(m_strTemp, "missing.csv")
        g_AppSettings.LastSynced = Date.Now.AddDays(-1)
        Dim strMasterList As String = Path.Combine(m_strDevice, "My Documents", "Valtatia", "DRAVITEC", "MasterList")
        Dim strSyncReady As String = Path.Combine(m_strDevice, "My Documents", "Valtatia", "DRAVITEC", "SyncReady")
        Dim strLoadRic As String = Path.Combine(m_strDevice, "My Documents", "Valtatia", "DRAVITEC", "LoadRic", "LoadRic.csv")
        ' blnPushedAgain starts True, so the test passes only if the step ran and found nothing
        ' pushed.
        Dim blnPushedAgain As Boolean = True, blnPushedChanged As Boolean, blnLoadRicLeft As Boolean
        RunMain(Function()
                    ' Dock the handheld with a file to pull.
                    Directory.CreateDirectory(Path.GetDirectoryName(strLoadRic))
                    ' Creating the folder docks the device, and LoadRic.csv gives the sync a file
                    ' to pull.
                    File.WriteAllText(strLoadRic, "RIC")
                    Return True
                End Function,
                Function() CBool(GetMember(GetType(mdlStartUp), "m_blnIsDeviceConnected")),
                Function()
                    ' The pulled file stays on the device: the share sign-in fails here.
                    blnLoadRicLeft = File.Exists(strLoadRic)
                    ' A resync (as the timer runs it) pushes only a list that changed since.
                    File.Delete(Path.Combine(strMasterList, "tbItem.csv"))
                    Directory.Delete(strSyncReady)
                    ' LastSynced was saved at the dock and the item file is unchanged since, so
                    ' this resync must neither push tbItem.csv nor make SyncReady.
                    CallMember(GetType(mdlStartUp), "SyncData", True)
                    blnPushedAgain = File.Exists(Path.Combine(strMasterList, "tbItem.csv")) OrElse Directory.Exists(strSyncReady)
                    ' A write time a minute ahead is later than LastSynced, so the next resync
                    ' pushes the list again and makes SyncReady.
                    File.SetLastWriteTime(strItems, Date.Now.AddMinutes(1))
                    CallMember(GetType(mdlStartUp), "SyncData", True)
                    blnPushedChanged = File.Exists(Path.Combine(strMasterList, "tbItem.csv")) AndAlso Directory.Exists(strSyncReady)
                    ' Undock.
                    Directory.Delete(m_strDevice, True)
                    Return True
                End Function,
                Function() g_DeviceSynchronised = DeveiceConnStatus.JustDisconnected)
        Assert.True(blnLoadRicLeft)
        Assert.False(blnPushedAgain)
        Assert.True(blnPushedChanged)
        ' The sync at the dock saved LastSynced (a day old before); the undock was handled.
        Assert.True(clsSettings.LoadSettings().LastSynced > Date.Now.AddMinutes(-5))
        Assert.False(CBool(GetMember(GetType(mdlStartUp), "m_blnIsDeviceConnected")))
    End Sub

    ' The tray's Settings item: the admin password, then the settings form (handed to
    ' actOnSettings), closed with Exit.
    Private Shared Function SettingsWithPassword(Optional ByVal actOnSettings As Action(Of frmSettings) = Nothing) As Func(Of Boolean)
        Return UiDriver.Modal(Sub() TrayItem("m_settingsMenu").PerformClick(),
                              Function()
                                  Dim frm = UiDriver.Find(Of frmAdminPass)()
                                  If frm Is Nothing Then Return False
                                  ' The correct password is read from the global, so the step
                                  ' doesn't depend on its value.
                                  frm.txtPassword.Text = g_AdminPassword
                                  frm.btnOK.PerformClick()
                                  Return True
                              End Function,
                              Function()
                                  Dim frm = UiDriver.Find(Of frmSettings)()
                                  If frm Is Nothing Then Return False
                                  If actOnSettings IsNot Nothing Then actOnSettings(frm)
                                  frm.btnExitProgram.PerformClick()
                                  Return True
                              End Function)
    End Function

    <Fact>
    Public Sub RFIDReads_BecomeCsvRowsAndTbRFIDLogRows()
        ' "E200" plus 12 upper-case hex digits from a new GUID, unique to this run.
        Dim strTag As String = "E200" & Guid.NewGuid().ToString("N").Substring(0, 12).ToUpper()
        ' With tracking on, Main connects to the reader at RFIDDeviceHost on port 5084.
        g_AppSettings.RFIDEnableTracking = True
        Dim tlReader As New TcpListener(IPAddress.Loopback, 5084)
        tlReader.Start()
        Dim tcReader As TcpClient = Nothing, tcReconnected As TcpClient = Nothing
        ' The log file has one name per month, built with the yyyyMM format.
        Dim strCsv As String = Path.Combine(g_AppSettings.RFIDLogFolder, "RFIDLog_" & Date.Now.ToString("yyyyMM") & ".csv")
        Try
            RunMain(Function()
                        ' Blocks until Main's reader connects to the listener.
                        tcReader = tlReader.AcceptTcpClient()
                        ' A first read, a repeat on the same antenna (not logged), the tag on
                        ' another antenna, and a second tag.
                        Dim abyt() As Byte = Text.Encoding.ASCII.GetBytes(strTag & ",1,-50" & vbLf & strTag & ",1,-49" & vbLf & strTag & ",2,-45" & vbLf & strTag & "B,1,-60" & vbLf)
                        tcReader.GetStream().Write(abyt, 0, abyt.Length)
                        Return True
                    End Function,
                    Function() File.Exists(strCsv) AndAlso File.ReadAllLines(strCsv).Length >= 4,
                    SettingsWithPassword(),
                    Function()
                        ' The settings round trip opens a new reader, whose tag list starts empty:
                        ' the same read on the same antenna is logged again.
                        If Not tlReader.Pending() Then Return False
                        tcReconnected = tlReader.AcceptTcpClient()
                        Dim abyt() As Byte = Text.Encoding.ASCII.GetBytes(strTag & ",2,-44" & vbLf)
                        tcReconnected.GetStream().Write(abyt, 0, abyt.Length)
                        Return True
                    End Function,
                    Function() File.ReadAllLines(strCsv).Length >= 5)
            Threading.Thread.Sleep(500)
            Dim astrLines() As String = File.ReadAllLines(strCsv)
            Assert.Equal("EventTimestamp,TagID,AntennaID,RSSI", astrLines(0))
            ' Each line is cut after its first comma, which drops the timestamp field.
            Assert.Equal(New String() {strTag & ",1,-50", strTag & ",2,-45", strTag & "B,1,-60", strTag & ",2,-44"},
                         astrLines.Skip(1).Select(Function(s) s.Substring(s.IndexOf(","c) + 1)).ToArray())
            Dim dt As DataTable = clsDbtbRFIDLog.GetDataTableSort("EventTimestamp", New SqlParameter("@TagID", strTag))
            ' Only rows for strTag are read, ordered by time. Antennas 1 and 2 come from the first
            ' connection, and the last 2 is the same read logged again after the reconnect.
            Assert.Equal(New String() {"1", "2", "2"}, dt.Rows.Cast(Of DataRow).Select(Function(dr) CStr(dr("AntennaID"))).ToArray())
        Finally
            If tcReader IsNot Nothing Then tcReader.Close()
            If tcReconnected IsNot Nothing Then tcReconnected.Close()
            tlReader.Stop()
            ' The reader is turned off on the UI thread so that the next test starts without it.
            UiThread.Run(Sub() CallMember(GetType(mdlStartUp), "DisableRFIDReader"))
        End Try
    End Sub

    <Fact>
    Public Sub RFIDTrackingWindow_ShowsTheLogFromADate_SaveAsWritesRowsWithoutHeader()
        Dim strTag As String = "LOG" & Guid.NewGuid().ToString("N").Substring(0, 10)
        ' A known tag with a description, logged once now and once three days ago at 14:05.
        clsDbtbRFIDTags.Insert(strTag, "Breathing apparatus", Date.Now)
        clsDbtbRFIDLog.Insert(Date.Now, strTag, "1", "-40")
        clsDbtbRFIDLog.Insert(Date.Today.AddDays(-3).AddHours(14).AddMinutes(5), strTag, "2", "-41")
        Dim strXls As String = Path.Combine(m_strTemp, "log.xls")
        Dim intToday, intFrom3DaysAgo As Integer, strDescription As String = Nothing, strSaved As String = Nothing, strShown As String = Nothing
        ' Limits the grid rows to this test's tag, so other tags in the log don't affect the
        ' counts.
        Dim funTagRows = Function(frm As frmRFIDLog) frm.dgItem.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Where(Function(r) CStr(r.Cells("TagID").Value) = strTag).ToList()
        RunMain(UiDriver.Modal(Sub() TrayItem("m_RFIDMenu").PerformClick(),
                Function()
                    Dim frm = UiDriver.Find(Of frmRFIDLog)()
                    If frm Is Nothing Then Return False
                    ' The window opens showing only today's log, so there is one row here.
                    intToday = funTagRows(frm).Count
                    strDescription = CStr(funTagRows(frm)(0).Cells("Description").Value)
                    frm.dtpStartDate.Value = Date.Today.AddDays(-3)
                    ' Searching from three days back brings in the older row, making two.
                    frm.btnSearch.PerformClick()
                    intFrom3DaysAgo = funTagRows(frm).Count
                    ' The formatted text of the row dated before today, as the grid shows it.
                    strShown = CStr(CType(frm.dgItem, DataGridView).Rows(funTagRows(frm).Single(Function(r) CDate(r.Cells("EventTimestamp").Value) < Date.Today).Index).Cells("EventTimestamp").FormattedValue)
                    ' The save message is closed by the driver, and its text is kept in strSaved.
                    Using objDriver As New UiDriver(Function() UiDriver.CloseMessageBox(strSaved))
                        ' Calling ExportToExcel with a path directly skips the save dialog.
                        CallMember(frm, "ExportToExcel", strXls)
                        objDriver.AssertDone()
                    End Using
                    frm.Close()
                    Return True
                End Function))
        Assert.Equal(1, intToday)
        Assert.Equal("Breathing apparatus", strDescription)
        Assert.Equal(2, intFrom3DaysAgo)
        ' The grid shows times as dd-MM-yyyy HH:mm:ss.
        Assert.StartsWith(Date.Today.AddDays(-3).ToString("dd-MM-yyyy") & " 14:05:00", strShown)
        Assert.Contains("Saved Successfully!", strSaved)
        Using fs As New FileStream(strXls, FileMode.Open, FileAccess.Read)
            Dim sh = New HSSFWorkbook(fs).GetSheetAt(0)
            Dim lstTags As New List(Of String)
            ' Every cell of every row is collected, skipping missing rows.
            For i As Integer = sh.FirstRowNum To sh.LastRowNum
                Dim row = sh.GetRow(i)
                If row Is Nothing Then Continue For
                lstTags.AddRange(row.Cells.Select(Function(c) c.ToString()))
            Next
            ' Both rows are exported, and no header row is written.
            Assert.Equal(2, lstTags.Where(Function(s) s = strTag).Count())
            Assert.DoesNotContain("TagID", lstTags)
        End Using
    End Sub

    <Fact>
    Public Sub RFIDTrackingWindow_ImportItems_InsertsNewTagsAndUpdatesKnownOnes_ShowsARowError_AndAbout()
        Dim strKnown As String = "IMP" & Guid.NewGuid().ToString("N").Substring(0, 10)
        clsDbtbRFIDTags.Insert(strKnown, "Old description", Date.Now.AddDays(-1))
        Dim strCsv As String = Path.Combine(m_strTemp, "tags.csv")
        ' The known tag gets a quoted description that contains a comma. The tag ending "N" is
        ' new.
        File.WriteAllText(strCsv, "TagID,Description" & vbCrLf & strKnown & ",""Hose, 30m""" & vbCrLf & strKnown & "N,Axe" & vbCrLf)
        Dim strOneColumnCsv As String = Path.Combine(m_strTemp, "tagsonly.csv")
        ' A CSV with only a TagID column, so its data row has no description field.
        File.WriteAllText(strOneColumnCsv, "TagID" & vbCrLf & strKnown & vbCrLf)
        Dim strProgress As String = Nothing, blnAboutShown As Boolean, strError As String = Nothing, blnEnabled As Boolean
        ' From the tray, as a user opens it: the import's worker reports back through the message loop.
        RunMain(UiDriver.Modal(Sub() TrayItem("m_RFIDMenu").PerformClick(),
                Function()
                    Dim frm = UiDriver.Find(Of frmRFIDLog)()
                    If frm Is Nothing Then Return False
                    ' Click Import, then pick the file in the open dialog.
                    UiDriver.Modal(Sub() frm.ImportItemToolStripMenuItem.PerformClick(), UiDriver.ChooseFile(frm.OpenFileDialog1, strCsv))()
                    ' The progress window has come and gone (its worker is quicker than a step).
                    Dim frmStatus = DirectCast(GetMember(frm, "m_WatingStatus"), frmWatingStatus)
                    strProgress = frmStatus.Text & " " & frmStatus.lblStatus.Text & " " & frmStatus.progressBar.Value
                    UiDriver.Modal(Sub() frm.AboutToolStripMenuItem.PerformClick(),
                        Function()
                            Dim frmAbout = UiDriver.Find(Of frmAboutBox)()
                            If frmAbout Is Nothing Then Return False
                            blnAboutShown = True
                            frmAbout.btnOK.PerformClick()
                            Return True
                        End Function)()
                    ' A row without a description: the worker's error reaches the user and the window stays usable.
                    UiDriver.Modal(Sub() frm.ImportItemToolStripMenuItem.PerformClick(), UiDriver.ChooseFile(frm.OpenFileDialog1, strOneColumnCsv),
                                   Function() UiDriver.CloseMessageBox(strError))()
                    blnEnabled = frm.Enabled
                    frm.Close()
                    Return True
                End Function))
        ' Two data rows give "Importing 2 items", and the bar ends at 100.
        Assert.Equal("Importing 2 items. Please wait... Completed! 100", strProgress)
        ' The one-column row has no column 1, and the DataRow lookup fails with this message.
        Assert.Contains("Cannot find column 1.", strError)
        Assert.True(blnEnabled)
        ' The known tag's description is updated and the new tag is inserted.
        Assert.Equal("Hose, 30m", CStr(clsDbtbRFIDTags.GetDataTable(New SqlParameter("@TagID", strKnown)).Rows.Cast(Of DataRow).Single()("Description")))
        Assert.Equal("Axe", CStr(clsDbtbRFIDTags.GetDataTable(New SqlParameter("@TagID", strKnown & "N")).Rows.Cast(Of DataRow).Single()("Description")))
        Assert.True(blnAboutShown)
    End Sub

    <Fact>
    Public Sub ScannedStockWindow_ShowsTheDay_DeletesSelectedRows_ExportsToTheTemplate()
        ' Six upper-case hex digits ending every bin name, so only this test's rows are picked
        ' out.
        Dim strKey As String = Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
        clsDbStocktake.Insert("FM1-" & strKey, "FMITEM", "Foam 20l", "3", "FM", Date.Now)
        clsDbStocktake.Insert("FM2-" & strKey, "FMGONE", "Deleted row", "9", "FM", Date.Now)
        clsDbStocktake.Insert("BA1-" & strKey, "BAITEM", "Blanket", "7", "BA", Date.Now)
        ' A count in the day's last second, and a stockroom that shares the first sheet with FM.
        clsDbStocktake.Insert("FM3-" & strKey, "FMLATE", "Late count", "1", "FM", Date.Today.AddMilliseconds(86399500))
        clsDbStocktake.Insert("ZZ1-" & strKey, "ZZITEM", "Other room", "2", "ZZ", Date.Now)
        Dim strXls As String = Path.Combine(m_strTemp, "stock.xls")
        Dim intShown As Integer, strSaved As String = Nothing
        Dim funMine = Function(frm As frmScannedStock) frm.dgItem.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Where(Function(r) CStr(r.Cells("Bin Identification").Value).EndsWith(strKey)).ToList()
        RunMain(Function()
                    ' The Audit item opens the window without blocking. The next step waits until
                    ' it is open.
                    TrayItem("m_auditMenu").PerformClick()
                    Return True
                End Function,
                Function()
                    Dim frm = UiDriver.Find(Of frmScannedStock)()
                    If frm Is Nothing Then Return False
                    intShown = funMine(frm).Count
                    frm.dgItem.ClearSelection()
                    ' Only the FM2 row is selected, and then deleted.
                    CType(frm.dgItem, DataGridView).Rows(funMine(frm).Single(Function(r) CStr(r.Cells("Bin Identification").Value).StartsWith("FM2")).Index).Selected = True
                    frm.dgItem.DeleteSelectedRows(False)
                    ' Searching again reloads the grid from the database after the delete.
                    frm.btnSearch.PerformClick()
                    Using objDriver As New UiDriver(Function() UiDriver.CloseMessageBox(strSaved))
                        CallMember(frm, "ExportToExcel", strXls)
                        objDriver.AssertDone()
                    End Using
                    frm.Close()
                    Return True
                End Function)
        ' All five rows inserted for today were shown before the delete.
        Assert.Equal(5, intShown)
        Assert.Empty(clsDbStocktake.GetStock(Date.Today).Tables(0).Select("[Bin Identification]='FM2-" & strKey & "'"))
        Assert.Contains("Saved Successfully!", strSaved)
        Using fs As New FileStream(strXls, FileMode.Open, FileAccess.Read)
            Dim wb As New HSSFWorkbook(fs)
            Dim funRow = Function(intSheet As Integer, strBin As String)
                             Dim sh = wb.GetSheetAt(intSheet)
                             ' The scan starts at row 11, below the header row at index 10. The
                             ' null-conditional operators skip empty rows and cells.
                             For i As Integer = 11 To sh.LastRowNum
                                 If sh.GetRow(i)?.GetCell(1)?.StringCellValue = strBin Then Return sh.GetRow(i)
                             Next
                             Return Nothing
                         End Function
            Dim rowFM = funRow(0, "FM1-" & strKey)
            Assert.Equal("FMITEM", rowFM.GetCell(2).StringCellValue)
            ' The description is written in upper case.
            Assert.Equal("FOAM 20L", rowFM.GetCell(5).StringCellValue)
            Assert.Equal("3", rowFM.GetCell(9).ToString())
            Assert.Null(funRow(0, "FM2-" & strKey))
            Assert.NotNull(funRow(0, "FM3-" & strKey))
            Assert.Equal("ZZITEM", funRow(0, "ZZ1-" & strKey).GetCell(2).StringCellValue)
            ' BA is on the second sheet. ZZ shares the first sheet with FM.
            Assert.Null(funRow(0, "BA1-" & strKey))
            Assert.Equal("BAITEM", funRow(1, "BA1-" & strKey).GetCell(2).StringCellValue)
            Assert.Equal("Bin Identification", wb.GetSheetAt(0).GetRow(10).GetCell(1).StringCellValue)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsMenu_WrongAdminPasswordOpensNothing_RightOneOpensSettings()
        Dim strRefusal As String = Nothing, blnStillOpen As Boolean, blnSettingsAfterRefusal As Boolean = True, blnSettingsOpened As Boolean
        RunMain(UiDriver.Modal(Sub() TrayItem("m_settingsMenu").PerformClick(),
                Function()
                    Dim frm = UiDriver.Find(Of frmAdminPass)()
                    If frm Is Nothing Then Return False
                    frm.txtPassword.Text = "wrong"
                    ' The wrong password keeps the dialog open and shows a message. Cancel then
                    ' closes it.
                    frm.btnOK.PerformClick()
                    strRefusal = frm.lblMessage.Text
                    blnStillOpen = frm.Visible
                    frm.btnCancel.PerformClick()
                    Return True
                End Function),
                Function()
                    ' After the refusal and Cancel, no settings form may be open.
                    blnSettingsAfterRefusal = Application.OpenForms.OfType(Of frmSettings).Any()
                    Return True
                End Function,
                SettingsWithPassword(Sub(frm) blnSettingsOpened = True))
        Assert.Equal("Incorrect password.", strRefusal)
        Assert.True(blnStillOpen)
        Assert.False(blnSettingsAfterRefusal)
        Assert.True(blnSettingsOpened)
    End Sub

    <Fact>
    Public Sub Settings_LoadsTheTabs_SaveWritesAppSettingsXml_CalibrateHandsBackThePower()
        ' The label must show the value loaded from these settings.
        g_AppSettings.ItemFile = "items-before.csv"
        Dim strItems As String = Path.Combine(m_strTemp, "items-after.csv")
        File.WriteAllText(strItems, "ITEM1,Hose" & vbCrLf)
        ' The index starts at 0 so that the saved 2 can only come from the calibration.
        g_AppSettings.RFIDAntenna1TransmitPowerIndex = 0
        g_AppSettings.SyncDataInMinutes = 0
        Dim tlReader As New TcpListener(IPAddress.Loopback, 5084)
        tlReader.Start()
        Dim strLoaded As String = Nothing, strSaved As String = Nothing, astrCalibrateTags() As String = Nothing
        Dim strServerShown As String = Nothing
        Try
            ' The form runs directly on the UI thread, without Main and its tray.
            UiThread.Run(Sub()
                             Using frm As New frmSettings()
                                 frm.Show()
                                 strLoaded = frm.txtItemFile.Text
                                 ' Calibrate antenna 1: tags read on antenna 1 are listed; Set and OK
                                 ' hand the chosen power and its index back.
                                 Using objDriver As New UiDriver(
                                     Function()
                                         If Not tlReader.Pending() Then Return False
                                         Dim tc As TcpClient = tlReader.AcceptTcpClient()
                                         ' CAL1 is read on antenna 1 and CAL2 on antenna 2. Only
                                         ' CAL1 should appear when calibrating antenna 1.
                                         Dim abyt() As Byte = Text.Encoding.ASCII.GetBytes("CAL1,1,-40" & vbLf & "CAL2,2,-40" & vbLf)
                                         tc.GetStream().Write(abyt, 0, abyt.Length)
                                         Return True
                                     End Function,
                                     Function()
                                         Dim frmCal = UiDriver.Find(Of frmRFIDCalibrate)()
                                         If frmCal Is Nothing OrElse frmCal.lvTags.Items.Count = 0 Then Return False
                                         ' One more second of pumping lets any further reads
                                         ' arrive before the list is taken.
                                         PumpUntil(Function() False, 1)
                                         astrCalibrateTags = frmCal.lvTags.Items.Cast(Of ListViewItem).Select(Function(lvi) lvi.Text).ToArray()
                                         ' Index 2 is the value later saved as
                                         ' RFIDAntenna1TransmitPowerIndex.
                                         frmCal.cboRFIDAntTransmitPower.SelectedIndex = 2
                                         frmCal.btnSet.PerformClick()
                                         frmCal.btnOk.PerformClick()
                                         Return True
                                     End Function)
                                     frm.tabControlMain.SelectedTab = frm.tabRFID
                                     frm.btnRFIDCalibrateAnt1.PerformClick()
                                     objDriver.AssertDone()
                                 End Using
                                 ' Database opens the connection dialog on the saved connection.
                                 Using objDriver As New UiDriver(
                                     Function()
                                         Dim frmDb = UiDriver.Find(Of frmDatabaseConnection)()
                                         If frmDb Is Nothing Then Return False
                                         ' The dialog shows the DataSource part of the current
                                         ' connection string.
                                         strServerShown = frmDb.txtServer.Text
                                         frmDb.btnCancel.PerformClick()
                                         Return True
                                     End Function)
                                     frm.btnDatabase.PerformClick()
                                     objDriver.AssertDone()
                                 End Using
                                 ' Browse for the item list in Mono's own file dialog.
                                 frm.tabControlMain.SelectedTab = frm.tabGeneral
                                 UiDriver.Modal(Sub() frm.btnBrowseItem.PerformClick(), UiDriver.ChooseFile(frm.OpenFileDialog1, strItems))()
                                 ' The RFID log folder is chosen in the folder dialog.
                                 frm.tabControlMain.SelectedTab = frm.tabRFID
                                 ' The preset path is what ChooseFolder accepts, and it becomes
                                 ' the saved RFIDLogFolder.
                                 frm.FolderBrowserDialog1.SelectedPath = m_strTemp
                                 UiDriver.Modal(Sub() frm.btnBrowseRFIDLogFolder.PerformClick(), UiDriver.ChooseFolder(frm.FolderBrowserDialog1))()
                                 ' Typed over the stored 0, an edit Mono's NumericUpDown can miss.
                                 frm.numSchedule.Text = "5"
                                 Using objDriver As New UiDriver(Function() UiDriver.CloseMessageBox(strSaved))
                                     frm.btnSave.PerformClick()
                                     objDriver.AssertDone()
                                 End Using
                             End Using
                         End Sub)
        Finally
            ' The listener is stopped even when a step failed.
            tlReader.Stop()
        End Try
        Assert.Equal("items-before.csv", strLoaded)
        Assert.Equal(New String() {"CAL1"}, astrCalibrateTags)
        Assert.Equal(New SqlConnectionStringBuilder(g_strConnectionString).DataSource, strServerShown)
        Assert.Contains("Saved successfully!", strSaved)
        Dim objSaved As clsSettings = clsSettings.LoadSettings()
        Assert.Equal(strItems, objSaved.ItemFile)
        Assert.Equal(m_strTemp, objSaved.RFIDLogFolder)
        Assert.Equal(5, objSaved.SyncDataInMinutes)
        Assert.Equal("127.0.0.1", objSaved.RFIDDeviceHost)
        Assert.Equal(2, objSaved.RFIDAntenna1TransmitPowerIndex)
        ' Calibration handed back a power value along with its index.
        Assert.NotEqual(0, objSaved.RFIDAntenna1TransmitPower)
    End Sub

End Class
