''' <summary>
''' Typed DataSet returned by clsDbtbRFIDLog: it holds clsDttbRFIDLog under the table name
''' "tbRFIDLog", the name the DAL fills.
''' </summary>
Friend Class clsDstbRFIDLog
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "tbRFIDLog"
        MyBase.Tables.Add(New clsDbtbRFIDLog.clsDttbRFIDLog())
    End Sub

End Class
