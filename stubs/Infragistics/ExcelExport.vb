' Stand-in for Infragistics NetAdvantage WinForms (Infragistics.Win.UltraWinGrid.ExcelExport):
' UltraGridExcelExporter writes an UltraGrid's visible columns (in display order) and its rows to
' the first worksheet of a new .xls workbook. Handlers of BeginExport / ExportStarted may move the
' start (CurrentRowIndex, CurrentColumnIndex); HeaderRowExporting can cancel the caption row and
' HeaderCellExporting one caption; when the caption row is cancelled the rows start where it would.
Imports System.ComponentModel
Imports Infragistics.Documents.Excel

Namespace Infragistics.Win.UltraWinGrid.ExcelExport

    Public Class ExcelExportEventArgs
        Inherits EventArgs
        Public ReadOnly Property Workbook As Workbook
        Public ReadOnly Property CurrentWorksheet As Worksheet
        Public Property CurrentRowIndex As Integer
        Public Property CurrentColumnIndex As Integer

        Public Sub New(book As Workbook, sheet As Worksheet, intRow As Integer, intCol As Integer)
            Workbook = book
            CurrentWorksheet = sheet
            CurrentRowIndex = intRow
            CurrentColumnIndex = intCol
        End Sub
    End Class

    Public Class BeginExportEventArgs
        Inherits ExcelExportEventArgs
        Public Sub New(book As Workbook, sheet As Worksheet, intRow As Integer, intCol As Integer)
            MyBase.New(book, sheet, intRow, intCol)
        End Sub
    End Class

    Public Class ExportStartedEventArgs
        Inherits ExcelExportEventArgs
        Public Sub New(book As Workbook, sheet As Worksheet, intRow As Integer, intCol As Integer)
            MyBase.New(book, sheet, intRow, intCol)
        End Sub
    End Class

    Public Class HeaderRowExportingEventArgs
        Inherits ExcelExportEventArgs
        Public Property Cancel As Boolean

        Public Sub New(book As Workbook, sheet As Worksheet, intRow As Integer, intCol As Integer)
            MyBase.New(book, sheet, intRow, intCol)
        End Sub
    End Class

    Public Class HeaderCellExportingEventArgs
        Inherits ExcelExportEventArgs
        Public ReadOnly Property Column As UltraGridColumn
        Public Property Cancel As Boolean

        Public Sub New(book As Workbook, sheet As Worksheet, intRow As Integer, intCol As Integer, col As UltraGridColumn)
            MyBase.New(book, sheet, intRow, intCol)
            Column = col
        End Sub
    End Class

    Public Class UltraGridExcelExporter
        Inherits Component

        Public Event BeginExport(sender As Object, e As BeginExportEventArgs)
        Public Event ExportStarted(sender As Object, e As ExportStartedEventArgs)
        Public Event HeaderRowExporting(sender As Object, e As HeaderRowExportingEventArgs)
        Public Event HeaderCellExporting(sender As Object, e As HeaderCellExportingEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Function Export(grid As UltraGrid, strFileName As String) As Workbook
            Dim book As New Workbook()
            Dim sheet As Worksheet = book.Worksheets.Add("Sheet1")
            Dim eBegin As New BeginExportEventArgs(book, sheet, 0, 0)
            RaiseEvent BeginExport(Me, eBegin)
            Dim eStarted As New ExportStartedEventArgs(book, sheet, eBegin.CurrentRowIndex, eBegin.CurrentColumnIndex)
            RaiseEvent ExportStarted(Me, eStarted)
            Dim intRow As Integer = eStarted.CurrentRowIndex, intFirstCol As Integer = eStarted.CurrentColumnIndex

            Dim lstCols As New List(Of DataGridViewColumn)
            For Each col As DataGridViewColumn In grid.Columns
                If col.Visible Then lstCols.Add(col)
            Next
            lstCols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))

            Dim eHeaderRow As New HeaderRowExportingEventArgs(book, sheet, intRow, intFirstCol)
            RaiseEvent HeaderRowExporting(Me, eHeaderRow)
            intRow = eHeaderRow.CurrentRowIndex
            If Not eHeaderRow.Cancel Then
                For i As Integer = 0 To lstCols.Count - 1
                    Dim eCell As New HeaderCellExportingEventArgs(book, sheet, intRow, intFirstCol + i, New UltraGridColumn(lstCols(i)))
                    RaiseEvent HeaderCellExporting(Me, eCell)
                    If Not eCell.Cancel Then sheet.Rows(eCell.CurrentRowIndex).Cells(eCell.CurrentColumnIndex).Value = lstCols(i).HeaderText
                Next
                intRow += 1
            End If

            For Each row As UltraGridRow In grid.Rows
                For i As Integer = 0 To lstCols.Count - 1
                    sheet.Rows(intRow).Cells(intFirstCol + i).Value = row.m_row.Cells(lstCols(i).Index).Value
                Next
                intRow += 1
            Next
            book.Save(strFileName)
            Return book
        End Function
    End Class

End Namespace
