' The data rules the tray program's jobs rest on, through its own DAL classes on the SQL Server
' stand-in: the RFID log joined to tag descriptions, one day's stocktake rows and their delete, the
' typed DataSets, and errors wrapped in ApplicationException.
Imports System.Data.SqlClient
Imports Valtatia.FireEmergencyDownload

Public Class DalTests

    Public Sub New()
        g_strConnectionString = TestDb.ConnectionString("ValtatiaStocktake_DRAVITEC")
    End Sub

    <Fact>
    Public Sub RFIDLog_InsertThenGetRFIDLog_JoinsTheTagDescription()
        Dim strTag As String = "DAL" & Guid.NewGuid().ToString("N")
        clsDbtbRFIDTags.Insert(strTag, "Fire hose reel", Date.Now)
        Dim guidID As Guid = clsDbtbRFIDLog.Insert(Date.Now, strTag, "2", "-51")

        Dim dt As DataTable = clsDbtbRFIDLog.GetRFIDLog(Date.Today).Tables("tbRFIDLog")
        Dim dr As DataRow = dt.Select("TagID='" & strTag & "'").Single()
        Assert.Equal(guidID, dr("RecordID"))
        Assert.Equal("Fire hose reel", dr("Description"))
        Assert.Equal("2", dr("AntennaID"))
        ' From a later day the row is left out.
        Assert.Empty(clsDbtbRFIDLog.GetRFIDLog(Date.Today.AddDays(1)).Tables(0).Select("TagID='" & strTag & "'"))

        ' The typed DataSet holds the typed table under its name.
        Dim ds As clsDstbRFIDLog = clsDbtbRFIDLog.GetDataSet(New SqlParameter("@TagID", strTag))
        Assert.Same(ds.tbRFIDLog, ds.Tables("tbRFIDLog"))
        Assert.Equal("-51", ds.tbRFIDLog(0).RSSI)
    End Sub

    <Fact>
    Public Sub Stocktake_GetStockForADay_ThenDelete()
        Dim strBin As String = "B" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim guidID As Guid = clsDbStocktake.Insert(strBin, "ITEM1", "Extinguisher 9kg", "4", "FM", Date.Today.AddHours(10))
        clsDbStocktake.Insert(strBin, "ITEM2", "Yesterday's count", "1", "FM", Date.Today.AddHours(-2))

        Dim dt As DataTable = clsDbStocktake.GetStock(Date.Today).Tables(0)
        Dim adr() As DataRow = dt.Select("[Bin Identification]='" & strBin & "'")
        Assert.Single(adr)
        Assert.Equal("ITEM1", adr(0)("Item Identification"))
        Assert.Equal("EA", adr(0)("Unit Of Measure"))
        Assert.Equal("4", adr(0)("Count"))
        Assert.Equal(guidID, adr(0)("RecordNo"))

        Dim ds As clsDsStocktake = clsDbStocktake.GetDataSet(guidID)
        Assert.Equal("Extinguisher 9kg", ds.Stocktake(0).ItemDesc)

        clsDbStocktake.Delete(guidID)
        Assert.Empty(clsDbStocktake.GetStock(Date.Today).Tables(0).Select("[Bin Identification]='" & strBin & "'"))
    End Sub

    <Fact>
    Public Sub DalError_ComesBackAsApplicationExceptionWithTheSqlError()
        Dim ex = Assert.Throws(Of ApplicationException)(Function() clsDbtbRFIDLog.GetDataTable(New SqlParameter("@NoSuchColumn", "x")))
        Assert.IsType(Of SqlException)(ex.InnerException)
        Assert.Contains("NoSuchColumn", ex.Message)
    End Sub

End Class
