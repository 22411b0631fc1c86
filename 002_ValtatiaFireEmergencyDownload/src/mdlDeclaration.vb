''' <summary>
''' Holds the application's shared state as public module-level fields that the whole program can
''' see: a device connection status with its enum, a flag for a new sync file, connection strings,
''' device and bulk-load folder paths, master-data file names, bulk-load credentials, timing values
''' and the application folder. Nothing here enforces locking or an order of assignment. String
''' fields without an initializer hold Nothing until they are set.
''' </summary>
Module mdlDeclaration

    ''' <summary>
    ''' The members have fixed integer values from 0 to 4, so stored or compared numbers stay the
    ''' same even if the members are reordered.
    ''' </summary>
    Public Enum DeveiceConnStatus As Integer
        ProgramStart = 0
        JustDisconnected = 1
        Disconnected = 2
        NewConnection = 3
        Connected = 4
    End Enum

    ''' <summary>
    ''' Starts at ProgramStart, whose value is 0.
    ''' </summary>
    Public g_DeviceSynchronised As DeveiceConnStatus = DeveiceConnStatus.ProgramStart

    Public g_blnHasNewSyncFile As Boolean = False

    Public Const g_strAppSettingFileName As String = "AppSettings.xml"
    Public Const g_AdminPassword As String = "<admin-password>"

    Public g_strSQLCEConnectionString As String

    Public g_strConnectionString As String
    Public g_strDeviceMasterListDir As String
    Public g_strDeviceIndicateSyncDir As String
    Public g_strDeviceAssetDir As String
    Public g_strDeviceLoadRicDir As String
    Public g_strDeviceLoadReceiptDir As String
    Public g_strDeviceStocktakeDir As String
    Public g_strDeviceRFIDTagDir As String
    Public g_strItemFile As String
    Public g_strRequestorFile As String
    Public g_strAccountFile As String
    Public g_strCostCentreFile As String
    Public g_strFundFile As String
    Public g_strProjectFile As String
    Public g_strReasonCodeFile As String
    Public g_strReceiptShipToFile As String
    Public g_strUnitOFMeasureFile As String
    Public g_strValidAccLinkFile As String

    ''' <summary>
    ''' These asset file names start as empty strings, unlike the fields above, which start as
    ''' Nothing; calling a method such as Length works on an empty string but fails on Nothing.
    ''' </summary>
    Public g_strAssetFile As String = ""
    Public g_strAssetStatusFile As String = ""
    Public g_strAssetWorkAreaFile As String = ""
    Public g_strAssetCriticalFactorFile As String = ""
    Public g_strAssetCostCenterFile As String = ""
    Public g_strAssetCodeFile As String = ""
    Public g_strAssetLocationFile As String = ""
    Public g_strAssetGroupCodeFile As String = ""
    Public g_strAssetManufacturerFile As String = ""
    Public g_strAssetModelFile As String = ""
    Public g_strAssetWorkGroupFile As String = ""

    Public g_strBulkLoadStocktakeFolder As String
    Public g_strBulkLoadRICFolder As String
    Public g_strBulkLoadReceiptFolder As String
    Public g_strBulkLoadDomain As String
    Public g_strBulkLoadUser As String
    Public g_strBulkLoadPass As String
    Public g_strBulkLoadAssetFolder As String
    Public g_intSyncDataInMinutes As Integer = 0
    Public g_intShowFileDateDelayInSeconds As Integer = 5

    Friend ReadOnly Property GetAppPath() As String
        Get
            ' Uses the location of the executing assembly's file, so the result is the folder
            ' holding that assembly, not the current working directory.
            Return System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location)
        End Get
    End Property

End Module
