' BrivoVex's Jobs, Paint Mixer and Board Status views, through the forms as frmMain
' hosts them (its menu opens the view, the view's action bar opens frmJobAddEdit /
' frmBoardStatusAddEdit), and the Job Queue Display's tiles.
' A UiDriver plays the user inside the modal dialogs and MessageBoxes; a button that opens a modal
' is clicked through BeginInvoke so that the driver's step returns and its timer keeps running.
Imports System.Drawing
Imports System.Reflection
Imports BrivoVex

''' <summary>
''' Each test gets a fresh instance, with its own frmMain from Host and its own message list. Rows
''' are named with NewTag so that searches match only this test's rows in the shared database.
''' </summary>
Public Class ViewTests
    Implements IDisposable

    ''' <summary>
    ''' InsertJob gives every job this paint type ID. The queue-tile test expects jobs made with it
    ''' to show the header "Solid".
    ''' </summary>
    Private Shared ReadOnly s_guidSolid As New Guid("10000000-0000-0000-0000-000000000001")
    ''' <summary>
    ''' Every MessageBox that an Answer step closes is added here as "caption: text", in the order
    ''' shown. Tests compare the whole sequence, so any extra or missing box fails them.
    ''' </summary>
    Private ReadOnly m_lstMessages As New List(Of String)
    ''' <summary>
    ''' Set by Host. Dispose disposes only the frmMain that Host opened last.
    ''' </summary>
    Private m_frmMain As frmMain

    Public Sub New()
        ' xUnit builds a new instance for every test, so this global is set before each test runs.
        g_strConnectionString = TestDb.ConnectionString("BrivoVex")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing frmMain also disposes the view forms that Host found among its Panel2
        ' controls.
        If m_frmMain IsNot Nothing Then m_frmMain.Dispose()
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Gives "T" plus the first 10 hex digits of a new GUID, an 11-character tag. Searches by
    ''' customer then find only this test's jobs.
    ''' </summary>
    Private Shared Function NewTag() As String
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    ''' <summary>Opens frmMain and clicks its menu item; returns the view it hosts in Panel2.</summary>
    Private Function Host(Of T As Form)(ByVal strKey As String) As T
        ' Host makes a new frmMain each time. Only the last one is kept for Dispose.
        m_frmMain = New frmMain
        m_frmMain.Show()
        ' The key picks an item in the first group of the main explorer bar. Clicking it puts the
        ' view into SplitContainer1.Panel2.
        m_frmMain.UltraExplorerBar1.PerformClick(m_frmMain.UltraExplorerBar1.Groups(0).Items(strKey))
        ' Single fails the test if the panel holds no view of type T, or more than one.
        Return m_frmMain.SplitContainer1.Panel2.Controls.OfType(Of T)().Single
    End Function

    ''' <summary>
    ''' Each view's actions sit in group 0 of its own explorer bar, keyed by name: "Add", "Edit" or
    ''' "Assign".
    ''' </summary>
    Private Shared Sub ClickAction(ByVal bar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar, ByVal strKey As String)
        bar.PerformClick(bar.Groups(0).Items(strKey))
    End Sub

    ''' <summary>A step: once dialog T shows, fill it and click the button (through BeginInvoke).</summary>
    Private Shared Function OnDialog(Of T As Form)(ByVal actFill As Action(Of T), ByVal funButton As Func(Of T, Button)) As Func(Of Boolean)
        ' The step returns False while no T is open, so it does nothing until the dialog has
        ' appeared.
        Return Function()
                   Dim frm As T = UiDriver.Find(Of T)()
                   If frm Is Nothing Then Return False
                   actFill(frm)
                   Dim btn As Button = funButton(frm)
                   ' Save or Delete can open a modal MessageBox. Clicked directly, that would
                   ' block this step. Queued through BeginInvoke, the step returns first, and a
                   ' later Answer step can close the box.
                   frm.BeginInvoke(New MethodInvoker(AddressOf btn.PerformClick))
                   Return True
               End Function
    End Function

    ''' <summary>A step: answer the open MessageBox, noting "caption: text".</summary>
    Private Function Answer(ByVal drAnswer As DialogResult) As Func(Of Boolean)
        ' Finds the MessageBox by its Mono type name. The step waits, returning False, until one
        ' is visible.
        Return Function()
                   Dim frm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Name = "MessageBoxForm")
                   If frm Is Nothing Then Return False
                   ' The caption is the form's Text. The message itself is read from the private
                   ' field msgbox_text through reflection.
                   m_lstMessages.Add(frm.Text & ": " & CStr(frm.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                   ' Setting DialogResult on a modal form closes it, and MessageBox.Show returns
                   ' this answer to the code under test.
                   frm.DialogResult = drAnswer
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Index 0 of the type and manufacturer lists is a placeholder; choosing it gives the "Please
    ''' select" errors. Index 1 is the first real entry. The first test shows that index 1 of the
    ''' type list is row 0 of GetPaintTypes.
    ''' </summary>
    Private Shared Sub FillJob(ByVal frm As frmJobAddEdit, ByVal strCustomer As String, ByVal strPhone As String, ByVal dtPickup As Date)
        frm.cboPaintType.SelectedIndex = 1
        ' One checked paint option gives the job exactly one job-detail row, as the first test
        ' asserts.
        frm.chkListPaintOptions.SetItemChecked(0, True)
        frm.txtCustomer.Text = strCustomer
        frm.cboManufacturer.SelectedIndex = 1
        frm.txtColor.Text = "Red"
        frm.txtYear.Text = "2020"
        ' Callers pass a 10-digit number, inside the 8-to-10-digit rule that the validation test
        ' checks.
        frm.txtPhoneNo.Text = strPhone
        frm.txtPaintCode.Text = "PC1"
        frm.txtQuantity.Text = "2"
        frm.dtpPickupDate.Value = dtPickup
        ' The date and the time pickers both get the same value. Together they must give back the
        ' full pickup time, which the first test asserts.
        frm.dtpPickupTime.Value = dtPickup
    End Sub

    ''' <summary>Adds a job through the Jobs view's Add action and frmJobAddEdit.</summary>
    Private Sub AddJobThroughView(ByVal frmView As frmJobView, ByVal strCustomer As String, ByVal dtPickup As Date)
        ' Two steps: fill the dialog and click Save, then OK the "Saved Successfully!" box.
        ' AssertDone runs once the click has returned, and it is there to fail the test if a step
        ' never ran.
        Using objDriver As New UiDriver(OnDialog(Of frmJobAddEdit)(Sub(frm) FillJob(frm, strCustomer, "0412345678", dtPickup), Function(frm) frm.btnSave), Answer(DialogResult.OK))
            ClickAction(frmView.UltraExplorerBar1, "Add")
            objDriver.AssertDone()
        End Using
    End Sub

    Private Shared Function InsertJob(ByVal strCustomer As String, ByVal dtPickup As Date) As Guid
        ' Writes the job straight through clsDbJobs, without the form. Only the customer and the
        ' pickup time vary between callers. It returns the new job's ID.
        Return clsDbJobs.InsertJob(s_guidSolid, 1, strCustomer, "Ford", "Red", "0811112222", "2020", "PC", "1", String.Empty, String.Empty, "test", Date.Now, dtPickup, False, Nothing, False, Nothing, Nothing)
    End Function

    Private Shared Function Column(ByVal dgv As DataGridView, ByVal strColumn As String) As List(Of String)
        ' VB's & turns a DBNull or Nothing cell into "" before CStr, so empty cells don't throw.
        ' The list keeps the grid's row order, and tests compare against that order.
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(strColumn).Value & "")).ToList
    End Function

    Private Shared Function FindRow(ByVal dgv As DataGridView, ByVal strColumn As String, ByVal strValue As String) As DataGridViewRow
        ' Single fails the test when no row has the value and also when several rows do.
        Return dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(strColumn).Value & "") = strValue)
    End Function

    Private Shared Sub SelectRow(ByVal dgv As DataGridView, ByVal strColumn As String, ByVal strValue As String)
        ' Setting CurrentCell moves the current row. Edit and Assign are expected to act on that
        ' row.
        dgv.CurrentCell = FindRow(dgv, strColumn, strValue).Cells(strColumn)
    End Sub

    Private Shared Sub Search(ByVal frmView As frmJobView, ByVal strCustomer As String)
        ' A partial name is enough: tag & "A" finds the Alpha job and leaves the Beta job out.
        frmView.txtCustomer.Text = strCustomer
        frmView.btnSearch.PerformClick()
    End Sub

    ''' <summary>Selects the job, opens it with Edit and clicks the button; Yes, then OK.</summary>
    Private Sub EditJobAndClick(ByVal frmView As frmJobView, ByVal strCustomer As String, ByVal funButton As Func(Of frmJobAddEdit, Button))
        SelectRow(frmView.dgvJobs, "Customer", strCustomer)
        ' The fill step is empty because the dialog opens on the existing job. Yes answers the
        ' confirmation and OK answers the result message.
        Using objDriver As New UiDriver(OnDialog(Of frmJobAddEdit)(Sub(frm)
                                                                     End Sub, funButton), Answer(DialogResult.Yes), Answer(DialogResult.OK))
            ClickAction(frmView.UltraExplorerBar1, "Edit")
            objDriver.AssertDone()
        End Using
    End Sub

    Private Shared Function Tile(ByVal frm As frmJobQueueDisplay, ByVal strCustomer As String) As ucJobQueue
        ' SingleOrDefault gives Nothing while no tile has the customer yet, which WaitForTile
        ' relies on. It throws if two tiles share the name.
        Return frm.panMain.Controls.OfType(Of ucJobQueue).SingleOrDefault(Function(uc) uc.lblCustomer.Text = strCustomer)
    End Function

    ''' <summary>Lets the display's timer run until the customer's tile shows, for at most 15 seconds.</summary>
    Private Shared Function WaitForTile(ByVal frm As frmJobQueueDisplay, ByVal strCustomer As String) As ucJobQueue
        Dim dtDeadline As Date = Date.Now.AddSeconds(15)
        While Tile(frm, strCustomer) Is Nothing AndAlso Date.Now < dtDeadline
            ' DoEvents lets the display's timer tick, and its rebuild run, on this thread. The
            ' Sleep keeps the loop from spinning.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' After the deadline this returns Nothing, and the caller's Assert.NotNull reports the
        ' failure.
        Return Tile(frm, strCustomer)
    End Function
