''' <summary>
''' Asks for the admin password before Settings opens. OK closes the form with DialogResult.OK only
''' when the text equals g_AdminPassword; a wrong password keeps it open and says so.
''' </summary>
Public Class frmAdminPass

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPassword.Text = g_AdminPassword Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            lblMessage.Text = "Incorrect password."
            txtPassword.Clear()
            txtPassword.Focus()
        End If
    End Sub

End Class
