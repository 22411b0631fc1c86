Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Friend NotInheritable Class clsDbJobs

#Region " GetDataTableLike "

	''' <summary>
	''' Returns a typed Datatable that may contain zero, one or more rows from the Jobs table.
	''' All fields except blobs and text fields may be searched.
	''' Parameters are created based on the values provided in ParamArray aspParams.  Any string value will be
	''' compared using a LIKE comparison, otherwise an EqualTo comparison is used.  Each parameter name must start with @.
	''' </summary>
	''' <param name="scConnection">The SqlConnection on which the SELECT will run.</param>
	''' <param name="aspParams">A sequence of 0 or more SqlParameters.  The syntax is as follows:
	''' New SqlParameter("@ParameterName", ParameterValue)</param>
	''' <returns>A typed DataTable containing 0, 1 or more rows of Jobs data.</returns>
	''' <remarks></remarks>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtJobs
		Try
			Dim asFilter As New List(Of String)
			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			'Add SQL to filter based on the parameters in the incoming ParamArray.
			For Each spParam In aspParams
				' Checked before the command is built, so one name without a leading '@' rejects
				' the whole call and no query runs.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Only a value typed as String gets LIKE, so wildcards in it take effect: "Blue%"
				' matches "Blue Metallic", and text with no % or _ matches only equal text.
				' Numbers, Guids, dates and Boolean values compare with =.
				If TypeOf spParam.Value Is String Then
					' Trim removes every leading and trailing '@', so "@Customer" filters on the
					' column [Customer] against the parameter @Customer. The column comes from the
					' parameter name, so that name must be spelled as a Jobs column or the server
					' rejects the query.
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " LIKE " & spParam.ParameterName)
				Else
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " = " & spParam.ParameterName)
				End If
			Next

			'Add the filters to the WHERE clause of the SELECT statement
			If asFilter.Count > 0 Then
				' The filters are joined with AND, so a row must match every parameter. With no
				' parameters there is no WHERE and the whole table comes back.
				strSQL &= " WHERE " & Join(asFilter.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the parameters to the SqlCommand object
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtJobs As New clsDtJobs
					' Fill opens the connection if it is closed and closes it again afterwards. An
					' already open connection is left open.
					sdaAdapter.Fill(dtJobs)
					Return dtJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			' Rethrown as it is, so an aborted thread is not reported as a data error wrapped in
			' ApplicationException.
			Throw
		Catch ex As Exception
			' Every other failure reaches the caller as ApplicationException with the original
			' kept as InnerException. That includes the missing '@' error thrown above.
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' Same filtering as GetDataTableLike, plus ORDER BY. strOrderBy is rebuilt from known Jobs
	''' columns before any SQL is built, so a bad sort expression fails before the query runs.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtJobs
		Try
			' Normalizing inside the Try means an invalid or Nothing sort expression reaches the
			' caller as ApplicationException, not ArgumentException.
			strOrderBy = NormalizedOrderBy(strOrderBy)

			Dim asFilter As New List(Of String)
			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			'Add SQL to filter based on the parameters in the incoming ParamArray.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " LIKE " & spParam.ParameterName)
				Else
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " = " & spParam.ParameterName)
				End If
			Next

			'Add the filters to the WHERE clause of the SELECT statement
			If asFilter.Count > 0 Then
				strSQL &= " WHERE " & Join(asFilter.ToArray, " AND ")
			End If
			' ORDER BY has to come after WHERE, so it is appended only once the filters are in
			' place.
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the parameters to the SqlCommand object
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtJobs As New clsDtJobs
					sdaAdapter.Fill(dtJobs)
					Return dtJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function


#End Region

#Region "GetDataTable"

	''' <summary>
	''' Reads by ID only. Returns an empty table when no row has that ID.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDtJobs
		Try

			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the primary key parameter to the SqlCommand object
				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtJobs As New clsDtJobs
					sdaAdapter.Fill(dtJobs)
					Return dtJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' The sort only changes anything if more than one row shares the ID.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDtJobs
		Try
			strOrderBy = NormalizedOrderBy(strOrderBy)

			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs] WHERE [ID] = @ID ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the primary key parameter to the SqlCommand object
				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtJobs As New clsDtJobs
					sdaAdapter.Fill(dtJobs)
					Return dtJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function


#End Region

