Partial Module mdlStartUp

    ''' <summary>
    ''' Pushes one master-list CSV to the handheld as g_strDeviceMasterListDir\strTableName.csv when
    ''' its last write time differs from the one kept under strLastSyncedName at its last push (VB's
    ''' per-user setting store, one key per list). A list not set or not found is skipped; a failure is
    ''' dropped so the other lists still sync. g_blnHasNewSyncFile tells SyncData that it pushed.
    ''' </summary>
    Private Sub SyncDataToDevice(ByVal strTitle As String, ByVal strCSVFile As String, ByVal strTableName As String, ByVal strLastSyncedName As String, ByVal blnSilent As Boolean)
        Try
            If Not blnSilent Then
                m_frmWait.lblMessage.Text = strTitle
                Application.DoEvents()
            End If
            If String.IsNullOrEmpty(strCSVFile) OrElse Not IO.File.Exists(strCSVFile) Then Exit Sub

            Dim lngWritten As Long = IO.File.GetLastWriteTime(strCSVFile).Ticks
            If lngWritten = CLng(GetSetting(Application.ProductName, "Sync", strLastSyncedName, "0")) Then Exit Sub

            If Not x_rapi.DeviceFileExists(g_strDeviceMasterListDir) Then
                x_rapi.CreateDeviceDirectory(g_strDeviceMasterListDir)
            End If
            x_rapi.CopyFileToDevice(strCSVFile, g_strDeviceMasterListDir & "\" & strTableName & ".csv", True)
            SaveSetting(Application.ProductName, "Sync", strLastSyncedName, lngWritten.ToString)
            g_blnHasNewSyncFile = True
        Catch ex As Exception
        End Try
    End Sub

End Module
