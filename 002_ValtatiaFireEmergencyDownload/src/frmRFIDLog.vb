' Windows form that shows RFID log records from a chosen start date in an Infragistics grid,
' exports that grid to an Excel file, and imports tag descriptions from a CSV file. On load and on
' search, LoadData fetches a DataSet for the date picker's value and binds it to dgItem. Export
' first asks for a path through a save dialog run on its own STA thread, then the grid exporter
' writes the file with header rows suppressed. Import parses the CSV into m_dtImportingItems,
' starts bgWorker and shows a modal waiting form that the worker's progress and completion
' handlers update and then close.
Imports System.Net
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel

Public Class frmRFIDLog

#Region " Member Variables "   'member variables and properties
    Private m_guiIDRecordNo As Guid
    Private m_lstGuidDeletedID As List(Of Guid)
    Dim objFolder As New FolderBrowserDialog
    ''' <summary>
    ''' DataSet from the last LoadData call; it is the grid's data source.
    ''' </summary>
    Dim m_dsData As DataSet
    ''' <summary>
    ''' Filled on the UI thread before RunWorkerAsync and only read by bgWorker_DoWork, so it must
    ''' be assigned before the worker starts.
    ''' </summary>
    Dim m_dtImportingItems As DataTable
    ''' <summary>
    ''' Modal progress window for the running import; ProgressChanged moves its bar and
    ''' RunWorkerCompleted closes and disposes it.
    ''' </summary>
    Dim m_WatingStatus As frmWatingStatus
    Private WithEvents SaveFileDialog1 As New SaveFileDialog
#End Region ' End Of "Member Variables "

#Region "Private Methods (Form)"
    Private Sub PopulateDataGrid()
        Try
            LoadData()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' The value is converted to String and tried as a Decimal: numbers are rounded to three
    ''' places, text is upper-cased, and DBNull or any conversion failure is written unchanged;
    ''' every cell then gets centred, shrink-to-fit, thin-bordered formatting.
    ''' </summary>
    Private Sub SetCellValue(cell As WorksheetCell, value As Object)
        Try
            If Not value Is DBNull.Value Then
                Dim strValue As String = CType(value, String)
                Dim dnum As Decimal
                Dim num As Double
                Dim isNumeric As Boolean = Decimal.TryParse(strValue, dnum)
                num = dnum
                If isNumeric Then
                    ' Rounds through a Double formatted "N3", e.g. "12.34567" becomes 12.346 and
                    ' displays as "12.346".
                    cell.Value = Decimal.Parse(num.ToString("N3"))
                    cell.CellFormat.FormatString = "0.000"
                ElseIf value.[GetType]() Is GetType(DateTime) Then
                    cell.Value = DateTime.Parse(CType(value, String))
                Else
                    cell.Value = value.ToString.ToUpper
                End If
            Else
                cell.Value = value
            End If
        Catch ex As Exception
            cell.Value = value
        End Try
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.True
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin
    End Sub

    ''' <summary>
    ''' Adds a merged region from the start row and column to the end row and column, puts one value
    ''' in it and gives it left alignment and thin borders without shrink-to-fit.
    ''' </summary>
    Private Sub SetMergeCellValue(ByRef sheetOne As Worksheet, intStartRow As Integer, intStartCol As Integer, intEndRow As Integer, intEndCol As Integer, value As Object)
        Dim rngMerged As WorksheetMergedCellsRegion = sheetOne.MergedCellsRegions.Add(intStartRow, intStartCol, intEndRow, intEndCol)
        rngMerged.Value = value
        rngMerged.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        rngMerged.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        rngMerged.CellFormat.Alignment = HorizontalCellAlignment.Left
        rngMerged.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        rngMerged.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        rngMerged.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        rngMerged.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin
    End Sub

    Private Sub ExportExcel()
        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        Dim strPath As String
        ' The caller blocks here until the dialog closes; a cancelled dialog exports nothing.
        Dim dlgResult As DialogResult = STAShowDialog(SaveFileDialog1)
        If dlgResult = DialogResult.OK Then
            strPath = SaveFileDialog1.FileName
            ExportToExcel(strPath)
        End If
    End Sub

    Private Sub ExportToExcel(strFileName As String)
        Try
            ' Writes every row of dgItem; an IO failure, such as the file being open elsewhere,
            ' shows only its message, while other errors show the full exception text.
            UltraGridExcelExporter1.Export(dgItem, strFileName)
            MessageBox.Show("Saved Successfully!")
        Catch ex As System.IO.IOException
            MessageBox.Show(ex.Message)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

