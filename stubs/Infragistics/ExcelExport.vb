' Stand-in for Infragistics NetAdvantage WinForms (Infragistics.Win.UltraWinGrid.ExcelExport):
' UltraGridExcelExporter writes an UltraGrid's visible columns (in display order) and its rows to
' the first worksheet of a new .xls workbook. Handlers of BeginExport / ExportStarted may move the
' start row (CurrentRowIndex); HeaderRowExporting can cancel the caption row, and then the rows start
' where it would.
Imports System.ComponentModel
Imports Infragistics.Documents.Excel

Namespace Infragistics.Win.UltraWinGrid.ExcelExport

    Public Class ExcelExportEventArgs
        Inherits EventArgs
        Public Property CurrentRowIndex As Integer
    End Class

    Public Class BeginExportEventArgs
        Inherits ExcelExportEventArgs
    End Class

    Public Class ExportStartedEventArgs
        Inherits ExcelExportEventArgs
    End Class

    Public Class HeaderRowExportingEventArgs
        Inherits ExcelExportEventArgs
        Public Property Cancel As Boolean
    End Class

    ''' <summary>The type the forms' HeaderCellExporting handlers take; nothing raises them.</summary>
    Public Class HeaderCellExportingEventArgs
        Inherits ExcelExportEventArgs
        Public Property Cancel As Boolean
    End Class

    Public Class UltraGridExcelExporter
        Inherits Component

        Public Event BeginExport(sender As Object, e As BeginExportEventArgs)
        Public Event ExportStarted(sender As Object, e As ExportStartedEventArgs)
        Public Event HeaderRowExporting(sender As Object, e As HeaderRowExportingEventArgs)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub Export(grid As UltraGrid, strFileName As String)
            Dim book As New Workbook()
            Dim sheet As New Worksheet(book, book.m_wb.CreateSheet("Sheet1"))
            Dim eBegin As New BeginExportEventArgs
            RaiseEvent BeginExport(Me, eBegin)
            Dim eStarted As New ExportStartedEventArgs With {.CurrentRowIndex = eBegin.CurrentRowIndex}
            RaiseEvent ExportStarted(Me, eStarted)
            Dim eHeaderRow As New HeaderRowExportingEventArgs With {.CurrentRowIndex = eStarted.CurrentRowIndex}
            RaiseEvent HeaderRowExporting(Me, eHeaderRow)
            Dim intRow As Integer = eHeaderRow.CurrentRowIndex

            Dim lstCols As New List(Of DataGridViewColumn)
            For Each col As DataGridViewColumn In grid.Columns
                If col.Visible Then lstCols.Add(col)
            Next
            lstCols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))

            If Not eHeaderRow.Cancel Then
                For i As Integer = 0 To lstCols.Count - 1
                    sheet.Rows(intRow).Cells(i).Value = lstCols(i).HeaderText
                Next
                intRow += 1
            End If

            For Each row As UltraGridRow In grid.Rows
                For i As Integer = 0 To lstCols.Count - 1
                    sheet.Rows(intRow).Cells(i).Value = row.m_row.Cells(lstCols(i).Index).Value
                Next
                intRow += 1
            Next
            book.Save(strFileName)
        End Sub
    End Class

End Namespace
