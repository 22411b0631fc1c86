Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbJobs

#Region "Public Methods"

#Region "Get Record(s)"

    ''' <summary>
    ''' Returns a row from the Jobs table
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection</param>
    ''' <param name="stTransaction">A valid SqlTransaction or NOTHING</param>
    ''' <param name="aspParams">An aray of SqlParameter objects.</param>
    ''' <returns>A populated row of the Jobs table in a clsDsJobs object</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsJobs

        ' Each parameter name without its '@' is used as the column name, so it must match a Jobs
        ' column. For example, "@Customer" = "Sm%" becomes "[Customer] LIKE @Customer". A String
        ' value is compared with LIKE, so the caller supplies any wildcards. Any other value,
        ' including DBNull, is compared with '='.
        Dim strSQL As String                    ' The SQL to be executed
        Dim aspParam As SqlParameter            ' Each parameter in the array
        Dim strWhere As New List(Of String)     ' The WHERE clause 

        ' Any failure is rethrown as ApplicationException with the original as InnerException. A
        ' ThreadAbortException is caught first and rethrown as it is, so it is not wrapped.
        Try

            ' Define the SQL statement to be executed.
            strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"

            ' Build the WHERE clause
            For Each aspParam In aspParams
                ' Check for a missing leading '@' in the parameter's name.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Format the Name = Value clause
                If TypeOf aspParam.Value Is String Then
                    ' We're doing a pattern-match comparison on a string value
                    '  so use the Like operator
                    strWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' We're dealing with a non-string value type so use an equals sign.
                    strWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Append the WHERE clause to the SELECT statement
            If strWhere.Count > 0 Then
                ' All conditions must hold. "@Customer" and "@Priority" give "WHERE [Customer]
                ' LIKE @Customer AND [Priority] = @Priority". With no parameters there is no WHERE
                ' clause, and every row is returned, including deleted and finished jobs.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' Excecute the query and return the results
            Using sqlCmd As New SqlCommand(strSQL, scConnection, stTransaction)
                '
                ' Set up the parameters collection
                sqlCmd.Parameters.AddRange(aspParams)
                '
                ' Fill the DataSet based ont he SQL SELECT command
                Using da As New SqlDataAdapter(sqlCmd)
                    ' Rows go into the DataTable named "Jobs" inside the clsDsJobs instance.
                    GetDataSetLike = New clsDsJobs
                    da.Fill(GetDataSetLike, "Jobs")
                End Using
            End Using


        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a row from the Jobs table
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection</param>
    ''' <param name="stTransaction">A valid SqlTransaction or NOTHING</param>
    ''' <param name="aspParams">An aray of SqlParameter objects.</param>
    ''' <returns>A populated row of the Jobs table in a clsDsJobs object</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsJobs

        ' Filters the same way as GetDataSetLike, then sorts. strOrderBy is placed into the
        ' statement as text, not as a parameter, so it must be a valid ORDER BY list such as
        ' "[PickupTime], [Priority] DESC". An empty string leaves "ORDER BY " with nothing after
        ' it, and the query fails.
        Dim strSQL As String                    ' The SQL to be executed
        Dim aspParam As SqlParameter            ' Each parameter in the array
        Dim strWhere As New List(Of String)     ' The WHERE clause 

        ' Errors are wrapped in ApplicationException, as in GetDataSetLike.
        Try

            ' Define the SQL statement to be executed.
            strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"

            ' Build the WHERE clause
            For Each aspParam In aspParams
                ' Check for a missing leading '@' in the parameter's name.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Format the Name = Value clause
                If TypeOf aspParam.Value Is String Then
                    ' We're doing a pattern-match comparison on a string value
                    '  so use the Like operator
                    strWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' We're dealing with a non-string value type so use an equals sign.
                    strWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Append the WHERE clause to the SELECT statement
            If strWhere.Count > 0 Then
                ' The ORDER BY is appended after this WHERE clause. SQL requires that order.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' Append the ORDER BY clause to the SELECT statement
            strSQL &= " ORDER BY " & strOrderBy

            ' Excecute the query and return the results
            Using sqlCmd As New SqlCommand(strSQL, scConnection, stTransaction)
                '
                ' Set up the parameters collection
                sqlCmd.Parameters.AddRange(aspParams)
                '
                ' Fill the DataSet based ont he SQL SELECT command
                Using da As New SqlDataAdapter(sqlCmd)
                    GetDataSetLikeSort = New clsDsJobs
                    da.Fill(GetDataSetLikeSort, "Jobs")
                End Using
            End Using


        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a dataset from a record in the Jobs table using
    ''' the primary key value
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction or NOTHING</param>
    ''' <param name="guidID"></param>
    ''' <returns>A clsDsJobs object filled with 0 or 1 Jobs records.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid) As clsDsJobs

        ' Looks up a job by ID alone. The result holds no rows when no job has that ID, and
        ' deleted or finished jobs are not left out.
        Dim strSQL As String    ' The SQL to be executed

        Try

            ' Define the SQL statement to be executed.
            strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs] WHERE [ID] = @ID"

            ' Execute the query and return the results
            Using sqlCmd As New SqlCommand(strSQL, scConnection, stTransaction)
                '
                ' Set up the parameters collection
                sqlCmd.Parameters.AddWithValue("@ID", guidID)
                '
                ' Fill the DataSet based ont he SQL SELECT command
                Using da As New SqlDataAdapter(sqlCmd)
                    GetDataSet = New clsDsJobs
                    da.Fill(GetDataSet, "Jobs")
                End Using
            End Using


        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a populated DataSet of the Jobs table
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection instance.</param>
    ''' <param name="stTransaction">A valid SqlTransaction instance or NOTHING</param>
    ''' <param name="guidID"></param>
    ''' <returns>A populated DataSet of the Jobs table in a clsDsJobs instance</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid) As clsDsJobs

        ' Runs the same query as GetDataSet(Guid): 0 or 1 row by ID, with no deleted or finished
        ' filter.
        Dim strSQL As String    ' The SQL SELECT to be executed

        Try
            ' Delcare the SQL command
            strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs] WHERE [ID] = @ID"

            ' Execute the query and return the results
            Using sqlCmd As New SqlCommand(strSQL, scConnection, stTransaction)
                '
                ' Set up the parameters collection
                sqlCmd.Parameters.AddWithValue("@ID", guidID)
                '
                ' Fill the dataset
                Using da As New SqlDataAdapter(sqlCmd)
                    GetRecord = New clsDsJobs
                    da.Fill(GetRecord, "Jobs")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' rethrow the exception 
            Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a row from the Jobs table
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection</param>
    ''' <param name="stTransaction">A valid SqlTransaction or NOTHING</param>
    ''' <param name="aspParams">An aray of SqlParameter objects.</param>
    ''' <returns>A populated row of the Jobs table in a clsDsJobs object</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsJobs

        ' Unlike the Like variants, every value is compared with '=', strings included. A '%' or
        ' '_' in a string value is matched as a literal character, not as a wildcard.
        Dim strSQL As String                    ' The SQL to be executed
        Dim aspParam As SqlParameter            ' Each parameter in the array
        Dim strWhere As New List(Of String)     ' The WHERE clause 

        Try

            ' Define the SQL statement to be executed.
            strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"

            ' Each parameter name without its '@' must be a Jobs column name.
            For Each aspParam In aspParams
                ' Check for a missing leading '@' in the parameter's name.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Format the Name = Value clause
                strWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next

            ' Append the WHERE clause to the SELECT statement
            If strWhere.Count > 0 Then
                ' With no parameters there is no WHERE clause, and the whole Jobs table is
                ' returned.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' Excecute the query and return the results
            Using sqlCmd As New SqlCommand(strSQL, scConnection, stTransaction)
                '
                ' Set up the parameters collection
                sqlCmd.Parameters.AddRange(aspParams)
                '
                ' Fill the DataSet based ont he SQL SELECT command
                Using da As New SqlDataAdapter(sqlCmd)
                    GetRecord = New clsDsJobs
                    da.Fill(GetRecord, "Jobs")
                End Using
            End Using


        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a row from the Jobs table
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection</param>
    ''' <param name="stTransaction">A valid SqlTransaction or NOTHING</param>
    ''' <param name="aspParams">An aray of SqlParameter objects.</param>
    ''' <returns>A populated row of the Jobs table in a clsDsJobs object</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsJobs

        ' Filters the same way as GetDataSetLike: LIKE for String values and '=' for everything
        ' else, all joined with AND.
        Dim strSQL As String                    ' The SQL to be executed
        Dim aspParam As SqlParameter            ' Each parameter in the array
        Dim strWhere As New List(Of String)     ' The WHERE clause 

        Try

            ' Define the SQL statement to be executed.
            strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"

            ' Build the WHERE clause
            For Each aspParam In aspParams
                ' Check for a missing leading '@' in the parameter's name.
                If Not aspParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Format the Name = Value clause
                If TypeOf aspParam.Value Is String Then
                    ' We're doing a pattern-match comparison on a string value
                    '  so use the Like operator
                    strWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' We're dealing with a non-string value type so use an equals sign.
                    strWhere.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Append the WHERE clause to the SELECT statement
            If strWhere.Count > 0 Then
                ' With an empty parameter array, every row is returned.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' Excecute the query and return the results
            Using sqlCmd As New SqlCommand(strSQL, scConnection, stTransaction)
                '
                ' Set up the parameters collection
                sqlCmd.Parameters.AddRange(aspParams)
                '
                ' Fill the DataSet based ont he SQL SELECT command
                Using da As New SqlDataAdapter(sqlCmd)
                    GetRecordLike = New clsDsJobs
                    da.Fill(GetRecordLike, "Jobs")
                End Using
            End Using


        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes a single row in the Jobs table.
    ''' </summary>
    ''' <param name="guidID"></param>
    ''' <remarks>Use this overload when calling from code not
    ''' having an active connection.
    ''' </remarks>
    Friend Shared Sub Delete(ByVal guidID As System.Guid)

        ' Opens its own connection from g_strConnectionString. The delete therefore runs outside
        ' any caller's transaction and takes effect on its own. An ID with no matching row deletes
        ' nothing and raises no error.
        Dim strSQL As String                       ' The delete command to be executed

        Try

            ' Create the SQL statement
            strSQL = "DELETE FROM [Jobs] WHERE [ID] = @ID"

            ' Create and open the connection
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)

                ' The row is removed outright. This differs from the IsDeleted flag that GetJobs
                ' filters on.
                scConnection.Open()

                ' Create the command
                Using sqlCmd As New SqlCommand(strSQL, scConnection)

                    ' Set up the parameters collection
                    sqlCmd.Parameters.AddWithValue("@ID", guidID)

                    ' Excecute the query and return the results
                    sqlCmd.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.Delete: Error deleting data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a single row in Jobs by Primary Key value.
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection instance</param>
    ''' <param name="guidID"></param>
    ''' <remarks>Use this overload when calling within an existing
    ''' connection, but not under a transaction.
    ''' </remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidID As System.Guid)

        ' scConnection must already be open; this overload neither opens nor closes it. The
        ' command is given no transaction, so ADO.NET rejects it if the connection has a pending
        ' transaction.
        Dim strSQL As String                       ' The delete command to be executed

        Try

            ' Create the SQL statement
            strSQL = "DELETE FROM [Jobs] WHERE [ID] = @ID"

            ' Create the command
            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Set up the parameters collection
                sqlCmd.Parameters.AddWithValue("@ID", guidID)

                ' Excecute the query and return the results
                sqlCmd.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.Delete: Error deleting data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a single row in Jobs by  Primary Key Value.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection instance</param>
    ''' <param name="stTransaction">A valid SqlTransaction instance</param>
    ''' <param name="guidID"></param>
    ''' <remarks>Use this overload when callins within a given connection
    ''' that is under transaction control.
    ''' </remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid)

        ' stTransaction must belong to scConnection. The delete is committed or rolled back
        ' together with that transaction.
        Dim strSQL As String                       ' The delete command to be executed

        Try

            ' Create the SQL statement
            strSQL = "DELETE FROM [Jobs] WHERE [ID] = @ID"

            ' Create the command
            Using sqlCmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Set up the parameters collection
                sqlCmd.Parameters.AddWithValue("@ID", guidID)

                ' Excecute the query and return the results
                sqlCmd.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException

            ' Ignore thread abort exceptions
            Throw

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.Delete: Error deleting data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Valtatia Methods"

    ''' <summary>
    ''' Lists jobs joined to their paint's name. An empty filter string turns that filter off. A
    ''' string that is Nothing fails on .Length, and the error is rethrown wrapped in
    ''' ApplicationException.
    ''' </summary>
    Friend Shared Function GetJobs(ByVal strCustomerName As String, ByVal strPhoneNumber As String, ByVal strPaintCode As String, Optional ByVal blnIncludeFinishedJob As Boolean = False) As DataTable

        Dim strSQL As String

        ' Any failure is rethrown as ApplicationException with the original as InnerException.
        Try
            strSQL = "SELECT j.[ID], p.[Name], j.[Customer], j.[Manufacturer], j.[Color], j.[PhoneNumber], j.[Year], j.[PaintCode], j.[Qty], j.[CreatedBy], j.[EnteredDate], j.[PickupTime], j.[PaintMixer], j.[FinishedDate], j.[AdditionalInfo]"
            strSQL = strSQL & " FROM [Jobs] as j"
            ' Because of the INNER JOIN, a job whose PaintID is NULL or has no row in Paints is
            ' not listed.
            strSQL = strSQL & " INNER JOIN [Paints] as p ON j.[PaintID] = p.[ID]"
            ' A NULL IsDeleted counts as not deleted.
            strSQL = strSQL & " WHERE (j.[IsDeleted] IS NULL OR j.[IsDeleted]=0)"
            ' Each clause added here needs its parameter added below under the same Length test. A
            ' clause without its parameter makes the query fail.
            If strCustomerName.Length > 0 Then strSQL = strSQL & " AND j.[Customer] LIKE @Customer"
            If strPhoneNumber.Length > 0 Then strSQL = strSQL & " AND j.[PhoneNumber] LIKE @PhoneNumber"
            If strPaintCode.Length > 0 Then strSQL = strSQL & " AND j.[PaintCode] LIKE @PaintCode"
            ' A NULL IsFinished counts as open. Passing True drops this condition, so open and
            ' finished jobs are both returned.
            If Not blnIncludeFinishedJob Then strSQL = strSQL & " AND (j.[IsFinished] = 0 OR j.[IsFinished] IS NULL)"
            ' In SQL Server, NULL pickup times sort first in ascending order.
            strSQL = strSQL & " ORDER BY j.[PickupTime]"

            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)

                scConnection.Open()

                Using cmdOpen As SqlCommand = New SqlCommand(strSQL, scConnection)

                    ' Filters are prefix matches: "555" becomes "555%", which matches "5551234"
                    ' but not "1-555". Any '%' or '_' the user types stays active as a wildcard.
                    If strCustomerName.Length > 0 Then cmdOpen.Parameters.Add(New SqlParameter("@Customer", strCustomerName & "%"))
                    If strPhoneNumber.Length > 0 Then cmdOpen.Parameters.Add(New SqlParameter("@PhoneNumber", strPhoneNumber & "%"))
                    If strPaintCode.Length > 0 Then cmdOpen.Parameters.Add(New SqlParameter("@PaintCode", strPaintCode & "%"))

                    Using da As SqlDataAdapter = New SqlDataAdapter(cmdOpen)
                        GetJobs = New DataTable("Jobs")
                        da.Fill(GetJobs)
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.GetJobs: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same filters as the first overload, plus a pickup date range. No ORDER BY is used here, so
    ''' the row order is not fixed.
    ''' </summary>
    Friend Shared Function GetJobs(ByVal dtPickupStartDate As Date, ByVal dtPickupEndDate As Date, ByVal strCustomerName As String, ByVal strPhoneNumber As String, ByVal strPaintCode As String, Optional ByVal blnIncludeFinishedJob As Boolean = False) As DataTable

        Dim strSQL As String

        Try

            strSQL = "SELECT j.[ID], p.[Name], j.[Customer], j.[Manufacturer], j.[Color], j.[PhoneNumber], j.[Year], j.[PaintCode], j.[Qty], j.[CreatedBy], j.[EnteredDate], j.[PickupTime], j.[PaintMixer], j.[FinishedDate], j.[AdditionalInfo]"
            strSQL = strSQL & " FROM [Jobs] as j"
            strSQL = strSQL & " INNER JOIN [Paints] as p ON j.[PaintID] = p.[ID]"
            strSQL = strSQL & " WHERE (j.[IsDeleted] IS NULL OR j.[IsDeleted]=0)"
            If strCustomerName.Length > 0 Then strSQL = strSQL & " AND j.[Customer] LIKE @Customer"
            If strPhoneNumber.Length > 0 Then strSQL = strSQL & " AND j.[PhoneNumber] LIKE @PhoneNumber"
            If strPaintCode.Length > 0 Then strSQL = strSQL & " AND j.[PaintCode]LIKE @PaintCode"
            ' BETWEEN includes both ends. For example, with @EndDate at 00:00 on a given day,
            ' pickups later that same day fall outside the range. If the start date is after the
            ' end date, no rows are returned.
            strSQL = strSQL & " AND (j.[PickupTime] BETWEEN @StartDate AND @EndDate )"
            If Not blnIncludeFinishedJob Then strSQL = strSQL & " AND (j.[IsFinished] = 0 OR j.[IsFinished] IS NULL)"

            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)

                scConnection.Open()

                Using cmdOpen As SqlCommand = New SqlCommand(strSQL, scConnection)

                    If strCustomerName.Length > 0 Then cmdOpen.Parameters.Add(New SqlParameter("@Customer", strCustomerName & "%"))
                    If strPhoneNumber.Length > 0 Then cmdOpen.Parameters.Add(New SqlParameter("@PhoneNumber", strPhoneNumber & "%"))
                    If strPaintCode.Length > 0 Then cmdOpen.Parameters.Add(New SqlParameter("@PaintCode", strPaintCode & "%"))
                    ' Both dates are always sent. Date cannot be Nothing, so there is no DBNull
                    ' case for them.
                    cmdOpen.Parameters.Add(New SqlParameter("@StartDate", dtPickupStartDate))
                    cmdOpen.Parameters.Add(New SqlParameter("@EndDate", dtPickupEndDate))

                    Using da As SqlDataAdapter = New SqlDataAdapter(cmdOpen)
                        ' The DataTable is named "Jobs", but it holds the joined columns,
                        ' including p.[Name].
                        GetJobs = New DataTable("Jobs")
                        da.Fill(GetJobs)
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Exception
            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.GetJobs: Error retrieving data from table ""Jobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Unlike GetJobs, this applies no IsDeleted or IsFinished filter, so deleted and finished jobs
    ''' are returned. It also brings back PaintID, UOM and the paint's BoardHeaderHexColor.
    ''' </summary>
    Friend Shared Function GetJobByID(ByVal guidJobID As Guid) As DataTable

        Dim strSQL As String

        Try
            strSQL = "SELECT j.[ID],j.[PaintID], p.[Name], p.[BoardHeaderHexColor], j.[Customer], j.[Manufacturer], j.[Color], j.[PhoneNumber], j.[Year], j.[PaintCode], j.[Qty], j.[UOM], j.[AdditionalInfo], j.[CreatedBy], j.[EnteredDate], j.[PickupTime], j.[FinishedDate], j.[PaintMixer]"
            strSQL = strSQL & " FROM [Jobs] as j"
            ' Because of the INNER JOIN, a job with no matching Paints row gives an empty table
            ' even when the job exists.
            strSQL = strSQL & " INNER JOIN [Paints] as p ON j.[PaintID] = p.[ID]"
            strSQL = strSQL & " WHERE j.[ID]=@ID"

            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)

                scConnection.Open()

                Using cmdOpen As SqlCommand = New SqlCommand(strSQL, scConnection)

                    cmdOpen.Parameters.Add(New SqlParameter("@ID", guidJobID))

                    Using da As SqlDataAdapter = New SqlDataAdapter(cmdOpen)
                        ' The table holds 0 or 1 row for the given ID.
                        GetJobByID = New DataTable("Jobs")
                        da.Fill(GetJobByID)
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.GetJobByID: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Insert"

    ''' <summary>
    ''' Inserts a new row into the Jobs table and returns
    ''' the primary key GUID to the caller.
    ''' </summary>
    ''' <param name="guidPaintID">May be NOTHING</param>
    ''' <param name="intPriority">May be NOTHING</param>
    ''' <param name="strCustomer">May be NOTHING</param>
    ''' <param name="strManufacturer">May be NOTHING</param>
    ''' <param name="strColor">May be NOTHING</param>
    ''' <param name="strPhoneNumber">May be NOTHING</param>
    ''' <param name="strYear">May be NOTHING</param>
    ''' <param name="strPaintCode">May be NOTHING</param>
    ''' <param name="strQty">May be NOTHING</param>
    ''' <param name="strUOM">May be NOTHING</param>
    ''' <param name="strAdditionalInfo">May be NOTHING</param>
    ''' <param name="strCreatedBy">May be NOTHING</param>
    ''' <param name="dtEnteredDate">May be NOTHING</param>
    ''' <param name="dtPickupTime">May be NOTHING</param>
    ''' <param name="blnIsFinished">May be NOTHING</param>
    ''' <param name="dtFinishedDate">May be NOTHING</param>
    ''' <param name="blnIsDeleted">May be NOTHING</param>
    ''' <param name="dtDeletedDate">May be NOTHING</param>
    ''' <param name="strPaintMixer">May be NOTHING</param>
    ''' <returns>The primary key value of the new record.</returns>
    ''' <remarks>Exceptions should be handled by the calling procedure.</remarks>
    Friend Shared Function InsertJob(ByVal guidPaintID As Guid?, ByVal intPriority As Integer?, ByVal strCustomer As String, ByVal strManufacturer As String, ByVal strColor As String, ByVal strPhoneNumber As String, ByVal strYear As String, ByVal strPaintCode As String, ByVal strQty As String, ByVal strUOM As String, ByVal strAdditionalInfo As String, ByVal strCreatedBy As String, ByVal dtEnteredDate As Date?, ByVal dtPickupTime As Date?, ByVal blnIsFinished As Boolean?, ByVal dtFinishedDate As Date?, ByVal blnIsDeleted As Boolean?, ByVal dtDeletedDate As Date?, ByVal strPaintMixer As String) As Guid

        ' The new row's key is made in code rather than by the database, so the ID is known before
        ' the INSERT and can be returned without reading it back.
        Dim strSQL As String       ' SQL statement to be executed
        Dim guidID As System.Guid  ' Value of the Primary Key for the new row


        Try
            ' The column list and the VALUES list are matched by position, and every @name here
            ' must be added to sqlCmd.Parameters below; add or remove a column in all three places
            ' together.
            strSQL = "INSERT INTO [Jobs] ([ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]) VALUES (@ID, @PaintID, @Priority, @Customer, @Manufacturer, @Color, @PhoneNumber, @Year, @PaintCode, @Qty, @UOM, @AdditionalInfo, @CreatedBy, @EnteredDate, @PickupTime, @IsFinished, @FinishedDate, @IsDeleted, @DeletedDate, @PaintMixer)"

            ' Generate a new ID value for this record
            guidID = Guid.NewGuid()

            ' Create and open the connection
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)

                scConnection.Open()

                ' Runs on the same open connection as the INSERT and always before it, passing
                ' strCreatedBy as @Login. Moving it to another connection or after the INSERT
                ' would break that pairing.
                Using cmdSetContextLogin As SqlCommand = New SqlCommand("uspSetContextLogin", scConnection)
                    cmdSetContextLogin.CommandType = CommandType.StoredProcedure
                    cmdSetContextLogin.Parameters.Add(New SqlParameter("@Login", strCreatedBy))
                    cmdSetContextLogin.ExecuteNonQuery()
                End Using

                ' Create the command
                Using sqlCmd As New SqlCommand(strSQL, scConnection)

                    ' Set up the parameters collection
                    sqlCmd.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                    ' Only Nothing becomes DBNull. An empty string is stored as '' rather than
                    ' NULL. Each parameter is given an explicit SqlDbType so that a DBNull value
                    ' still has a type.
                    If guidPaintID Is Nothing Then sqlCmd.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCmd.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = guidPaintID
                    If intPriority Is Nothing Then sqlCmd.Parameters.Add("@Priority", SqlDbType.Int).Value = DBNull.Value Else sqlCmd.Parameters.Add("@Priority", SqlDbType.Int).Value = intPriority
                    If strCustomer Is Nothing Then sqlCmd.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = strCustomer
                    If strManufacturer Is Nothing Then sqlCmd.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                    If strColor Is Nothing Then sqlCmd.Parameters.Add("@Color", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@Color", SqlDbType.NVarChar).Value = strColor
                    If strPhoneNumber Is Nothing Then sqlCmd.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = strPhoneNumber
                    If strYear Is Nothing Then sqlCmd.Parameters.Add("@Year", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@Year", SqlDbType.NVarChar).Value = strYear
                    If strPaintCode Is Nothing Then sqlCmd.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = strPaintCode
                    If strQty Is Nothing Then sqlCmd.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                    If strUOM Is Nothing Then sqlCmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = strUOM
                    If strAdditionalInfo Is Nothing Then sqlCmd.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = strAdditionalInfo
                    If strCreatedBy Is Nothing Then sqlCmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = strCreatedBy
                    If dtEnteredDate Is Nothing Then sqlCmd.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = DBNull.Value Else sqlCmd.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
                    If dtPickupTime Is Nothing Then sqlCmd.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = DBNull.Value Else sqlCmd.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = dtPickupTime
                    If blnIsFinished Is Nothing Then sqlCmd.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = DBNull.Value Else sqlCmd.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = blnIsFinished
                    If dtFinishedDate Is Nothing Then sqlCmd.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = DBNull.Value Else sqlCmd.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = dtFinishedDate
                    If blnIsDeleted Is Nothing Then sqlCmd.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = DBNull.Value Else sqlCmd.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = blnIsDeleted
                    If dtDeletedDate Is Nothing Then sqlCmd.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = DBNull.Value Else sqlCmd.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = dtDeletedDate
                    If strPaintMixer Is Nothing Then sqlCmd.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = DBNull.Value Else sqlCmd.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = strPaintMixer

                    ' Execute the query
                    sqlCmd.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As Exception

            ' Throw an exception
            Throw New ApplicationException("clsDbJobs.Insert: Error inserting record to table ""Jobs"": " & ex.Message, ex)

        End Try

        ' This line is reached only after ExecuteNonQuery succeeds; any failure throws above. The
        ' caller therefore never receives an ID for a row that was not written.
        Return guidID

    End Function

#End Region

#End Region

End Class