#End Region

    <Fact>
    Public Sub JobView_AddedJobShowsInTheGrid()
        Dim frmView As frmJobView = Host(Of frmJobView)("Jobs")
        Dim strCustomer As String = NewTag()
        ' Tomorrow at 10:30, because AddHours(10.5) is 10 hours and 30 minutes.
        Dim dtPickup As Date = Date.Today.AddDays(1).AddHours(10.5)
        AddJobThroughView(frmView, strCustomer, dtPickup)

        ' Only the save message may appear. Any validation error would add a second entry and fail
        ' this check.
        Assert.Equal({"Information: Saved Successfully!"}, m_lstMessages)
        Dim dgvRow As DataGridViewRow = FindRow(frmView.dgvJobs, "Customer", strCustomer)
        ' Index 1 of cboPaintType is row 0 of GetPaintTypes, so the grid's Name column must show
        ' that row's name.
        Assert.Equal(clsDbPaints.GetPaintTypes.Rows(0)("Name"), dgvRow.Cells("Name").Value)
        Assert.Equal(dtPickup, dgvRow.Cells("PickupTime").Value)
        Assert.Equal("0412345678", dgvRow.Cells("PhoneNumber").Value)
        ' FillJob checks one paint option, so the job has exactly one detail row.
        Assert.Equal(1, clsDbJobDetails.GetJobDetailsByJobID(dgvRow.Cells("ID").Value).Rows.Count)
    End Sub

    <Fact>
    Public Sub JobView_SearchFiltersLeaveOtherJobsOut()
        Dim strTag As String = NewTag()
        ' Alpha's pickup is tomorrow and Beta's is ten days on. Only Alpha falls inside the
        ' default one-week range.
        InsertJob(strTag & "Alpha", Date.Today.AddDays(1).AddHours(9))
        InsertJob(strTag & "Beta", Date.Today.AddDays(10).AddHours(9))
        Dim frmView As frmJobView = Host(Of frmJobView)("Jobs")

        Search(frmView, strTag & "A")
        Assert.Equal({strTag & "Alpha"}, Column(frmView.dgvJobs, "Customer"))

        ' The pickup range (today to a week on, by default) leaves the later job out.
        frmView.chkPickupRange.Checked = True
        ' Without the range, the bare tag would match both jobs.
        Search(frmView, strTag)
        Assert.Equal({strTag & "Alpha"}, Column(frmView.dgvJobs, "Customer"))
    End Sub

    <Fact>
    Public Sub JobView_FinishAndDelete_TakeTheJobOffTheList()
        Dim strTag As String = NewTag()
        InsertJob(strTag & "A", Date.Today.AddDays(1))
        InsertJob(strTag & "B", Date.Today.AddDays(2))
        Dim frmView As frmJobView = Host(Of frmJobView)("Jobs")
        Search(frmView, strTag)
        ' Both jobs are listed before anything is changed.
        Assert.Equal({strTag & "A", strTag & "B"}, Column(frmView.dgvJobs, "Customer"))

        ' Mark Finished hides A from the default search, which leaves finished jobs out.
        EditJobAndClick(frmView, strTag & "A", Function(frm) frm.btnMarkJobFinished)
        Assert.Equal({strTag & "B"}, Column(frmView.dgvJobs, "Customer"))
        ' Including finished jobs brings A back.
        frmView.chkIncludeFinished.Checked = True
        frmView.btnSearch.PerformClick()
        Assert.Equal({strTag & "A", strTag & "B"}, Column(frmView.dgvJobs, "Customer"))

        ' Delete takes B off the list even with finished jobs included.
        EditJobAndClick(frmView, strTag & "B", Function(frm) frm.btnDeleteJob)
        Assert.Equal({strTag & "A"}, Column(frmView.dgvJobs, "Customer"))
        ' Each action gives a confirmation followed by a result message, so there are four in
        ' order.
        Assert.Equal({"Confirmation: Are you sure you want to mark it as finihsed?", "Information: Updated Successfully!",
                      "Confirmation: Are you sure you want to delete it?", "Information: Deleted Job Successfully!"}, m_lstMessages)
    End Sub

    <Fact>
    Public Sub JobAddEdit_RefusesMissingOrInvalidFields_AndSavesNothing()
        Dim frmView As frmJobView = Host(Of frmJobView)("Jobs")
        Dim strCustomer As String = NewTag()
        ' One dialog stays open across all five attempts, and fields keep what earlier attempts
        ' typed. Each OnDialog/Answer pair is one Save and the error it brings.
        Using objDriver As New UiDriver(
            OnDialog(Of frmJobAddEdit)(Sub(frm)
                                       End Sub, Function(frm) frm.btnSave), Answer(DialogResult.OK),
            OnDialog(Of frmJobAddEdit)(Sub(frm) FillJob(frm, "", "0412345678", Date.Today.AddDays(1)), Function(frm) frm.btnSave), Answer(DialogResult.OK),
            OnDialog(Of frmJobAddEdit)(Sub(frm)
                                           ' FillJob in the attempt before set manufacturer 1 and
                                           ' left the customer empty. Here the customer is filled
                                           ' and the manufacturer put back on the placeholder, so
                                           ' the manufacturer check is the one that fails.
                                           frm.txtCustomer.Text = strCustomer
                                           frm.cboManufacturer.SelectedIndex = 0
                                       End Sub, Function(frm) frm.btnSave), Answer(DialogResult.OK),
            OnDialog(Of frmJobAddEdit)(Sub(frm)
                                           frm.cboManufacturer.SelectedIndex = 1
                                           ' A 7-digit number is one short of the 8-digit minimum.
                                           frm.txtPhoneNo.Text = "0412345"
                                       End Sub, Function(frm) frm.btnSave), Answer(DialogResult.OK),
            OnDialog(Of frmJobAddEdit)(Sub(frm)
                                       End Sub, Function(frm) frm.btnClose))
            ClickAction(frmView.UltraExplorerBar1, "Add")
            objDriver.AssertDone()
        End Using

        Assert.Equal({"Error: Please select a Type!", "Error: Please enter Customer!", "Error: Please select Manufacturer!",
                      "Error: Invalid Phone Number! Only accept 8 to 10 digits"}, m_lstMessages)
        ' No job with this customer was saved by any of the four refused attempts.
        Assert.Equal(0, clsDbJobs.GetJobs(strCustomer, "", "", True).Rows.Count)
    End Sub

    <Fact>
    Public Sub PaintMixerView_AssignmentIsStored()
        Dim strCustomer As String = NewTag()
        Dim guidJobID As Guid = InsertJob(strCustomer, Date.Today.AddDays(1))
        Dim frmView As frmPaintMixerView = Host(Of frmPaintMixerView)("Paint Mixer")

        SelectRow(frmView.dgvJobs, "Customer", strCustomer)
        ' FindStringExact gives the index of the mixer whose name matches exactly.
        frmView.lstPaintMixers.SelectedIndex = frmView.lstPaintMixers.FindStringExact("Sam Taylor")
        ClickAction(frmView.UltraExplorerBar1, "Assign")

        ' The assignment is both stored in the job's row and shown in the grid.
        Assert.Equal("Sam Taylor", clsDbJobs.GetJobByID(guidJobID).Rows(0)("PaintMixer"))
        Assert.Equal("Sam Taylor", FindRow(frmView.dgvJobs, "Customer", strCustomer).Cells("PaintMixer").Value)
        ' The current row stays on the assigned job after the grid is refreshed.
        Assert.Equal(strCustomer, frmView.dgvJobs.CurrentRow.Cells("Customer").Value)
    End Sub

    <Fact>
    Public Sub BoardStatusView_AddEditDelete()
        Dim frmView As frmBoardStatus = Host(Of frmBoardStatus)("Board Status")
        Dim strName As String = NewTag()
        Dim strShown As String = Nothing
        Using objDriver As New UiDriver(OnDialog(Of frmBoardStatusAddEdit)(Sub(frm)
                                                                            frm.txtName.Text = strName
                                                                            ' Typed as text over the shown 0, an edit Mono's NumericUpDown can miss.
                                                                            frm.numRemainingHours.Text = "2"
                                                                            frm.numRemainingMinutes.Text = "15"
                                                                            ' Color.FromArgb(255, 128, 0) is stored as
                                                                            ' "#FF8000": 255 is FF, 128 is 80 and 0 is 00.
                                                                            frm.txtBoardBgColor.BackColor = Color.FromArgb(255, 128, 0)
                                                                        End Sub, Function(frm) frm.btnSave), Answer(DialogResult.OK))
            ClickAction(frmView.UltraExplorerBar1, "Add")
            objDriver.AssertDone()
        End Using
        Assert.Equal("#FF8000", FindRow(frmView.dgvBoardStatus, "Name", strName).Cells("BoardBgHexColor").Value)

        SelectRow(frmView.dgvBoardStatus, "Name", strName)
        Using objDriver As New UiDriver(OnDialog(Of frmBoardStatusAddEdit)(Sub(frm)
                                                                            ' Records what the edit dialog loaded, which shows
                                                                            ' that the saved 2 hours and 15 minutes came back.
                                                                            strShown = frm.txtName.Text & " " & frm.numRemainingHours.Value & ":" & frm.numRemainingMinutes.Value
                                                                            frm.txtName.Text = strName & "X"
                                                                            ' Only the name and the hours change. The grid row
                                                                            ' must then show 5 under RemainHours.
                                                                            frm.numRemainingHours.Value = 5
                                                                        End Sub, Function(frm) frm.btnSave), Answer(DialogResult.OK))
            ClickAction(frmView.UltraExplorerBar1, "Edit")
            objDriver.AssertDone()
        End Using
        Assert.Equal(strName & " 2:15", strShown)
        Assert.Equal(5, FindRow(frmView.dgvBoardStatus, "Name", strName & "X").Cells("RemainHours").Value)

        SelectRow(frmView.dgvBoardStatus, "Name", strName & "X")
        Using objDriver As New UiDriver(OnDialog(Of frmBoardStatusAddEdit)(Sub(frm)
                                                                        End Sub, Function(frm) frm.btnDeleteStatus), Answer(DialogResult.Yes), Answer(DialogResult.OK))
            ClickAction(frmView.UltraExplorerBar1, "Edit")
            objDriver.AssertDone()
        End Using
        Assert.DoesNotContain(strName & "X", Column(frmView.dgvBoardStatus, "Name"))
        Assert.Equal("Information: Deleted Successfully!", m_lstMessages.Last)
    End Sub

    <Fact>
    Public Sub BoardStatusAddEdit_RefusesAnEmptyName()
        Dim frmView As frmBoardStatus = Host(Of frmBoardStatus)("Board Status")
        ' The grid's row count before the attempt. It is compared later with the database count,
        ' so the grid is taken to list every status.
        Dim intRows As Integer = frmView.dgvBoardStatus.Rows.Count
        ' Hours are set but the name is left empty, so Save must refuse. The second step closes
        ' the still-open dialog.
        Using objDriver As New UiDriver(OnDialog(Of frmBoardStatusAddEdit)(Sub(frm) frm.numRemainingHours.Value = 1, Function(frm) frm.btnSave),
                                        Answer(DialogResult.OK),
                                        OnDialog(Of frmBoardStatusAddEdit)(Sub(frm)
                                                                           End Sub, Function(frm) frm.btnClose))
            ClickAction(frmView.UltraExplorerBar1, "Add")
            objDriver.AssertDone()
        End Using
        Assert.Equal({"Error: Please enter Name!"}, m_lstMessages)
        ' Nothing was inserted: the database has as many statuses as the grid showed before.
        Assert.Equal(intRows, clsDbJobBoardStatus.GetBoardStatus.Rows.Count)
    End Sub

    <Fact>
    Public Sub QueueTile_ColourFollowsTheBandForItsPickupTime()
        Dim strTag As String = NewTag()
        ' The bands are this test's own: any left by others are removed first.
        For Each dr As DataRow In clsDbJobBoardStatus.GetBoardStatus.Rows
            clsDbJobBoardStatus.Delete(dr("ID"))
        Next
        ' The bands are "Due" within 1 hour (red) and "Soon" within 3 hours (yellow).
        clsDbJobBoardStatus.Insert(strTag & "Due", 1, 0, "#FF0000")
        clsDbJobBoardStatus.Insert(strTag & "Soon", 3, 0, "#FFFF00")
        ' Pickups at 30 minutes, 2 hours and 5 hours fall in the red band, the yellow band and no
        ' band.
        InsertJob(strTag & "1", Date.Now.AddMinutes(30))
        InsertJob(strTag & "2", Date.Now.AddHours(2))
        InsertJob(strTag & "3", Date.Now.AddHours(5))
        Try
            Using frm As New frmJobQueueDisplay
                ' The tiles are checked right after Show, with no waiting for a timer tick.
                frm.Show()
                ' The colours are compared with ToArgb because Color.Equals also compares the
                ' named-colour state, and Color.Red would not equal the same colour built from its
                ' value.
                Assert.Equal(Color.Red.ToArgb, Tile(frm, strTag & "1").BackColor.ToArgb)
                Assert.Equal(Color.Yellow.ToArgb, Tile(frm, strTag & "2").BackColor.ToArgb)
                ' A tile in no band keeps the default control colour.
                Assert.Equal(SystemColors.Control, Tile(frm, strTag & "3").BackColor)
                ' The header: the paint type on its BoardHeaderHexColor; tiles in pickup order.
                Assert.Equal("Solid", Tile(frm, strTag & "1").lblHeader.Text)
                ' The colour here is the header colour stored for the paint type.
                Assert.Equal(ColorTranslator.FromHtml("#1F4E79"), Tile(frm, strTag & "1").lblHeader.BackColor)
                ' A lower index in panMain.Controls means an earlier place in the queue, so the
                ' 30-minute job comes before the 5-hour one.
                Assert.True(frm.panMain.Controls.IndexOf(Tile(frm, strTag & "1")) < frm.panMain.Controls.IndexOf(Tile(frm, strTag & "3")))
            End Using
        Finally
            ' The bands are removed again even when an assert failed, so later tests don't get
            ' this test's bands.
            For Each dr As DataRow In clsDbJobBoardStatus.GetBoardStatus.Rows
                clsDbJobBoardStatus.Delete(dr("ID"))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub QueueDisplay_RebuildsItsTilesAfterANewJob()
        Dim intSavedInterval As Integer = g_intUpdateJobInteralInSeconds
        ' The poll interval is a global. It is cut to 1 second so the test runs quickly and put
        ' back in Finally.
        g_intUpdateJobInteralInSeconds = 1
        Try
            Using frmDisplay As New frmJobQueueDisplay
                ' The display is shown before the job is added, so the tile can only come from a
                ' later rebuild.
                frmDisplay.Show()
                Dim strCustomer As String = NewTag()
                AddJobThroughView(Host(Of frmJobView)("Jobs"), strCustomer, Date.Now.AddHours(1))

                ' The display's 1-second poll sees HasNewJobs and rebuilds every tile.
                Assert.NotNull(WaitForTile(frmDisplay, strCustomer))

                ' Another station adds a job while the display builds its tiles: a later tick shows it.
                Dim strLate As String = NewTag()
                Dim ehAdded As ControlEventHandler = Sub(sender, e)
                                                         ' The handler removes itself on the first tile the
                                                         ' rebuild adds, so it runs once, in the middle of a
                                                         ' rebuild.
                                                         RemoveHandler frmDisplay.panMain.ControlAdded, ehAdded
                                                         InsertJob(strLate, Date.Now.AddHours(1))
                                                         clsDbJobMonitors.UpdateNewJobsStatus(True)
                                                     End Sub
                AddHandler frmDisplay.panMain.ControlAdded, ehAdded
                ' Raising the flag starts the rebuild that triggers the handler.
                clsDbJobMonitors.UpdateNewJobsStatus(True)
                Assert.NotNull(WaitForTile(frmDisplay, strLate))
                ' The display shows one tile for each job that GetJobs returns with these
                ' arguments.
                Assert.Equal(clsDbJobs.GetJobs("", "", "", False).Rows.Count, frmDisplay.panMain.Controls.Count)
                ' The rebuild that showed the late job cleared the flag the handler had set.
                Assert.False(clsDbJobMonitors.HasNewJobs())
            End Using
        Finally
            g_intUpdateJobInteralInSeconds = intSavedInterval
        End Try
    End Sub

End Class
