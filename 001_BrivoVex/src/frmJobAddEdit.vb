' Lets a user add a new paint job or edit an existing one. The constructor picks the mode:
' Guid.Empty means add. On load, the paint type and manufacturer combos are filled from the
' database, each with a placeholder row at index 0. In edit mode the load also copies the saved
' job and its chosen paint options into the controls. Choosing a paint type reloads the checked
' list of options for that type and, when editing, re-checks the options already saved. Save
' validates the inputs, updates or inserts the job, then rewrites its option rows. Delete, finish
' and re-submit change flags on an existing job, and each action that succeeds sets DialogResult
' to close the dialog.
Imports System.Data.SqlClient
Imports BrivoVex.clsDb
Imports BrivoVex.clsSettings
Imports System.DirectoryServices.AccountManagement

Public Class frmJobAddEdit

    ''' <summary>
    ''' Job being edited; stays Guid.Empty in add mode until btnSave_Click stores the ID returned by
    ''' the insert.
    ''' </summary>
    Private m_guidJobID As Guid = Guid.Empty
    Private m_blnEdit As Boolean = False
    ''' <summary>
    ''' Saved option rows of the job, read by cboPaintType_SelectedIndexChanged to pre-check items;
    ''' it starts as an empty table, so that code never meets Nothing.
    ''' </summary>
    Private m_dtJobDetails As DataTable = New DataTable

    Public Sub New(ByVal guidJobID As Guid)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidJobID = guidJobID
        ' Edit mode locks the paint type, which keeps the option list tied to the saved type. It
        ' also shows the three buttons that act only on an existing job.
        If guidJobID = Guid.Empty Then
            m_blnEdit = False
            lblTitle.Text = "Add Job"
        Else
            m_blnEdit = True
            lblTitle.Text = "Edit Job"
            cboPaintType.Enabled = False
            btnDeleteJob.Visible = True
            btnMarkJobFinished.Visible = True
            btnReSubmit.Visible = True
        End If

    End Sub

    Private Sub LoadPaintTypes()
        Dim dt As DataTable = clsDbPaints.GetPaintTypes
        ' The placeholder gets a throwaway random ID, so code must detect it by SelectedIndex = 0
        ' and never by its value.
        Dim drlabel As DataRow = dt.NewRow
        drlabel("ID") = Guid.NewGuid
        drlabel("Name") = "Please Select..."
        dt.Rows.InsertAt(drlabel, 0)

        cboPaintType.DataSource = dt
        cboPaintType.DisplayMember = "NAME"
        cboPaintType.ValueMember = "ID"

    End Sub

    Private Sub LoadManufacturers()
        Dim dt As DataTable = clsDbManufacturers.GetManufacturers
        Dim drlabel As DataRow = dt.NewRow
        drlabel("ID") = Guid.NewGuid
        drlabel("Name") = "Please Select..."
        dt.Rows.InsertAt(drlabel, 0)

        cboManufacturer.DataSource = dt
        cboManufacturer.DisplayMember = "NAME"
        cboManufacturer.ValueMember = "ID"

    End Sub

    ''' <summary>
    ''' Does nothing if no job row comes back, which leaves the controls blank.
    ''' </summary>
    Private Sub PopulateData()
        Dim dt As DataTable = clsDbJobs.GetJobByID(m_guidJobID)
        If dt.Rows.Count > 0 Then

            ' Loaded before SelectedValue is set below, because that assignment raises
            ' SelectedIndexChanged, which reads this table to check the saved options; in the
            ' other order nothing would be checked.
            m_dtJobDetails = clsDbJobDetails.GetJobDetailsByJobID(m_guidJobID)

            Dim dr As DataRow = dt.Rows(0)
            Dim guidPaintID As Guid = dr.Item("PaintID")
            Dim strCustomer As String = dr.Item("Customer")
            Dim strManufacturer As String = dr.Item("Manufacturer")
            Dim strColor As String = dr.Item("Color")
            Dim strYear As String = dr.Item("Year")
            Dim strPhoneNo As String = dr.Item("PhoneNumber")
            Dim strPaintCode As String = dr.Item("PaintCode")
            Dim strQty As String = dr.Item("Qty")
            Dim strAdditionalInfo As String = dr.Item("AdditionalInfo")
            Dim strCreatedBy As String = dr.Item("CreatedBy")
            Dim dtPickup As Date = dr.Item("PickupTime")

            ' Both pickers get the full value; on save the date parts come from the first and the
            ' time parts from the second.
            dtpPickupDate.Value = dtPickup
            dtpPickupTime.Value = dtPickup

            cboPaintType.SelectedValue = guidPaintID
            txtCustomer.Text = strCustomer
            ' Matched by display text, not ID, because the job stores the manufacturer as a name.
            cboManufacturer.Text = strManufacturer
            txtColor.Text = strColor
            txtYear.Text = strYear
            txtPhoneNo.Text = strPhoneNo
            txtPaintCode.Text = strPaintCode
            txtQuantity.Text = strQty
            txtAdditionlInfo.Text = strAdditionalInfo
            ' Replaces the current user's name set in the Load handler with the job's original
            ' creator.
            lblCreatedBy.Text = strCreatedBy

        End If


    End Sub

    Private Sub frmJobAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Defaults the creator to the Windows user's display name; any failure here or in the
            ' loads below skips the remaining steps and only shows the message.
            lblCreatedBy.Text = UserPrincipal.Current.DisplayName
            LoadPaintTypes()
            LoadManufacturers()

            If m_blnEdit Then PopulateData()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Setting DialogResult closes a modal form without saving.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Read before validation; if the placeholder is selected the value is unused because
            ' the check below returns first.
            Dim guidTypeID As Guid = cboPaintType.SelectedValue
            Dim strCustomer As String = txtCustomer.Text.Trim
            Dim strManufacturer As String = cboManufacturer.Text.Trim
            Dim strColor As String = txtColor.Text.Trim
            Dim strYear As String = txtYear.Text.Trim
            Dim strPhoneNo As String = txtPhoneNo.Text.Trim
            Dim strPaintCode As String = txtPaintCode.Text.Trim
            Dim strQty As String = txtQuantity.Text.Trim
            Dim strUOM As String = String.Empty
            Dim strAdditionalInfo As String = txtAdditionlInfo.Text.Trim
            Dim strCreatedBy As String = lblCreatedBy.Text.Trim
            ' Joins the day from dtpPickupDate with the hour, minute and second from
            ' dtpPickupTime; milliseconds become zero.
            Dim dtPickup As Date = New Date(dtpPickupDate.Value.Year, dtpPickupDate.Value.Month, dtpPickupDate.Value.Day, dtpPickupTime.Value.Hour, dtpPickupTime.Value.Minute, dtpPickupTime.Value.Second)

            ' Checks run in order; the first failure shows a message, focuses the field and
            ' returns, so nothing is written. Year and additional info are optional.
            If cboPaintType.SelectedIndex = 0 Then
                MessageBox.Show("Please select a Type!", "Error")
                cboPaintType.Focus()
                Return
            End If

            If strCustomer.Length = 0 Then
                MessageBox.Show("Please enter Customer!", "Error")
                txtCustomer.Focus()
                Return
            End If

            If cboManufacturer.SelectedIndex = 0 Then
                MessageBox.Show("Please select Manufacturer!", "Error")
                cboManufacturer.Focus()
                Return
            End If

            If strColor.Length = 0 Then
                MessageBox.Show("Please enter Color!", "Error")
                txtColor.Focus()
                Return
            End If


            If strPhoneNo.Length = 0 Then
                MessageBox.Show("Please enter Phone Number!", "Error")
                txtPhoneNo.Focus()
                Return
            End If

            ' Bounds are inclusive: 8, 9 and 10 characters pass, while 7 or 11 are rejected.
            If strPhoneNo.Length < 8 Or strPhoneNo.Length > 10 Then
                MessageBox.Show("Invalid Phone Number! Only accept 8 to 10 digits", "Error")
                txtPhoneNo.Focus()
                Return
            End If


            If strPaintCode.Length = 0 Then
                MessageBox.Show("Please enter Paint Code!", "Error")
                txtPaintCode.Focus()
                Return
            End If


            If strQty.Length = 0 Then
                MessageBox.Show("Please enter Quantity!", "Error")
                txtQuantity.Focus()
                Return
            End If


            ' The update sends no paint type, matching the combo disabled in edit mode.
            If m_blnEdit = True Then
                Dim objColParams As New List(Of SqlParameter)
                objColParams.Add(New SqlParameter("@PickupTime", dtPickup))
                objColParams.Add(New SqlParameter("@Customer", strCustomer))
                objColParams.Add(New SqlParameter("@Manufacturer", strManufacturer))
                objColParams.Add(New SqlParameter("@Color", strColor))
                objColParams.Add(New SqlParameter("@Year", strYear))
                objColParams.Add(New SqlParameter("@PhoneNumber", strPhoneNo))
                objColParams.Add(New SqlParameter("@PaintCode", strPaintCode))
                objColParams.Add(New SqlParameter("@Qty", strQty))
                objColParams.Add(New SqlParameter("@AdditionalInfo", strAdditionalInfo))
                objColParams.Add(New SqlParameter("@CreatedBy", strCreatedBy))
                clsDbJobs.UpdateJob(m_guidJobID, strCreatedBy, objColParams.ToArray)
            Else
                ' The returned ID replaces m_guidJobID so the option rows written below attach to
                ' the new job. The unit of measure is always empty.
                m_guidJobID = clsDbJobs.InsertJob(guidTypeID, 1, strCustomer, strManufacturer, strColor, strPhoneNo, strYear, strPaintCode, strQty, strUOM, strAdditionalInfo, strCreatedBy, Date.Now, dtPickup, False, Nothing, False, Nothing, Nothing)
                clsDbJobMonitors.UpdateNewJobsStatus(True)
            End If

            ' Options are replaced wholesale: all rows for the job are removed, then one is
            ' inserted per checked item, so unchecked options disappear.
            clsDbJobDetails.DeleteByJobID(m_guidJobID)
            For Each drView As DataRowView In chkListPaintOptions.CheckedItems
                Dim guidPaintOptionID As Guid = drView.Item("ID")
                clsDbJobDetails.Insert(m_guidJobID, guidPaintOptionID, True, Date.Now)
            Next

            MessageBox.Show("Saved Successfully!", "Information")
            ' OK closes the dialog and tells the caller a change was saved.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub cboPaintType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPaintType.SelectedIndexChanged
        ' Index 0 is the placeholder, so the list is emptied; an index of -1 changes nothing.
        If cboPaintType.SelectedIndex = 0 Then
            chkListPaintOptions.DataSource = Nothing
            chkListPaintOptions.Items.Clear()
        ElseIf cboPaintType.SelectedIndex > 0 Then
            Dim guidPaintID As Guid = cboPaintType.SelectedValue
            Dim dt As DataTable = Nothing
            dt = clsDbPaintOptions.GetPaintOptionByPaintID(guidPaintID)

            chkListPaintOptions.DataSource = dt
            chkListPaintOptions.DisplayMember = "Name"
            chkListPaintOptions.ValueMember = "ID"

            ' The combo is disabled in edit mode, so this block runs for the selection made in
            ' PopulateData.
            If m_blnEdit Then
                For i As Integer = 0 To chkListPaintOptions.Items.Count - 1
                    Dim drItem As DataRowView = CType(chkListPaintOptions.Items(i), DataRowView)
                    ' Builds a filter such as PaintOptionID='<id>' on the saved rows; any match
                    ' means the option was chosen before.
                    If m_dtJobDetails.Select("PaintOptionID='" & drItem.Item("ID").ToString & "'").Length > 0 Then
                        chkListPaintOptions.SetItemChecked(i, True)
                    End If
                Next
            End If
        End If


    End Sub

    Private Sub btnDeleteJob_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteJob.Click
        Try
            If MessageBox.Show("Are you sure you want to delete it?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                Dim objColParams As New List(Of SqlParameter)
                ' A soft delete: the job row is flagged and stamped rather than removed, and its
                ' option rows are left alone.
                objColParams.Add(New SqlParameter("@IsDeleted", True))
                objColParams.Add(New SqlParameter("@DeletedDate", Date.Now))
                clsDbJobs.Update(m_guidJobID, objColParams.ToArray)

                MessageBox.Show("Deleted Job Successfully!", "Information")
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnMarkJobFinished_Click(sender As System.Object, e As System.EventArgs) Handles btnMarkJobFinished.Click
        Try
            If MessageBox.Show("Are you sure you want to mark it as finihsed?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Dim objColParams As New List(Of SqlParameter)
                ' Marks completion and records when it happened.
                objColParams.Add(New SqlParameter("@IsFinished", True))
                objColParams.Add(New SqlParameter("@FinishedDate", Date.Now))
                clsDbJobs.Update(m_guidJobID, objColParams.ToArray)

                MessageBox.Show("Updated Successfully!", "Information")
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnReSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReSubmit.Click
        Try
            If MessageBox.Show("Are you sure you want to re-submit it?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Dim objColParams As New List(Of SqlParameter)
                ' Undoes finishing by clearing the flag and setting FinishedDate and PaintMixer to
                ' database NULL via DBNull.Value.
                objColParams.Add(New SqlParameter("@IsFinished", False))
                objColParams.Add(New SqlParameter("@FinishedDate", DBNull.Value))
                objColParams.Add(New SqlParameter("@PaintMixer", DBNull.Value))
                clsDbJobs.Update(m_guidJobID, objColParams.ToArray)

                MessageBox.Show("Updated Successfully!", "Information")
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub txtPhoneNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhoneNo.KeyPress
        ' Lets backspace (code 8) through and suppresses every other key outside '0' to '9' (codes
        ' 48 to 57); for example 'a' (97) is dropped.
        If Not Asc(e.KeyChar) = 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        End If
    End Sub


End Class
