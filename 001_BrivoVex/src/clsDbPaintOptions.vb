' Reads and writes the PaintOptions table (columns ID and Name) on SQL Server through
' System.Data.SqlClient. It also defines the typed table, row and event-argument classes that the
' read methods fill. Most operations come in three shapes: one opens and closes its own connection
' from g_strConnectionString, one runs on a connection the caller supplies, and one also enlists
' the command in the caller's transaction, leaving commit or rollback to the caller. Filtered
' reads turn each SqlParameter name into a column condition, join the conditions with AND, and the
' Sort variants append the caller's ORDER BY text unchanged. Failures in the shared methods are
' rethrown as ApplicationException, with the method name in the message and the original exception
' as InnerException.
Imports System.Data.SqlClient
''' <summary>
''' The class holds only Shared methods and nested types, so callers never create an instance. They
''' call its members through the class name, for example clsDbPaintOptions.GetDataTable().
''' </summary>
Friend NotInheritable Class clsDbPaintOptions

#Region "Methods"

	''' <summary>
	''' Creates a row on a private connection, with a new client-side GUID as its ID, and returns
	''' that GUID, so the caller gets the key without a second query. The GUID is made before the
	''' connection opens. If opening or the INSERT fails, no value is returned: the caller gets an
	''' ApplicationException, and the generated GUID is lost.
	''' </summary>
	Friend Shared Function Insert(ByVal strName As String) As Guid
		' *********************************************************************************
		'  Insert Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try


			' Both values travel as parameters rather than being spliced into the text, so a Name
			' containing quotes or brackets, such as Satin "Gloss" [old], is stored exactly as
			' given and needs no escaping.
			strSQL = "INSERT INTO [PaintOptions] ([ID], [Name])" & _
						 " VALUES (@ID, @Name)"

			' Assigning to the function name sets the return value before the command runs. The
			' @ID parameter then reads that same variable, so the ID handed back is exactly the ID
			' written to the table.
			Insert = System.Guid.NewGuid

			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The SQL type is named explicitly as UniqueIdentifier, so the server receives
					' a GUID rather than having the type inferred.
					scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert

					' A parameter whose Value is Nothing is not sent as SQL NULL; ADO.NET treats
					' it as having no value, and the statement fails. So Nothing is mapped to
					' DBNull. The Name column allows nulls (AllowDBNull = True in the typed
					' table), so an unnamed option is stored with a NULL Name. An empty string is
					' not Nothing and is stored as an empty string.
					If strName Is Nothing Then
						scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
					End If

					' The affected-row count is discarded. A duplicate ID or any other rule the
					' database enforces surfaces as a SqlException and is wrapped by the general
					' handler below.
					scCommand.ExecuteNonQuery()

				End Using

				' Close hands the connection back to the pool at a visible point. The enclosing
				' Using still disposes it when an exception skips this line.
				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			' A thread abort is passed on unchanged, so the general handler below does not turn it
			' into an ApplicationException.
			Throw

		Catch ex As Exception

			' Any other failure, such as a SqlException, a timeout or a bad connection string, is
			' wrapped. The message names the method and the table, and the original exception is
			' kept as InnerException, so callers that need the server's error number must look
			' there.
			Throw New System.ApplicationException("clsDbPaintOptions.Insert: Error inserting record to table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same INSERT as the generating overload, but the caller chooses the ID, for example when the
	''' key was already used to prepare related rows. Nothing is returned, because the caller
	''' already holds the ID. Whether a repeated ID is refused depends on the uniqueness rules the
	''' database enforces on the ID column.
	''' </summary>
	Friend Shared Sub Insert(ByVal guidID As Guid, ByVal strName As String)
		' *********************************************************************************
		'  Insert Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "INSERT INTO [PaintOptions] ([ID], [Name])" & _
						 " VALUES (@ID, @Name)"


			' The connection is private to this call: it is opened, used for one statement, closed
			' and disposed, so nothing about it survives the method.
			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

					If strName Is Nothing Then
						scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
					End If

					scCommand.ExecuteNonQuery()

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Insert: Error inserting record to table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Runs on the caller's connection, which must already be open, because ExecuteNonQuery does
	''' not open it. Nothing here opens, closes or disposes that connection, so the caller owns it
	''' and can run several statements on it in turn. If the connection has a pending local
	''' transaction, use the transaction overload, because SqlCommand refuses to execute there
	''' unless its Transaction is set.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strName As String) As Guid
		' *********************************************************************************
		'  Insert Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "INSERT INTO [PaintOptions] ([ID], [Name])" & _
						 " VALUES (@ID, @Name)"

			' The GUID is made before the command is built, so the returned value and the stored
			' @ID are the same.
			Insert = System.Guid.NewGuid

			' Only the command is disposed when this block ends; the caller's connection stays
			' open for further work.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert

				If strName Is Nothing Then
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
				End If

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Insert: Error inserting record to table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' INSERT with a caller-chosen ID on a caller-owned, already open connection. No key is
	''' generated or returned. The Nothing-to-DBNull rule for Name applies as in the other Insert
	''' overloads.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidID As Guid, ByVal strName As String)
		' *********************************************************************************
		'  Insert Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "INSERT INTO [PaintOptions] ([ID], [Name])" & _
						 " VALUES (@ID, @Name)"


			' The command borrows scConnection without taking ownership: disposing the command at
			' End Using leaves the connection open.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

				If strName Is Nothing Then
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
				End If

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Insert: Error inserting record to table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Enlists the INSERT in the caller's transaction. Other sessions see the row only after the
	''' caller commits. A rollback removes the row even though its GUID has already been returned,
	''' so callers should not keep that GUID after a rollback. stTransaction must belong to
	''' scConnection.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strName As String) As Guid
		' *********************************************************************************
		'  Insert Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "INSERT INTO [PaintOptions] ([ID], [Name])" & _
						 " VALUES (@ID, @Name)"

			' As in the other generating overloads, the returned GUID is fixed before execution
			' and reused for @ID.
			Insert = System.Guid.NewGuid

			' Passing the transaction to the constructor ties the command to it. On a connection
			' with a pending local transaction, a command without this link throws
			' InvalidOperationException when executed.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert

				If strName Is Nothing Then
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
				End If

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Insert: Error inserting record to table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Transactional INSERT with a caller-chosen ID. It is the variant to use when a PaintOptions
	''' row and rows that reference its ID must be written together and committed or rolled back as
	''' one unit.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid, ByVal strName As String)
		' *********************************************************************************
		'  Insert Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "INSERT INTO [PaintOptions] ([ID], [Name])" & _
						 " VALUES (@ID, @Name)"


			' The command runs inside stTransaction. If the statement fails, the exception is
			' wrapped below, but the transaction is left for the caller to roll back.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

				If strName Is Nothing Then
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
				End If

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Insert: Error inserting record to table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Overwrites Name for rows with the given ID on a private connection. Passing Nothing sets
	''' Name to NULL; it does not leave the value unchanged. An ID that matches no row updates
	''' nothing and raises no error, because the affected-row count is ignored. Callers that must
	''' know whether the row exists should read it first with GetDataRow(guidID).
	''' </summary>
	Friend Shared Sub Update(ByVal guidID As Guid, ByVal strName As String)
		' *********************************************************************************
		'  Update Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			' Only Name is in the SET list, so ID is used purely to find the rows and is never
			' changed by this statement.
			strSQL = "UPDATE [PaintOptions]" & _
							 " SET [Name] = @Name" & _
							 " WHERE [ID] = @ID"

			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

					If strName Is Nothing Then
						scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
					End If

					' Zero, one or several affected rows all end the method the same way; only an
					' exception signals failure.
					scCommand.ExecuteNonQuery()

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Update: Error updating record in table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub


	Friend Shared Sub Update(ByVal guidID As Guid, ByVal ParamArray aspParams() As SqlParameter)
		' *********************************************************************************
		'  Update Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim lstrSets As New List(Of String)

		Try

			' The names are checked before any connection opens, so a misnamed parameter costs no
			' round trip. The ApplicationException thrown for a missing '@' is caught by the
			' general handler below and wrapped again, so the caller sees the Update prefix with
			' this text inside the message.
			For Each par As SqlParameter In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' TrimStart drops only leading '@' characters, so "@Name" yields the assignment
				' "[Name] = @Name": the bracketed column comes from the name, and the value stays
				' in the parameter.
				lstrSets.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)

			Next

			' At least one parameter is required. With none the SET list is empty, the text reads
			' "SET  WHERE", and the server rejects it, which reaches the caller as an
			' ApplicationException. Two parameters, "@Name" and "@Notes", would give "SET [Name] =
			' @Name, [Notes] = @Notes".
			strSQL = "UPDATE [PaintOptions] SET " & String.Join(", ", lstrSets.ToArray) & " WHERE [ID] = @ID"


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' @ID is added first and the caller's parameters after it, so every
					' placeholder in the built text has a matching parameter.
					scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
					scCommand.Parameters.AddRange(aspParams)

					scCommand.ExecuteNonQuery()

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Update: Error updating record in table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' The fixed Name update on a caller-owned connection, which must be open, because
	''' ExecuteNonQuery does not open it. The connection stays open afterwards for further
	''' statements.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidID As Guid, ByVal strName As String)
		' *********************************************************************************
		'  Update Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "UPDATE [PaintOptions]" & _
							 " SET [Name] = @Name" & _
							 " WHERE [ID] = @ID"


			' The statement text is the same as in the private-connection overload; only where the
			' connection comes from differs.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

				If strName Is Nothing Then
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
				End If

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Update: Error updating record in table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub


	''' <summary>
	''' Column-list update on the caller's open connection. The SET list is built from the parameter
	''' names exactly as in the private-connection version, so the same rule applies: at least one
	''' parameter, each named after a column and starting with '@'.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidID As Guid, ByVal ParamArray aspParams() As SqlParameter)
		' *********************************************************************************
		'  Update Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim lstrSets As New List(Of String)

		Try

			For Each par As SqlParameter In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' For example, the parameters "@Name" and "@Finish" produce "[Name] = @Name,
				' [Finish] = @Finish" once the list is joined with commas below.
				lstrSets.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)

			Next

			strSQL = "UPDATE [PaintOptions] SET " & String.Join(", ", lstrSets.ToArray) & " WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
				scCommand.Parameters.AddRange(aspParams)

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Update: Error updating record in table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Transactional Name update. The new Name is visible to other sessions only after the caller
	''' commits, and a rollback restores the previous value. stTransaction must belong to
	''' scConnection.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid, ByVal strName As String)
		' *********************************************************************************
		'  Update Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "UPDATE [PaintOptions]" & _
							 " SET [Name] = @Name" & _
							 " WHERE [ID] = @ID"


			' Without the transaction argument, this command would be refused on a connection that
			' has a pending local transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

				If strName Is Nothing Then
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
				End If

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Update: Error updating record in table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub


	''' <summary>
	''' Column-list update inside the caller's transaction. It can be combined with the
	''' transactional Insert and Delete overloads so that several changes to PaintOptions commit or
	''' roll back together.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid, ByVal ParamArray aspParams() As SqlParameter)
		' *********************************************************************************
		'  Update Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim lstrSets As New List(Of String)

		Try

			For Each par As SqlParameter In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrSets.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)

			Next

			' The SET list is finished before the WHERE on ID is appended, so the statement always
			' ends with the key condition.
			strSQL = "UPDATE [PaintOptions] SET " & String.Join(", ", lstrSets.ToArray) & " WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
				scCommand.Parameters.AddRange(aspParams)

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Update: Error updating record in table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Reads the whole table and returns only the first row it receives, or Nothing when the table
	''' is empty. With no ORDER BY the server decides which row comes first, so on a table with
	''' several rows the result can differ between calls.
	''' </summary>
	Friend Shared Function GetDataRow() As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String

		Try

			' The column list matches the two columns defined by the typed table's InitClass, so
			' Fill maps ID and Name by name without extra columns being added.
			strSQL = "SELECT [ID], [Name]" & _
						" FROM [PaintOptions]"


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The connection is already open here, so Fill uses it and leaves it open; the
					' Close below then releases it.
					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						' Filling the typed table makes each row a clsDrPaintOptions, because the
						' table creates its rows through NewRowFromBuilder. That is what lets the
						' DirectCast below succeed.
						Using dt As New clsDtPaintOptions

							sdaDataAdapter.Fill(dt)

							' Zero rows leaves the Nothing assigned at the start as the result.
							' Callers must test for Nothing before reading ID or Name.
							If dt.Rows.Count > 0 Then
								GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
							End If

						End Using

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				' Every parameter must be named with a leading '@'. The check throws before the
				' query text is finished, and the general handler wraps that error into the
				' GetDataRow message.
				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' Trim("@"c) strips '@' from both ends of the name, so "@Name" gives the column
				' [Name]; the original name stays as the placeholder.
				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			' WHERE is added only when there is at least one condition. An empty parameter list
			' therefore gives an unfiltered query rather than a dangling WHERE. Two parameters
			' give "WHERE [Name] = @Name AND [ID] = @ID".
			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The same parameter objects supply both the placeholders written above and
					' their values, so names and values cannot drift apart.
					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						Using dt As New clsDtPaintOptions

							sdaDataAdapter.Fill(dt)

							If dt.Rows.Count > 0 Then
								GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
							End If

						End Using

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		GetDataRowLike = Nothing

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' The choice depends on the runtime type of Value, not on SqlDbType. A parameter
				' declared NVarChar whose Value is Nothing or DBNull is not a String, so it gets
				' '='; under standard SQL an equality with NULL matches no rows.
				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						Using dt As New clsDtPaintOptions

							sdaDataAdapter.Fill(dt)

							If dt.Rows.Count > 0 Then
								GetDataRowLike = DirectCast(dt.Rows(0), clsDrPaintOptions)
							End If

						End Using

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Fetches the row with the given key, or Nothing when no row has that ID. Only the first
	''' returned row is used if several share the ID.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal guidID As Guid) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' AddWithValue infers the SQL type from the .NET Guid, so the parameter
					' becomes a UniqueIdentifier without the type being named.
					scCommand.Parameters.AddWithValue("@ID", guidID)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						Using dt As New clsDtPaintOptions

							sdaDataAdapter.Fill(dt)

							' Returns Nothing when the ID is not found; unknown IDs raise no
							' error.
							If dt.Rows.Count > 0 Then
								GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
							End If

						End Using

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns all rows in a new typed table. An empty PaintOptions table yields a typed table with
	''' zero rows, never Nothing, because the table is created before Fill runs.
	''' </summary>
	Friend Shared Function GetDataTable() As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						' The table is created inside the adapter's scope but is not disposed,
						' because it is the return value. Its ID and Name columns already exist
						' from the constructor, so Fill only adds rows.
						GetDataTable = New clsDtPaintOptions

						sdaDataAdapter.Fill(GetDataTable)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' strOrderBy is appended as it is, after ORDER BY, so it must be a complete SQL sort
	''' expression such as "[Name] DESC" or "[Name], [ID]". An empty string leaves a bare ORDER BY,
	''' which the server rejects, and the caller gets an ApplicationException.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			' The sort text follows the FROM clause directly, because this variant has no WHERE
			' clause.
			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]" & _
								" ORDER BY " & strOrderBy


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataTableSort = New clsDtPaintOptions

						sdaDataAdapter.Fill(GetDataTableSort)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' The column name is taken from the parameter name, so a parameter named "@Nmae"
				' builds [Nmae] and fails at the server with an invalid-column error rather than
				' being ignored.
				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataTable = New clsDtPaintOptions

						sdaDataAdapter.Fill(GetDataTable)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			' ORDER BY is appended whether or not any filter was added, so with no parameters this
			' is a sorted read of the whole table.
			strSQL &= " ORDER BY " & strOrderBy


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataTableSort = New clsDtPaintOptions

						sdaDataAdapter.Fill(GetDataTableSort)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' Each parameter is tested separately, so a single call can mix a LIKE on Name
				' with an equality on ID.
				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataTableLike = New clsDtPaintOptions

						sdaDataAdapter.Fill(GetDataTableLike)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			' The sort is appended after the optional WHERE, so it applies to the filtered rows.
			strSQL &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataTableLikeSort = New clsDtPaintOptions

						sdaDataAdapter.Fill(GetDataTableLikeSort)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Returns the rows with the given ID in a typed table: zero rows when none match, never
	''' Nothing. It suits callers that want table binding even for a single key.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal guidID As Guid) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The parameter type is inferred as UniqueIdentifier from the Guid argument.
					scCommand.Parameters.AddWithValue("@ID", guidID)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataTable = New clsDtPaintOptions

						sdaDataAdapter.Fill(GetDataTable)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Key lookup with a sort. Sorting only orders the rows that share the given ID, so with a
	''' single matching row strOrderBy has no visible effect beyond having to be valid SQL.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidID As Guid) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID" & _
							" ORDER BY " & strOrderBy


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddWithValue("@ID", guidID)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataTableSort = New clsDtPaintOptions

						sdaDataAdapter.Fill(GetDataTableSort)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Loads every row into a new clsDsPaintOptions. Fill(dataSet, "PaintOptions") puts the rows
	''' into the set's table of that name, and creates that table from the result schema if the set
	''' has none.
	''' </summary>
	Friend Shared Function GetDataSet() As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataSet = New clsDsPaintOptions

						' The table name given to Fill decides which table in the data set
						' receives the rows. Callers read them back from that table, named
						' PaintOptions.
						sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Whole-table read into a data set, ordered by the caller's sort text. The rows keep that
	''' order in the data set table until the caller re-sorts or filters them.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]" & _
								" ORDER BY " & strOrderBy


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataSetSort = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetDataSetSort, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter whose matches are loaded into the data set's PaintOptions table. A filter
	''' that matches nothing still returns the data set, with an empty table.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' The condition text is the same as in the table-returning filter, so switching a
				' caller between GetDataTable and GetDataSet does not change which rows match.
				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataSet = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter plus sort, returned as a data set. With no parameters this is a sorted read
	''' of the whole table.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			' The sort text goes last, after the optional WHERE, and is used unchanged.
			strSQL &= " ORDER BY " & strOrderBy


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataSetSort = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetDataSetSort, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Pattern filter returned as a data set. String values use LIKE, so "%Satin" matches names
	''' ending in Satin; other values are compared with '='.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' The runtime type of Value decides between LIKE and '='; the declared SqlDbType
				' is not consulted.
				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataSetLike = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetDataSetLike, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			strSQL &= " ORDER BY " & strOrderBy


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataSetLikeSort = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetDataSetLikeSort, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Key lookup returned as a data set: the PaintOptions table holds the rows with that ID, or no
	''' rows when the ID is unknown.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal guidID As Guid) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddWithValue("@ID", guidID)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataSet = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Key lookup plus sort, returned as a data set. The sort text must still be valid SQL, even
	''' though it only orders rows that share one ID.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidID As Guid) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID" & _
							" ORDER BY " & strOrderBy


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddWithValue("@ID", guidID)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetDataSetSort = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetDataSetSort, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Builds the same query and returns the same type as GetDataSet(guidID): a data set whose
	''' PaintOptions table holds the rows with the given ID, possibly none.
	''' </summary>
	Friend Shared Function GetRecord(ByVal guidID As Guid) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"

			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The key is bound as a typed GUID parameter, never pasted into the query
					' text.
					scCommand.Parameters.AddWithValue("@ID", guidID)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetRecord = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetRecord, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetRecord = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetRecord, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Pattern filter returned as a data set, built exactly like GetDataSetLike. String values use
	''' LIKE and others '='.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						GetRecordLike = New clsDsPaintOptions

						sdaDataAdapter.Fill(GetRecordLike, "PaintOptions")

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Whole-table first-row read on the caller's connection. Unlike the write overloads, the read
	''' overloads do not need an open connection: SqlDataAdapter.Fill opens a closed connection for
	''' the fill and closes it again, and leaves an open one open. The connection is never disposed
	''' here. Returns Nothing for an empty table.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
						" FROM [PaintOptions]"


			' Only the command and the adapter belong to this method, and both are disposed at End
			' Using.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					Using dt As New clsDtPaintOptions

						' If scConnection was closed on entry, Fill opens it here and closes it
						' again before returning; if it was open, it stays open.
						sdaDataAdapter.Fill(dt)

						If dt.Rows.Count > 0 Then
							GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
						End If

					End Using

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' As elsewhere, "@Name" becomes "[Name] = @Name"; the conditions are joined with
				' AND below.
				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					Using dt As New clsDtPaintOptions

						sdaDataAdapter.Fill(dt)

						If dt.Rows.Count > 0 Then
							GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
						End If

					End Using

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Pattern filter returning the first match, on the caller's connection. String values use
	''' LIKE, so "Mat%" returns the first row whose Name starts with Mat, in whatever order the
	''' server returns rows.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		GetDataRowLike = Nothing

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					' A LIKE condition is used only when the value is a String; the placeholder is
					' the same parameter name in both branches.
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					Using dt As New clsDtPaintOptions

						sdaDataAdapter.Fill(dt)

						If dt.Rows.Count > 0 Then
							GetDataRowLike = DirectCast(dt.Rows(0), clsDrPaintOptions)
						End If

					End Using

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup returning a single typed row, or Nothing, on the caller's connection. It suits a
	''' caller that already holds a connection for a sequence of reads.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection)

				' AddWithValue types the parameter as UniqueIdentifier from the Guid value.
				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					Using dt As New clsDtPaintOptions

						sdaDataAdapter.Fill(dt)

						If dt.Rows.Count > 0 Then
							GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
						End If

					End Using

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Whole-table read into a typed table on the caller's connection. The table is returned even
	''' when it is empty; the connection is left in the open or closed state it had on entry.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"


			Using scCommand As New SqlCommand(strSQL, scConnection)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTable = New clsDtPaintOptions

					' Fill adds rows to the new typed table, whose columns already exist from its
					' constructor.
					sdaDataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Whole-table read with the caller's sort, on the caller's connection. The sort text is used
	''' unchanged and must be a valid ORDER BY expression.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]" & _
								" ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableSort = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter into a typed table on the caller's connection. Matching rows, possibly none,
	''' are returned together in the table rather than only the first.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			' With no parameters the query runs unfiltered and returns the whole table.
			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTable = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			' The sort is appended after the filter so that the result is valid SQL clause order.
			strSQL &= " ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableSort = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableLike = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableLike)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Pattern filter plus sort into a typed table, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			' The sort applies to the rows left after the LIKE and equality conditions.
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableLikeSort = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableLikeSort)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Rows with the given ID in a typed table, on the caller's connection; an unknown ID gives an
	''' empty table, not Nothing.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTable = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup plus sort into a typed table, on the caller's connection. The sort text must be
	''' valid SQL even when only one row can match.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID" & _
							" ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableSort = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Whole-table read into a new data set on the caller's connection. The rows land in the set's
	''' PaintOptions table.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"


			Using scCommand As New SqlCommand(strSQL, scConnection)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSet = New clsDsPaintOptions

					' The target table is named explicitly, so the rows go to PaintOptions; they
					' do not go to Fill's default name, "Table".
					sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Whole-table read with sort into a data set, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]" & _
								" ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetSort = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetSort, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter into a data set on the caller's connection. The filter is built from the
	''' parameter names, so each name must match a real column.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSet = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			strSQL &= " ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetSort = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetSort, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Pattern filter into a data set on the caller's connection. String values use LIKE, all
	''' others '='.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetLike = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetLike, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Pattern filter plus sort into a data set, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			' The sort text is appended without validation, after the optional WHERE.
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetLikeSort = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetLikeSort, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Key lookup into a data set on the caller's connection. The PaintOptions table holds the rows
	''' with that ID, or no rows.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSet = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Key lookup plus sort into a data set, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID" & _
							" ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetSort = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetSort, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Same query and result as the connection overload of GetDataSet for a key: a data set holding
	''' the rows with that ID, possibly none.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetRecord = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetRecord, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Equality filter into a data set on the caller's connection, built like the corresponding
	''' GetDataSet overload.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetRecord = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetRecord, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Pattern filter into a data set on the caller's connection, built like the corresponding
	''' GetDataSetLike overload.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetRecordLike = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetRecordLike, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' First-row read inside the caller's transaction. It therefore sees rows inserted or changed
	''' earlier in that transaction and not yet committed. stTransaction must belong to
	''' scConnection, which must be open, because the transaction only exists on an open connection.
	''' Returns Nothing for an empty table.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
						" FROM [PaintOptions]"


			' The transaction passed here makes the read part of the caller's unit of work.
			' Without it, the command is refused on a connection with a pending transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					Using dt As New clsDtPaintOptions

						sdaDataAdapter.Fill(dt)

						If dt.Rows.Count > 0 Then
							GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
						End If

					End Using

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter returning the first match inside the caller's transaction. A row inserted
	''' earlier in the same transaction can be found here before commit.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				' Conditions are built from the parameter names exactly as in the
				' non-transactional overloads.
				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					Using dt As New clsDtPaintOptions

						sdaDataAdapter.Fill(dt)

						If dt.Rows.Count > 0 Then
							GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
						End If

					End Using

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Pattern filter returning the first match inside the caller's transaction. String values use
	''' LIKE, others '='.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		GetDataRowLike = Nothing

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					Using dt As New clsDtPaintOptions

						sdaDataAdapter.Fill(dt)

						If dt.Rows.Count > 0 Then
							GetDataRowLike = DirectCast(dt.Rows(0), clsDrPaintOptions)
						End If

					End Using

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup inside the caller's transaction. It is useful to read back a row just written by
	''' a transactional Insert or Update before committing. Returns Nothing if the ID is absent.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDbPaintOptions.clsDrPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		GetDataRow = Nothing

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' The key is bound as a UniqueIdentifier inferred from the Guid value.
				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					Using dt As New clsDtPaintOptions

						sdaDataAdapter.Fill(dt)

						If dt.Rows.Count > 0 Then
							GetDataRow = DirectCast(dt.Rows(0), clsDrPaintOptions)
						End If

					End Using

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataRow: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Whole-table read into a typed table inside the caller's transaction. The table is returned
	''' even when empty.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTable = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Whole-table read with the caller's sort, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]" & _
								" ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableSort = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter into a typed table inside the caller's transaction. Every matching row is
	''' returned, including rows not yet committed by this transaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			' An empty parameter list leaves the query unfiltered.
			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTable = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter plus sort into a typed table, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			' ORDER BY follows the optional WHERE, and the caller's text is inserted unchanged.
			strSQL &= " ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableSort = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Pattern filter into a typed table inside the caller's transaction. For example, "%Matte%"
	''' returns every name containing Matte.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableLike = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableLike)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Pattern filter plus sort into a typed table, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableLikeSort = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableLikeSort)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup into a typed table inside the caller's transaction. Zero rows means no row with
	''' that ID is visible to this transaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTable = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup plus sort into a typed table, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDbPaintOptions.clsDtPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID" & _
							" ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataTableSort = New clsDtPaintOptions

					sdaDataAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataTable: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Whole-table read into a data set inside the caller's transaction. The rows land in the set's
	''' PaintOptions table.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSet = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Whole-table read with sort into a data set, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]" & _
								" ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetSort = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetSort, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter into a data set inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSet = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality filter plus sort into a data set, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			strSQL &= " ORDER BY " & strOrderBy


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetSort = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetSort, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Pattern filter into a data set inside the caller's transaction. String values use LIKE,
	''' others '='.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetLike = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetLike, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Pattern filter plus sort into a data set, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSetLikeSort = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSetLikeSort, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Key lookup into a data set inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDsPaintOptions
		' *********************************************************************************
		'  GetData Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetDataSet = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetDataSet, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetDataSet: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same query and result as the transactional GetDataSet for a key: a data set holding the rows
	''' with that ID, as seen inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "SELECT [ID], [Name]" & _
							" FROM [PaintOptions]" & _
							" WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetRecord = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetRecord, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Equality filter into a data set inside the caller's transaction, built like the
	''' corresponding GetDataSet overload.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  All arguments are compared with equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "Fred")) 
		'
		'  builds "WHERE [VarName] = @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetRecord = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetRecord, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Pattern filter into a data set inside the caller's transaction, built like the corresponding
	''' GetDataSetLike overload.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPaintOptions
		' *********************************************************************************
		'  GetRecord Method
		''
		'  Table: PaintOptions
		'
		'  Accepts any number of SqlParameter arguments. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", strVarName))
		'
		'  String arguments are compared with the LIKE operator, all others with 
		'  equality. For example:
		'
		'     dlDemoList.GetData(New SqlParameter("@VarName", "%Fred%")) 
		'
		'  builds "WHERE [VarName] LIKE @VarName".
		'
		' *********************************************************************************

		Dim strSQL As String
		Dim par As SqlParameter
		Dim lstrWhere As New List(Of String)

		Try

			strSQL = "SELECT [ID], [Name]" & _
								" FROM [PaintOptions]"

			For Each par In aspParams

				If Not par.ParameterName.StartsWith("@") Then _
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

				If TypeOf (par.Value) Is String Then
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
				Else
					lstrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
				End If

			Next

			If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaDataAdapter As New SqlDataAdapter(scCommand)

					GetRecordLike = New clsDsPaintOptions

					sdaDataAdapter.Fill(GetRecordLike, "PaintOptions")

				End Using

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.GetRecord: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Removes the rows with the given ID on a private connection. An unknown ID deletes nothing
	''' and raises no error, because the affected-row count is ignored. Rows in PaintDetails that
	''' point to this option through PaintOptionID are not touched here; whether the delete is
	''' refused while such rows exist depends on the database's own constraints.
	''' </summary>
	Friend Shared Sub Delete(ByVal guidID As Guid)
		' *********************************************************************************
		'  Delete Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "DELETE FROM [PaintOptions]" & _
							 " WHERE [ID] = @ID"

			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The key is bound as a parameter, so only rows whose ID equals it are
					' affected.
					scCommand.Parameters.AddWithValue("@ID", guidID)

					scCommand.ExecuteNonQuery()

				End Using

				scConnection.Close()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Delete: Error deleting data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Delete on the caller's connection, which must already be open, because ExecuteNonQuery does
	''' not open it. The connection stays open afterwards.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidID As Guid)
		' *********************************************************************************
		'  Delete Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "DELETE FROM [PaintOptions]" & _
							 " WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Delete: Error deleting data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Delete inside the caller's transaction. The row disappears for other sessions only on
	''' commit, and a rollback restores it. This lets the caller remove dependent rows and the
	''' option in one unit.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid)
		' *********************************************************************************
		'  Delete Method
		'
		'
		'  Table: PaintOptions
		'
		' *********************************************************************************

		Dim strSQL As String

		Try

			strSQL = "DELETE FROM [PaintOptions]" & _
							 " WHERE [ID] = @ID"


			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddWithValue("@ID", guidID)

				scCommand.ExecuteNonQuery()

			End Using

		Catch tex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New System.ApplicationException("clsDbPaintOptions.Delete: Error deleting data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Lists the options attached to one paint. The join keeps PaintOptions rows that have a
	''' PaintDetails row with the given PaintID, ordered by that detail row's DisplayIndex. An
	''' option linked twice to the same paint appears twice. The result is a plain DataTable named
	''' PaintOptions, not the typed table, so callers read the columns by name, as "ID" and "Name".
	''' </summary>
	Friend Shared Function GetPaintOptionByPaintID(ByVal guidPaintID As Guid) As DataTable
		' *********************************************************************************
		'  GetData Method
		''
		' *********************************************************************************

		Try
			Dim strSQL As String

			' The aliases po and pd tell the two tables' columns apart in the join; the selected
			' columns keep the plain names ID and Name in the result.
			strSQL = "SELECT po.[ID], po.[Name] "
			strSQL &= " FROM [PaintOptions] as po"
			strSQL &= " INNER JOIN [PaintDetails] as pd ON po.[ID] = pd.[PaintOptionID]"
			strSQL &= " WHERE pd.PaintID=@PaintID"
			' Sorting by the detail row's DisplayIndex keeps the options in the display order
			' stored per paint, not in name order.
			strSQL &= " ORDER BY pd.[DisplayIndex]"


			Using scConnection As New SqlConnection(g_strConnectionString)

				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The SqlParameter constructor infers UniqueIdentifier from the Guid value.
					scCommand.Parameters.Add(New SqlParameter("@PaintID", guidPaintID))

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)

						' The DataTable is created before Fill, so a paint with no options yields
						' an empty table rather than Nothing.
						GetPaintOptionByPaintID = New DataTable("PaintOptions")

						sdaDataAdapter.Fill(GetPaintOptionByPaintID)

					End Using

				End Using

				scConnection.Close()

			End Using

		Catch ex As Exception

			' Here a single handler wraps every exception, with no separate clause for thread
			' aborts.
			Throw New System.ApplicationException("clsDbPaintOptions.GetPaintOptionByPaintID: Error retrieving data from table ""PaintOptions"": " & ex.Message, ex)

		End Try

	End Function

#End Region

#Region "Table and Record Classes"

	''' <summary>
	''' Typed DataTable for PaintOptions. Constructing it defines the ID (Guid, required) and Name
	''' (String, nullable) columns, its rows are created as clsDrPaintOptions, and generic row
	''' notifications are raised again as typed events. The two column fields are the shortcuts the
	''' row class reads through, so they must point at this table's current columns; InitVars
	''' restores them after cloning or deserialisation.
	''' </summary>
	Friend Class clsDtPaintOptions
		Inherits TypedTableBase(Of clsDrPaintOptions)

		''' <summary>
		''' Cached column references. InitClass sets them when the table is constructed, and
		''' InitVars sets them by column name on the clone and serialisation paths.
		''' </summary>
		Private m_dcID As DataColumn
		Private m_dcName As DataColumn

		''' <summary>
		''' BeginInit and EndInit bracket the column setup, so the table treats adding the columns
		''' as a single initialisation.
		''' </summary>
		Public Sub New()
			MyBase.New()
			Me.TableName = "PaintOptions"
			Me.BeginInit()
			Me.InitClass()
			Me.EndInit()
		End Sub

		''' <summary>
		''' Copies naming and settings from another table but creates no columns. The source table
		''' must belong to a DataSet, because that DataSet's CaseSensitive, Locale and Namespace are
		''' read. Each of those settings is copied only when the source table differs from its
		''' DataSet; Prefix and MinimumCapacity are always copied.
		''' </summary>
		Friend Sub New(ByVal table As DataTable)
			MyBase.New()
			Me.TableName = table.TableName
			If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
				Me.CaseSensitive = table.CaseSensitive
			End If
			' Locales are compared by their string form, so two CultureInfo objects for the same
			' culture, such as "en-GB" and "en-GB", count as equal and are not copied.
			If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
				Me.Locale = table.Locale
			End If
			If (table.Namespace <> table.DataSet.Namespace) Then
				Me.Namespace = table.Namespace
			End If
			Me.Prefix = table.Prefix
			Me.MinimumCapacity = table.MinimumCapacity
		End Sub

		''' <summary>
		''' The base constructor restores the columns from the serialised data. InitClass does not
		''' run on this path, so InitVars reconnects the column fields to those restored columns by
		''' name.
		''' </summary>
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
			Me.InitVars()
		End Sub

		''' <summary>
		''' The row class reads and writes ID through this column object, rather than looking the
		''' column up by name each time.
		''' </summary>
		Public ReadOnly Property IDColumn() As DataColumn
			Get
				Return Me.m_dcID
			End Get
		End Property

		Public ReadOnly Property NameColumn() As DataColumn
			Get
				Return Me.m_dcName
			End Get
		End Property


		''' <summary>
		''' Shortcut for Rows.Count, so an empty table reports 0.
		''' </summary>
		Public ReadOnly Property Count() As Integer
			Get
				Return Me.Rows.Count
			End Get
		End Property

		''' <summary>
		''' Default property, so table(0) returns a typed row without a cast. An index outside 0 to
		''' Count - 1 throws from the Rows collection.
		''' </summary>
		Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrPaintOptions
			Get
				Return DirectCast(Me.Rows(index), clsDrPaintOptions)
			End Get
		End Property

		''' <summary>
		''' Typed counterparts of the DataTable row events. The overrides below raise them after the
		''' base class has handled each change.
		''' </summary>
		Public Event PaintOptionsRowChanging As PaintOptionsRowChangeEventHandler

		Public Event PaintOptionsRowChanged As PaintOptionsRowChangeEventHandler

		Public Event PaintOptionsRowDeleting As PaintOptionsRowChangeEventHandler

		Public Event PaintOptionsRowDeleted As PaintOptionsRowChangeEventHandler

		''' <summary>
		''' Adds a row that must have been created by this table, for example by NewPaintOptionsRow;
		''' Rows.Add refuses a row that belongs to another table.
		''' </summary>
		Overloads Sub AddPaintOptionsRow(ByVal row As clsDrPaintOptions)
			Me.Rows.Add(row)
		End Sub

		''' <summary>
		''' Values are placed by position, so the array order ID, Name must match the column order
		''' created in InitClass. For example, passing a new GUID with "Matte" adds and returns a
		''' typed row holding those two values.
		''' </summary>
		Overloads Function AddPaintOptionsRow(ByVal ID As System.Guid, ByVal Name As String) As clsDrPaintOptions
			Dim rowclsDrPaintOptions As clsDrPaintOptions = DirectCast(Me.NewRow, clsDrPaintOptions)
			Dim columnValuesArray() As Object = New Object() {ID, Name}
			rowclsDrPaintOptions.ItemArray = columnValuesArray
			Me.Rows.Add(rowclsDrPaintOptions)
			Return rowclsDrPaintOptions
		End Function

		''' <summary>
		''' The base Clone produces the new table through CreateInstance. InitVars then points the
		''' clone's column fields at the clone's own columns, so its rows do not read through the
		''' original table's columns.
		''' </summary>
		Public Overrides Function Clone() As DataTable
			Dim cln As clsDtPaintOptions = CType(MyBase.Clone, clsDtPaintOptions)
			cln.InitVars()
			Return cln
		End Function

		''' <summary>
		''' DataTable's copy and clone routines call this, so copies are of this typed class rather
		''' than a plain DataTable.
		''' </summary>
		Protected Overrides Function CreateInstance() As DataTable
			Return New clsDtPaintOptions
		End Function

		''' <summary>
		''' Columns are looked up by name. If the table has no column named ID or Name, the field
		''' becomes Nothing, and the row properties that use it fail when accessed.
		''' </summary>
		Friend Sub InitVars()
			Me.m_dcID = MyBase.Columns("ID")
			Me.m_dcName = MyBase.Columns("Name")
		End Sub

		''' <summary>
		''' ID disallows nulls, matching the Insert methods, which always supply an ID. Name allows
		''' them, matching the DBNull that Insert and Update send when the Name is Nothing.
		''' </summary>
		Private Sub InitClass()
			Me.m_dcID = New DataColumn("ID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
			Me.m_dcID.AllowDBNull = False
			MyBase.Columns.Add(Me.m_dcID)
			Me.m_dcName = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
			Me.m_dcName.AllowDBNull = True
			MyBase.Columns.Add(Me.m_dcName)
		End Sub

		''' <summary>
		''' Creates a detached typed row with this table's columns. It joins the table only when it
		''' is passed to AddPaintOptionsRow.
		''' </summary>
		Public Function NewPaintOptionsRow() As clsDrPaintOptions
			Return DirectCast(Me.NewRow, clsDrPaintOptions)
		End Function

		''' <summary>
		''' The base class calls this whenever it needs a row, both for NewRow and for each row
		''' added during Fill. That is why the row casts elsewhere in this file succeed.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New clsDrPaintOptions(builder)
		End Function

		''' <summary>
		''' Tells the base class which row type this table produces, matching NewRowFromBuilder.
		''' </summary>
		Protected Overrides Function GetRowType() As System.Type
			Return GetType(clsDrPaintOptions)
		End Function

		''' <summary>
		''' The base handler runs first, so the generic RowChanged event fires before the typed one.
		''' The cast succeeds because this table builds its rows as clsDrPaintOptions.
		''' </summary>
		Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowChanged(e)
			RaiseEvent PaintOptionsRowChanged(Me, New clsDtPaintOptionsRowChangeEventArgs(CType(e.Row, clsDrPaintOptions), e.Action))
		End Sub

		''' <summary>
		''' Raised before a change is committed to the row. Handlers get the typed row and the
		''' DataRowAction through clsDtPaintOptionsRowChangeEventArgs.
		''' </summary>
		Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowChanging(e)
			RaiseEvent PaintOptionsRowChanging(Me, New clsDtPaintOptionsRowChangeEventArgs(CType(e.Row, clsDrPaintOptions), e.Action))
		End Sub

		''' <summary>
		''' Raised after a row is deleted, following the base notification.
		''' </summary>
		Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowDeleted(e)
			RaiseEvent PaintOptionsRowDeleted(Me, New clsDtPaintOptionsRowChangeEventArgs(CType(e.Row, clsDrPaintOptions), e.Action))
		End Sub

		''' <summary>
		''' Raised before a row is deleted, following the base notification.
		''' </summary>
		Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowDeleting(e)
			RaiseEvent PaintOptionsRowDeleting(Me, New clsDtPaintOptionsRowChangeEventArgs(CType(e.Row, clsDrPaintOptions), e.Action))
		End Sub

		''' <summary>
		''' Rows.Remove deletes the row from the collection at once, without leaving it in the
		''' Deleted state.
		''' </summary>
		Public Sub RemovePaintOptionsRow(ByVal row As clsDrPaintOptions)
			Me.Rows.Remove(row)
		End Sub

		''' <summary>
		''' Signature shared by the four typed row events: the sender is the table, and e carries
		''' the typed row and the action.
		''' </summary>
		Public Delegate Sub PaintOptionsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtPaintOptionsRowChangeEventArgs)

	End Class

	''' <summary>
	''' Typed row exposing ID and Name as properties. It finds its columns through the owning
	''' table's cached column fields instead of looking them up by name.
	''' </summary>
	Friend Class clsDrPaintOptions
		Inherits DataRow

		Private m_dtPaintOptions As clsDtPaintOptions

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
			' The owning table is cast once and kept, so each property access uses the stored
			' column references without repeating the cast.
			Me.m_dtPaintOptions = CType(Me.Table, clsDtPaintOptions)
		End Sub


		Public Property ID() As System.Guid
			Get
				' CType unboxes the stored Guid. On a new row whose ID has not been assigned, the
				' cell does not hold a Guid and the cast fails.
				Return CType(Me(Me.m_dtPaintOptions.IDColumn), System.Guid)
			End Get
			Set(ByVal Value As System.Guid)
				Me(Me.m_dtPaintOptions.IDColumn) = Value
			End Set
		End Property

		Public Property Name() As String
			Get
				' A NULL Name is stored as DBNull, which cannot be cast to String. The
				' InvalidCastException is turned into a StrongTypingException, so callers should
				' check IsNameNull before reading.
				Try
					Return CType(Me(Me.m_dtPaintOptions.NameColumn), String)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'Name' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set(ByVal Value As String)
				' The value is stored in the Name column of this row. To store NULL explicitly,
				' SetNameNull writes DBNull.
				Me(Me.m_dtPaintOptions.NameColumn) = Value
			End Set
		End Property

		''' <summary>
		''' True when Name holds DBNull, for example for a row inserted with a Nothing name. Reading
		''' Name in that case would throw.
		''' </summary>
		Public Function IsNameNull() As Boolean
			Return Me.IsNull(Me.m_dtPaintOptions.NameColumn)
		End Function
		''' <summary>
		''' Writes DBNull into Name. It is the row-level counterpart of passing Nothing as the name
		''' to Insert or Update.
		''' </summary>
		Public Sub SetNameNull()
			Me(Me.m_dtPaintOptions.NameColumn) = System.Convert.DBNull
		End Sub
	End Class

	''' <summary>
	''' Carries the typed row and the DataRowAction (such as Add, Change or Delete) to handlers of
	''' the table's typed row events. Both values are set once in the constructor and exposed
	''' read-only.
	''' </summary>
	Friend Class clsDtPaintOptionsRowChangeEventArgs
		Inherits EventArgs

		Private eventRow As clsDrPaintOptions
		Private eventAction As DataRowAction

		Public Sub New(ByVal row As clsDrPaintOptions, ByVal action As DataRowAction)
			MyBase.New()
			Me.eventRow = row
			Me.eventAction = action
		End Sub

		Public ReadOnly Property Row() As clsDrPaintOptions
			Get
				Return Me.eventRow
			End Get
		End Property

		Public ReadOnly Property Action() As DataRowAction
			Get
				Return Me.eventAction
			End Get
		End Property
	End Class

#End Region

End Class
