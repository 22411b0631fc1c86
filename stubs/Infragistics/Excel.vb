' Stand-in for Infragistics Documents Excel (Infragistics.Documents.Excel): a workbook of worksheets,
' rows, cells, merged regions and cell formats, handed on to NPOI's HSSF model so that real
' Excel 97-2003 (.xls) files are loaded and saved.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Infragistics.Documents.Excel

    Public Enum WorkbookFormat
        Excel97To2003
    End Enum

    Public Enum ExcelDefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum HorizontalCellAlignment
        [Default]
        Left
        Center
    End Enum

    Public Enum VerticalCellAlignment
        [Default]
        Center
    End Enum

    Public Enum CellBorderLineStyle
        [Default]
        Thin
    End Enum

    Public Class Workbook
        Friend ReadOnly m_wb As HSSFWorkbook
        ' Styles made from (base style, property, value), so equal formats share one style: an .xls
        ' holds about 4000 styles at most.
        Friend ReadOnly m_dicStyles As New Dictionary(Of String, ICellStyle)
        Public ReadOnly Property Worksheets As WorksheetCollection

        Public Sub New()
            Me.New(New HSSFWorkbook())
        End Sub

        Private Sub New(wb As HSSFWorkbook)
            m_wb = wb
            Worksheets = New WorksheetCollection(Me)
        End Sub

        ''' <summary>
        ''' Only .xls files open in this stub, through NPOI's HSSFWorkbook. Infragistics'
        ''' Workbook.Load also reads the Excel 2007 formats.
        ''' </summary>
        Public Shared Function Load(strFileName As String) As Workbook
            Using fs As New FileStream(strFileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                Return New Workbook(New HSSFWorkbook(fs))
            End Using
        End Function

        ''' <summary>Only Excel 97-2003 (.xls) is written, which is what this workbook already is.</summary>
        Public Sub SetCurrentFormat(enmFormat As WorkbookFormat)
        End Sub

        Public Sub Save(strFileName As String)
            Using fs As New FileStream(strFileName, FileMode.Create, FileAccess.Write)
                m_wb.Write(fs)
            End Using
        End Sub
    End Class

    Public Class WorksheetCollection
        Private ReadOnly m_book As Workbook

        Friend Sub New(book As Workbook)
            m_book = book
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Worksheet
            Get
                Return New Worksheet(m_book, m_book.m_wb.GetSheetAt(index))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly m_book As Workbook
        Friend ReadOnly m_sheet As ISheet
        Public ReadOnly Property Rows As WorksheetRowCollection
        Public ReadOnly Property MergedCellsRegions As WorksheetMergedCellsRegionCollection

        Friend Sub New(book As Workbook, sheet As ISheet)
            m_book = book
            m_sheet = sheet
            Rows = New WorksheetRowCollection(Me)
            MergedCellsRegions = New WorksheetMergedCellsRegionCollection(Me)
        End Sub

        Friend Function GetCell(intRow As Integer, intCol As Integer) As ICell
            Dim row As IRow = If(m_sheet.GetRow(intRow), m_sheet.CreateRow(intRow))
            Return If(row.GetCell(intCol), row.CreateCell(intCol))
        End Function
    End Class

    Public Class WorksheetRowCollection
        Private ReadOnly m_sheet As Worksheet

        Friend Sub New(sheet As Worksheet)
            m_sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As WorksheetRow
            Get
                Return New WorksheetRow(m_sheet, If(m_sheet.m_sheet.GetRow(index), m_sheet.m_sheet.CreateRow(index)))
            End Get
        End Property
    End Class

    Public Class WorksheetRow
        Public ReadOnly Property Cells As WorksheetCellCollection

        Friend Sub New(sheet As Worksheet, row As IRow)
            Cells = New WorksheetCellCollection(sheet, row)
        End Sub
    End Class

    Public Class WorksheetCellCollection
        Private ReadOnly m_sheet As Worksheet
        Private ReadOnly m_row As IRow

        Friend Sub New(sheet As Worksheet, row As IRow)
            m_sheet = sheet
            m_row = row
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As WorksheetCell
            Get
                Return New WorksheetCell(m_sheet.m_book, If(m_row.GetCell(index), m_row.CreateCell(index)))
            End Get
        End Property

        ''' <summary>The cells the row holds: one past the last used column.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return Math.Max(0, CInt(m_row.LastCellNum))
            End Get
        End Property
    End Class

    Public Class WorksheetCell
        Private ReadOnly m_cell As ICell
        Public ReadOnly Property CellFormat As WorksheetCellFormat

        Friend Sub New(book As Workbook, cell As ICell)
            m_cell = cell
            CellFormat = New WorksheetCellFormat(book, {cell})
        End Sub

        ''' <summary>Text, a number (any numeric type, stored as Double), Boolean or DateTime; Nothing or
        ''' DBNull empties the cell; anything else is stored as its text.</summary>
        Public WriteOnly Property Value As Object
            Set(value As Object)
                ' In this stub a cell's Value can only be set. In Infragistics,
                ' WorksheetCell.Value can also be read back.
                SetValue(m_cell, value, CellFormat)
            End Set
        End Property

        Friend Shared Sub SetValue(cell As ICell, value As Object, fmt As WorksheetCellFormat)
            If value Is Nothing OrElse IsDBNull(value) Then
                cell.SetCellType(CellType.Blank)
            ElseIf TypeOf value Is String Then
                cell.SetCellValue(CStr(value))
            ElseIf TypeOf value Is Boolean Then
                cell.SetCellValue(CBool(value))
            ElseIf TypeOf value Is DateTime Then
                cell.SetCellValue(CDate(value))
                If Not DateUtil.IsCellDateFormatted(cell) Then fmt.FormatString = "yyyy-mm-dd hh:mm:ss"
            ElseIf Type.GetTypeCode(value.GetType()) >= TypeCode.SByte AndAlso Type.GetTypeCode(value.GetType()) <= TypeCode.Decimal Then
                cell.SetCellValue(Convert.ToDouble(value))
            Else
                cell.SetCellValue(value.ToString())
            End If
        End Sub
    End Class

    Public Class WorksheetMergedCellsRegionCollection
        Private ReadOnly m_sheet As Worksheet

        Friend Sub New(sheet As Worksheet)
            m_sheet = sheet
        End Sub

        ''' <summary>Merges the block from (first row, first column) to (last row, last column), 0-based.</summary>
        Public Function Add(intFirstRow As Integer, intFirstColumn As Integer, intLastRow As Integer, intLastColumn As Integer) As WorksheetMergedCellsRegion
            m_sheet.m_sheet.AddMergedRegion(New CellRangeAddress(intFirstRow, intLastRow, intFirstColumn, intLastColumn))
            Dim lstCells As New List(Of ICell)
            For r As Integer = intFirstRow To intLastRow
                For c As Integer = intFirstColumn To intLastColumn
                    lstCells.Add(m_sheet.GetCell(r, c))
                Next
            Next
            Return New WorksheetMergedCellsRegion(m_sheet.m_book, lstCells.ToArray())
        End Function
    End Class

    Public Class WorksheetMergedCellsRegion
        Private ReadOnly m_arrCells As ICell()
        ''' <summary>The format of every cell of the region (borders show around the whole block).</summary>
        Public ReadOnly Property CellFormat As WorksheetCellFormat

        Friend Sub New(book As Workbook, arrCells As ICell())
            m_arrCells = arrCells
            CellFormat = New WorksheetCellFormat(book, arrCells)
        End Sub

        ''' <summary>The region's value is held by its top-left cell.</summary>
        Public WriteOnly Property Value As Object
            Set(value As Object)
                WorksheetCell.SetValue(m_arrCells(0), value, CellFormat)
            End Set
        End Property
    End Class

    ''' <summary>Format of one cell or of all cells of a merged region; each change gives the cells a
    ''' style that differs from their current one in that property only.</summary>
    Public Class WorksheetCellFormat
        Private ReadOnly m_book As Workbook
        Private ReadOnly m_arrCells As ICell()

        Friend Sub New(book As Workbook, arrCells As ICell())
            m_book = book
            m_arrCells = arrCells
        End Sub

        Private Sub Restyle(strProperty As String, objValue As Object, setter As Action(Of ICellStyle))
            For Each cell As ICell In m_arrCells
                Dim strKey As String = cell.CellStyle.Index & "|" & strProperty & "|" & CStr(objValue)
                Dim style As ICellStyle = Nothing
                If Not m_book.m_dicStyles.TryGetValue(strKey, style) Then
                    style = m_book.m_wb.CreateCellStyle()
                    style.CloneStyleFrom(cell.CellStyle)
                    setter(style)
                    m_book.m_dicStyles(strKey) = style
                End If
                cell.CellStyle = style
            Next
        End Sub

        ''' <summary>Maps this file's enums to NPOI's by member name; Default gives the fallback.</summary>
        Private Shared Function Map(Of T As Structure)(value As Object, fallback As T) As T
            Dim result As T = Nothing
            Return If([Enum].TryParse(value.ToString(), result), result, fallback)
        End Function

        ''' <summary>
        ''' Each format property of this stub can only be set. Infragistics' cell format properties
        ''' can also be read.
        ''' </summary>
        Public WriteOnly Property FormatString As String
            Set(value As String)
                Restyle("Format", value, Sub(st) st.DataFormat = m_book.m_wb.CreateDataFormat().GetFormat(value))
            End Set
        End Property

        Public WriteOnly Property ShrinkToFit As ExcelDefaultableBoolean
            Set(value As ExcelDefaultableBoolean)
                Restyle("Shrink", value, Sub(st) st.ShrinkToFit = (value = ExcelDefaultableBoolean.True))
            End Set
        End Property

        Public WriteOnly Property Alignment As HorizontalCellAlignment
            Set(value As HorizontalCellAlignment)
                Restyle("HAlign", value, Sub(st) st.Alignment = Map(value, NPOI.SS.UserModel.HorizontalAlignment.General))
            End Set
        End Property

        Public WriteOnly Property VerticalAlignment As VerticalCellAlignment
            Set(value As VerticalCellAlignment)
                Restyle("VAlign", value, Sub(st) st.VerticalAlignment = Map(value, NPOI.SS.UserModel.VerticalAlignment.Bottom))
            End Set
        End Property

        Public WriteOnly Property TopBorderStyle As CellBorderLineStyle
            Set(value As CellBorderLineStyle)
                Restyle("Top", value, Sub(st) st.BorderTop = Map(value, BorderStyle.None))
            End Set
        End Property

        Public WriteOnly Property BottomBorderStyle As CellBorderLineStyle
            Set(value As CellBorderLineStyle)
                Restyle("Bottom", value, Sub(st) st.BorderBottom = Map(value, BorderStyle.None))
            End Set
        End Property

        Public WriteOnly Property LeftBorderStyle As CellBorderLineStyle
            Set(value As CellBorderLineStyle)
                Restyle("Left", value, Sub(st) st.BorderLeft = Map(value, BorderStyle.None))
            End Set
        End Property

        Public WriteOnly Property RightBorderStyle As CellBorderLineStyle
            Set(value As CellBorderLineStyle)
                Restyle("Right", value, Sub(st) st.BorderRight = Map(value, BorderStyle.None))
            End Set
        End Property
    End Class

End Namespace
