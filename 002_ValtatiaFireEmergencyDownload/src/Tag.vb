Imports Symbol.RFID3.Events
Imports Symbol.RFID3

''' <summary>
''' Holds one tag's last reading. The setters are Friend, so only code in this assembly, such as the
''' reader's tag list, can change the values.
''' </summary>
Public Class Tag

#Region " Member Variables "

    Private m_strTagID As String
    Private m_intRSSI As Integer
    ''' <summary>
    ''' Counts down once per reader timer tick. The tag is dropped when it reaches zero or below.
    ''' </summary>
    Private m_intTimeout As Integer
    Private m_intAntennaID As Integer

#End Region

#Region " Class Properties "

    ' Tag IDs are read-only
    Public ReadOnly Property TagID() As String
        Get
            SyncLock (Me)
                Return m_strTagID
            End SyncLock
        End Get
    End Property

    ' Antenna IDs are read-write and can be updated by tag objects
    Public Property AntennaID() As Integer
        Get
            SyncLock (Me)
                Return m_intAntennaID
            End SyncLock
        End Get
        Friend Set(ByVal value As Integer)
            SyncLock (Me)
                m_intAntennaID = value
            End SyncLock
        End Set
    End Property

    ' Tag RSSIs are read-write and can be updated by tag objects
    Public Property RSSI() As Integer
        Get
            SyncLock (Me)
                Return m_intRSSI
            End SyncLock
        End Get
        Friend Set(ByVal value As Integer)
            SyncLock (Me)
                m_intRSSI = value
            End SyncLock
        End Set
    End Property

    ' Tag timeouts are read-write and can be updated by tag objects
    Public Property Timeout() As Integer
        Get
            SyncLock (Me)
                Return m_intTimeout
            End SyncLock
        End Get
        Friend Set(ByVal value As Integer)
            SyncLock (Me)
                m_intTimeout = value
            End SyncLock
        End Set
    End Property

#End Region

#Region " Constructors "

    ' Internal constructor for initalizing a new tag object
    Friend Sub New(ByVal strTagID As String, ByVal intAntennaID As Integer, ByVal intRSSI As Integer, ByVal intTimeout As Integer)
        ' No lock is taken here because the object is not yet visible to other threads.
        m_strTagID = strTagID
        m_intAntennaID = intAntennaID
        m_intRSSI = intRSSI
        m_intTimeout = intTimeout
    End Sub

#End Region

End Class
