' Reads rows of the Jobs table into a new clsDsJobs data set, a clsDtJobs table or a single
' clsDrJobs row, always selecting the same twenty columns. The filtered variants build the WHERE
' clause from the SqlParameter objects themselves. Each parameter name, minus its '@', becomes a
' bracketed column name, and the conditions are joined with AND. The Like variants use LIKE for
' string values and '=' otherwise; the rest always use '='. Methods returning clsDsJobs open and
' dispose their own connection from g_strConnectionString, while the table and row methods run on
' a connection the caller passes in. Sort variants append the caller's ORDER BY text only after
' IsSafeOrderByClause accepts it, and every failure except a thread abort surfaces as an
' ApplicationException wrapping the original.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbJobs

#Region "Generated Code"

    ''' <summary>
    ''' Fills a new clsDsJobs with the Jobs rows that match every given parameter. For string values
    ''' the caller puts any % or _ wildcards into the value itself; other values must match exactly.
    ''' An empty ParamArray adds no WHERE clause and returns the whole table.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As clsDsJobs
        Try
            Dim lstrConditions As New List(Of String)
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Dim spParam As SqlParameter
            For Each spParam In aspParams
                ' The name must start with '@' because it serves twice: as the SQL placeholder
                ' and, once trimmed, as the column name. A bare 'Customer' is rejected here, and
                ' the Catch below rewraps that exception, so callers find this message in the
                ' InnerException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only a String Value selects LIKE; integers, dates, Guids, Nothing and DBNull all
                ' fall to '='. With DBNull, '= @x' matches no rows under SQL Server's default
                ' ANSI_NULLS setting.
                If TypeOf spParam.Value Is String Then
                    ' Trim strips '@' from both ends of the name, so '@Customer' with value 'Smi%'
                    ' becomes '[Customer] LIKE @Customer'.
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrConditions.Count > 0 Then
                ' Example: @Customer = 'Smi%' and @Qty = 2 produce ' WHERE [Customer] LIKE
                ' @Customer AND [Qty] = @Qty'.
                lstrSql &= " WHERE " & Join(lstrConditions.ToArray, " AND ")
            End If

            ' The connection is opened here and disposed at End Using. That disposal also closes
            ' it when Fill throws and the explicit Close below is skipped.
            Using lscConnection As New SqlConnection(g_strConnectionString)
                lscConnection.Open()
                Using lscCommand As New SqlCommand(lstrSql, lscConnection)
                    ' The same SqlParameter objects the conditions were built from are attached,
                    ' so each placeholder in the WHERE text has its value.
                    lscCommand.Parameters.AddRange(aspParams)
                    Using ldaAdapter As New SqlDataAdapter(lscCommand)
                        ' Assigning to the function name sets the return value. Any failure after
                        ' this point propagates as an exception, so callers never receive a data
                        ' set from a failed query.
                        GetDataSetLike = New clsDsJobs
                        ' Results are loaded into the table named "Jobs" within the data set.
                        ldaAdapter.Fill(GetDataSetLike, "Jobs")
                    End Using
                End Using
                lscConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, so it keeps its own type instead of being
            ' wrapped like other errors below.
            Throw
        Catch excError As Exception
            ' Wraps every other failure, including the '@' check and the sort check thrown inside
            ' this Try. The original is kept as InnerException and its message is appended to the
            ' prefix.
            Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Filters exactly as GetDataSetLike does, then adds an ORDER BY from strOrderBy. A null, empty
    ''' or rejected sort expression throws rather than returning unsorted rows.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDsJobs
        Try
            Dim lstrConditions As New List(Of String)
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrConditions.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrConditions.ToArray, " AND ")
            End If
            ' Column names in ORDER BY cannot be SQL parameters, so the text is concatenated and
            ' must pass IsSafeOrderByClause first. The check runs after the WHERE clause is built
            ' but before any connection opens.
            If Not IsSafeOrderByClause(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Example: '[Priority] DESC, EnteredDate' makes the SQL end with ' ORDER BY [Priority]
            ' DESC, EnteredDate'.
            lstrSql &= " ORDER BY " & strOrderBy

            Using lscConnection As New SqlConnection(g_strConnectionString)
                lscConnection.Open()
                Using lscCommand As New SqlCommand(lstrSql, lscConnection)
                    lscCommand.Parameters.AddRange(aspParams)
                    Using ldaAdapter As New SqlDataAdapter(lscCommand)
                        GetDataSetLikeSort = New clsDsJobs
                        ldaAdapter.Fill(GetDataSetLikeSort, "Jobs")
                    End Using
                End Using
                lscConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Fills a new clsDsJobs with the Jobs rows whose ID equals guidID. An unknown ID leaves no
    ''' rows rather than throwing.
    ''' </summary>
    Friend Shared Function GetDataSet(guidID As System.Guid) As clsDsJobs
        Try
            Const lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs] WHERE [ID] = @ID"

            Using lscConnection As New SqlConnection(g_strConnectionString)
                lscConnection.Open()
                Using lscCommand As New SqlCommand(lstrSql, lscConnection)
                    ' AddWithValue infers the SQL type from the Guid, so @ID is sent as a
                    ' uniqueidentifier.
                    lscCommand.Parameters.AddWithValue("@ID", guidID)
                    Using ldaAdapter As New SqlDataAdapter(lscCommand)
                        GetDataSet = New clsDsJobs
                        ldaAdapter.Fill(GetDataSet, "Jobs")
                    End Using
                End Using
                lscConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same ID query as GetDataSet with an ORDER BY appended. The sort expression is
    ''' validated before the SQL string is even built.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, guidID As System.Guid) As clsDsJobs
        Try
            If Not IsSafeOrderByClause(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Only the sort text is concatenated; the ID still travels as the @ID parameter.
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs] WHERE [ID] = @ID ORDER BY " & strOrderBy

            Using lscConnection As New SqlConnection(g_strConnectionString)
                lscConnection.Open()
                Using lscCommand As New SqlCommand(lstrSql, lscConnection)
                    lscCommand.Parameters.AddWithValue("@ID", guidID)
                    Using ldaAdapter As New SqlDataAdapter(lscCommand)
                        GetDataSetSort = New clsDsJobs
                        ldaAdapter.Fill(GetDataSetSort, "Jobs")
                    End Using
                End Using
                lscConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataSet: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same ID query as GetDataSet and returns the same clsDsJobs shape; only the method
    ''' name in its error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(guidID As System.Guid) As clsDsJobs
        Try
            Const lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs] WHERE [ID] = @ID"

            Using lscConnection As New SqlConnection(g_strConnectionString)
                lscConnection.Open()
                Using lscCommand As New SqlCommand(lstrSql, lscConnection)
                    lscCommand.Parameters.AddWithValue("@ID", guidID)
                    Using ldaAdapter As New SqlDataAdapter(lscCommand)
                        GetRecord = New clsDsJobs
                        ldaAdapter.Fill(GetRecord, "Jobs")
                    End Using
                End Using
                lscConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    Friend Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As clsDsJobs
        Try
            Dim lstrConditions As New List(Of String)
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' There is no type test here, so '@Customer' = 'Smi%' gives '[Customer] =
                ' @Customer' and matches only the literal text 'Smi%'.
                lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrConditions.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrConditions.ToArray, " AND ")
            End If

            Using lscConnection As New SqlConnection(g_strConnectionString)
                lscConnection.Open()
                Using lscCommand As New SqlCommand(lstrSql, lscConnection)
                    lscCommand.Parameters.AddRange(aspParams)
                    Using ldaAdapter As New SqlDataAdapter(lscCommand)
                        GetRecord = New clsDsJobs
                        ldaAdapter.Fill(GetRecord, "Jobs")
                    End Using
                End Using
                lscConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Behaves exactly like GetDataSetLike, with LIKE for strings and '=' otherwise; only its
    ''' error-message prefix differs.
    ''' </summary>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As clsDsJobs
        Try
            Dim lstrConditions As New List(Of String)
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrConditions.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrConditions.ToArray, " AND ")
            End If

            Using lscConnection As New SqlConnection(g_strConnectionString)
                lscConnection.Open()
                Using lscCommand As New SqlCommand(lstrSql, lscConnection)
                    lscCommand.Parameters.AddRange(aspParams)
                    Using ldaAdapter As New SqlDataAdapter(lscCommand)
                        GetRecordLike = New clsDsJobs
                        ldaAdapter.Fill(GetRecordLike, "Jobs")
                    End Using
                End Using
                lscConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetRecord: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row of the unfiltered Jobs query, or Nothing when the table is empty.
    ''' Without ORDER BY, which row comes first is up to the server. The caller owns scConnection;
    ''' this method never closes or disposes it.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection) As clsDbJobs.clsDrJobs
        ' Nothing is the result only when no row comes back; errors throw instead.
        GetDataRow = Nothing
        Try
            Const lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Using lscCommand As New SqlCommand(lstrSql, scConnection)
                Using ldaAdapter As New SqlDataAdapter(lscCommand)
                    Using ldtJobs As New clsDtJobs
                        ' Fill opens scConnection if it is closed and closes it again afterwards.
                        ' A connection the caller has already opened stays open.
                        ldaAdapter.Fill(ldtJobs)
                        ' The cast relies on clsDtJobs producing clsDrJobs rows. Any other row
                        ' type raises InvalidCastException, which the Catch below wraps.
                        If ldtJobs.Rows.Count > 0 Then GetDataRow = DirectCast(ldtJobs.Rows(0), clsDbJobs.clsDrJobs)
                    End Using
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same exact-match filter as GetRecord(ParamArray) on the caller's connection.
    ''' Returns only the first matching row, or Nothing when none match.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDbJobs.clsDrJobs
        GetDataRow = Nothing
        Try
            Dim lstrConditions As New List(Of String)
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Every value, strings included, is compared with '=' here.
                lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrConditions.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrConditions.ToArray, " AND ")
            End If

            Using lscCommand As New SqlCommand(lstrSql, scConnection)
                ' The parameter names must equal the placeholders written into the SQL above,
                ' which holds because the text was built from these same objects.
                lscCommand.Parameters.AddRange(aspParams)
                Using ldaAdapter As New SqlDataAdapter(lscCommand)
                    Using ldtJobs As New clsDtJobs
                        ldaAdapter.Fill(ldtJobs)
                        If ldtJobs.Rows.Count > 0 Then GetDataRow = DirectCast(ldtJobs.Rows(0), clsDbJobs.clsDrJobs)
                    End Using
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Uses LIKE for string values and '=' otherwise, as GetDataSetLike does, but on the caller's
    ''' connection and returning one row. A pattern such as 'Smi%' that matches several jobs still
    ''' yields only the first, or Nothing when none match.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDbJobs.clsDrJobs
        GetDataRowLike = Nothing
        Try
            Dim lstrConditions As New List(Of String)
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrConditions.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrConditions.ToArray, " AND ")
            End If

            Using lscCommand As New SqlCommand(lstrSql, scConnection)
                lscCommand.Parameters.AddRange(aspParams)
                Using ldaAdapter As New SqlDataAdapter(lscCommand)
                    Using ldtJobs As New clsDtJobs
                        ldaAdapter.Fill(ldtJobs)
                        ' Rows(0) is read only after the count check, so an empty result gives
                        ' Nothing instead of an IndexOutOfRangeException.
                        If ldtJobs.Rows.Count > 0 Then GetDataRowLike = DirectCast(ldtJobs.Rows(0), clsDbJobs.clsDrJobs)
                    End Using
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Looks up a row by ID on the caller's connection and returns Nothing when no row has that ID.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, guidID As System.Guid) As clsDbJobs.clsDrJobs
        GetDataRow = Nothing
        Try
            Const lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs] WHERE [ID] = @ID"
            Using lscCommand As New SqlCommand(lstrSql, scConnection)
                lscCommand.Parameters.AddWithValue("@ID", guidID)
                Using ldaAdapter As New SqlDataAdapter(lscCommand)
                    Using ldtJobs As New clsDtJobs
                        ldaAdapter.Fill(ldtJobs)
                        If ldtJobs.Rows.Count > 0 Then GetDataRow = DirectCast(ldtJobs.Rows(0), clsDbJobs.clsDrJobs)
                    End Using
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Loads every Jobs row into a new clsDtJobs using the caller's connection, in whatever order
    ''' the server returns them.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection) As clsDtJobs
        Try
            Const lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"

            Using lscCommand As New SqlCommand(lstrSql, scConnection)
                Using ldaAdapter As New SqlDataAdapter(lscCommand)
                    GetDataTable = New clsDtJobs
                    ' As in GetDataRow, Fill leaves the connection in the open or closed state it
                    ' was in before the call.
                    ldaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Returns all Jobs rows sorted by a validated ORDER BY expression. The sort text is the first
    ''' argument and the connection the second.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As clsDtJobs
        Try
            If Not IsSafeOrderByClause(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs] ORDER BY " & strOrderBy

            Using lscCommand As New SqlCommand(lstrSql, scConnection)
                Using ldaAdapter As New SqlDataAdapter(lscCommand)
                    GetDataTableSort = New clsDtJobs
                    ldaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows matching every parameter exactly, joined with AND. An empty ParamArray
    ''' returns the whole table, like the overload without parameters.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDtJobs
        Try
            Dim lstrConditions As New List(Of String)
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrConditions.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrConditions.ToArray, " AND ")
            End If

            Using lscCommand As New SqlCommand(lstrSql, scConnection)
                lscCommand.Parameters.AddRange(aspParams)
                Using ldaAdapter As New SqlDataAdapter(lscCommand)
                    GetDataTable = New clsDtJobs
                    ldaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match filter plus ORDER BY. strOrderBy and the connection come first because a
    ''' ParamArray must be the last parameter.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDtJobs
        Try
            Dim lstrConditions As New List(Of String)
            Dim lstrSql As String = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer] FROM [Jobs]"
            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrConditions.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrConditions.ToArray, " AND ")
            End If
            ' The check runs after the WHERE clause is assembled but before the command exists, so
            ' a rejected expression never reaches the server.
            If Not IsSafeOrderByClause(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Example: @IsFinished = False with 'PickupTime' gives SQL ending in ' WHERE
            ' [IsFinished] = @IsFinished ORDER BY PickupTime'.
            lstrSql &= " ORDER BY " & strOrderBy

            Using lscCommand As New SqlCommand(lstrSql, scConnection)
                lscCommand.Parameters.AddRange(aspParams)
                Using ldaAdapter As New SqlDataAdapter(lscCommand)
                    GetDataTableSort = New clsDtJobs
                    ldaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDbJobs.GetDataTable: Error retrieving data from table ""Jobs"": " & excError.Message, excError)
        End Try
    End Function

#End Region

    ' Allows only column names, brackets, commas, periods and sort keywords in an ORDER BY clause.
    Private Shared Function IsSafeOrderByClause(strOrderBy As String) As Boolean
        ' Null, empty or whitespace-only input is rejected, so every sort method throws rather
        ' than emitting a bare ' ORDER BY '.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return False
        For Each lchrChar As Char In strOrderBy
            ' The first pass accepts only letters, digits, whitespace, square brackets, commas,
            ' periods and underscores; Char.IsLetterOrDigit also counts non-ASCII letters. 'Qty-1'
            ' fails here at '-', and quotes, semicolons and parentheses fail the same way before
            ' the regex runs.
            If Not (Char.IsLetterOrDigit(lchrChar) OrElse Char.IsWhiteSpace(lchrChar) OrElse "[],._".IndexOf(lchrChar) >= 0) Then
                Return False
            End If
        Next
        ' Each comma-separated key must be a single name, optionally qualified with periods,
        ' followed by nothing but an optional ASC or DESC.
        For Each lstrKey As String In strOrderBy.Split(","c)
            ' Each key must be one name, either bracketed (anything but brackets, which after the
            ' first pass means letters, digits, spaces, periods or underscores) or a run of word
            ' characters. It may be followed by '.name' parts and at most one ASC or DESC in any
            ' case. Example: '[Paint Code] desc, Jobs.EnteredDate' passes, while 'Priority DESC
            ' DESC' fails, as does the empty key after the trailing comma in 'ID,'.
            If Not Regex.IsMatch(lstrKey, "^\s*(\[[^\[\]]+\]|\w+)(\.(\[[^\[\]]+\]|\w+))*(\s+(ASC|DESC))?\s*\z", RegexOptions.IgnoreCase) Then
                Return False
            End If
        Next
        ' Reached only when every character and every comma-separated key has passed.
        Return True
    End Function

End Class
