' Stand-in for Infragistics NetAdvantage WinForms (Infragistics.Win.UltraWinGrid): UltraGrid on a
' DataGridView. DataSource takes a DataSet (its first table is shown) or a table; the layout's
' Override settings AllowAddNew, AllowDelete, AllowUpdate, RowSelectors, SelectTypeRow and
' HeaderAppearance act on the grid; Bands(0).Columns(name) hides and formats columns. The Delete key
' deletes the selected rows between BeforeRowsDeleted (which may cancel) and AfterRowsDeleted.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinGrid

    Public Enum AutoFitStyle
        None
        ResizeAllColumns
    End Enum

    Public Enum AllowAddNew
        [Default]
        No
        Yes
    End Enum

    Public Enum AllowRowSummaries
        [Default]
        [False]
        [True]
    End Enum

    Public Enum SelectType
        [Default]
        None
        Extended
    End Enum

    Public Enum CellClickAction
        [Default]
        EditAndSelectText
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortMulti
    End Enum

    Public Enum RowSelectorHeaderStyle
        [Default]
        SeparateElement
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        [Default]
        Immediate
    End Enum

    Public Enum ViewStyleBand
        [Default]
        OutlookGroupBy
    End Enum

    Public Class GroupByBox
        Public Property Appearance As New Appearance
        Public Property BandLabelAppearance As New Appearance
        Public Property PromptAppearance As New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property Hidden As Boolean
    End Class

    ''' <summary>Grid-wide defaults. Setting one that acts re-applies the layout to the grid.</summary>
    Public Class UltraGridOverride
        Private ReadOnly m_grid As UltraGrid
        Private m_enmAddNew As AllowAddNew, m_enmDelete As DefaultableBoolean, m_enmUpdate As DefaultableBoolean
        Private m_enmRowSelectors As DefaultableBoolean, m_enmSelectRow As SelectType
        Private m_appHeader As Appearance

        Friend Sub New(grid As UltraGrid)
            m_grid = grid
            HeaderAppearance = New Appearance
        End Sub

        Public Property ActiveCellAppearance As New Appearance
        Public Property ActiveRowAppearance As New Appearance
        Public Property CardAreaAppearance As New Appearance
        Public Property CellAppearance As New Appearance
        Public Property GroupByRowAppearance As New Appearance
        Public Property RowAppearance As New Appearance
        Public Property TemplateAddRowAppearance As New Appearance
        Public Property AllowRowSummaries As AllowRowSummaries
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property RowSelectorHeaderStyle As RowSelectorHeaderStyle
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType

        Public Property HeaderAppearance As Appearance
            Get
                Return m_appHeader
            End Get
            Set(value As Appearance)
                If m_appHeader IsNot Nothing Then RemoveHandler m_appHeader.Changed, AddressOf Setting_Changed
                m_appHeader = value
                AddHandler m_appHeader.Changed, AddressOf Setting_Changed
                m_grid.ApplyLayout()
            End Set
        End Property

        Public Property AllowAddNew As AllowAddNew
            Get
                Return m_enmAddNew
            End Get
            Set(value As AllowAddNew)
                m_enmAddNew = value
                m_grid.ApplyLayout()
            End Set
        End Property

        Public Property AllowDelete As DefaultableBoolean
            Get
                Return m_enmDelete
            End Get
            Set(value As DefaultableBoolean)
                m_enmDelete = value
                m_grid.ApplyLayout()
            End Set
        End Property

        Public Property AllowUpdate As DefaultableBoolean
            Get
                Return m_enmUpdate
            End Get
            Set(value As DefaultableBoolean)
                m_enmUpdate = value
                m_grid.ApplyLayout()
            End Set
        End Property

        Public Property RowSelectors As DefaultableBoolean
            Get
                Return m_enmRowSelectors
            End Get
            Set(value As DefaultableBoolean)
                m_enmRowSelectors = value
                m_grid.ApplyLayout()
            End Set
        End Property

        Public Property SelectTypeRow As SelectType
            Get
                Return m_enmSelectRow
            End Get
            Set(value As SelectType)
                m_enmSelectRow = value
                m_grid.ApplyLayout()
            End Set
        End Property

        Private Sub Setting_Changed(sender As Object, e As EventArgs)
            m_grid.ApplyLayout()
        End Sub
    End Class

    Public Class UltraGridColumn
        Private ReadOnly m_col As DataGridViewColumn

        Friend Sub New(col As DataGridViewColumn)
            m_col = col
        End Sub

        ''' <summary>
        ''' Write-only here, unlike UltraGrid, where a column's Hidden can also be read; Format
        ''' below is write-only here too, though UltraGrid lets it be read.
        ''' </summary>
        Public WriteOnly Property Hidden As Boolean
            Set(value As Boolean)
                m_col.Visible = Not value
            End Set
        End Property

        ''' <summary>A .NET format string for the column's values, e.g. "dd-MM-yyyy".</summary>
        Public WriteOnly Property Format As String
            Set(value As String)
                m_col.DefaultCellStyle.Format = value
            End Set
        End Property
    End Class

    Public Class ColumnsCollection
        Private ReadOnly m_grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            m_grid = grid
        End Sub

        Default Public ReadOnly Property Item(strKey As String) As UltraGridColumn
            Get
                Dim col As DataGridViewColumn = m_grid.Columns(strKey)
                If col Is Nothing Then Throw New ArgumentException("Key not found: " & strKey & vbCrLf & "Parameter name: key")
                Return New UltraGridColumn(col)
            End Get
        End Property
    End Class

    Public Class UltraGridBand
        Public ReadOnly Property Columns As ColumnsCollection

        Friend Sub New(grid As UltraGrid)
            Columns = New ColumnsCollection(grid)
        End Sub
    End Class

    Public Class BandsCollection
        Private ReadOnly m_band As UltraGridBand

        Friend Sub New(grid As UltraGrid)
            m_band = New UltraGridBand(grid)
        End Sub

        ''' <summary>Only the root band (0): the grid shows one table.</summary>
        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException("index")
                Return m_band
            End Get
        End Property
    End Class

    Public Class UltraGridLayout
        Public ReadOnly Property Override As UltraGridOverride
        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public Property Appearance As New Appearance
        Public Property AutoFitStyle As AutoFitStyle
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand

        Friend Sub New(grid As UltraGrid)
            Override = New UltraGridOverride(grid)
            Bands = New BandsCollection(grid)
        End Sub
    End Class

    Public Class UltraGridCell
        Private ReadOnly m_cell As DataGridViewCell

        Friend Sub New(cell As DataGridViewCell)
            m_cell = cell
        End Sub

        ''' <summary>
        ''' Read-only here, unlike UltraGrid, whose cell Value can also be set to change the row's
        ''' data.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return m_cell.Value
            End Get
        End Property
    End Class

    Public Class CellsCollection
        Private ReadOnly m_row As DataGridViewRow

        Friend Sub New(row As DataGridViewRow)
            m_row = row
        End Sub

        Default Public ReadOnly Property Item(strKey As String) As UltraGridCell
            Get
                Return New UltraGridCell(m_row.Cells(strKey))
            End Get
        End Property
    End Class

    Public Class UltraGridRow
        Friend ReadOnly m_row As DataGridViewRow
        Public ReadOnly Property Cells As CellsCollection

        Friend Sub New(row As DataGridViewRow)
            m_row = row
            Cells = New CellsCollection(row)
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return m_row.Index
            End Get
        End Property
    End Class

    Public Class RowEnumerator
        Implements IEnumerator
        Private ReadOnly m_lstRows As List(Of UltraGridRow)
        Private m_intPos As Integer = -1

        Friend Sub New(lstRows As List(Of UltraGridRow))
            m_lstRows = lstRows
        End Sub

        Public ReadOnly Property Current As UltraGridRow
            Get
                Return m_lstRows(m_intPos)
            End Get
        End Property

        Private ReadOnly Property IEnumerator_Current As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            m_intPos += 1
            Return m_intPos < m_lstRows.Count
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            m_intPos = -1
        End Sub
    End Class

    Public Class RowsCollection
        Implements IEnumerable
        Friend ReadOnly m_lstRows As List(Of UltraGridRow)

        Friend Sub New(rows As IEnumerable)
            m_lstRows = New List(Of UltraGridRow)
            For Each row As DataGridViewRow In rows
                If Not row.IsNewRow Then m_lstRows.Add(New UltraGridRow(row))
            Next
            m_lstRows.Sort(Function(a, b) a.Index.CompareTo(b.Index))
        End Sub

        ''' <summary>The grid shows one flat table: there are no child rows to expand.</summary>
        Public Sub ExpandAll(blnRecursive As Boolean)
        End Sub

        Public Function GetEnumerator() As RowEnumerator
            Return New RowEnumerator(m_lstRows)
        End Function

        Private Function IEnumerable_GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Selected
        Private ReadOnly m_grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            m_grid = grid
        End Sub

        Public ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(m_grid.SelectedRows)
            End Get
        End Property
    End Class

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
        Public ReadOnly Property Layout As UltraGridLayout

        Public Sub New(layout As UltraGridLayout)
            Me.Layout = layout
        End Sub
    End Class

    ''' <summary>
    ''' Carries only Cancel, unlike UltraGrid's BeforeRowsDeletedEventArgs, which also gives the
    ''' rows about to be deleted and a DisplayPromptMsg flag that turns the prompt off.
    ''' </summary>
    Public Class BeforeRowsDeletedEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class UltraGrid
        Inherits DataGridView

        Private m_objDataSource As Object
        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Selected As Selected

        Public Event InitializeLayout(sender As Object, e As InitializeLayoutEventArgs)
        Public Event BeforeRowsDeleted(sender As Object, e As BeforeRowsDeletedEventArgs)
        Public Event AfterRowsDeleted(sender As Object, e As EventArgs)

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Selected = New Selected(Me)
            AllowUserToDeleteRows = False
            ApplyLayout()
        End Sub

        ''' <summary>A DataSet shows its first table; a DataTable or list shows as it is.</summary>
        Public Shadows WriteOnly Property DataSource As Object
            Set(value As Object)
                m_objDataSource = value
                DataBind()
            End Set
        End Property

        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(MyBase.Rows)
            End Get
        End Property

        ''' <summary>Binds the data source again and raises InitializeLayout for the new columns.</summary>
        Public Sub DataBind()
            If BindingContext Is Nothing Then BindingContext = New BindingContext()
            Dim ds As DataSet = TryCast(m_objDataSource, DataSet)
            MyBase.DataSource = Nothing
            ' A DataSet's other tables and its relations are not shown, whereas UltraGrid bound to
            ' a DataSet shows related tables as child bands under the root band.
            MyBase.DataSource = If(ds Is Nothing, m_objDataSource, If(ds.Tables.Count > 0, ds.Tables(0), Nothing))
            ApplyLayout()
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
        End Sub

        Friend Sub ApplyLayout()
            If DisplayLayout Is Nothing Then Return
            Dim ovr As UltraGridOverride = DisplayLayout.Override
            AllowUserToAddRows = (ovr.AllowAddNew = AllowAddNew.Yes)
            [ReadOnly] = (ovr.AllowUpdate = DefaultableBoolean.False)
            RowHeadersVisible = (ovr.RowSelectors <> DefaultableBoolean.False)
            SelectionMode = If(ovr.SelectTypeRow = SelectType.None, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            MultiSelect = (ovr.SelectTypeRow = SelectType.Extended OrElse ovr.SelectTypeRow = SelectType.Default)
            AutoSizeColumnsMode = If(DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            If ovr.HeaderAppearance IsNot Nothing Then
                EnableHeadersVisualStyles = ovr.HeaderAppearance.BackColor.IsEmpty AndAlso ovr.HeaderAppearance.ForeColor.IsEmpty
                ColumnHeadersDefaultCellStyle.BackColor = If(ovr.HeaderAppearance.BackColor.IsEmpty, SystemColors.Control, ovr.HeaderAppearance.BackColor)
                ColumnHeadersDefaultCellStyle.ForeColor = If(ovr.HeaderAppearance.ForeColor.IsEmpty, SystemColors.ControlText, ovr.HeaderAppearance.ForeColor)
            End If
        End Sub

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If e.KeyCode = Keys.Delete AndAlso Not IsCurrentCellInEditMode Then
                DeleteSelectedRows(True)
                Return True
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        ''' <summary>What the Delete key does: when AllowDelete isn't False and rows are selected, raise
        ''' BeforeRowsDeleted; unless cancelled (or refused at the prompt, if blnDisplayPrompt) remove the
        ''' rows from the bound table (marked deleted) and raise AfterRowsDeleted.</summary>
        Public Sub DeleteSelectedRows(blnDisplayPrompt As Boolean)
            If DisplayLayout.Override.AllowDelete = DefaultableBoolean.False Then Return
            Dim arrRows() As UltraGridRow = Selected.Rows.m_lstRows.ToArray()
            If arrRows.Length = 0 Then Return
            Dim e As New BeforeRowsDeletedEventArgs
            RaiseEvent BeforeRowsDeleted(Me, e)
            If e.Cancel Then Return
            If blnDisplayPrompt AndAlso MessageBox.Show("You have selected " & arrRows.Length & " row(s) for deletion." & vbCrLf &
                    "Choose Yes to delete the row(s) or No to exit.", "Delete Rows", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then Return
            For Each row As UltraGridRow In arrRows
                Dim drv As DataRowView = TryCast(row.m_row.DataBoundItem, DataRowView)
                If drv IsNot Nothing Then drv.Delete() Else MyBase.Rows.Remove(row.m_row)
            Next
            RaiseEvent AfterRowsDeleted(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
