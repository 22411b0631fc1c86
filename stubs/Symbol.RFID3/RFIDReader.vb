' Stand-in for the Zebra FX7500 reader's host API (Symbol.RFID3): the reader is a TCP peer at
' host:port that sends one tag read a line, "TagID,AntennaID,PeakRSSI". While an inventory runs,
' each line raises Events.ReadNotify on the connection's own thread; when the peer closes the
' connection IsConnected turns False and Events.StatusNotify is raised. Antenna configs keep their
' TransmitPowerIndex; ReaderCapabilities lists the power levels in 100*dBm.
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Namespace Symbol.RFID3

    Public Class RFIDReader
        Private m_strHostName As String
        Private m_intPort As UInteger
        Private m_intTimeoutMs As UInteger
        Private m_tcpClient As TcpClient
        Private m_blnConnected As Boolean
        Private m_objEvents As New Global.Symbol.RFID3.Events.ReaderEvents()
        Private m_objActions As New ReaderActions()
        Private m_objCapabilities As New ReaderCapabilitiesInfo()
        Private m_objConfig As ReaderConfig

        Public Sub New(ByVal strHostName As String, ByVal intPort As UInteger, ByVal intTimeoutMs As UInteger)
            m_strHostName = strHostName
            m_intPort = intPort
            m_intTimeoutMs = intTimeoutMs
            m_objConfig = New ReaderConfig(m_objCapabilities)
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return m_blnConnected
            End Get
        End Property

        Public ReadOnly Property Events As Global.Symbol.RFID3.Events.ReaderEvents
            Get
                Return m_objEvents
            End Get
        End Property

        Public ReadOnly Property Actions As ReaderActions
            Get
                Return m_objActions
            End Get
        End Property

        Public ReadOnly Property Config As ReaderConfig
            Get
                Return m_objConfig
            End Get
        End Property

        Public ReadOnly Property ReaderCapabilities As ReaderCapabilitiesInfo
            Get
                Return m_objCapabilities
            End Get
        End Property

        ' A refused connection throws the SocketException; no answer within the timeout throws too.
        Public Sub Connect()
            Dim tcp As New TcpClient()
            Dim ar As IAsyncResult = tcp.BeginConnect(m_strHostName, CInt(m_intPort), Nothing, Nothing)
            If Not ar.AsyncWaitHandle.WaitOne(If(m_intTimeoutMs = 0, Timeout.Infinite, CInt(m_intTimeoutMs))) Then
                tcp.Close()
                Throw New TimeoutException("No answer from reader " & m_strHostName & ":" & m_intPort)
            End If
            Try
                tcp.EndConnect(ar)
            Catch
                tcp.Close()
                Throw
            End Try
            m_tcpClient = tcp
            m_blnConnected = True
            Dim thRead As New Thread(Sub() ReadLines(tcp))
            thRead.IsBackground = True
            thRead.Start()
        End Sub

        Public Sub Disconnect()
            Dim tcp As TcpClient = m_tcpClient
            m_tcpClient = Nothing
            m_blnConnected = False
            m_objActions.Inventory.Stop()
            If tcp IsNot Nothing Then tcp.Close()
        End Sub

        Private Sub ReadLines(ByVal tcp As TcpClient)
            Try
                Using sr As New StreamReader(tcp.GetStream())
                    Dim strLine As String = sr.ReadLine()
                    While strLine IsNot Nothing
                        OnLine(strLine)
                        strLine = sr.ReadLine()
                    End While
                End Using
            Catch ex As IOException
            Catch ex As ObjectDisposedException
            End Try
            ' Only a connection the peer closed is reported; Disconnect has already cleared m_tcpClient.
            If tcp Is m_tcpClient Then
                m_tcpClient = Nothing
                m_blnConnected = False
                tcp.Close()
                m_objEvents.OnStatus(Me)
            End If
        End Sub

        Private Sub OnLine(ByVal strLine As String)
            Dim astrField() As String = strLine.Trim().Split(","c)
            Dim intAntennaID As UShort
            Dim intRSSI As Short
            If astrField.Length < 3 OrElse astrField(0).Trim() = "" Then Return
            If Not UShort.TryParse(astrField(1).Trim(), intAntennaID) Then Return
            If Not Short.TryParse(astrField(2).Trim(), intRSSI) Then Return
            If Not m_objActions.Inventory.Accepts(intAntennaID) Then Return
            m_objEvents.OnRead(Me, New TagData(astrField(0).Trim(), intAntennaID, intRSSI))
        End Sub
    End Class

    Public Class TagData
        Private m_strTagID As String
        Private m_intAntennaID As UShort
        Private m_intPeakRSSI As Short

        Friend Sub New(ByVal strTagID As String, ByVal intAntennaID As UShort, ByVal intPeakRSSI As Short)
            m_strTagID = strTagID
            m_intAntennaID = intAntennaID
            m_intPeakRSSI = intPeakRSSI
        End Sub

        Public ReadOnly Property TagID As String
            Get
                Return m_strTagID
            End Get
        End Property

        Public ReadOnly Property AntennaID As UShort
            Get
                Return m_intAntennaID
            End Get
        End Property

        Public ReadOnly Property PeakRSSI As Short
            Get
                Return m_intPeakRSSI
            End Get
        End Property
    End Class

    Public Class ReaderActions
        Private m_objInventory As New Inventory()

        Public ReadOnly Property Inventory As Inventory
            Get
                Return m_objInventory
            End Get
        End Property
    End Class

    Public Class Inventory
        Private m_blnRunning As Boolean
        Private m_aintAntennaID() As UShort

        ' Reads from every antenna.
        Public Sub Perform()
            Perform(Nothing, Nothing, Nothing)
        End Sub

        ' Only the antennas in antInfo.AntennaID, when antInfo is given; filter and trigger are not used.
        Public Sub Perform(ByVal pFilter As PostFilter, ByVal tInfo As TriggerInfo, ByVal antInfo As AntennaInfo)
            m_aintAntennaID = If(antInfo Is Nothing, Nothing, antInfo.AntennaID)
            m_blnRunning = True
        End Sub

        Public Sub [Stop]()
            m_blnRunning = False
        End Sub

        Friend Function Accepts(ByVal intAntennaID As UShort) As Boolean
            If Not m_blnRunning Then Return False
            Dim aintAntennaID() As UShort = m_aintAntennaID
            Return aintAntennaID Is Nothing OrElse Array.IndexOf(aintAntennaID, intAntennaID) >= 0
        End Function
    End Class

    Public Class AntennaInfo
        Public Property AntennaID As UShort()
    End Class

    Public Class PostFilter
    End Class

    Public Class TriggerInfo
    End Class

    Public Class ReaderCapabilitiesInfo
        Private m_aintLevels() As Integer

        ' 10.00 dBm to 30.00 dBm in steps of 0.10 dBm.
        Public ReadOnly Property TransmitPowerLevelValues As Integer()
            Get
                If m_aintLevels Is Nothing Then
                    ' A fixed table built on first use; in the real Symbol.RFID3 API this list
                    ' comes from the capabilities the connected reader reports, so its length and
                    ' values depend on the device.
                    m_aintLevels = Enumerable.Range(0, 201).Select(Function(i) 1000 + i * 10).ToArray()
                End If
                Return m_aintLevels
            End Get
        End Property
    End Class

    Public Class ReaderConfig
        Private m_objAntennas As Antennas

        Friend Sub New(ByVal objCapabilities As ReaderCapabilitiesInfo)
            m_objAntennas = New Antennas(objCapabilities)
        End Sub

        Public ReadOnly Property Antennas As Antennas
            Get
                Return m_objAntennas
            End Get
        End Property
    End Class

    Public Class Antennas
        Private m_objCapabilities As ReaderCapabilitiesInfo
        Private m_dicAntenna As New Dictionary(Of Integer, Antenna)

        Friend Sub New(ByVal objCapabilities As ReaderCapabilitiesInfo)
            m_objCapabilities = objCapabilities
        End Sub

        Default Public ReadOnly Property Item(ByVal intAntennaID As Integer) As Antenna
            Get
                SyncLock m_dicAntenna
                    If Not m_dicAntenna.ContainsKey(intAntennaID) Then m_dicAntenna(intAntennaID) = New Antenna(m_objCapabilities)
                    Return m_dicAntenna(intAntennaID)
                End SyncLock
            End Get
        End Property

        Public Class Config
            Public Property TransmitPowerIndex As UShort
        End Class

        Public Class Antenna
            Private m_objCapabilities As ReaderCapabilitiesInfo
            Private m_intTransmitPowerIndex As UShort

            Friend Sub New(ByVal objCapabilities As ReaderCapabilitiesInfo)
                m_objCapabilities = objCapabilities
            End Sub

            ' A copy: changes take effect through SetConfig.
            Public Function GetConfig() As Config
                Return New Config With {.TransmitPowerIndex = m_intTransmitPowerIndex}
            End Function

            Public Sub SetConfig(ByVal cfgAntenna As Config)
                If cfgAntenna.TransmitPowerIndex >= m_objCapabilities.TransmitPowerLevelValues.Length Then
                    Throw New ArgumentOutOfRangeException("TransmitPowerIndex")
                End If
                m_intTransmitPowerIndex = cfgAntenna.TransmitPowerIndex
            End Sub
        End Class
    End Class

