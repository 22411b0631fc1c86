' Defines the members of an RFID reader wrapper around a Symbol.RFID3 RFIDReader: Open and Close,
' two Perform overloads, the best tag, timeout and threshold settings, and events for tag
' additions, updates, removals, finds, best-tag changes, threshold changes and disconnects.
Imports Symbol.RFID3

Public Interface IRfidReader
    Event BestTagUpdated(ByVal sender As Object, ByVal e As TagEventArgs)
    Event DeviceDisconnected(ByVal sender As Object, ByVal e As System.EventArgs)
    Event TagAdded(ByVal sender As Object, ByVal e As TagEventArgs)
    Event TagUpdated(ByVal sender As Object, ByVal e As TagEventArgs)
    Event TagRemoved(ByVal sender As Object, ByVal e As TagEventArgs)
    Event TagFound(ByVal sender As Object, ByVal e As TagEventArgs)
    Event ThresholdUpdated(ByVal sender As Object, ByVal e As System.EventArgs)


    Sub Open()
    Sub Close()
    Sub Perform()
    Sub Perform(ByVal pFilter As PostFilter, ByVal tInfo As TriggerInfo, ByVal antInfo As AntennaInfo)


    ReadOnly Property Device() As RFIDReader
    ReadOnly Property BestTag() As Tag
    Property TagTimeout() As Integer
    Property Threshold() As Integer
End Interface
