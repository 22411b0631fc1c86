''' <summary>
''' Searches jobs and opens frmJobAddEdit to add or edit one. LoadJobs rebuilds the grid from the
''' search controls on load, on Search and after the dialog returns OK. The explorer bar's Add and
''' Edit items and a double-click on a row all reach the dialog through OpenJob. Every handler turns
''' an error into a message box.
''' </summary>
Public Class frmJobView

    ''' <summary>
    ''' Fills the grid from the search fields (prefix matches; an empty field is no filter). With the
    ''' pickup range ticked the date overload is used, its end day counted whole.
    ''' </summary>
    Private Sub LoadJobs()
        Dim dt As DataTable
        If chkPickupRange.Checked Then
            ' The start is cut to midnight and the end is pushed to the last second of its day.
            ' For example, an end picker showing day D at 14:30 gives D 00:00 + 1 day - 1 s = D
            ' 23:59:59, so jobs picked up late on D still match.
            dt = clsDbJobs.GetJobs(dtpPickupStart.Value.Date, dtpPickupEnd.Value.Date.AddDays(1).AddSeconds(-1), txtCustomer.Text.Trim, txtPhoneNo.Text.Trim, txtPaintCode.Text.Trim, chkIncludeFinished.Checked)
        Else
            ' Without the range, the four-argument overload applies no pickup-date filter at all.
            dt = clsDbJobs.GetJobs(txtCustomer.Text.Trim, txtPhoneNo.Text.Trim, txtPaintCode.Text.Trim, chkIncludeFinished.Checked)
        End If

        dgvJobs.DataSource = dt
        dgvJobs.Columns("ID").Visible = False
    End Sub

    ''' <summary>Guid.Empty adds a job; the list reloads when the dialog returns OK.</summary>
    Private Sub OpenJob(ByVal guidJobID As Guid)
        Using frm As New frmJobAddEdit(guidJobID)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then LoadJobs()
        End Using
    End Sub

    Private Sub EditSelectedJob()
        If dgvJobs.CurrentRow Is Nothing Then
            MessageBox.Show("Please select a Job!", "Error")
            Return
        End If
        ' The cell's Object value is converted to Guid implicitly, so this needs the ID column to
        ' hold Guids.
        OpenJob(dgvJobs.CurrentRow.Cells("ID").Value)
    End Sub

    Private Sub frmJobView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The end picker is set before the first LoadJobs so that a ticked range box already
            ' searches a week ahead.
            dtpPickupEnd.Value = Date.Today.AddDays(7)
            LoadJobs()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            LoadJobs()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub dgvJobs_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJobs.CellDoubleClick
        Try
            ' A header double-click has RowIndex -1 and is ignored.
            If e.RowIndex >= 0 Then EditSelectedJob()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    OpenJob(Guid.Empty)
                Case "Edit"
                    EditSelectedJob()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

End Class