End Namespace

Namespace Symbol.RFID3.Events

    Public Class ReaderEvents
        Public Event ReadNotify(ByVal sender As Object, ByVal e As ReadEventArgs)
        Public Event StatusNotify(ByVal sender As Object, ByVal e As StatusEventArgs)

        ' Without it a read event carries no TagData.
        Public Property AttachTagDataWithReadEvent As Boolean

        Friend Sub OnRead(ByVal sender As Object, ByVal tdTag As TagData)
            RaiseEvent ReadNotify(sender, New ReadEventArgs(New ReadEventData(If(AttachTagDataWithReadEvent, tdTag, Nothing))))
        End Sub

        Friend Sub OnStatus(ByVal sender As Object)
            ' The arguments carry no event data in this stub, unlike the real Symbol.RFID3
            ' StatusEventArgs, whose StatusEventData gives the event type, such as a
            ' disconnection.
            RaiseEvent StatusNotify(sender, New StatusEventArgs())
        End Sub
    End Class

    Public Class ReadEventData
        Private m_tdTag As TagData

        Friend Sub New(ByVal tdTag As TagData)
            m_tdTag = tdTag
        End Sub

        Public ReadOnly Property TagData As TagData
            Get
                Return m_tdTag
            End Get
        End Property
    End Class

    Public Class ReadEventArgs
        Inherits EventArgs
        Private m_redData As ReadEventData

        Friend Sub New(ByVal redData As ReadEventData)
            m_redData = redData
        End Sub

        Public ReadOnly Property ReadEventData As ReadEventData
            Get
                Return m_redData
            End Get
        End Property
    End Class

    ' Raised when the reader's connection is lost.
    Public Class StatusEventArgs
        Inherits EventArgs
    End Class

End Namespace
