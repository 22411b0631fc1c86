' Loads the stock-take rows for the date in dtpStartDate through clsDbStocktake.GetStock, shows
' them in the dgItem grid, and deletes from the store the records behind any grid rows the user
' removes. Deletion is split across two grid events: BeforeRowsDeleted collects the RecordNo of
' each selected row, and AfterRowsDeleted passes each collected id to clsDbStocktake.Delete.
' Export asks for a file name on a separate STA thread, fills an .xls template with the rows kept
' in m_dsStockTake, and saves it. m_dsStockTake is the state shared by loading and export, so an
' export writes whatever the last load stored.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO
Imports System.Net
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading
Imports System.Security.Principal
Imports System.Linq

Public Class frmScannedStock
    Private m_guiIDRecordNo As Guid
    ''' <summary>
    ''' Ids of the rows being deleted. It is Nothing until the first delete and is rebuilt on every
    ''' BeforeRowsDeleted.
    ''' </summary>
    Private m_lstGuidDeletedID As List(Of Guid)
    Private objFolder As New FolderBrowserDialog()
    Private m_dsStockTake As DataSet
    Private WithEvents SaveFileDialog1 As New SaveFileDialog()

#Region "Button click events and validation"

    ''' <summary>
    ''' Reports load errors in a message box, on top of the Catch inside LoadData.
    ''' </summary>
    Private Sub PopulateDataGrid()
        Try
            LoadData()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs once the grid has removed the rows and deletes each id captured just before, one Delete
    ''' call per row.
    ''' </summary>
    Private Sub dgItem_AfterRowsDeleted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgItem.AfterRowsDeleted
        If Not m_lstGuidDeletedID Is Nothing Then
            For Each guidRecordNo As Guid In m_lstGuidDeletedID
                clsDbStocktake.Delete(guidRecordNo)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the ids while the selected rows still exist, so AfterRowsDeleted has them once the
    ''' rows are gone.
    ''' </summary>
    Private Sub dgItem_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles dgItem.BeforeRowsDeleted
        m_lstGuidDeletedID = New List(Of Guid)
        Dim enu As RowEnumerator
        enu = dgItem.Selected.Rows.GetEnumerator()
        Do While enu.MoveNext
            ' RecordNo is hidden in LoadData but still part of the band, so its value can be read
            ' here.
            m_guiIDRecordNo = enu.Current.Cells("RecordNo").Value
            m_lstGuidDeletedID.Add(m_guiIDRecordNo)
        Loop
    End Sub

#End Region

#Region "Sub for Excel export"


    ''' <summary>
    ''' Writes a value whose type is chosen by parsing its text, then applies the same thin
    ''' four-sided border and left, vertically centred layout whatever branch was taken.
    ''' </summary>
    Private Sub SetCellValue(ByVal cell As WorksheetCell, ByVal value As Object)
        Try
            ' DBNull skips parsing and is written as is.
            If (value Is DBNull.Value) = False Then
                Dim sVal As String = CType(value, String)
                Dim dblResult As Double
                Dim isNumeric As Boolean = Decimal.TryParse(sVal, dblResult)

                If (isNumeric) Then
                    ' Rounds to three places through the N3 text: "7.12345" becomes "7.123",
                    ' stored as the number 7.123 and shown as 7.123.
                    cell.Value = Decimal.Parse(dblResult.ToString("N3"))
                    cell.CellFormat.FormatString = "0.000"
                ElseIf (value.GetType() Is GetType(DateTime)) Then
                    cell.Value = Date.Parse(value)
                Else
                    ' Non-numeric text is upper-cased, so "ab-1" becomes "AB-1". An empty string
                    ' fails TryParse and lands here as "".
                    cell.Value = value.ToString.ToUpper()
                End If
            Else
                cell.Value = value
            End If

        Catch ex As Exception
            ' Any conversion error falls back to the raw value; the formatting below still
            ' applies.
            cell.Value = value
        End Try

        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        cell.CellFormat.Alignment = HorizontalCellAlignment.Left
        cell.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin
    End Sub

    ''' <summary>
    ''' Merges the region given by zero-based, inclusive row and column bounds and stores the value
    ''' unparsed, so a count passed here keeps its text form. It uses the same formatting as
    ''' SetCellValue.
    ''' </summary>
    Private Sub SetMergeCellValue(ByRef sheetOne As Worksheet, ByVal intStartRow As Integer, ByVal intStartCol As Integer, ByVal intEndRow As Integer, ByVal intEndCol As Integer, ByVal value As Object)

        ' Note the indices for the MergedCellRegion start at 0.
        Dim cellMerged1 As WorksheetMergedCellsRegion = sheetOne.MergedCellsRegions.Add(intStartRow, intStartCol, intEndRow, intEndCol)

        ' Set the contents of the top-left cell
        cellMerged1.Value = value
        cellMerged1.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cellMerged1.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        cellMerged1.CellFormat.Alignment = HorizontalCellAlignment.Left
        cellMerged1.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        cellMerged1.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        cellMerged1.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        cellMerged1.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin
    End Sub

