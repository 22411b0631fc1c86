Option Strict Off
Option Explicit On

''' <summary>
''' The "PaintDetails" table (the paint options of each paint type). Only its typed table is
''' needed here: clsDsPaintDetails holds it.
''' </summary>
Friend NotInheritable Class clsDbPaintDetails

#Region "Table Structures"

	''' <summary>
	''' Typed table for PaintDetails with the columns ID, PaintID, PaintOptionID, DisplayIndex.
	''' </summary>
	Friend Class clsDtPaintDetails
		Inherits TypedTableBase(Of clsDrPaintDetails)

		Private m_dcID As DataColumn
		Private m_dcPaintID As DataColumn
		Private m_dcPaintOptionID As DataColumn
		Private m_dcDisplayIndex As DataColumn

		Public Sub New()
			MyBase.New()
			Me.TableName = "PaintDetails"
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
			Me.m_dcPaintID = MyBase.Columns("PaintID")
			Me.m_dcPaintOptionID = MyBase.Columns("PaintOptionID")
			Me.m_dcDisplayIndex = MyBase.Columns("DisplayIndex")
		End Sub

		Private Sub InitClass()
			Me.m_dcID = New DataColumn("ID", GetType(System.Guid), Nothing, MappingType.Element)
			Me.m_dcID.AllowDBNull = False
			MyBase.Columns.Add(Me.m_dcID)
			Me.m_dcPaintID = New DataColumn("PaintID", GetType(System.Guid), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcPaintID)
			Me.m_dcPaintOptionID = New DataColumn("PaintOptionID", GetType(System.Guid), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcPaintOptionID)
			Me.m_dcDisplayIndex = New DataColumn("DisplayIndex", GetType(Integer), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcDisplayIndex)
		End Sub

		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New clsDrPaintDetails(builder)
		End Function

		Protected Overrides Function GetRowType() As System.Type
			Return GetType(clsDrPaintDetails)
		End Function
	End Class

	''' <summary>
	''' Typed row of clsDtPaintDetails.
	''' </summary>
	Friend Class clsDrPaintDetails
		Inherits DataRow

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
		End Sub
	End Class

	Friend Class clsDtPaintDetailsRowChangeEventArgs
		Inherits EventArgs
	End Class

#End Region

End Class
