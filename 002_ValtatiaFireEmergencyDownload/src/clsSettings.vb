' Holds the program's configuration as public fields with built-in defaults, and stores them as
' XML through XmlSerializer. The XML goes either to a fixed file under the machine-wide common
' application data folder or to a path the caller gives. The LoadSettings overloads read that XML
' back into a new instance. They fall back to a default-constructed one when the file is absent or
' cannot be read. The SaveSettings overloads create the target folder and overwrite the file, and
' only the parameterless instance form lets exceptions reach its caller.
Imports System.IO

''' <summary>
''' XmlSerializer does the persistence below, writing and reading each public field and relying on
''' the implicit parameterless constructor; it does not rely on this attribute.
''' </summary>
<Serializable()> _
Public Class clsSettings
    Public SQLConnectionString As String = "Data Source=.\SQLEXPRESS; Initial Catalog=ValtatiaStocktake_DRAVITEC; User ID=sa; Password=<DB_PASSWORD>;"
    Public SQLCEConnectionString As String = "Data source=\My Documents\Valtatia\DRAVITEC\Data.sdf"

    ''' <summary>
    ''' These folder paths have no drive letter and are stored exactly as given; nothing in this
    ''' class checks that they exist or creates them.
    ''' </summary>
    Public MasterListDir As String = "\My Documents\Valtatia\DRAVITEC\MasterList"
    Public IndicateSyncDir As String = "\My Documents\Valtatia\DRAVITEC\SyncReady"
    Public AssetDir As String = "\My Documents\Valtatia\DRAVITEC\Asset"
    Public LoadRicDir As String = "\My Documents\Valtatia\DRAVITEC\LoadRic"
    Public LoadReceiptDir As String = "\My Documents\Valtatia\DRAVITEC\LoadReceipt"
    Public StocktakeDir As String = "\My Documents\Valtatia\DRAVITEC\Stocktake"
    Public RFIDTagDir As String = "\My Documents\Valtatia\DRAVITEC\RFIDTag"


    Public EnableSyncEmployee As Boolean = True
    Public EnableSyncVehicle As Boolean = True
    Public EnableSyncBuilding As Boolean = True
    Public EnableSyncBinLocation As Boolean = True
    Public EnableSyncEquipment As Boolean = True

    Public AutoCloseSumFormInSecond As Integer = 15

    Public ItemFile As String = ""
    Public RequestorFile As String = ""
    Public AccountFile As String = ""
    Public CostCentreFile As String = ""
    Public FundFile As String = ""
    Public ProjectFile As String = ""
    Public ReasonCodeFile As String = ""
    Public ReceiptShipToFile As String = ""
    Public UnitOFMeasureFile As String = ""
    Public ValidAccLinkFile As String = ""

    Public AssetFile As String = ""
    Public AssetStatusFile As String = ""
    Public AssetWorkAreaFile As String = ""
    Public AssetCriticalFactorFile As String = ""
    Public AssetCostCenterFile As String = ""
    Public AssetCodeFile As String = ""
    Public AssetLocationFile As String = ""
    Public AssetGroupCodeFile As String = ""
    Public AssetManufacturerFile As String = ""
    Public AssetModelFile As String = ""
    Public AssetWorkGroupFile As String = ""


    'Bulk load to FMIS
    Public BulkLoadStocktakeFolder As String = "\\fileserver.example\ACCOUNTS\FMIS\NT_POLL\RIC\RIC_stocktake"
    Public BulkLoadRICFolder As String = "\\fileserver.example\ACCOUNTS\FMIS\NT_POLL\RIC\RIC_dataload"
    Public BulkLoadReceiptFolder As String = "\\fileserver.example\ACCOUNTS\FMIS\NT_POLL\RIC\RIC_dataload"
    Public BulkLoadAssetFolder As String = "\\fileserver.example\ACCOUNTS\FMIS\NT_POLL\RIC\RIC_Asset"

    'Bulk load login
    Public BulkLoadDomain As String = "BELDAZA"
    Public BulkLoadUser As String = "svc-loaduser"
    Public BulkLoadPassword As String = "<BULKLOAD_PASSWORD>"

    Public SyncDataInMinutes As Integer = 10

    'Number of seconds to show last indicate sync (green or red color indicator)
    Public ShowFileDateDelayInSeconds As Integer = 5

    'For syncing
    Public LastSynced As Date = Date.Now

    'RFID Setting
    Public RFIDEnable As Boolean = False
    Public RFIDFolder As String = ""
    Public RFIDEnableTracking As Boolean = False
    Public RFIDDeviceHost As String = "192.168.32.222"
    Public RFIDDevicePort As String = "5084"
    Public RFIDLogFolder As String = "C:\RFIDLog"

    ''' <summary>
    ''' Antennas 1 and 2 each carry an enable flag, a transmit power and a power index, and all six
    ''' values are persisted like every other public field.
    ''' </summary>
    Public RFIDAntenna1Enable As Boolean = True
    Public RFIDAntenna1TransmitPower As Integer = 1000
    Public RFIDAntenna1TransmitPowerIndex As Integer = 0

    Public RFIDAntenna2Enable As Boolean = True
    Public RFIDAntenna2TransmitPower As Integer = 1000
    Public RFIDAntenna2TransmitPowerIndex As Integer = 0

    ''' <summary>
    ''' This is computed on each call rather than stored, and as a read-only property it is not
    ''' written by XmlSerializer, so the location never ends up inside the file itself.
    ''' </summary>
    Public Shared ReadOnly Property SettingsFile() As String
        Get
            ' Shared by all users of the machine, e.g. C:\ProgramData\Valtatia\Fire Emergency
            ' Download Utility\AppSettings.xml on a typical install.
            Return Path.Combine(Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Valtatia\Fire Emergency Download Utility"), "AppSettings.xml")
        End Get
    End Property

    ''' <summary>
    ''' Any exception is passed on to the caller, so a failed save is not reported as done.
    ''' </summary>
    Public Sub SaveSettings()
        Dim ser As System.Xml.Serialization.XmlSerializer
        Dim infoSettingsFile As System.IO.FileInfo = New FileInfo(SettingsFile)
        ' The folder is created first because a FileStream will not create missing directories;
        ' FileMode.Create then truncates any existing file, so shorter XML leaves no stale tail
        ' from an earlier save.
        If infoSettingsFile.Directory.Exists = False Then infoSettingsFile.Directory.Create()
        Using fsSettings As New FileStream(infoSettingsFile.FullName, IO.FileMode.Create)
            ser = New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
            ser.Serialize(fsSettings, Me)
            ' The Using block disposes the stream even when Serialize throws; the explicit Flush
            ' and Close run only on success.
            fsSettings.Flush()
            fsSettings.Close()
        End Using
    End Sub

    ''' <summary>
    ''' This static form writes a given instance to the shared file; any exception is caught and
    ''' dropped, so the caller gets no sign of failure and the file may already have been truncated
    ''' by FileMode.Create.
    ''' </summary>
    Public Shared Sub SaveSettings(ByVal objSettings As clsSettings)
        Try
            Dim ser As System.Xml.Serialization.XmlSerializer
            Dim infoSettingsFile As System.IO.FileInfo = New FileInfo(SettingsFile)
            If infoSettingsFile.Directory.Exists = False Then infoSettingsFile.Directory.Create()
            Using fsSettings As New FileStream(infoSettingsFile.FullName, IO.FileMode.Create)
                ser = New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
                ser.Serialize(fsSettings, objSettings)
                fsSettings.Flush()
                fsSettings.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This works the same as the instance save but targets a caller-chosen path, creating its
    ''' parent folder as needed; failures are swallowed.
    ''' </summary>
    Public Sub SaveSettings(ByVal strPath As String)
        Try
            Dim ser As System.Xml.Serialization.XmlSerializer
            Dim infoSettingsFile As System.IO.FileInfo = New FileInfo(strPath)
            If infoSettingsFile.Directory.Exists = False Then infoSettingsFile.Directory.Create()
            Using fsSettings As New FileStream(infoSettingsFile.FullName, IO.FileMode.Create)
                ser = New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
                ser.Serialize(fsSettings, Me)
                fsSettings.Flush()
                fsSettings.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This static variant combines an explicit instance with an explicit path, with the same
    ''' folder creation and silent failure as the other swallowing overloads.
    ''' </summary>
    Public Shared Sub SaveSettings(ByVal objSettings As clsSettings, ByVal strPath As String)
        Try
            Dim ser As System.Xml.Serialization.XmlSerializer
            Dim infoSettingsFile As System.IO.FileInfo = New FileInfo(strPath)
            If infoSettingsFile.Directory.Exists = False Then infoSettingsFile.Directory.Create()
            Using fsSettings As New FileStream(infoSettingsFile.FullName, IO.FileMode.Create)
                ser = New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
                ser.Serialize(fsSettings, objSettings)
                fsSettings.Flush()
                fsSettings.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When the file is missing or anything in reading it fails, this returns a freshly constructed
    ''' default instance instead of raising an exception.
    ''' </summary>
    Public Shared Function LoadSettings() As clsSettings
        Try
            Dim infoSettingsFile As System.IO.FileInfo = New System.IO.FileInfo(SettingsFile)
            ' The folder is created even though this only reads, so a first run leaves it ready
            ' for a later save to the same location.
            If infoSettingsFile.Directory.Exists = False Then infoSettingsFile.Directory.Create()
            If infoSettingsFile.Exists Then
                Using fsSettings As New FileStream(infoSettingsFile.FullName, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
                    ' XmlSerializer constructs the object before filling it, so field initializers
                    ' run and any element absent from the file keeps its default. For example, a
                    ' file without RFIDAntenna2TransmitPower loads it as 1000, and a file without
                    ' LastSynced gets the time of loading.
                    LoadSettings = DirectCast(ser.Deserialize(fsSettings), clsSettings)
                    fsSettings.Close()
                End Using
            Else
                LoadSettings = New clsSettings
            End If
        Catch ex As Exception
            ' Malformed XML lands here as well; if the caller later saves this default instance,
            ' it overwrites the unreadable file.
            LoadSettings = New clsSettings
        End Try
    End Function

    ''' <summary>
    ''' This opens with FileMode.Open and the default read/write access, whereas the parameterless
    ''' form asks only for read. A file that cannot be opened for writing therefore drops to the
    ''' defaults here.
    ''' </summary>
    Public Shared Function LoadSettings(ByVal strPath As String) As clsSettings
        Try
            Dim infoSettingsFile As System.IO.FileInfo = New System.IO.FileInfo(strPath)
            If infoSettingsFile.Directory.Exists = False Then infoSettingsFile.Directory.Create()
            If infoSettingsFile.Exists Then
                Using fsSettings As New FileStream(infoSettingsFile.FullName, IO.FileMode.Open)
                    Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
                    LoadSettings = DirectCast(ser.Deserialize(fsSettings), clsSettings)
                    fsSettings.Close()
                End Using
            Else
                LoadSettings = New clsSettings
            End If
        Catch ex As Exception
            LoadSettings = New clsSettings
        End Try
    End Function

End Class
