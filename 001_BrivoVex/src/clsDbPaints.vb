Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Data access for the "Paints" table (the paint types). Shared members only, each on its own
''' connection from g_strConnectionString; failures are rethrown as ApplicationException.
''' </summary>
Friend NotInheritable Class clsDbPaints

	''' <summary>
	''' Gets the paint types (ID and Name) sorted by name, for the job form's paint type list.
	''' </summary>
	Friend Shared Function GetPaintTypes() As DataTable
		Try
			Const strSQL As String = "SELECT [ID], [Name] FROM [Paints] ORDER BY [Name]"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetPaintTypes = New DataTable("Paints")
						sdaAdapter.Fill(GetPaintTypes)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbPaints.GetPaintTypes: Error retrieving data from table ""Paints"": " & Ex.Message, Ex)
		End Try
	End Function

#Region "Table Structures"

	''' <summary>
	''' Typed table for Paints with the columns ID, Name and BoardHeaderHexColor.
	''' </summary>
	Friend Class clsDtPaints
		Inherits TypedTableBase(Of clsDrPaints)

		Private m_dcID As DataColumn
		Private m_dcName As DataColumn
		Private m_dcBoardHeaderHexColor As DataColumn

		Public Sub New()
			MyBase.New()
			Me.TableName = "Paints"
			Me.BeginInit()
			Me.InitClass()
			Me.EndInit()
		End Sub

		''' <summary>
		''' Copies table-level settings from a table read from a schema; the table must belong to a DataSet.
		''' </summary>
		Friend Sub New(ByVal table As DataTable)
			MyBase.New()
			Me.TableName = table.TableName
			If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then Me.CaseSensitive = table.CaseSensitive
			If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then Me.Locale = table.Locale
			If (table.Namespace <> table.DataSet.Namespace) Then Me.Namespace = table.Namespace
			Me.Prefix = table.Prefix
			Me.MinimumCapacity = table.MinimumCapacity
		End Sub

		Friend Sub InitVars()
			Me.m_dcID = MyBase.Columns("ID")
			Me.m_dcName = MyBase.Columns("Name")
			Me.m_dcBoardHeaderHexColor = MyBase.Columns("BoardHeaderHexColor")
		End Sub

		Private Sub InitClass()
			Me.m_dcID = New DataColumn("ID", GetType(System.Guid), Nothing, MappingType.Element)
			Me.m_dcID.AllowDBNull = False
			MyBase.Columns.Add(Me.m_dcID)
			Me.m_dcName = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcName)
			Me.m_dcBoardHeaderHexColor = New DataColumn("BoardHeaderHexColor", GetType(String), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcBoardHeaderHexColor)
		End Sub

		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New clsDrPaints(builder)
		End Function

		Protected Overrides Function GetRowType() As System.Type
			Return GetType(clsDrPaints)
		End Function
	End Class

	''' <summary>
	''' Typed row of clsDtPaints.
	''' </summary>
	Friend Class clsDrPaints
		Inherits DataRow

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
		End Sub
	End Class

	Friend Class clsDtPaintsRowChangeEventArgs
		Inherits EventArgs
	End Class

#End Region

End Class
