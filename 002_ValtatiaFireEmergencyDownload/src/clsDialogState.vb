Imports System.Runtime.InteropServices
''' <summary>
''' Set dialog before starting the thread, and read result only after that thread has finished.
''' </summary>
Public Class clsDialogState

    'Create public members to return results
    Public result As DialogResult
    Public dialog As SaveFileDialog

    Public Sub New()
        'Empty constructor
    End Sub

    Public Sub ThreadProcShowDialog()
        'This will simply call the ShowDialog() method on 
        'the passed in SaveFileDialog and set the result
        'to the member exposed. This is simply used as the 
        'ThreadStart delegate.
        result = dialog.ShowDialog()
    End Sub

End Class
