Public Class ucJobQueue

    ''' <summary>
    ''' A job's tile on the queue display: its paint type on a header in the paint's colour, its
    ''' details, on the colour of the board status band that covers the time left before pickup.
    ''' </summary>
    Public Sub New(ByVal guidJobID As Guid)
        InitializeComponent()

        Dim dt As DataTable = clsDbJobs.GetJobByID(guidJobID)
        If dt.Rows.Count = 0 Then Return
        Dim dr As DataRow = dt.Rows(0)
        Dim strHeaderColor As String = dr("BoardHeaderHexColor") & ""

        lblHeader.Text = dr("Name") & ""
        If strHeaderColor.Length > 0 Then lblHeader.BackColor = ColorTranslator.FromHtml(strHeaderColor)
        lblCustomer.Text = dr("Customer") & ""
        lblColor.Text = "Color: " & dr("Color")
        lblPaintCode.Text = "Paint Code: " & dr("PaintCode")
        lblQty.Text = "Qty: " & dr("Qty")
        lblPaintMixer.Text = "Mixer: " & dr("PaintMixer")
        If Not IsDBNull(dr("PickupTime")) Then
            Dim dtPickup As Date = dr("PickupTime")
            lblPickupTime.Text = "Pickup: " & dtPickup.ToString("ddd dd/MM/yyyy HH:mm")
            SetBandColor(dtPickup - Date.Now)
        End If
    End Sub

    ''' <summary>
    ''' The first band in GetBoardStatus order (by time) whose RemainHours:RemainMinutes is not less
    ''' than the time left gives the background; with none the tile keeps its default colour.
    ''' </summary>
    Private Sub SetBandColor(ByVal tsTimeLeft As TimeSpan)
        For Each dr As DataRow In clsDbJobBoardStatus.GetBoardStatus.Rows
            Dim tsBand As New TimeSpan(CInt(Val(dr("RemainHours") & "")), CInt(Val(dr("RemainMinutes") & "")), 0)
            If tsBand >= tsTimeLeft Then
                If (dr("BoardBgHexColor") & "").Length > 0 Then Me.BackColor = ColorTranslator.FromHtml(dr("BoardBgHexColor"))
                Return
            End If
        Next
    End Sub

End Class
