Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Data access for the "JobDetails" table (the paint options chosen for each job). Shared members
''' only, each on its own connection from g_strConnectionString; failures are rethrown as
''' ApplicationException.
''' </summary>
Friend NotInheritable Class clsDbJobDetails

	''' <summary>
	''' Gets the paint options saved for a job, one row each with its PaintOptionID.
	''' </summary>
	Friend Shared Function GetJobDetailsByJobID(ByVal guidJobID As Guid) As clsDtJobDetails
		Try
			Const strSQL As String = "SELECT [ID], [JobID], [PaintOptionID], [IsActive], [EnteredDate] FROM [JobDetails] WHERE [JobID] = @JobID"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The JobID parameter is typed UniqueIdentifier. An ID with no rows gives an
					' empty table, not an error.
					scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						' The typed table is built before Fill, so Fill matches each selected
						' column by name to a column that InitClass already defined. The SELECT
						' list and InitClass must keep the same names.
						GetJobDetailsByJobID = New clsDtJobDetails()
						sdaAdapter.Fill(GetJobDetailsByJobID)
					End Using
				End Using
				' If an exception skips this Close, the Using block still disposes the connection.
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			' A ThreadAbortException is caught ahead of the general handler and rethrown as it is,
			' so only other errors are wrapped, with the original kept as InnerException.
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobDetails.GetJobDetailsByJobID: Error retrieving data from table ""JobDetails"": " & Ex.Message, Ex)
		End Try
	End Function

	''' <summary>
	''' Deletes every paint option row of a job.
	''' </summary>
	Friend Shared Sub DeleteByJobID(ByVal guidJobID As Guid)
		Try
			' Rows are removed outright; the IsActive flag is not consulted. This delete and each
			' later Insert commit on separate connections, so they do not form a single unit.
			Const strSQL As String = "DELETE FROM [JobDetails] WHERE [JobID] = @JobID"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobDetails.DeleteByJobID: Error deleting records from table ""JobDetails"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Inserts one paint option row for a job under a new Guid key, and returns that key.
	''' </summary>
	Friend Shared Function Insert(ByVal guidJobID As Guid, ByVal guidPaintOptionID As Guid, ByVal blnIsActive As Boolean, ByVal dtEnteredDate As Date) As Guid
		Try
			Const strSQL As String = "INSERT INTO [JobDetails] ([ID], [JobID], [PaintOptionID], [IsActive], [EnteredDate]) VALUES (@ID, @JobID, @PaintOptionID, @IsActive, @EnteredDate)"
			' The key is made in code, so it is known before the INSERT and can be returned
			' without reading it back.
			Dim guidID As Guid = Guid.NewGuid()
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
					scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID
					scCommand.Parameters.Add("@PaintOptionID", SqlDbType.UniqueIdentifier).Value = guidPaintOptionID
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
					' SqlDbType.DateTime starts at the year 1753. An earlier Date, such as
					' Date.MinValue, makes ExecuteNonQuery fail, and the error is rethrown
					' wrapped.
					scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
			' This line is reached only after the INSERT succeeds, so a caller never gets a key
			' for a row that was not written.
			Return guidID
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobDetails.Insert: Error inserting record to table ""JobDetails"": " & Ex.Message, Ex)
		End Try
	End Function

#Region "Table Structures"

	''' <summary>
	''' Typed table for JobDetails with the columns ID, JobID, PaintOptionID, IsActive, EnteredDate.
	''' </summary>
	Friend Class clsDtJobDetails
		Inherits TypedTableBase(Of clsDrJobDetails)

		''' <summary>
		''' These fields point at the table's own columns. InitClass sets them when it creates the
		''' columns, and InitVars sets them again from columns that already exist.
		''' </summary>
		Private m_dcID As DataColumn
		Private m_dcJobID As DataColumn
		Private m_dcPaintOptionID As DataColumn
		Private m_dcIsActive As DataColumn
		Private m_dcEnteredDate As DataColumn

		Public Sub New()
			MyBase.New()
			Me.TableName = "JobDetails"
			' BeginInit and EndInit bracket the column setup in InitClass.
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
			' Each setting is copied only when it differs from the owning DataSet's. For example,
			' a case-sensitive table in a case-insensitive DataSet sets CaseSensitive to True.
			' This constructor does not call InitClass, so it adds no columns.
			If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then Me.CaseSensitive = table.CaseSensitive
			If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then Me.Locale = table.Locale
			If (table.Namespace <> table.DataSet.Namespace) Then Me.Namespace = table.Namespace
			Me.Prefix = table.Prefix
			Me.MinimumCapacity = table.MinimumCapacity
		End Sub

		''' <summary>
		''' Columns are looked up by name. A name that is not in the collection leaves its field as
		''' Nothing.
		''' </summary>
		Friend Sub InitVars()
			Me.m_dcID = MyBase.Columns("ID")
			Me.m_dcJobID = MyBase.Columns("JobID")
			Me.m_dcPaintOptionID = MyBase.Columns("PaintOptionID")
			Me.m_dcIsActive = MyBase.Columns("IsActive")
			Me.m_dcEnteredDate = MyBase.Columns("EnteredDate")
		End Sub

		Private Sub InitClass()
			Me.m_dcID = New DataColumn("ID", GetType(System.Guid), Nothing, MappingType.Element)
			' ID is the only column that rejects DBNull. The other columns accept NULL values read
			' from the database.
			Me.m_dcID.AllowDBNull = False
			MyBase.Columns.Add(Me.m_dcID)
			Me.m_dcJobID = New DataColumn("JobID", GetType(System.Guid), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcJobID)
			Me.m_dcPaintOptionID = New DataColumn("PaintOptionID", GetType(System.Guid), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcPaintOptionID)
			Me.m_dcIsActive = New DataColumn("IsActive", GetType(Boolean), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcIsActive)
			Me.m_dcEnteredDate = New DataColumn("EnteredDate", GetType(Date), Nothing, MappingType.Element)
			MyBase.Columns.Add(Me.m_dcEnteredDate)
		End Sub

		''' <summary>
		''' Together with GetRowType, this override makes every row that the table creates,
		''' including rows added by Fill, a clsDrJobDetails.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New clsDrJobDetails(builder)
		End Function

		Protected Overrides Function GetRowType() As System.Type
			Return GetType(clsDrJobDetails)
		End Function
	End Class

	''' <summary>
	''' Typed row of clsDtJobDetails.
	''' </summary>
	Friend Class clsDrJobDetails
		Inherits DataRow

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
		End Sub
	End Class

	Friend Class clsDtJobDetailsRowChangeEventArgs
		Inherits EventArgs
	End Class

#End Region

End Class
