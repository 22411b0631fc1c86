''' <summary>
''' Shows the board status colour bands in a grid and opens frmBoardStatusAddEdit to add or change
''' one. The explorer bar's Add item passes Guid.Empty to OpenBoardStatus; its Edit item and a
''' double-click on a row pass the current row's ID. OpenBoardStatus reloads the grid only when the
''' dialog returns OK. Each event handler shows an error's message instead of letting it escape.
''' </summary>
Public Class frmBoardStatus

    ''' <summary>Lists the colour bands by time left before pickup.</summary>
    Private Sub LoadBoardStatus()
        dgvBoardStatus.DataSource = clsDbJobBoardStatus.GetBoardStatus
        ' The ID column stays in the bound table because EditSelectedBoardStatus reads it from the
        ' current row; it is only hidden from view.
        dgvBoardStatus.Columns("ID").Visible = False
    End Sub

    ''' <summary>Guid.Empty adds a band; an ID edits or deletes it. The list reloads on OK.</summary>
    Private Sub OpenBoardStatus(ByVal guidID As Guid)
        Using frm As New frmBoardStatusAddEdit(guidID)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then LoadBoardStatus()
        End Using
    End Sub

    Private Sub EditSelectedBoardStatus()
        If dgvBoardStatus.CurrentRow Is Nothing Then
            MessageBox.Show("Please select a Board Status!", "Error")
            Return
        End If
        ' The cell's Object value becomes a Guid by implicit conversion, so this needs the ID
        ' column to hold Guids.
        OpenBoardStatus(dgvBoardStatus.CurrentRow.Cells("ID").Value)
    End Sub

    Private Sub frmBoardStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadBoardStatus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub dgvBoardStatus_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBoardStatus.CellDoubleClick
        Try
            ' A double-click on the column header row gives RowIndex -1, so it opens nothing.
            If e.RowIndex >= 0 Then EditSelectedBoardStatus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    OpenBoardStatus(Guid.Empty)
                Case "Edit"
                    EditSelectedBoardStatus()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

End Class
