Imports System.Threading

Imports Symbol.RFID3
Imports Symbol.RFID3.Events

''' <summary>
''' Keeps at most one Tag per ID, since a tag is added only when no entry with that ID exists.
''' Events are raised after the list lock is released, so handlers never run while the list is
''' locked.
''' </summary>
Public Class RfidFX7500
    Implements IRfidReader, IDisposable

#Region " Events "

    Public Event DeviceDisconnected(ByVal sender As Object, ByVal e As EventArgs) Implements IRfidReader.DeviceDisconnected
    Public Event TagFound(ByVal sender As Object, ByVal e As TagEventArgs) Implements IRfidReader.TagFound
    Public Event TagAdded(ByVal sender As Object, ByVal e As TagEventArgs) Implements IRfidReader.TagAdded
    Public Event TagUpdated(ByVal sender As Object, ByVal e As TagEventArgs) Implements IRfidReader.TagUpdated
    Public Event TagRemoved(ByVal sender As Object, ByVal e As TagEventArgs) Implements IRfidReader.TagRemoved
    Public Event BestTagUpdated(ByVal sender As Object, ByVal e As TagEventArgs) Implements IRfidReader.BestTagUpdated
    Public Event ThresholdUpdated(ByVal sender As Object, ByVal e As EventArgs) Implements IRfidReader.ThresholdUpdated

#End Region

#Region " Member Variables "

    Private m_rrReader As RFIDReader
    Private m_blnDisposed As Boolean

    Private m_lstTags As List(Of Tag) = New List(Of Tag)()
    ''' <summary>
    ''' Starts ticking at construction, before Open is called, every 100 ms after a 100 ms delay.
    ''' </summary>
    Private m_tTagTimer As System.Threading.Timer = New System.Threading.Timer(New TimerCallback(AddressOf TagTimerCallback), _
                                             Nothing, 100, 100)

    Private m_strReaderHost As String
    Private m_strReaderPort As String
    ''' <summary>
    ''' Counted in timer ticks. For example, 50 ticks of 100 ms drop a tag after about 5 seconds
    ''' without a read.
    ''' </summary>
    Private m_intTagTimeout As Integer = 50
    Private m_tBestTag As Tag = Nothing
    ''' <summary>
    ''' Compared with &gt;=, so a tag at exactly -60 counts as above the threshold.
    ''' </summary>
    Private m_intThreshold As Integer = -60

#End Region

#Region " Class Properties "

    Public Property TagTimeout As Integer Implements IRfidReader.TagTimeout
        Get
            SyncLock (Me)
                Return m_intTagTimeout
            End SyncLock
        End Get
        Set(value As Integer)
            SyncLock (Me)
                m_intTagTimeout = value
            End SyncLock
        End Set
    End Property

    Public ReadOnly Property BestTag As Tag Implements IRfidReader.BestTag
        Get
            SyncLock (Me)
                Return m_tBestTag
            End SyncLock
        End Get
    End Property

    Public Property Threshold As Integer Implements IRfidReader.Threshold
        Get
            SyncLock (Me)
                Return m_intThreshold
            End SyncLock
        End Get
        Set(value As Integer)
            SyncLock (Me)
                m_intThreshold = value
            End SyncLock
            ' Raised outside the lock. The best tag is then recomputed so its AboveThreshold flag
            ' reflects the new value.
            RaiseEvent ThresholdUpdated(Me, EventArgs.Empty)
            UpdateBestTag()
        End Set
    End Property

    Public ReadOnly Property Device As RFIDReader Implements IRfidReader.Device
        Get
            SyncLock (Me)
                Return m_rrReader
            End SyncLock
        End Get
    End Property

#End Region

#Region " Constructors "

    Public Sub New(strReaderHost As String)
        m_strReaderHost = strReaderHost
        ' Used when no port is given.
        m_strReaderPort = "5084"
    End Sub

    Public Sub New(strReaderHost As String, strReaderPort As String)
        m_strReaderHost = strReaderHost
        m_strReaderPort = strReaderPort
    End Sub

#End Region

#Region " Methods "

    Public Sub Perform() Implements IRfidReader.Perform
        If Not (m_rrReader Is Nothing) Then
            If (m_rrReader.IsConnected) Then
                ' Does nothing until Open has connected the reader.
                m_rrReader.Actions.Inventory.Perform()
            End If
        End If
    End Sub

    Public Sub Perform(pFilter As PostFilter, tInfo As TriggerInfo, antInfo As AntennaInfo) Implements IRfidReader.Perform
        If Not (m_rrReader Is Nothing) Then
            If (m_rrReader.IsConnected) Then
                m_rrReader.Actions.Inventory.Perform(pFilter, tInfo, antInfo)
            End If
        End If
    End Sub

    Public Sub Open() Implements IRfidReader.Open
        If (m_rrReader Is Nothing) Then
            ' CUInt throws if the port string is not numeric. Calling Open again while a reader
            ' exists does nothing.
            m_rrReader = New RFIDReader(m_strReaderHost, CUInt(m_strReaderPort), 2000)
            Try
                m_rrReader.Connect()
            Catch
                m_rrReader = Nothing
                Throw
            End Try

            AddHandler m_rrReader.Events.ReadNotify, AddressOf OnRead
            AddHandler m_rrReader.Events.StatusNotify, AddressOf OnStatus

            ' OnRead takes TagData from every read event, so tag data has to be attached to read
            ' events.
            m_rrReader.Events.AttachTagDataWithReadEvent = True
        End If
    End Sub

    Public Sub Close() Implements IRfidReader.Close
        If (Not (m_rrReader) Is Nothing) Then
            If (m_rrReader.IsConnected) Then
                ' Errors here are ignored so that the handlers are still detached and Disconnect
                ' is still tried.
                Try
                    m_rrReader.Actions.Inventory.[Stop]()
                    m_rrReader.Events.AttachTagDataWithReadEvent = False
                Catch ex As Exception
                End Try
            End If

            RemoveHandler m_rrReader.Events.ReadNotify, AddressOf OnRead
            RemoveHandler m_rrReader.Events.StatusNotify, AddressOf OnStatus

            Try
                m_rrReader.Disconnect()
            Catch ex As Exception
            End Try
            ' Clearing the reader lets a later Open create a new connection.
            m_rrReader = Nothing
        End If
    End Sub

    ''' <summary>
    ''' TagFound is raised last, after TagAdded or TagUpdated and BestTagUpdated, and always with
    ''' AboveThreshold set to False.
    ''' </summary>
    Private Sub OnRead(sender As Object, e As ReadEventArgs)

        ' A tag has been read so add or update it in our tag list
        Dim tTag As Tag = AddUpdateTag(e.ReadEventData.TagData.TagID, e.ReadEventData.TagData.AntennaID, _
                       e.ReadEventData.TagData.PeakRSSI, Me.TagTimeout)

        ' Raise the external TagFound event
        RaiseEvent TagFound(Me, New TagEventArgs(tTag, False))
    End Sub

    ''' <summary>
    ''' Any status event that finds the reader no longer connected is treated as a disconnect.
    ''' </summary>
    Private Sub OnStatus(sender As Object, e As StatusEventArgs)
        If Not (m_rrReader Is Nothing) Then
            If Not (m_rrReader.IsConnected) Then

                ' The device has been disconnected so close the reader object
                Me.Close()
                RaiseEvent DeviceDisconnected(Me, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub TagTimerCallback(state As Object)
        RunTagTimer()
    End Sub

    Private Function AddUpdateTag(strTagID As String, intAntennaID As Integer, intRSSI As Integer, intTimeout As Integer) As Tag
        Dim tBuffer As Tag = Nothing
        Dim tExisting As Tag = Nothing
        Dim tUpdated As Tag = Nothing
        Dim blnDifferentAntenna As Boolean = False

        ' Look for a tag with the same ID in our tag list.  If it exists, update some of the tag 
        ' properties.  If not, add it to the list so we can update the best tag information and 
        ' raise the appropriate events.
        SyncLock (m_lstTags)
            For Each tBuffer In m_lstTags

                ' If the two tags have the same ID then update the properties for the existing 
                ' tag with the values from the new tag.  Keep a reference to the updated tag.
                If (tBuffer.TagID = strTagID) Then
                    tExisting = tBuffer
                    ' The antenna change is noted before the new value overwrites the old one.
                    If Not (tBuffer.AntennaID = intAntennaID) Then
                        blnDifferentAntenna = True
                    End If

                    tBuffer.AntennaID = intAntennaID
                    tBuffer.RSSI = intRSSI
                    ' Refreshing Timeout restarts the countdown, so a tag read at least once per
                    ' timeout window stays in the list.
                    tBuffer.Timeout = intTimeout
                End If
            Next

            If (tExisting Is Nothing) Then

                ' The tag being updated is not in our list, so add it
                tBuffer = New Tag(strTagID, intAntennaID, intRSSI, intTimeout)
                m_lstTags.Add(tBuffer)
            End If
        End SyncLock

        ' TagUpdated or TagAdded is raised before BestTagUpdated from UpdateBestTag.
        If Not (tExisting Is Nothing) Then

            ' The tag being updated already existed in our list, so raise the appropriate event
            RaiseEvent TagUpdated(Me, New TagEventArgs(tExisting, (tExisting.RSSI >= Me.Threshold), blnDifferentAntenna))
            tUpdated = tExisting
        ElseIf Not (tBuffer Is Nothing) Then

            ' The tag being updated is a new tag, so raise the appropriate event
            RaiseEvent TagAdded(Me, New TagEventArgs(tBuffer, (tBuffer.RSSI >= Me.Threshold)))
            tUpdated = tBuffer
        End If

        ' Recomputed on every read, so BestTagUpdated fires once per read even when the best tag
        ' has not changed.
        UpdateBestTag()

        Return tUpdated
    End Function

    Private Sub RunTagTimer()
        Dim tCurrent As Tag
        Dim lstRemoval As List(Of Tag) = New List(Of Tag)()
        Dim blnUpdateBest As Boolean

        ' Update the timeout of each tag in our list.  If the timeout reaches zero then flag the
        ' tags for removal
        SyncLock (m_lstTags)
            For Each tCurrent In m_lstTags
                tCurrent.Timeout -= 1
                ' Using <= also removes a tag whose timeout started at zero or below on the next
                ' tick.
                If (tCurrent.Timeout <= 0) Then
                    lstRemoval.Add(tCurrent)
                End If
            Next

            ' Remove any tags that have reached the specified timeout from our tag list
            For Each tCurrent In lstRemoval
                ' Removal happens in a second pass because the list cannot change while For Each
                ' is enumerating it.
                m_lstTags.Remove(tCurrent)

                ' If we are removing the best tag, flag that an update is required
                If (tCurrent Is m_tBestTag) Then
                    blnUpdateBest = True
                End If
            Next
        End SyncLock

        ' Recomputed before TagRemoved fires, so handlers already see the replacement in BestTag.
        ' This only happens when the removed tag was the best one.
        If (blnUpdateBest = True) Then
            UpdateBestTag()
        End If

        For Each tCurrent In lstRemoval
            ' The flag uses the removed tag's last RSSI against the current threshold.
            RaiseEvent TagRemoved(Me, New TagEventArgs(tCurrent, (tCurrent.RSSI >= Me.Threshold)))
        Next
    End Sub

    Private Sub UpdateBestTag()

        ' Loop through all tags in the tag list and find the reference to the tag with the highest RSSI            
        Dim tCurrent As Tag
        ' Starting at Integer.MinValue lets any RSSI win. When RSSI values are equal, the earlier
        ' tag in the list is kept.
        Dim intBestRSSI As Integer = Integer.MinValue

        Dim tBestTag As Tag = Nothing
        SyncLock (m_lstTags)
            For Each tCurrent In m_lstTags
                If (tCurrent.RSSI > intBestRSSI) Then
                    intBestRSSI = tCurrent.RSSI
                    tBestTag = tCurrent
                End If
            Next
        End SyncLock

        ' Update the new best tag reference with mutually exclusive access
        SyncLock (Me)
            m_tBestTag = tBestTag
        End SyncLock

        If Not (tBestTag Is Nothing) Then
            If (tBestTag.RSSI >= Me.Threshold) Then
                RaiseEvent BestTagUpdated(Me, New TagEventArgs(tBestTag, True))
            Else
                RaiseEvent BestTagUpdated(Me, New TagEventArgs(tBestTag, False))
            End If
        Else
            ' An empty list still raises BestTagUpdated, with Tag set to Nothing.
            RaiseEvent BestTagUpdated(Me, New TagEventArgs(Nothing, False))
        End If
    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not (m_blnDisposed) Then
            If (disposing) Then
                Me.Close()
                m_tTagTimer.Dispose()
            End If
        End If

        ' Close runs only through Dispose(True), and only on the first call. Later calls do
        ' nothing.
        m_blnDisposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
