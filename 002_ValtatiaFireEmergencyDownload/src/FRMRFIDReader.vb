''' <summary>
''' Form whose only handler, Load, is empty and does no work.
''' </summary>
Public Class frmRFIDReader

    Private Sub frmRFIDReader_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

	End Sub

End Class