#End Region

#Region "Event Handlers (Form)"
    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        lblStatus.Text = "Please wait creating excel sheet..."
        ' Lets the status label repaint before the export blocks the UI thread.
        Application.DoEvents()
        ExportExcel()
        lblStatus.Text = "Creating excel sheet...complete..."
        Application.DoEvents()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub btnCreateExcel_Click(sender As Object, e As EventArgs)
        lblStatus.Text = "Please wait creating excel sheet..."
        Application.DoEvents()
        ExportExcel()
        lblStatus.Text = "Creating excel sheet...complete..."
        Application.DoEvents()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Using frmAboutBox As New frmAboutBox
            frmAboutBox.ShowDialog()
        End Using
    End Sub

    Private Sub frmRFIDLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The title shows the address from GetLocalIP, which can be empty when no dotted address
        ' is found.
        Me.Text = Application.ProductName & "    Version - " & Application.ProductVersion & "    Ip Address - " & GetLocalIP()
        Try
            ' Set before the first load so the grid initially shows records from the current date.
            dtpStartDate.Value = DateTime.Now
            PopulateDataGrid()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        PopulateDataGrid()
    End Sub
    ''' <summary>
    ''' Starts a thread in the single-threaded apartment to show the dialog, joins it so the UI
    ''' thread waits, then returns the result held on the state object.
    ''' </summary>
    Private Function STAShowDialog(ByVal dialog As SaveFileDialog) As DialogResult
        Dim state As New clsDialogState
        state.dialog = dialog
        Dim t As New Threading.Thread(New Threading.ThreadStart(AddressOf state.ThreadProcShowDialog))
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        Return state.result
    End Function

#End Region

