Imports System.Data.SqlClient

Public Class frmPaintMixerView

    ''' <summary>Lists the open jobs (PaintMixer shows each one's mixer) and keeps guidJobID selected.</summary>
    Private Sub LoadJobs(ByVal guidJobID As Guid)
        ' Empty strings apply no customer, phone or paint-code filter, and False leaves finished
        ' jobs out.
        dgvJobs.DataSource = clsDbJobs.GetJobs(String.Empty, String.Empty, String.Empty, False)
        dgvJobs.Columns("ID").Visible = False
        For Each dgvRow As DataGridViewRow In dgvJobs.Rows
            ' Guid.Empty matches no row with a real ID, so on first load the grid keeps its
            ' default current cell. Otherwise the updated job's row becomes current again after
            ' the reload.
            If dgvRow.Cells("ID").Value.Equals(guidJobID) Then dgvJobs.CurrentCell = dgvRow.Cells("Name")
        Next
    End Sub

    ''' <summary>
    ''' Writes the chosen mixer's FullName to the selected job's Jobs.PaintMixer (re-submitting the
    ''' job in frmJobAddEdit clears it again).
    ''' </summary>
    Private Sub AssignPaintMixer()
        If dgvJobs.CurrentRow Is Nothing OrElse lstPaintMixers.SelectedItem Is Nothing Then
            MessageBox.Show("Please select a Job and a Paint Mixer!", "Error")
            Return
        End If

        ' The ID is read before LoadJobs replaces the grid's rows, and it is implicitly converted
        ' from the cell's Object value.
        Dim guidJobID As Guid = dgvJobs.CurrentRow.Cells("ID").Value
        ' The list is bound to a DataTable, so SelectedItem is a DataRowView. The name written is
        ' the displayed FullName, not the mixer's ID.
        Dim strPaintMixer As String = CType(lstPaintMixers.SelectedItem, DataRowView).Item("FullName")
        clsDbJobs.Update(guidJobID, New SqlParameter("@PaintMixer", strPaintMixer))
        ' Reloading shows the new mixer name, and passing the same ID puts the selection back on
        ' that job.
        LoadJobs(guidJobID)
    End Sub

    Private Sub frmPaintMixerView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            lstPaintMixers.DataSource = clsDbPaintMixers.GetPaintMixers
            lstPaintMixers.DisplayMember = "FullName"
            ' Both members name columns of the GetPaintMixers table; AssignPaintMixer relies on
            ' FullName being present.
            lstPaintMixers.ValueMember = "ID"
            LoadJobs(Guid.Empty)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Assign"
                    AssignPaintMixer()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

End Class