#End Region

#Region "Menu strip for Excel Export File Save Documents"

    Private Sub ExportExcel()

        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        Dim result As DialogResult = STAShowDialog(SaveFileDialog1)

        ' If the dialog is cancelled, nothing is exported.
        If (result = DialogResult.OK) Then
            Dim filename As String = SaveFileDialog1.FileName

            ExportToExcel(filename)
        End If

    End Sub

    ''' <summary>
    ''' Shows the dialog on a new STA thread and blocks on Join until that thread ends, then reads
    ''' state.result. The calling thread does nothing while it waits.
    ''' </summary>
    Private Function STAShowDialog(ByVal dialog As SaveFileDialog) As DialogResult
        Dim state As New clsDialogState()
        state.dialog = dialog

        Dim t As New Thread(New ThreadStart(AddressOf state.ThreadProcShowDialog))
        ' The apartment must be set before Start, and common dialogs need an STA thread.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        Return state.result
    End Function

    Private Sub ExportToExcel(ByVal strFileName As String)
        Dim index As Integer = 11
        Try
            ' The template is the workbook. Its Templates folder must sit under the application
            ' path.
            Dim book As Workbook = Workbook.Load(Path.Combine(Path.Combine(mdlDeclaration.GetAppPath, "Templates"), "InventoryCyclicStockCountForm.xls"))
            book.SetCurrentFormat(WorkbookFormat.Excel97To2003)

            Dim sheetWHC As Worksheet = book.Worksheets(0)
            Dim sheetBankstown As Worksheet = book.Worksheets(1)

            ' One entry per distinct StockroomID, so each stockroom is written in its own pass.
            Dim dtOffStockrooms As DataTable = m_dsStockTake.Tables(0).DefaultView.ToTable(True, "StockroomID")
            Dim nextRow As New Dictionary(Of Worksheet, Integer)

            For Each dr As DataRow In dtOffStockrooms.Rows
                Dim strStockroom As String = dr("StockroomID")
                ' FM goes to the first sheet and BA to the second. Any other stockroom falls
                ' through to the first sheet.
                Dim sheet As Worksheet = sheetWHC
                ' Each sheet starts writing at zero-based row 11, which is worksheet row 12 of
                ' the template. A later stockroom on the same sheet continues below the earlier one.
                index = 11
                Select Case strStockroom
                    Case "FM"
                        sheet = sheetWHC
                    Case "BA"
                        sheet = sheetBankstown
                End Select
                ' nextRow keeps the next free row of each sheet. For example, an FM pass of 3 rows
                ' writes rows 11 to 13 and stores 14, so the next pass on that sheet starts at 14.
                If nextRow.ContainsKey(sheet) Then index = nextRow(sheet)


                ' Quotes are doubled to keep the filter valid: O'B becomes 'O''B'.
                Dim drOffStockrooms() As DataRow = m_dsStockTake.Tables(0).Select("StockroomID='" & strStockroom.Replace("'", "''") & "'")
                Dim rowCount As Integer = drOffStockrooms.Count
                Dim colCount As Integer = sheet.Rows(8).Cells.Count

                For i As Integer = 0 To rowCount - 1
                    Dim drItem As DataRow = drOffStockrooms(i)

                    Dim strBinIdentification As String = drItem("Bin Identification")
                    Dim strItemIdentification As String = drItem("Item Identification")

                    Dim strItemDescription As String = drItem("Item Description")

                    Dim strUOM As String = drItem("Unit Of Measure")
                    Dim strActiveIndicator As String = drItem("Active Indicator")

                    Dim strCount As String = drItem("Count")


                    ' Row layout: column 1 bin, merged 2–4 item id, 5 description, 6 blank, merged
                    ' 7–8 blank, merged 9–10 count, 11 blank.
                    Dim row As WorksheetRow = sheet.Rows(index)

                    SetCellValue(row.Cells(1), strBinIdentification)

                    SetMergeCellValue(sheet, index, 2, index, 4, strItemIdentification)

                    SetCellValue(row.Cells(5), strItemDescription)


                    SetCellValue(row.Cells(6), "")
                    SetMergeCellValue(sheet, index, 7, index, 8, "")
                    SetMergeCellValue(sheet, index, 9, index, 10, strCount)
                    SetCellValue(row.Cells(11), "")
                    index += 1

                Next

                nextRow(sheet) = index
            Next
            ' The file is saved only after every stockroom has been written, so an exception
            ' earlier leaves no file. An IOException shows only its message, and any other
            ' exception shows its full text.
            book.Save(strFileName)
            MessageBox.Show("Saved Successfully!")

        Catch ex As IOException
            MessageBox.Show(ex.Message)
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        ' DoEvents lets the label repaint before the export blocks this thread.
        lblStatus.Text = "Please wait creating excel sheet..."
        Application.DoEvents()
        ExportExcel()
        lblStatus.Text = "Creating excel sheet...complete..."
        Application.DoEvents()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as the Save As menu item. It has no Handles clause here.
    ''' </summary>
    Private Sub btnCreateExcel_Click(ByVal sender As Object, ByVal e As EventArgs)
        lblStatus.Text = "Please wait creating excel sheet..."
        Application.DoEvents()
        ExportExcel()
        lblStatus.Text = "Creating excel sheet...complete..."
        Application.DoEvents()
    End Sub

#End Region

#Region "About Box for the application"

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        Using AboutBox As New frmAboutBox()
            AboutBox.ShowDialog()
        End Using
    End Sub

    Private Sub frmScannedStock_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The title shows the first address that GetLocalIP accepts, or nothing after the dash if
        ' none qualifies.
        Me.Text = Application.ProductName & "    Version - " & Application.ProductVersion & "    Ip Address - " & GetLocalIP()

        Try
            ' The picker is set to now before the first load, so that load uses the current date.
            dtpStartDate.Value = DateTime.Now
            PopulateDataGrid()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        PopulateDataGrid()
    End Sub


#End Region

#Region "function of the application"
    Private Sub LoadData()
        Try
            Dim dtmDate As Date = dtpStartDate.Value
            m_dsStockTake = clsDbStocktake.GetStock(dtmDate)
            dgItem.DataSource = m_dsStockTake
            dgItem.DataBind()

            ' Both columns stay in the data, where deletion reads RecordNo and export groups by
            ' StockroomID.
            dgItem.DisplayLayout.Bands(0).Columns("RecordNo").Hidden = True
            dgItem.DisplayLayout.Bands(0).Columns("StockroomID").Hidden = True

            dgItem.DisplayLayout.Override.HeaderAppearance.BackColor = Color.LightYellow
            ' True expands child bands recursively as well.
            dgItem.Rows.ExpandAll(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Function GetLocalIP() As String
        Dim sHostName As String = Dns.GetHostName()
        Dim sAllAddress() As System.Net.IPAddress
        sAllAddress = Dns.GetHostAddresses(sHostName)
        For Each Addresses As System.Net.IPAddress In sAllAddress
            If Addresses.ToString Like "*[.]*[.]*[.]*" Then
                Try
                    ' A split error is swallowed, so the loop moves on to the next address.
                    Dim resultString As String() = Addresses.ToString.Split(".")
                    If Len(resultString(0)) <= 3 And Len(resultString(1)) <= 3 And Len(resultString(2)) <= 3 And Len(resultString(3)) <= 3 Then
                        Return Addresses.ToString()
                    End If
                Catch ex As Exception

                End Try
            End If
        Next
        Return ""
    End Function
    Private Sub UltraGridExcelExporter1_BeginExport(sender As System.Object, e As Infragistics.Win.UltraWinGrid.ExcelExport.BeginExportEventArgs) Handles UltraGridExcelExporter1.BeginExport

    End Sub

    Private Sub UltraGridExcelExporter1_ExportStarted(sender As System.Object, e As Infragistics.Win.UltraWinGrid.ExcelExport.ExportStartedEventArgs) Handles UltraGridExcelExporter1.ExportStarted

    End Sub

    ''' <summary>
    ''' It has no Handles clause here. When attached, it cancels each header cell and sets the
    ''' export row index to 9.
    ''' </summary>
    Private Sub UltraGridExcelExporter1_HeaderCellExporting(sender As System.Object, e As Infragistics.Win.UltraWinGrid.ExcelExport.HeaderCellExportingEventArgs)
        e.Cancel = True
        e.CurrentRowIndex = 9
    End Sub

    ''' <summary>
    ''' Cancels the exporter's header rows.
    ''' </summary>
    Private Sub UltraGridExcelExporter1_HeaderRowExporting(sender As System.Object, e As Infragistics.Win.UltraWinGrid.ExcelExport.HeaderRowExportingEventArgs) Handles UltraGridExcelExporter1.HeaderRowExporting
        e.Cancel = True
    End Sub

#End Region

End Class
