''' <summary>
''' Lets the user choose a transmit power for one antenna and watch which tags the reader reports at
''' that power. On load it opens the reader and writes the power index from the constructor into
''' that antenna's config. It fills the combo box from the reader's power levels and passes Perform
''' an AntennaInfo naming only that antenna. Reader tag events are moved onto the UI thread and kept
''' in m_listTags, whose order matches the rows of lvTags. Set writes a new level to the antenna,
''' the caller reads TransmitPower and TransmitPowerIndex afterwards, and closing the form closes
''' and releases the reader.
''' </summary>
Public Class frmRFIDCalibrate
	''' <summary>
	''' WithEvents wires the Handles clauses below to this field, so replacing or clearing the
	''' reader changes which object raises the tag events.
	''' </summary>
	Private WithEvents m_rrRfid As RfidFX7500
	''' <summary>
	''' Index i here is used as row i of lvTags by OnTagUpdated, so tags and rows are added and
	''' removed together.
	''' </summary>
	Private m_listTags As List(Of Tag)
	Private m_intTX As Integer
	Private m_intTXIndex As Integer
	Private m_intAntennaID As Integer

	''' <summary>
	''' An existing reader object is reused rather than created again on each call.
	''' </summary>
	Private Sub EnableRFIDReader()
		If m_rrRfid Is Nothing Then
			m_rrRfid = New RfidFX7500(g_AppSettings.RFIDDeviceHost)
		End If

		m_rrRfid.Open()

		' Reads the full antenna config before changing it, so that only TransmitPowerIndex
		' changes and the antenna's other settings are written back as they were.
		Dim cfgAnt As Symbol.RFID3.Antennas.Config = m_rrRfid.Device.Config.Antennas(m_intAntennaID).GetConfig()
		cfgAnt.TransmitPowerIndex = m_intTXIndex
		m_rrRfid.Device.Config.Antennas(m_intAntennaID).SetConfig(cfgAnt)

		' A one-element array: antenna 1 gives {1}, so the reader uses only the antenna being
		' calibrated.
		Dim selectedAntennas() As UShort = {m_intAntennaID}
		Dim ainfo = New Symbol.RFID3.AntennaInfo()
		ainfo.AntennaID = selectedAntennas
		m_rrRfid.Perform(Nothing, Nothing, ainfo)
	End Sub

	Private Sub DisableRFIDReader()
		If m_rrRfid IsNot Nothing Then
			m_rrRfid.Close()
			m_rrRfid.Dispose()
			' Letting go of the reader detaches its events: its tag timer goes on and would call this closed form.
			m_rrRfid = Nothing
		End If
	End Sub

	''' <summary>
	''' Stays 0 until Set is clicked, because only btnSet_Click stores a level; the constructor
	''' supplies only the index.
	''' </summary>
	Public Property TransmitPower() As Integer
		Get
			Return m_intTX
		End Get
		Set(ByVal value As Integer)
			m_intTX = value
		End Set
	End Property

	Public Property TransmitPowerIndex() As Integer
		Get
			Return m_intTXIndex
		End Get
		Set(ByVal value As Integer)
			m_intTXIndex = value
		End Set
	End Property

	''' <summary>
	''' The index is a position in the reader's list of power levels, not a power value.
	''' </summary>
	Public Sub New(ByVal intTransmitPowerIndex As Integer, ByVal intAntennaID As Integer)
		Me.InitializeComponent()
		m_intTXIndex = intTransmitPowerIndex
		m_intAntennaID = intAntennaID
	End Sub

	Private Sub frmRFIDCalibrate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Try
			EnableRFIDReader()
			For Each antTxLevel As Integer In m_rrRfid.Device.ReaderCapabilities.TransmitPowerLevelValues
				cboRFIDAntTransmitPower.Items.Add(antTxLevel)
			Next
			' Combo positions match the reader's level indexes, so 3 selects the fourth listed
			' level; an out-of-range index throws here and is rethrown.
			cboRFIDAntTransmitPower.SelectedIndex = m_intTXIndex
			m_listTags = New List(Of Tag)()
		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	Private Sub btnStartReading_Click(ByVal sender As Object, ByVal e As System.EventArgs)
	End Sub

	Private Delegate Sub OnTagAddedDelegate(ByVal tTag As Tag)
	''' <summary>
	''' The first pass on a reader thread reposts itself to the UI thread without waiting. A tag
	''' already in m_listTags, by Tag's equality, adds no row.
	''' </summary>
	Private Sub OnTagAdded(ByVal tTag As Tag)
		If Me.InvokeRequired Then
			BeginInvoke(New OnTagAddedDelegate(AddressOf OnTagAdded), New Object() {tTag})
		Else
			If (Not m_listTags.Contains(tTag)) Then
				m_listTags.Add(tTag)

				' add the tag to the list
				Dim lviTagRow As New ListViewItem(tTag.TagID)
				lviTagRow.Name = tTag.TagID

				Dim sbiTemp As ListViewItem.ListViewSubItem = New ListViewItem.ListViewSubItem(lviTagRow, tTag.AntennaID)
				sbiTemp.Name = "AntennaID"
				lviTagRow.SubItems.Add(sbiTemp)

				sbiTemp = New ListViewItem.ListViewSubItem(lviTagRow, tTag.RSSI.ToString())
				sbiTemp.Name = "RSSI"
				lviTagRow.SubItems.Add(sbiTemp)

				sbiTemp = New ListViewItem.ListViewSubItem(lviTagRow, "1")
				sbiTemp.Name = "TagCount"
				lviTagRow.SubItems.Add(sbiTemp)

				lvTags.Items.Add(lviTagRow)
			End If
		End If
	End Sub

	Private Delegate Sub OnTagUpdatedDelegate(ByVal tTag As Tag)
	Private Sub OnTagUpdated(ByVal tTag As Tag)
		If Me.InvokeRequired Then
			BeginInvoke(New OnTagUpdatedDelegate(AddressOf OnTagUpdated), New Object() {tTag})
		Else
			If m_listTags.Contains(tTag) Then
				Dim idx As Integer = m_listTags.IndexOf(tTag)
				Dim lviTag As ListViewItem = lvTags.Items(idx)
				' The count is kept as text in the row: "4" is read, becomes 5 and is written
				' back.
				Dim cnt As Integer = CInt(lviTag.SubItems("TagCount").Text)
				cnt = cnt + 1
				lviTag.SubItems("TagCount").Text = cnt
			End If
		End If
	End Sub

	Private Delegate Sub OnTagRemovedDelegate(ByVal tTag As Tag)
	Private Sub OnTagRemoved(ByVal tTag As Tag)
		If Me.InvokeRequired Then
			BeginInvoke(New OnTagRemovedDelegate(AddressOf OnTagRemoved), New Object() {tTag})
		Else
			m_listTags.Remove(tTag)
			' The row is found by its tag ID key, so removal does not depend on list position.
			If lvTags.Items.ContainsKey(tTag.TagID) Then
				lvTags.Items.RemoveByKey(tTag.TagID)
			End If
		End If
	End Sub

	Private Sub m_rRfid_TagAdded(ByVal sender As Object, ByVal e As TagEventArgs) Handles m_rrRfid.TagAdded
		OnTagAdded(e.Tag)
	End Sub

	Private Sub m_rRfid_TagUpdated(ByVal sender As Object, ByVal e As TagEventArgs) Handles m_rrRfid.TagUpdated
		OnTagUpdated(e.Tag)
	End Sub

	Private Sub m_rRfid_TagRemoved(ByVal sender As Object, ByVal e As TagEventArgs) Handles m_rrRfid.TagRemoved
		OnTagRemoved(e.Tag)
	End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


	''' <summary>
	''' Errors are swallowed so the form always finishes closing.
	''' </summary>
	Private Sub frmRFIDCalibrate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Try
			DisableRFIDReader()
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Stores both the level value and its position for the caller, then writes the position to the
	''' antenna; a failure, for example a missing selection, shows a message instead of throwing.
	''' </summary>
	Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
		Try
			m_intTX = CInt(cboRFIDAntTransmitPower.Text)
			m_intTXIndex = cboRFIDAntTransmitPower.SelectedIndex
			Dim cfgAnt As Symbol.RFID3.Antennas.Config = m_rrRfid.Device.Config.Antennas(m_intAntennaID).GetConfig()
			cfgAnt.TransmitPowerIndex = m_intTXIndex
			m_rrRfid.Device.Config.Antennas(m_intAntennaID).SetConfig(cfgAnt)
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Error")
		End Try
	End Sub



End Class
