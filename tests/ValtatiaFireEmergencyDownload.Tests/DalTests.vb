' The error path under the tray program's windows: its DAL classes, on the SQL Server stand-in,
' hand a failed statement back as an ApplicationException that carries the SQL error.
Imports System.Data.SqlClient
Imports Valtatia.FireEmergencyDownload

Public Class DalTests

    Public Sub New()
        g_strConnectionString = TestDb.ConnectionString("ValtatiaStocktake_DRAVITEC")
    End Sub

    <Fact>
    Public Sub DalError_ComesBackAsApplicationExceptionWithTheSqlError()
        Dim ex = Assert.Throws(Of ApplicationException)(Function() clsDbtbRFIDLog.GetDataTable(New SqlParameter("@NoSuchColumn", "x")))
        Assert.IsType(Of SqlException)(ex.InnerException)
        Assert.Contains("NoSuchColumn", ex.Message)
    End Sub

End Class
