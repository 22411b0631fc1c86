''' <summary>
''' Typed DataSet returned by clsDbtbRFIDLog: it holds clsDttbRFIDLog under the table name
''' "tbRFIDLog", the name the DAL fills.
''' </summary>
Friend Class clsDstbRFIDLog
    Inherits Global.System.Data.DataSet

    Private dttbRFIDLog As clsDbtbRFIDLog.clsDttbRFIDLog

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "tbRFIDLog"
        Me.dttbRFIDLog = New clsDbtbRFIDLog.clsDttbRFIDLog()
        MyBase.Tables.Add(Me.dttbRFIDLog)
    End Sub

    Public ReadOnly Property tbRFIDLog() As clsDbtbRFIDLog.clsDttbRFIDLog
        Get
            Return Me.dttbRFIDLog
        End Get
    End Property

End Class