#Region "Private Methods (Process)"


    Private Sub LoadData()
        Try

            Dim DateFrom As DateTime = dtpStartDate.Value

            'Get dataSet
            m_dsData = clsDbtbRFIDLog.GetRFIDLog(DateFrom)

            ' put Dataset into DataGrid
            dgItem.DataSource = m_dsData

            'bind data to datagrid
            dgItem.DataBind()
            ' Needs a "RecordID" column in the first band; if it is missing, the exception is
            ' caught below and its message is shown.
            dgItem.DisplayLayout.Bands(0).Columns("RecordID").Hidden = True
            dgItem.DisplayLayout.Override.HeaderAppearance.BackColor = Color.LightYellow
            ' Passing True also expands child rows in any nested bands.
            dgItem.Rows.ExpandAll(True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function GetLocalIP() As String
        Dim strHostName As String = Dns.GetHostName()
        Dim addrs As IPAddress() = Dns.GetHostAddresses(strHostName)
        For Each addr As IPAddress In addrs
            If (addr.ToString() Like "*[.]*[.]*[.]*") Then
                Try
                    Dim strArr() As String
                    strArr = addr.ToString().Split("."c)
                    If Len(strArr(0)) <= 3 And Len(strArr(1)) <= 3 And Len(strArr(2)) <= 3 And Len(strArr(3)) <= 3 Then
                        Return addr.ToString()
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
        Return ""
    End Function

#End Region ' End of "Private Methods (Process)"

#Region "Private Methods (Grid)"
    Private Sub UltraGridExcelExporter1_BeginExport(sender As Object, e As BeginExportEventArgs) Handles UltraGridExcelExporter1.BeginExport

    End Sub

    Private Sub UltraGridExcelExporter1_ExportStarted(sender As Object, e As ExportStartedEventArgs) Handles UltraGridExcelExporter1.ExportStarted

    End Sub

    Private Sub UltraGridExcelExporter1_HeaderCellExporting(sender As Object, e As HeaderCellExportingEventArgs)
        e.Cancel = True
        e.CurrentRowIndex = 9
    End Sub

    Private Sub UltraGridExcelExporter1_HeaderRowExporting(sender As Object, e As HeaderRowExportingEventArgs) Handles UltraGridExcelExporter1.HeaderRowExporting
        ' Cancelling every header row leaves only data rows in the exported sheet.
        e.Cancel = True
    End Sub

    Private Sub dgItem_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgItem.InitializeLayout
        ' Shows milliseconds after a colon, e.g. "05-03-2021 14:07:09:123".
        e.Layout.Bands(0).Columns("EventTimestamp").Format = "dd-MM-yyyy HH:mm:ss:fff"
    End Sub

    Private Sub ImportItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportItemToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                m_dtImportingItems = mdlCSV.ReadCsvToDataTable(IO.File.OpenRead(OpenFileDialog1.FileName), True)
                Dim intTotalItem As Integer = m_dtImportingItems.Rows.Count
                m_WatingStatus = New frmWatingStatus("Importing " & intTotalItem.ToString & " items. Please wait...", bgWorker)
                ' The worker is started before ShowDialog, so the modal form stays up while rows
                ' are processed and returns only when RunWorkerCompleted closes it.
                bgWorker.RunWorkerAsync()
                m_WatingStatus.ShowDialog()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub bgWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Try
            Dim intTotalItem As Integer = m_dtImportingItems.Rows.Count

            ' Column 0 of each CSV row is the tag ID and column 1 is its description; cancellation
            ' is checked before each row.
            For i As Integer = 0 To intTotalItem - 1
                If bgWorker.CancellationPending Then
                    e.Cancel = True
                    Return
                End If
                Dim dtrData As DataRow = m_dtImportingItems.Rows(i)
                Dim strTagID As String = dtrData(0)
                Dim strDescription As String = dtrData(1)
                ' An existing tag updates the description and CreatedDate of the first matching
                ' RecordID; an unknown tag is inserted as a new record.
                Dim dtTemp As DataTable = clsDbtbRFIDTags.GetDataTable(New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@TagID", strTagID)})
                If dtTemp.Rows.Count > 0 Then
                    ' update record
                    Dim guidRecord As Guid = dtTemp.Rows(0)("RecordID")
                    'define list of parameters
                    Dim lstParam As New List(Of SqlParameter)
                    lstParam.Add(New System.Data.SqlClient.SqlParameter("@Description", strDescription))
                    lstParam.Add(New System.Data.SqlClient.SqlParameter("@CreatedDate", DateTime.Now))
                    'Update record
                    clsDbtbRFIDTags.Update(guidRecord, lstParam.ToArray)
                Else
                    ' insert record
                    clsDbtbRFIDTags.Insert(strTagID, strDescription, DateTime.Now)
                End If
                dtrData = Nothing
                ' Integer progress stays below 100 inside the loop, e.g. 4 rows report 0, 25, 50
                ' and 75, and an empty file never reaches this division.
                bgWorker.ReportProgress(Convert.ToInt32(i * (100 / intTotalItem)))
            Next
        Catch ex As Exception
            ' Shown from the UI thread: a message box on the worker thread can't be answered under Mono.
            Me.Invoke(New MethodInvoker(Sub() MessageBox.Show(ex.Message)))
        End Try
    End Sub

    Private Sub bgWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        ' Guards against a progress report arriving when no waiting form exists.
        If Not m_WatingStatus Is Nothing Then
            m_WatingStatus.progressBar.Value = e.ProgressPercentage
        End If
    End Sub

    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        ' Also runs after a cancel or a caught error, so the bar is forced to 100 either way.
        m_WatingStatus.progressBar.Value = 100
        m_WatingStatus.lblStatus.Text = "Completed!"
        Application.DoEvents()
        ' Holds the "Completed!" text on screen for two seconds on the UI thread before the form
        ' closes, which ends the import handler's ShowDialog.
        System.Threading.Thread.Sleep(2000)
        If Not m_WatingStatus Is Nothing Then
            m_WatingStatus.Close()
            m_WatingStatus.Dispose()
        End If
    End Sub

#End Region

End Class