#Region " GetDataSet "

	''' <summary>
	''' Returns a CodeSmith-typed DataSet that may contain zero, one or more rows from the Jobs table.
	''' No filtering or sorting of records is applied.
	''' </summary>
	''' <returns>A CodeSmith-typed DataSet containing the data from the Jobs table.</returns>
	''' <remarks></remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsJobs
		' No filter and no sort: every row of Jobs is read.
		Try

			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					' Passing "Jobs" fills the typed table of that name in clsDsJobs. If the name
					' did not match a table in the set, Fill would add a new untyped table
					' instead.
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' Whole table, sorted by the normalized expression.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsJobs
		Try
			strOrderBy = NormalizedOrderBy(strOrderBy)

			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs] ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>
	''' Returns a CodeSmith-typed DataSet that may contain zero, one or more rows from the Jobs table.
	''' Parameters are created based on the values provided in ParamArray aspParams.  Each parameter name must start with @.
	''' </summary>
	''' <param name="scConnection">The SqlConnection on which the SELECT will run.</param>
	''' <param name="aspParams">A sequence of 0 or more SqlParameters.  The syntax is as follows:
	''' New SqlParameter("@ParameterName", ParameterValue)</param>
	''' <returns>A CodeSmith-typed DataSet containing 0, 1 or more rows of Jobs data.</returns>
	''' <remarks></remarks>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsJobs
		Try
			Dim asFilter As New List(Of String)
			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			'Add SQL to filter based on the parameters in the incoming ParamArray.
			For Each spParam In aspParams
				' Unlike the Like variants, every value here is compared with =, strings included,
				' so "Blue%" matches only that literal text.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
								 & " = " & spParam.ParameterName)
			Next

			'Add the filters to the WHERE clause of the SELECT statement
			If asFilter.Count > 0 Then
				strSQL &= " WHERE " & Join(asFilter.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the parameters to the SqlCommand object
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' Exact-match filtering as in GetDataSet, plus ORDER BY appended after the WHERE clause.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsJobs
		Try
			strOrderBy = NormalizedOrderBy(strOrderBy)
			Dim asFilter As New List(Of String)
			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			'Add SQL to filter based on the parameters in the incoming ParamArray.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
								 & " = " & spParam.ParameterName)
			Next

			'Add the filters to the WHERE clause of the SELECT statement
			If asFilter.Count > 0 Then
				strSQL &= " WHERE " & Join(asFilter.ToArray, " AND ")
			End If
			strSQL &= " ORDER BY " & strOrderBy
			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the parameters to the SqlCommand object
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>
	''' Returns a CodeSmith-typed DataSet that may contain zero, one or more rows from the Jobs table.
	''' Parameters are created based on the values provided in ParamArray aspParams.  Any string value will be
	''' compared using a LIKE comparison, otherwise an EqualTo comparison is used.  Each parameter name must start with @.
	''' </summary>
	''' <param name="scConnection">The SqlConnection on which the SELECT will run.</param>
	''' <param name="aspParams">A sequence of 0 or more SqlParameters.  The syntax is as follows:
	''' New SqlParameter("@ParameterName", ParameterValue)</param>
	''' <returns>A CodeSmith-typed DataSet containing 0, 1 or more rows of Jobs data.</returns>
	''' <remarks></remarks>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsJobs
		Try
			Dim asFilter As New List(Of String)
			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			'Add SQL to filter based on the parameters in the incoming ParamArray.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " LIKE " & spParam.ParameterName)
				Else
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " = " & spParam.ParameterName)
				End If
			Next

			'Add the filters to the WHERE clause of the SELECT statement
			If asFilter.Count > 0 Then
				strSQL &= " WHERE " & Join(asFilter.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the parameters to the SqlCommand object
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' LIKE filtering for strings and = for other values, plus ORDER BY appended after the WHERE
	''' clause.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsJobs
		Try
			strOrderBy = NormalizedOrderBy(strOrderBy)
			Dim asFilter As New List(Of String)
			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			'Add SQL to filter based on the parameters in the incoming ParamArray.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " LIKE " & spParam.ParameterName)
				Else
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " = " & spParam.ParameterName)
				End If
			Next

			'Add the filters to the WHERE clause of the SELECT statement
			If asFilter.Count > 0 Then
				strSQL &= " WHERE " & Join(asFilter.ToArray, " AND ")
			End If
			strSQL &= " ORDER BY " & strOrderBy
			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the parameters to the SqlCommand object
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function


#End Region

#Region " GetDataSetPrimaryKey "

	''' <summary>
	''' Same lookup as GetDataTable by ID, but the rows land in the "Jobs" table of a data set.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDsJobs
		Try

			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the primary key parameter to the SqlCommand object
				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDsJobs
		Try
			strOrderBy = NormalizedOrderBy(strOrderBy)

			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs] WHERE [ID] = @ID ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the primary key parameter to the SqlCommand object
				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function


#End Region

