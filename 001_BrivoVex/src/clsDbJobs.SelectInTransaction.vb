Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbJobs

	' * Builds an ORDER BY list from "<Column> [ASC|DESC], ..." using only columns of table "Jobs".
	Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
		' Each comma-separated item becomes one "[Column] [DIRECTION]" part. For example,
		' "priority desc, [EnteredDate]" gives "[Priority] DESC, [EnteredDate]".
		Dim lstParts As New List(Of String)
		' Nothing is treated as an empty string, which yields one empty item and fails below.
		' Every sort therefore needs at least one column, and a trailing or doubled comma fails
		' the same way.
		For Each strItem As String In If(strOrderBy, String.Empty).Split(","c)
			' Tabs and line breaks count as separators, so "Priority<Tab>DESC" still splits into
			' two tokens.
			Dim astrTokens As String() = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			' Only "column" or "column direction" is accepted. Any third token is rejected.
			If astrTokens.Length < 1 OrElse astrTokens.Length > 2 Then
				Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
			End If
			' Brackets in the input are optional. All leading "[" and trailing "]" are removed
			' before the lookup, so "Priority]" is accepted too.
			Dim strColumn As String = astrTokens(0).TrimStart("["c).TrimEnd("]"c)
			' The lookup ignores case, and the name written into the SQL is the list's spelling,
			' not the caller's text.
			Dim strMatch As String = Array.Find(astrSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
			If strMatch Is Nothing Then
				Throw New ApplicationException("Invalid ORDER BY column: " & astrTokens(0))
			End If
			' The part is rebuilt from the list entry, so the only column text placed in the SQL
			' is a name from astrSortColumns.
			Dim strPart As String = "[" & strMatch & "]"
			If astrTokens.Length = 2 Then
				' Direction is compared in invariant upper case, so "desc" and "Desc" are accepted
				' and written as "DESC".
				Dim strDirection As String = astrTokens(1).ToUpperInvariant()
				If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
					Throw New ApplicationException("Invalid ORDER BY direction: " & astrTokens(1))
				End If
				' Without a direction, SQL Server sorts ascending.
				strPart &= " " & strDirection
			End If
			lstParts.Add(strPart)
		Next
		' Parts keep the caller's order, which sets sort precedence.
		Return Join(lstParts.ToArray(), ", ")
	End Function

	' *******************************************************************************************************
	' * Returns a typed data row of table "Jobs" populated with data 
	' * according to the WHERE clause specified via the parameters.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - aspParams             : Condition(s) for the WHERE clause. Parameter names must start with "@" and
	' *                           reference existing columns from table "Jobs".
	' *                           If multiple conditions are specified, they are connected via an AND operator.
	' * 
	' * Returns a typed data row of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrJobs

		' Stays Nothing when no row matches, so callers must test for Nothing.
		Dim drJobs As clsDrJobs = Nothing

		' Every failure inside, including the '@' check and bad SQL, leaves as an
		' ApplicationException wrapping the cause. ThreadAbortException is re-thrown unwrapped.
		Try

			' The caller's SqlParameter objects are added to this command's collection. A
			' SqlParameter can belong to only one collection, so pass new instances on each call.
			Dim strSQL As String

			' * Create SELECT statement. Include parameters, if present.
			Dim strWhere As New List(Of String)
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
            "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs]"

			' * Deal with parameters.
			' * Of course, if we do have any, that is.
			Dim prm As SqlParameter
			' With no arguments there is no WHERE clause, and the first row of the whole table is
			' returned. Passing Nothing instead of an array fails here and is reported as an
			' ApplicationException.
			For Each prm In aspParams

				' * Force parameter name to start with "@".
				If prm.ParameterName.StartsWith("@") = False Then
					' Checked before any SQL is built, so a bad name never reaches the server.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
				End If

				' * Add this parameter to the WHERE clause.
				strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)

			Next

			' * Attach WHERE clause, if it exists.
			If strWhere.Count > 0 Then
				' The column comes from the name with "@" trimmed from both ends. For example,
				' "@Customer" and "@IsFinished" give " WHERE [Customer] = @Customer AND
				' [IsFinished] = @IsFinished".
				strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			End If

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddRange(aspParams)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					Using dtTable As New clsDtJobs

						' * Fill DataTable using SqlDataAdapter.
						sdaAdapter.Fill(dtTable)

						' * Extract typed first DataRow.
						If dtTable.Rows.Count > 0 Then
							' There is no ORDER BY, so when several rows match, which one comes
							' first is up to the server.
							drJobs = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return typed DataRow.
		Return drJobs

	End Function


	' *******************************************************************************************************
	' * Returns a typed data row of table "Jobs" populated with data 
	' * according to the WHERE clause specified via the parameters. Uses the LIKE operator.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - aspParams             : Condition(s) for the WHERE clause. Parameter names must start with "@" and
	' *                           reference existing columns from table "Jobs".
	' *                           If multiple conditions are specified, they are connected via an AND operator.
	' * 
	' * Returns a typed data row of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrJobs

		' Stays Nothing when no row matches.
		Dim drJobs As clsDrJobs = Nothing

		' Errors are wrapped in ApplicationException as in GetDataRow, and ThreadAbortException
		' passes through unchanged.
		Try

			Dim strSQL As String

			' * Create SELECT statement. Include parameters, if present.
			Dim strWhere As New List(Of String)
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs]"

			' * Deal with parameters.
			' * Of course, if we do have any, that is.
			Dim prm As SqlParameter
			' With no arguments, the first row of the whole table is returned.
			For Each prm In aspParams

				' * Force parameter name to start with "@".
				If prm.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
				End If

				' * Add this parameter to the WHERE clause.
				' * Differentiate beteen string and numeric operators.
				If TypeOf prm.Value Is String Then
					' No wildcards are added here, so they must be in the value. "%Red%" matches
					' any text containing Red, while "Red" alone acts like an equality test. "_"
					' and "[" in the value are also pattern characters.
					strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] LIKE " & prm.ParameterName)
				Else
					' Only a String value takes LIKE. Numbers, dates, GUIDs, DBNull.Value and a
					' Nothing value all use "=".
					strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
				End If

			Next

			' * Attach WHERE clause, if it exists.
			If strWhere.Count > 0 Then
				' Operators can mix in one clause. For example, a String and an Integer give
				' "[Customer] LIKE @Customer AND [Qty] = @Qty".
				strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			End If

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddRange(aspParams)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					Using dtTable As New clsDtJobs

						' * Fill DataTable using SqlDataAdapter.
						sdaAdapter.Fill(dtTable)

						' * Extract typed first DataRow.
						If dtTable.Rows.Count > 0 Then
							' There is no ORDER BY, so the first of several matches is not fixed.
							drJobs = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return typed DataRow.
		Return drJobs

	End Function


	' *******************************************************************************************************
	' * Returns a typed data row of table "Jobs" populated with data 
	' * for the ID specified.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * 
	' * Returns a typed data row of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDrJobs

		' Stays Nothing when no job has this ID.
		Dim drJobs As clsDrJobs = Nothing

		' Errors are wrapped in ApplicationException, and ThreadAbortException passes through
		' unchanged.
		Try

			' AddWithValue infers the parameter type from the Guid. Guid.Empty is searched for
			' like any other value.
			Dim strSQL As String

			' * Create SELECT statement.
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs] " & _
				   "WHERE [ID] = @ID"

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddWithValue("@ID", guidID)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					Using dtTable As New clsDtJobs

						' * Fill DataTable using SqlDataAdapter.
						sdaAdapter.Fill(dtTable)

						' * Extract typed first DataRow.
						If dtTable.Rows.Count > 0 Then
							drJobs = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return typed DataRow.
		Return drJobs

	End Function


	' *******************************************************************************************************
	' * Returns a type safe DataTable of table "Jobs".
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * 
	' * Returns a type safe datatable of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtJobs

		' Assigned only inside the Using blocks. Any failure throws, so the Return is never
		' reached with it unset.
		Dim dtTable As clsDtJobs

		' Errors are wrapped in ApplicationException, and ThreadAbortException passes through
		' unchanged.
		Try

			Dim strSQL As String

			' * Create SELECT statement.
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
              "FROM [Jobs]"

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					dtTable = New clsDtJobs

					' * Fill DataTable using SqlDataAdapter.
					sdaAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataTable.
		Return dtTable

	End Function

	'*******************************************************************************************************
	' * Returns a type safe sorted DataTable of table "Jobs".
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - strOrderBy            : ORDER BY clause.
	' * 
	' * Returns a type safe datatable of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtJobs

		' strOrderBy comes first in this overload, unlike the unsorted GetDataTable.
		Dim dtTable As clsDtJobs

		Try

			' BuildOrderBy runs while the SQL is built. An invalid or empty strOrderBy therefore
			' throws before any query runs and arrives wrapped in a second ApplicationException.
			Dim strSQL As String

			' * Create SELECT statement.
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs] " & _
             "ORDER BY " & BuildOrderBy(strOrderBy)

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					dtTable = New clsDtJobs

					' * Fill DataTable using SqlDataAdapter.
					sdaAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataTable.
		Return dtTable

	End Function


	' *******************************************************************************************************
	' * Returns a type safe DataTable of table "Jobs" according to the arguments specified. 
	' * Note: if you don't specify any argument, the result is the same as with the other overload of this method.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - aspParams             : WHERE clause. You are free to reference the drop down list
	' *                           and the filter text box to define the filter. The resulting clause 
	' *                           is like "... WHERE [<ColumnName>] = 1"
	' * 
	' * Returns a type safe DataTable of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobs

		' Unlike GetDataRow, every matching row is returned. With no arguments, the whole table is
		' returned.
		Dim dtTable As clsDtJobs

		Try

			Dim strSQL As String

			' * Create SELECT statement. Include parameters, if present.
			Dim strWhere As New List(Of String)
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
              "FROM [Jobs]"

			' * Deal with parameters.
			' * Of course, if we do have any, that is.
			Dim prm As SqlParameter
			' Only "=" is used here, so a String value must equal the column value under its
			' collation, and "%" is matched literally.
			For Each prm In aspParams

				' * Force parameter name to start with "@".
				If prm.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
				End If

				' * Add this parameter to the WHERE clause.
				strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)

			Next

			' * Attach WHERE clause, if it exists.
			If strWhere.Count > 0 Then
				' For example, "@PaintMixer" gives " WHERE [PaintMixer] = @PaintMixer". Several
				' parameters are joined with AND.
				strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			End If

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddRange(aspParams)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					dtTable = New clsDtJobs

					' * Fill DataTable using SqlDataAdapter.
					sdaAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataTable.
		Return dtTable

	End Function
	
	' *******************************************************************************************************
	' * Returns a type safe sorted DataTable of table "Jobs" according to the arguments specified. 
	' * Note: if you don't specify any argument, the result is the same as with the other overload of this method.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - aspParams             : WHERE clause. You are free to reference the drop down list
	' *                           and the filter text box to define the filter. The resulting clause 
	' *                           is like "... WHERE [<ColumnName>] = 1"
	' * 
	' * Returns a type safe DataTable of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobs

		Dim dtTable As clsDtJobs

		Try

			' The WHERE clause is built first and ORDER BY is appended after it. Reversing the two
			' gives invalid SQL.
			Dim strSQL As String

			' * Create SELECT statement. Include parameters, if present.
			Dim strWhere As New List(Of String)
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs]"

			' * Deal with parameters.
			' * Of course, if we do have any, that is.
			Dim prm As SqlParameter
			For Each prm In aspParams

				' * Force parameter name to start with "@".
				If prm.ParameterName.StartsWith("@") = False Then
					' Parameter names are checked before strOrderBy, so a bad '@' name is reported
					' ahead of a bad sort.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
				End If

				' * Add this parameter to the WHERE clause.
				strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)

			Next 

			' * Attach WHERE clause, if it exists.
			If strWhere.Count > 0 Then
				' With no parameters, this gives the whole table in the requested order.
				strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			End If

			' * Attach ORDER BY.
			strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddRange(aspParams)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					dtTable = New clsDtJobs

					' * Fill DataTable using SqlDataAdapter.
					sdaAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataTable.
		Return dtTable

	End Function
	
	' *******************************************************************************************************
	' * Returns a type safe DataTable of table "Jobs" using the LIKE operator according to the arguments specified. 
	' * Note: if you don't specify any argument, the result is the same as with the other overload of this method.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - aspParams             : WHERE clause. You are free to reference the drop down list
	' *                           and the filter text box to define the filter. The resulting clause 
	' *                           is like "... WHERE [<ColumnName>] LIKE '%1%'"
	' * 
	' * Returns a type safe DataTable of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobs

		' With no arguments, the whole table is returned.
		Dim dtTable As clsDtJobs

		Try

			Dim strSQL As String

			' * Create SELECT statement. Include parameters, if present.
			Dim strWhere As New List(Of String)
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs]"

			' * Deal with parameters.
			' * Of course, if we do have any, that is.
			Dim prm As SqlParameter
			' Each parameter adds one condition, joined with AND.
			For Each prm In aspParams

				' * Force parameter name to start with "@".
				If prm.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
				End If

				' * Add this parameter to the WHERE clause.
				' * Differentiate beteen string and numeric operators.
				If TypeOf prm.Value Is String Then
					' The value must carry its own wildcards. For example, "Ford%" matches text
					' starting with Ford.
					strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] LIKE " & prm.ParameterName)
				Else
					' Only a String value takes LIKE. Every other value, including DBNull.Value
					' and Nothing, uses "=".
					strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
				End If

			Next

			' * Attach WHERE clause, if it exists.
			If strWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			End If

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddRange(aspParams)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					dtTable = New clsDtJobs

					' * Fill DataTable using SqlDataAdapter.
					sdaAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataTable.
		Return dtTable

	End Function
	
	' *******************************************************************************************************
	' * Returns a type safe sorted DataTable of table "Jobs" using the LIKE operator according to the arguments specified. 
	' * Note: if you don't specify any argument, the result is the same as with the other overload of this method.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - aspParams             : WHERE clause. You are free to reference the drop down list
	' *                           and the filter text box to define the filter. The resulting clause 
	' *                           is like "... WHERE [<ColumnName>] LIKE '%1%'"
	' * 
	' * Returns a type safe DataTable of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobs

		Dim dtTable As clsDtJobs

		Try

			' The WHERE clause comes before ORDER BY. Parameters are checked first, then
			' strOrderBy.
			Dim strSQL As String

			' * Create SELECT statement. Include parameters, if present.
			Dim strWhere As New List(Of String)
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs]"

			' * Deal with parameters.
			' * Of course, if we do have any, that is.
			Dim prm As SqlParameter
			For Each prm In aspParams

				' * Force parameter name to start with "@".
				If prm.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
				End If

				' * Add this parameter to the WHERE clause.
				' * Differentiate beteen string and numeric operators.
				If TypeOf prm.Value Is String Then
					' No wildcards are added. A value without "%" or "_" behaves like an equality
					' test.
					strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] LIKE " & prm.ParameterName)
				Else
					' Non-String values, including DBNull.Value and Nothing, use "=".
					strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
				End If

			Next

			' * Attach WHERE clause, if it exists.
			If strWhere.Count > 0 Then
				' With no parameters, this gives the whole table in the requested order.
				strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			End If

			' * Attach ORDER BY.
			strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddRange(aspParams)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					dtTable = New clsDtJobs

					' * Fill DataTable using SqlDataAdapter.
					sdaAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataTable.
		Return dtTable

	End Function

	' *******************************************************************************************************
	' * Returns a type safe DataTable of table "Jobs" for the ID specified.
	' *
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' *
	' * Returns a type safe DataTable of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDtJobs

		' Returns a table of zero or more rows for the ID rather than a single row. An unknown ID
		' gives an empty table, not Nothing.
		Dim dtTable As clsDtJobs

		Try

			Dim strSQL As String

			' * Create SELECT statement.
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs] " & _
				   "WHERE [ID] = @ID"

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddWithValue("@ID", guidID)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					dtTable = New clsDtJobs

					' * Fill DataTable using SqlDataAdapter.
					sdaAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataTable.
		Return dtTable

	End Function

	' *******************************************************************************************************
	' * Returns a type safe sorted DataTable of table "Jobs". Specify the columns contained in the ORDER BY clause.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - strOrderBy            : ORDER BY clause.
	' * 
	' * Returns a type safe DataTable of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDtJobs

		Dim dtTable As clsDtJobs

		Try

			' The ORDER BY applies only to rows sharing this ID. A valid strOrderBy is still
			' required, and an invalid one throws before the query runs.
			Dim strSQL As String

			' * Create SELECT statement.
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs] " & _
				   "WHERE [ID] = @ID " & _
				   "ORDER BY " & BuildOrderBy(strOrderBy)

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddWithValue("@ID", guidID)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataTable object.
					dtTable = New clsDtJobs

					' * Fill DataTable using SqlDataAdapter.
					sdaAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataTable.
		Return dtTable

	End Function


	' *******************************************************************************************************
	' * Returns a type safe DataSet of table "Jobs".
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * 
	' * Returns a type safe DataSet of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsJobs

		' Assigned only inside the Using blocks. Any failure throws before the Return.
		Dim dsSet As clsDsJobs

		Try

			' Fill puts rows into the dataset table whose name matches the source table name
			' passed. If no table of that name exists, it adds a new one.
			Dim strSQL As String

			' * Create SELECT statement.
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
              "FROM [Jobs]"

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataSet object.
					dsSet = New clsDsJobs

					' * Fill DataSet using SqlDataAdapter.
					' * Must use the native constant for the table name.
					sdaAdapter.Fill(dsSet, "Jobs")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataSet.
		Return dsSet

	End Function

	' *******************************************************************************************************
	' * Returns a type safe sorted DataSet of table "Jobs".
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - strOrderBy            : ORDER BY clause.
	' * 
	' * Returns a type safe DataSet of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsJobs

		' strOrderBy comes first in this overload.
		Dim dsSet As clsDsJobs

		Try

			' An invalid or empty strOrderBy throws before any query runs.
			Dim strSQL As String

			' * Create SELECT statement.
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs] " & _
             "ORDER BY " & BuildOrderBy(strOrderBy)

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataSet object.
					dsSet = New clsDsJobs

					' * Fill DataSet using SqlDataAdapter.
					' * Must use the native constant for the table name.
					sdaAdapter.Fill(dsSet, "Jobs")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataSet.
		Return dsSet

	End Function


	' *******************************************************************************************************
	' * Returns a type safe DataSet of table "Jobs" according to the arguments specified. 
	' * Note: if you don't specify any argument, the result is the same as with the other overload of this method.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - aspParams             : WHERE clause. You are free to reference the drop down list
	' *                           and the filter text box to define the filter. The resulting clause 
	' *                           is like "... WHERE [<ColumnName>] = 1"
	' * 
	' * Returns a type safe DataSet of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobs

		' With no arguments, the whole table is loaded into the dataset.
		Dim dsSet As clsDsJobs

		Try

			Dim strSQL As String

			' * Create SELECT statement. Include parameters, if present.
			Dim strWhere As New List(Of String)
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
              "FROM [Jobs]"

			' * Deal with parameters.
			' * Of course, if we do have any, that is.
			Dim prm As SqlParameter
			' Names must start with "@". The column is the name with "@" trimmed, compared with
			' "=".
			For Each prm In aspParams

				' * Force parameter name to start with "@".
				If prm.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
				End If

				' * Add this parameter to the WHERE clause.
				strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)

			Next

			' * Attach WHERE clause, if it exists.
			If strWhere.Count > 0 Then
				' Several parameters are joined with AND. For example, " WHERE [IsDeleted] =
				' @IsDeleted AND [IsFinished] = @IsFinished".
				strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			End If

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddRange(aspParams)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataSet object.
					dsSet = New clsDsJobs

					' * Fill DataSet using SqlDataAdapter.
					' * Must use the native constant for the table name.
					sdaAdapter.Fill(dsSet, "Jobs")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataSet.
		Return dsSet

	End Function
	
	' *******************************************************************************************************
	' * Returns a type safe sorted DataSet of table "Jobs" according to the arguments specified. 
	' * Note: if you don't specify any argument, the result is the same as with the other overload of this method.
	' * 
	' * Parameters:
	' * - scConnection          : Data is retrieved using this connection.
	' * - stTransaction         : Data is retrieved within the scope of this transaction.
	' * - aspParams             : WHERE clause. You are free to reference the drop down list
	' *                           and the filter text box to define the filter. The resulting clause 
	' *                           is like "... WHERE [<ColumnName>] = 1"
	' * 
	' * Returns a type safe DataSet of table "Jobs".
	' *******************************************************************************************************
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobs

		Dim dsSet As clsDsJobs

		Try

			' The WHERE clause is built first and ORDER BY is appended after it. Parameters are
			' checked before strOrderBy.
			Dim strSQL As String

			' * Create SELECT statement. Include parameters, if present.
			Dim strWhere As New List(Of String)
			strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], " & _
             "[UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] " & _
             "FROM [Jobs]"

			' * Deal with parameters.
			' * Of course, if we do have any, that is.
			Dim prm As SqlParameter
			' Each parameter becomes "[Column] = @Column", and a String value is matched by
			' equality, not by pattern.
			For Each prm In aspParams

				' * Force parameter name to start with "@".
				If prm.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
				End If

				' * Add this parameter to the WHERE clause.
				strWhere.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)

			Next

			' * Attach WHERE clause, if it exists.
			If strWhere.Count > 0 Then
				' With no parameters, the whole table is loaded in the requested order.
				strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			End If

			' * Attach ORDER BY.
			strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

			' * Create SqlCommand object.
			Using sqcSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				' * Add parameters to SqlCommand.
				sqcSelect.Parameters.AddRange(aspParams)

				' * Create SqlDataAdapter object.
				Using sdaAdapter As New SqlDataAdapter(sqcSelect)

					' * Create DataSet object.
					dsSet = New clsDsJobs

					' * Fill DataSet using SqlDataAdapter.
					' * Must use the native constant for the table name.
					sdaAdapter.Fill(dsSet, "Jobs")

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			' * Re-throw exception.
			Throw

		Catch ex As Exception

			' * Re-throw exception.
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

		End Try

		' * Return DataSet.
		Return dsSet

	End Function


End Class
