''' <summary>
''' Help > About: the product name and version from the assembly, and the copyright line.
''' </summary>
Public Class frmAboutBox

    Private Sub frmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & Application.ProductName
        lblProductName.Text = Application.ProductName
        lblVersion.Text = "Version " & Application.ProductVersion
    End Sub

End Class
