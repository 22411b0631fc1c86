Imports System.IO
Imports Valtatia.FireEmergencyDownload

' The CSV rules that the RFID log (clsCsvLog) and the item import (mdlCSV) rest on.
Public Class CsvTests

    <Fact>
    Public Sub CsvLog_WritesHeaderOnceAndRowsInHeaderOrderEscaped()
        ' A new GUID file name in the temp folder, so no earlier file already holds a header.
        Dim strFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        Try
            Dim lstHeaders As New List(Of String) From {"TagID", "Antenna", "Note"}
            Dim cLog As New clsCsvLog(strFile, lstHeaders)
            ' The keys are out of header order. "Other" is not in the header, and Antenna is
            ' missing, so that field is written empty.
            cLog.LogItem(New Dictionary(Of String, String) From {{"Note", "say ""hi"""}, {"TagID", "A1"}, {"Other", "x"}})
            ' A second logger on the existing file adds no second header.
            cLog = New clsCsvLog(strFile, lstHeaders)
            cLog.LogItem(New Dictionary(Of String, String) From {{"TagID", "B,2"}, {"Antenna", "2"}})

            ' Quotes are doubled and the field wrapped in quotes. "B,2" is quoted because of its
            ' comma. Only one header line is written.
            Assert.Equal(New String() {"TagID,Antenna,Note", "A1,,""say """"hi""""""", """B,2"",2,"}, File.ReadAllLines(strFile))
        Finally
            File.Delete(strFile)
        End Try
    End Sub

    <Fact>
    Public Sub ReadCsvToDataTable_WithHeader_KeepsQuotedCommasAndWidensForLongerRows()
        ' The blank line is skipped. The third row's extra field widens the table to three
        ' columns, and row 0 gets DBNull in the new column.
        Dim strCsv As String = "TagID,Description" & vbCrLf & "T1,""Hose, 20m""" & vbCrLf & vbCrLf & "T2,Axe,extra" & vbCrLf
        Dim dt As DataTable = ReadCsvToDataTable(New MemoryStream(Text.Encoding.UTF8.GetBytes(strCsv)), True)

        Assert.Equal(3, dt.Columns.Count)
        Assert.Equal("TagID", dt.Columns(0).ColumnName)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("Hose, 20m", dt.Rows(0)("Description"))
        Assert.True(dt.Rows(0).IsNull(2))
        Assert.Equal("extra", dt.Rows(1)(2))
    End Sub

End Class