#Region " GetRecord "

	''' <summary>
	''' Same query and result as GetDataSet by ID. Only the prefix of the error message differs.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection _
																			  , ByVal guidID As System.Guid _
																			  ) As clsDsJobs

		Try

			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the primary key parameter to the SqlCommand object
				scCommand.Parameters.AddWithValue("@ID", guidID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' Exact-match filtering for every value, strings included. No parameters returns the whole
	''' table.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
																			 ByVal ParamArray aspParams() As SqlParameter _
																			  ) As clsDsJobs

		Try
			Dim asFilter As New List(Of String)
			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			'Add SQL to filter based on the parameters in the incoming ParamArray.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
								 & " = " & spParam.ParameterName)
			Next
			'Add the filters to the WHERE clause of the SELECT statement
			If asFilter.Count > 0 Then
				strSQL &= " WHERE " & Join(asFilter.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the parameters to the SqlCommand object
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' Strings are compared with LIKE and other values with =. No parameters returns the whole
	''' table.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
																			 ByVal ParamArray aspParams() As SqlParameter _
																			  ) As clsDsJobs

		Try
			Dim asFilter As New List(Of String)
			Dim strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
								 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
								 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
								 & "[DeletedDate], [PaintMixer] " _
								 & "FROM [Jobs]"

			'Add SQL to filter based on the parameters in the incoming ParamArray.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " LIKE " & spParam.ParameterName)
				Else
					asFilter.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" _
									 & " = " & spParam.ParameterName)
				End If
			Next
			'Add the filters to the WHERE clause of the SELECT statement
			If asFilter.Count > 0 Then
				strSQL &= " WHERE " & Join(asFilter.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				'Add the parameters to the SqlCommand object
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsJobs As New clsDsJobs
					sdaAdapter.Fill(dsJobs, "Jobs")
					Return dsJobs
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
	End Function


#End Region

#Region " GetDataRow "


	''' <summary>
	''' Gets the first record returned from the Jobs table in the SQL database, or Nothing if the table is empty.
	''' </summary>
	''' <param name="scConnection">The SqlConnection for accessing the database.</param>
	''' <param name="stTransaction">The SqlTransaction in which the SELECT will run.</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection _
												  , ByVal stTransaction As SqlTransaction _
												  ) As clsDrJobs
		' Stays Nothing when the query returns no rows, and that is what the caller gets back.
		Dim drRow As clsDrJobs = Nothing
		Try

			Dim strSQL As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], " _
																				 & "[Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], " _
																				 & "[EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], " _
																				 & "[DeletedDate], [PaintMixer] " _
																				 & "FROM [Jobs]"

			' Passing the transaction lets the read run inside it. SqlCommand refuses to run on a
			' connection with a pending local transaction unless that transaction is given.
			' Nothing is accepted when no transaction is open.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobs As New clsDtJobs
						sdaAdapter.Fill(dtJobs)
						' There is no ORDER BY, so which row comes "first" is whatever order the
						' server returns.
						If dtJobs.Rows.Count > 0 Then
							drRow = CType(dtJobs.Rows(0), clsDrJobs)
						End If
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
		End Try
		Return drRow
	End Function

#End Region

	''' <summary>
	''' These are the allowed sort columns, in the exact spelling written into ORDER BY. A column
	''' left out here cannot be sorted on, even if the SELECT returns it.
	''' </summary>
	Private Shared ReadOnly astrSortColumns As String() = {"ID", "PaintID", "Priority", "Customer", "Manufacturer", "Color", "PhoneNumber", _
		"Year", "PaintCode", "Qty", "UOM", "AdditionalInfo", "CreatedBy", _
		"EnteredDate", "PickupTime", "IsFinished", "FinishedDate", "IsDeleted", _
		"DeletedDate", "PaintMixer"}

	''' <summary>
	''' Rebuilds an ORDER BY list made of Jobs columns, each optionally followed by ASC or DESC.
	''' </summary>
	Private Shared Function NormalizedOrderBy(ByVal strOrderBy As String) As String
		' An empty or blank string is not rejected here. It fails below because its single term
		' has no words.
		If strOrderBy Is Nothing Then Throw New ArgumentNullException("strOrderBy")
		Dim asTerms As New List(Of String)
		' Each comma-separated term is checked on its own. A trailing comma produces an empty
		' term, and that throws.
		For Each strTerm In strOrderBy.Split(","c)
			' An empty separator array splits on whitespace. So "Customer  DESC" gives two words,
			' while "Customer DESC x" gives three and throws.
			Dim asWords = strTerm.Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries)
			If asWords.Length < 1 OrElse asWords.Length > 2 Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
			Dim strColumn = asWords(0)
			' Only a name wrapped in one pair of brackets is unwrapped. "[]" is left as it is and
			' then fails the lookup.
			If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If
			' The lookup ignores case, so "paintcode" matches PaintCode.
			Dim iIndex = Array.FindIndex(astrSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
			If iIndex < 0 Then Throw New ArgumentException("Invalid sort column: " & asWords(0))
			' The list's spelling is written, not the caller's text: "paintcode desc, [customer]"
			' becomes "[PaintCode] DESC, [Customer]".
			Dim strTermSql = "[" & astrSortColumns(iIndex) & "]"
			If asWords.Length = 2 Then
				' The direction is upper-cased. Anything other than ASC or DESC throws.
				If String.Equals(asWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(asWords(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
					strTermSql &= " " & asWords(1).ToUpperInvariant()
				Else
					Throw New ArgumentException("Invalid sort direction: " & asWords(1))
				End If
			End If
			asTerms.Add(strTermSql)
		Next
		' Terms keep the caller's order, and each one is rebuilt from the allowed list.
		Return String.Join(", ", asTerms)
	End Function

End Class
