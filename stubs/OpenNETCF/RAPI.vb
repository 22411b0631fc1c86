' Stand-in for OpenNETCF.Desktop.Communication (RAPI and ActiveSync, the desktop's link to a docked
' Windows Mobile handheld): the handheld is a local folder named by the environment variable
' RAPI_DEVICE_DIR. Device paths such as "\My Documents\Valtatia\DRAVITEC\LoadRic\LoadRic.csv" map
' below that folder. ActiveSync polls every second with a WinForms timer (so its events run on the
' thread that created it, through that thread's message loop) and raises Active when the folder
' appears (docked) and Disconnect when it goes.
Imports System.IO

Namespace OpenNETCF.Desktop.Communication

    Public Class RAPI
        Implements IDisposable

        Private m_asActiveSync As Global.OpenNETCF.Desktop.Communication.ActiveSync
        Private m_blnConnected As Boolean

        Public ReadOnly Property ActiveSync As Global.OpenNETCF.Desktop.Communication.ActiveSync
            Get
                If m_asActiveSync Is Nothing Then m_asActiveSync = New Global.OpenNETCF.Desktop.Communication.ActiveSync()
                Return m_asActiveSync
            End Get
        End Property

        Public Sub Connect()
            If Not Global.OpenNETCF.Desktop.Communication.ActiveSync.IsDocked() Then
                Throw New IOException("No device is connected (folder " & Global.OpenNETCF.Desktop.Communication.ActiveSync.DeviceRoot() & " not found)")
            End If
            m_blnConnected = True
        End Sub

        ' Ends the connection; Connect may be called again at the next dock.
        Public Sub Disconnect()
            m_blnConnected = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Disconnect()
        End Sub

        Public Function DeviceFileExists(ByVal strDeviceFile As String) As Boolean
            Dim strPath As String = LocalPath(strDeviceFile)
            Return File.Exists(strPath) OrElse Directory.Exists(strPath)
        End Function

        Public Sub CopyFileFromDevice(ByVal strLocalFile As String, ByVal strDeviceFile As String, Optional ByVal blnOverwrite As Boolean = False)
            File.Copy(LocalPath(strDeviceFile), strLocalFile, blnOverwrite)
        End Sub

        Public Sub CopyFileToDevice(ByVal strLocalFile As String, ByVal strDeviceFile As String, Optional ByVal blnOverwrite As Boolean = False)
            File.Copy(strLocalFile, LocalPath(strDeviceFile), blnOverwrite)
        End Sub

        Public Sub DeleteDeviceFile(ByVal strDeviceFile As String)
            File.Delete(LocalPath(strDeviceFile))
        End Sub

        Public Sub CreateDeviceDirectory(ByVal strDeviceDir As String)
            Directory.CreateDirectory(LocalPath(strDeviceDir))
        End Sub

        ' strPattern is a device folder and a file mask, e.g. "\My Documents\Stocktake\*.csv".
        Public Function EnumFiles(ByVal strPattern As String) As FileList
            Dim strPath As String = LocalPath(strPattern)
            Dim strDir As String = Path.GetDirectoryName(strPath)
            Dim flFiles As New FileList()
            If Directory.Exists(strDir) Then
                For Each strFile As String In Directory.GetFiles(strDir, Path.GetFileName(strPath))
                    flFiles.Add(New FileInformation(Path.GetFileName(strFile)))
                Next
            End If
            Return flFiles
        End Function

        Private Function LocalPath(ByVal strDevicePath As String) As String
            If Not m_blnConnected Then Throw New InvalidOperationException("RAPI is not connected to a device")
            Return Path.Combine(Global.OpenNETCF.Desktop.Communication.ActiveSync.DeviceRoot(), strDevicePath.TrimStart("\"c).Replace("\"c, Path.DirectorySeparatorChar))
        End Function
    End Class

    Public Class ActiveSync
        Public Event Active()
        Public Event Disconnect()

        Private WithEvents m_tmrPoll As New System.Windows.Forms.Timer()
        Private m_blnDocked As Boolean

        Friend Sub New()
            m_tmrPoll.Interval = 1000
            m_tmrPoll.Start()
        End Sub

        Friend Shared Function DeviceRoot() As String
            Return Environment.GetEnvironmentVariable("RAPI_DEVICE_DIR")
        End Function

        Friend Shared Function IsDocked() As Boolean
            Dim strRoot As String = DeviceRoot()
            Return Not String.IsNullOrEmpty(strRoot) AndAlso Directory.Exists(strRoot)
        End Function

        ' The timer stays stopped while a handler runs, so its DoEvents calls get no second event.
        Private Sub m_tmrPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_tmrPoll.Tick
            Dim blnDocked As Boolean = IsDocked()
            If blnDocked = m_blnDocked Then Return
            m_blnDocked = blnDocked
            m_tmrPoll.Stop()
            Try
                If blnDocked Then
                    RaiseEvent Active()
                Else
                    RaiseEvent Disconnect()
                End If
            Finally
                m_tmrPoll.Start()
            End Try
        End Sub
    End Class

    Public Class FileList
        Inherits List(Of FileInformation)
    End Class

    Public Class FileInformation
        Private m_strFileName As String

        Friend Sub New(ByVal strFileName As String)
            m_strFileName = strFileName
        End Sub

        ' The name without its folder.
        Public ReadOnly Property FileName As String
            Get
                Return m_strFileName
            End Get
        End Property
    End Class

End Namespace
