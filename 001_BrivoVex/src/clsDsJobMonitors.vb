Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet holding clsDbJobMonitors' typed table under its table name "JobMonitors", so the
''' DAL's Fill(ds, "JobMonitors") loads into that table.
''' </summary>
Friend Class clsDsJobMonitors
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "JobMonitors"
        MyBase.Tables.Add(New clsDbJobMonitors.clsDtJobMonitors())
    End Sub

End Class
