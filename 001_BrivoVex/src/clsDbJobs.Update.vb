' Writes changes to the Jobs row whose ID matches a given Guid, and reads one Jobs row back, all
' through SqlClient. Update comes in three pairs: one opens its own connection from
' g_strConnectionString, one uses a caller's open connection, and one uses that connection with
' the caller's transaction. In each pair, one form writes all nineteen data columns from typed
' arguments and sends NULL for Nothing or an empty Nullable. The other builds its SET list from
' caller SqlParameters named after columns. GetDataRow fills a typed clsDtJobs from the whole
' table and returns its first row. Failures other than ThreadAbortException leave as
' ApplicationException.
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDbJobs

#Region " Public Methods "

#Region " Update Methods "

    ''' <summary>
    ''' Overwrites every data column of the Jobs row whose ID equals guidID, opening and closing its
    ''' own connection. No column is written selectively: an argument left as Nothing, or a Nullable
    ''' without a value, stores NULL. A caller that wants to keep a column's current value must pass
    ''' that value back in.
    ''' </summary>
    Friend Shared Sub Update _
    ( _
        ByVal guidID As System.Guid, _
        ByVal guidPaintID As System.Nullable(Of System.Guid), _
        ByVal intPriority As System.Nullable(Of System.Int32), _
        ByVal strCustomer As System.String, _
        ByVal strManufacturer As System.String, _
        ByVal strColor As System.String, _
        ByVal strPhoneNumber As System.String, _
        ByVal strYear As System.String, _
        ByVal strPaintCode As System.String, _
        ByVal strQty As System.String, _
        ByVal strUOM As System.String, _
        ByVal strAdditionalInfo As System.String, _
        ByVal strCreatedBy As System.String, _
        ByVal dtEnteredDate As System.Nullable(Of System.DateTime), _
        ByVal dtPickupTime As System.Nullable(Of System.DateTime), _
        ByVal blnIsFinished As System.Nullable(Of System.Boolean), _
        ByVal dtFinishedDate As System.Nullable(Of System.DateTime), _
        ByVal blnIsDeleted As System.Nullable(Of System.Boolean), _
        ByVal dtDeletedDate As System.Nullable(Of System.DateTime), _
        ByVal strPaintMixer As System.String _
    )

        ' Everything that can fail, including opening the connection, sits inside this Try so the
        ' Catch clauses below can rethrow it in one wrapped form.
        Try

            ' The statement text is fixed and every value travels as a named parameter below. Each
            ' placeholder here needs a matching Parameters.Add call, or the server rejects the
            ' command for a parameter that was not supplied.
            Dim strSql As System.String = _
                "UPDATE [Jobs] SET " & _
                    "[PaintID] = @PaintID, " & _
                    "[Priority] = @Priority, " & _
                    "[Customer] = @Customer, " & _
                    "[Manufacturer] = @Manufacturer, " & _
                    "[Color] = @Color, " & _
                    "[PhoneNumber] = @PhoneNumber, " & _
                    "[Year] = @Year, " & _
                    "[PaintCode] = @PaintCode, " & _
                    "[Qty] = @Qty, " & _
                    "[UOM] = @UOM, " & _
                    "[AdditionalInfo] = @AdditionalInfo, " & _
                    "[CreatedBy] = @CreatedBy, " & _
                    "[EnteredDate] = @EnteredDate, " & _
                    "[PickupTime] = @PickupTime, " & _
                    "[IsFinished] = @IsFinished, " & _
                    "[FinishedDate] = @FinishedDate, " & _
                    "[IsDeleted] = @IsDeleted, " & _
                    "[DeletedDate] = @DeletedDate, " & _
                    "[PaintMixer] = @PaintMixer " & _
                "WHERE [ID] = @ID"

            ' The connection is built from the shared g_strConnectionString and lives only for
            ' this call; the Using block disposes it even when ExecuteNonQuery throws.
            Using scConnection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                ' Opening before the command is built means a bad connection string or an
                ' unreachable server fails here, before any parameter work is done.
                scConnection.Open()

                ' No transaction is given, so this update runs on its own and is not part of any
                ' caller's unit of work.
                Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSql, scConnection)

                    With scCommand


                        ' @ID feeds the WHERE clause. SqlClient binds parameters by name, so
                        ' adding it first, or in any other order, does not change which
                        ' placeholder it fills.
                        .Parameters.Add("@ID", System.Data.SqlDbType.UniqueIdentifier).Value = guidID

                        ' SqlClient treats a parameter whose Value is Nothing as not supplied, and
                        ' the server then reports a missing parameter. DBNull.Value is what sends
                        ' an actual SQL NULL, and each nullable argument below follows this same
                        ' two-branch pattern.
                        If guidPaintID.HasValue = False Then
                            .Parameters.Add("@PaintID", System.Data.SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                        Else
                            ' guidPaintID has a value on this branch, so assigning the Nullable to
                            ' the Object-typed Value boxes the Guid itself, not the Nullable
                            ' wrapper.
                            .Parameters.Add("@PaintID", System.Data.SqlDbType.UniqueIdentifier).Value = guidPaintID
                        End If

                        If intPriority.HasValue = False Then
                            .Parameters.Add("@Priority", System.Data.SqlDbType.Int).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@Priority", System.Data.SqlDbType.Int).Value = intPriority
                        End If

                        ' String arguments are tested only with Is Nothing. An empty or all-space
                        ' string passes through and is stored as that text; only a Nothing
                        ' reference becomes NULL.
                        If strCustomer Is Nothing Then
                            .Parameters.Add("@Customer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@Customer", System.Data.SqlDbType.NVarChar).Value = strCustomer
                        End If

                        If strManufacturer Is Nothing Then
                            .Parameters.Add("@Manufacturer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@Manufacturer", System.Data.SqlDbType.NVarChar).Value = strManufacturer
                        End If

                        If strColor Is Nothing Then
                            .Parameters.Add("@Color", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@Color", System.Data.SqlDbType.NVarChar).Value = strColor
                        End If

                        If strPhoneNumber Is Nothing Then
                            .Parameters.Add("@PhoneNumber", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@PhoneNumber", System.Data.SqlDbType.NVarChar).Value = strPhoneNumber
                        End If

                        ' Year is bound as NVarChar text rather than a number, so values such as
                        ' "2015" or "15" are stored exactly as given, with no range or format
                        ' check here.
                        If strYear Is Nothing Then
                            .Parameters.Add("@Year", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@Year", System.Data.SqlDbType.NVarChar).Value = strYear
                        End If

                        If strPaintCode Is Nothing Then
                            .Parameters.Add("@PaintCode", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@PaintCode", System.Data.SqlDbType.NVarChar).Value = strPaintCode
                        End If

                        ' Qty is text as well. Any numeric meaning, and its pairing with UOM in
                        ' the next block, is not checked before it is written.
                        If strQty Is Nothing Then
                            .Parameters.Add("@Qty", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@Qty", System.Data.SqlDbType.NVarChar).Value = strQty
                        End If

                        If strUOM Is Nothing Then
                            .Parameters.Add("@UOM", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@UOM", System.Data.SqlDbType.NVarChar).Value = strUOM
                        End If

                        If strAdditionalInfo Is Nothing Then
                            .Parameters.Add("@AdditionalInfo", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@AdditionalInfo", System.Data.SqlDbType.NVarChar).Value = strAdditionalInfo
                        End If

                        If strCreatedBy Is Nothing Then
                            .Parameters.Add("@CreatedBy", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@CreatedBy", System.Data.SqlDbType.NVarChar).Value = strCreatedBy
                        End If

                        ' SqlDbType.DateTime maps to SQL Server datetime, which cannot hold years
                        ' before 1753. A value such as DateTime.MinValue fails when the command
                        ' runs and surfaces as the wrapped ApplicationException.
                        If dtEnteredDate.HasValue = False Then
                            .Parameters.Add("@EnteredDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@EnteredDate", System.Data.SqlDbType.DateTime).Value = dtEnteredDate
                        End If

                        If dtPickupTime.HasValue = False Then
                            .Parameters.Add("@PickupTime", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@PickupTime", System.Data.SqlDbType.DateTime).Value = dtPickupTime
                        End If

                        ' Bit parameters send True as 1 and False as 0. IsFinished and
                        ' FinishedDate, like IsDeleted and DeletedDate further down, are each
                        ' written exactly as passed, so nothing here keeps a flag and its date
                        ' consistent.
                        If blnIsFinished.HasValue = False Then
                            .Parameters.Add("@IsFinished", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@IsFinished", System.Data.SqlDbType.Bit).Value = blnIsFinished
                        End If

                        If dtFinishedDate.HasValue = False Then
                            .Parameters.Add("@FinishedDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@FinishedDate", System.Data.SqlDbType.DateTime).Value = dtFinishedDate
                        End If

                        If blnIsDeleted.HasValue = False Then
                            .Parameters.Add("@IsDeleted", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@IsDeleted", System.Data.SqlDbType.Bit).Value = blnIsDeleted
                        End If

                        If dtDeletedDate.HasValue = False Then
                            .Parameters.Add("@DeletedDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@DeletedDate", System.Data.SqlDbType.DateTime).Value = dtDeletedDate
                        End If

                        ' PaintMixer is the last placeholder in the SET list; after this block
                        ' every one of the nineteen data columns plus @ID has a parameter.
                        If strPaintMixer Is Nothing Then
                            .Parameters.Add("@PaintMixer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@PaintMixer", System.Data.SqlDbType.NVarChar).Value = strPaintMixer
                        End If
                        ' The affected-row count that ExecuteNonQuery returns is discarded. A
                        ' guidID that matches no row completes silently with nothing changed, and
                        ' the caller gets no sign of whether a row was found.
                        .ExecuteNonQuery()

                    End With

                End Using

                ' On the success path this closes the connection before the Using block disposes
                ' it; when an exception is thrown the Close is skipped and Dispose does the same
                ' work.
                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so a thread abort is not disguised as a
            ' data error. This clause must stay before the System.Exception clause, which would
            ' otherwise catch it first.
            Throw

        Catch ex As System.Exception
            ' Any other failure, from opening the connection to a type or constraint error on the
            ' server, is rethrown as ApplicationException. The message names the method and table,
            ' and the original exception is kept as InnerException for its details.
            Throw New System.ApplicationException("clsDbJobs.Update: Error updating record in table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates only the columns named by the given parameters on the Jobs row whose ID equals
    ''' guidID, using its own connection. Each parameter name, minus its "@", must be an existing
    ''' Jobs column, and the caller sets SqlDbType and Value; a Value of DBNull.Value writes NULL.
    ''' </summary>
    Friend Shared Sub Update _
    ( _
        ByVal guidID As System.Guid, _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
    )

        Dim strSql As System.String
        ' Collects one "column = placeholder" fragment per parameter, in the order the parameters
        ' were passed.
        Dim aryFields As System.Collections.Generic.List(Of System.String) = New System.Collections.Generic.List(Of System.String)

        Try

            ' The loop reads only ParameterName; types and values are not inspected here and reach
            ' the command unchanged.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams

                ' Without a leading "@", the fragment built next would read "[Color] = Color",
                ' which assigns the column to itself instead of binding a value, so such a name is
                ' rejected before any SQL exists. This throw is inside the Try, so the general
                ' Catch wraps it again and the caller finds it as the InnerException.
                If spParam.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' The column name is the parameter name with its leading "@" trimmed and put in
                ' brackets, while the placeholder keeps the full name. For a parameter named
                ' "@Priority" the fragment is "[Priority] = @Priority".
                aryFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            ' For "@Priority" and "@Color", joining with ", " gives "UPDATE [Jobs] SET [Priority]
            ' = @Priority, [Color] = @Color WHERE [ID] = @ID". With no parameters the SET list is
            ' empty, the statement is not valid SQL, and the server error arrives as the wrapped
            ' ApplicationException.
            strSql = "UPDATE [Jobs] SET " & System.String.Join(", ", aryFields.ToArray) & " WHERE [ID] = @ID"

            Using scConnection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSql, scConnection)

                    ' The method adds @ID itself, so callers pass only column parameters. A caller
                    ' parameter also named "@ID" would put "[ID] = @ID" into the SET list and give
                    ' the command a second @ID.
                    scCommand.Parameters.Add("@ID", System.Data.SqlDbType.UniqueIdentifier).Value = guidID
                    ' AddRange attaches the caller's own SqlParameter objects to this command, so
                    ' their SqlDbType, Size and Value are used exactly as the caller set them.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbJobs.Update: Error updating record in table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same nineteen-column overwrite as the first typed Update, but on a connection the caller
    ''' owns. The connection is neither opened nor closed here, so it must already be open, and the
    ''' caller disposes it afterwards.
    ''' </summary>
    Friend Shared Sub Update _
    ( _
        ByVal scConnection As System.Data.SqlClient.SqlConnection, _
        ByVal guidID As System.Guid, _
        ByVal guidPaintID As System.Nullable(Of System.Guid), _
        ByVal intPriority As System.Nullable(Of System.Int32), _
        ByVal strCustomer As System.String, _
        ByVal strManufacturer As System.String, _
        ByVal strColor As System.String, _
        ByVal strPhoneNumber As System.String, _
        ByVal strYear As System.String, _
        ByVal strPaintCode As System.String, _
        ByVal strQty As System.String, _
        ByVal strUOM As System.String, _
        ByVal strAdditionalInfo As System.String, _
        ByVal strCreatedBy As System.String, _
        ByVal dtEnteredDate As System.Nullable(Of System.DateTime), _
        ByVal dtPickupTime As System.Nullable(Of System.DateTime), _
        ByVal blnIsFinished As System.Nullable(Of System.Boolean), _
        ByVal dtFinishedDate As System.Nullable(Of System.DateTime), _
        ByVal blnIsDeleted As System.Nullable(Of System.Boolean), _
        ByVal dtDeletedDate As System.Nullable(Of System.DateTime), _
        ByVal strPaintMixer As System.String _
    )

        Try

            Dim strSql As System.String = _
                "UPDATE [Jobs] SET " & _
                    "[PaintID] = @PaintID, " & _
                    "[Priority] = @Priority, " & _
                    "[Customer] = @Customer, " & _
                    "[Manufacturer] = @Manufacturer, " & _
                    "[Color] = @Color, " & _
                    "[PhoneNumber] = @PhoneNumber, " & _
                    "[Year] = @Year, " & _
                    "[PaintCode] = @PaintCode, " & _
                    "[Qty] = @Qty, " & _
                    "[UOM] = @UOM, " & _
                    "[AdditionalInfo] = @AdditionalInfo, " & _
                    "[CreatedBy] = @CreatedBy, " & _
                    "[EnteredDate] = @EnteredDate, " & _
                    "[PickupTime] = @PickupTime, " & _
                    "[IsFinished] = @IsFinished, " & _
                    "[FinishedDate] = @FinishedDate, " & _
                    "[IsDeleted] = @IsDeleted, " & _
                    "[DeletedDate] = @DeletedDate, " & _
                    "[PaintMixer] = @PaintMixer " & _
                "WHERE [ID] = @ID"

            ' Using disposes only the command; the caller's connection stays open for further work
            ' after this call returns or throws. If the connection is closed, ExecuteNonQuery
            ' throws InvalidOperationException, which the Catch wraps.
            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSql, scConnection)

                With scCommand


                    ' From here the parameter setup matches the first typed Update line for line.
                    ' A column added or renamed in one typed Update's SQL and parameters has to
                    ' change in the other typed Updates as well.
                    .Parameters.Add("@ID", System.Data.SqlDbType.UniqueIdentifier).Value = guidID

                    If guidPaintID.HasValue = False Then
                        .Parameters.Add("@PaintID", System.Data.SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PaintID", System.Data.SqlDbType.UniqueIdentifier).Value = guidPaintID
                    End If

                    If intPriority.HasValue = False Then
                        .Parameters.Add("@Priority", System.Data.SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Priority", System.Data.SqlDbType.Int).Value = intPriority
                    End If

                    If strCustomer Is Nothing Then
                        .Parameters.Add("@Customer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Customer", System.Data.SqlDbType.NVarChar).Value = strCustomer
                    End If

                    If strManufacturer Is Nothing Then
                        .Parameters.Add("@Manufacturer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Manufacturer", System.Data.SqlDbType.NVarChar).Value = strManufacturer
                    End If

                    If strColor Is Nothing Then
                        .Parameters.Add("@Color", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Color", System.Data.SqlDbType.NVarChar).Value = strColor
                    End If

                    If strPhoneNumber Is Nothing Then
                        .Parameters.Add("@PhoneNumber", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PhoneNumber", System.Data.SqlDbType.NVarChar).Value = strPhoneNumber
                    End If

                    If strYear Is Nothing Then
                        .Parameters.Add("@Year", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Year", System.Data.SqlDbType.NVarChar).Value = strYear
                    End If

                    If strPaintCode Is Nothing Then
                        .Parameters.Add("@PaintCode", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PaintCode", System.Data.SqlDbType.NVarChar).Value = strPaintCode
                    End If

                    If strQty Is Nothing Then
                        .Parameters.Add("@Qty", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Qty", System.Data.SqlDbType.NVarChar).Value = strQty
                    End If

                    If strUOM Is Nothing Then
                        .Parameters.Add("@UOM", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@UOM", System.Data.SqlDbType.NVarChar).Value = strUOM
                    End If

                    If strAdditionalInfo Is Nothing Then
                        .Parameters.Add("@AdditionalInfo", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@AdditionalInfo", System.Data.SqlDbType.NVarChar).Value = strAdditionalInfo
                    End If

                    If strCreatedBy Is Nothing Then
                        .Parameters.Add("@CreatedBy", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@CreatedBy", System.Data.SqlDbType.NVarChar).Value = strCreatedBy
                    End If

                    If dtEnteredDate.HasValue = False Then
                        .Parameters.Add("@EnteredDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@EnteredDate", System.Data.SqlDbType.DateTime).Value = dtEnteredDate
                    End If

                    If dtPickupTime.HasValue = False Then
                        .Parameters.Add("@PickupTime", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PickupTime", System.Data.SqlDbType.DateTime).Value = dtPickupTime
                    End If

                    If blnIsFinished.HasValue = False Then
                        .Parameters.Add("@IsFinished", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@IsFinished", System.Data.SqlDbType.Bit).Value = blnIsFinished
                    End If

                    If dtFinishedDate.HasValue = False Then
                        .Parameters.Add("@FinishedDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@FinishedDate", System.Data.SqlDbType.DateTime).Value = dtFinishedDate
                    End If

                    If blnIsDeleted.HasValue = False Then
                        .Parameters.Add("@IsDeleted", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@IsDeleted", System.Data.SqlDbType.Bit).Value = blnIsDeleted
                    End If

                    If dtDeletedDate.HasValue = False Then
                        .Parameters.Add("@DeletedDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@DeletedDate", System.Data.SqlDbType.DateTime).Value = dtDeletedDate
                    End If

                    If strPaintMixer Is Nothing Then
                        .Parameters.Add("@PaintMixer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PaintMixer", System.Data.SqlDbType.NVarChar).Value = strPaintMixer
                    End If
                    ' No Close follows, unlike the own-connection form, because closing here would
                    ' end the caller's connection in the middle of its own sequence of calls.
                    .ExecuteNonQuery()

                End With

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbJobs.Update: Error updating record in table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Partial-column update on a caller-owned, already open connection; the SET list comes from
    ''' the parameter names just as in the own-connection ParamArray form.
    ''' </summary>
    Friend Shared Sub Update _
    ( _
        ByVal scConnection As System.Data.SqlClient.SqlConnection, _
        ByVal guidID As System.Guid, _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
    )

        Dim strSql As System.String
        Dim aryFields As System.Collections.Generic.List(Of System.String) = New System.Collections.Generic.List(Of System.String)

        Try

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams

                ' The name check runs before any command is created, so a bad name leaves the
                ' caller's connection untouched.
                If spParam.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                aryFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            ' The SET list follows the order of aspParams. SQL Server applies all assignments of
            ' one UPDATE to the row together, so that order does not change the result.
            strSql = "UPDATE [Jobs] SET " & System.String.Join(", ", aryFields.ToArray) & " WHERE [ID] = @ID"

            ' The command takes only the connection and carries no transaction, so this form
            ' cannot run while the connection has a pending local transaction.
            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSql, scConnection)

                scCommand.Parameters.Add("@ID", System.Data.SqlDbType.UniqueIdentifier).Value = guidID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbJobs.Update: Error updating record in table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Nineteen-column overwrite inside a caller's transaction. The command is enlisted in
    ''' stTransaction on scConnection, so the change commits or rolls back together with the
    ''' caller's other work.
    ''' </summary>
    Friend Shared Sub Update _
    ( _
        ByVal scConnection As System.Data.SqlClient.SqlConnection, _
        ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
        ByVal guidID As System.Guid, _
        ByVal guidPaintID As System.Nullable(Of System.Guid), _
        ByVal intPriority As System.Nullable(Of System.Int32), _
        ByVal strCustomer As System.String, _
        ByVal strManufacturer As System.String, _
        ByVal strColor As System.String, _
        ByVal strPhoneNumber As System.String, _
        ByVal strYear As System.String, _
        ByVal strPaintCode As System.String, _
        ByVal strQty As System.String, _
        ByVal strUOM As System.String, _
        ByVal strAdditionalInfo As System.String, _
        ByVal strCreatedBy As System.String, _
        ByVal dtEnteredDate As System.Nullable(Of System.DateTime), _
        ByVal dtPickupTime As System.Nullable(Of System.DateTime), _
        ByVal blnIsFinished As System.Nullable(Of System.Boolean), _
        ByVal dtFinishedDate As System.Nullable(Of System.DateTime), _
        ByVal blnIsDeleted As System.Nullable(Of System.Boolean), _
        ByVal dtDeletedDate As System.Nullable(Of System.DateTime), _
        ByVal strPaintMixer As System.String _
    )

        Try

            Dim strSql As System.String = _
                "UPDATE [Jobs] SET " & _
                    "[PaintID] = @PaintID, " & _
                    "[Priority] = @Priority, " & _
                    "[Customer] = @Customer, " & _
                    "[Manufacturer] = @Manufacturer, " & _
                    "[Color] = @Color, " & _
                    "[PhoneNumber] = @PhoneNumber, " & _
                    "[Year] = @Year, " & _
                    "[PaintCode] = @PaintCode, " & _
                    "[Qty] = @Qty, " & _
                    "[UOM] = @UOM, " & _
                    "[AdditionalInfo] = @AdditionalInfo, " & _
                    "[CreatedBy] = @CreatedBy, " & _
                    "[EnteredDate] = @EnteredDate, " & _
                    "[PickupTime] = @PickupTime, " & _
                    "[IsFinished] = @IsFinished, " & _
                    "[FinishedDate] = @FinishedDate, " & _
                    "[IsDeleted] = @IsDeleted, " & _
                    "[DeletedDate] = @DeletedDate, " & _
                    "[PaintMixer] = @PaintMixer " & _
                "WHERE [ID] = @ID"

            ' SqlClient requires a command on a connection with a pending local transaction to
            ' carry that transaction, or ExecuteNonQuery throws InvalidOperationException.
            ' stTransaction must therefore be the one begun on scConnection.
            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSql, scConnection, stTransaction)

                With scCommand


                    .Parameters.Add("@ID", System.Data.SqlDbType.UniqueIdentifier).Value = guidID

                    If guidPaintID.HasValue = False Then
                        .Parameters.Add("@PaintID", System.Data.SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PaintID", System.Data.SqlDbType.UniqueIdentifier).Value = guidPaintID
                    End If

                    If intPriority.HasValue = False Then
                        .Parameters.Add("@Priority", System.Data.SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Priority", System.Data.SqlDbType.Int).Value = intPriority
                    End If

                    If strCustomer Is Nothing Then
                        .Parameters.Add("@Customer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Customer", System.Data.SqlDbType.NVarChar).Value = strCustomer
                    End If

                    If strManufacturer Is Nothing Then
                        .Parameters.Add("@Manufacturer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Manufacturer", System.Data.SqlDbType.NVarChar).Value = strManufacturer
                    End If

                    If strColor Is Nothing Then
                        .Parameters.Add("@Color", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Color", System.Data.SqlDbType.NVarChar).Value = strColor
                    End If

                    If strPhoneNumber Is Nothing Then
                        .Parameters.Add("@PhoneNumber", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PhoneNumber", System.Data.SqlDbType.NVarChar).Value = strPhoneNumber
                    End If

                    If strYear Is Nothing Then
                        .Parameters.Add("@Year", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Year", System.Data.SqlDbType.NVarChar).Value = strYear
                    End If

                    If strPaintCode Is Nothing Then
                        .Parameters.Add("@PaintCode", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PaintCode", System.Data.SqlDbType.NVarChar).Value = strPaintCode
                    End If

                    If strQty Is Nothing Then
                        .Parameters.Add("@Qty", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@Qty", System.Data.SqlDbType.NVarChar).Value = strQty
                    End If

                    If strUOM Is Nothing Then
                        .Parameters.Add("@UOM", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@UOM", System.Data.SqlDbType.NVarChar).Value = strUOM
                    End If

                    If strAdditionalInfo Is Nothing Then
                        .Parameters.Add("@AdditionalInfo", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@AdditionalInfo", System.Data.SqlDbType.NVarChar).Value = strAdditionalInfo
                    End If

                    If strCreatedBy Is Nothing Then
                        .Parameters.Add("@CreatedBy", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@CreatedBy", System.Data.SqlDbType.NVarChar).Value = strCreatedBy
                    End If

                    If dtEnteredDate.HasValue = False Then
                        .Parameters.Add("@EnteredDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@EnteredDate", System.Data.SqlDbType.DateTime).Value = dtEnteredDate
                    End If

                    If dtPickupTime.HasValue = False Then
                        .Parameters.Add("@PickupTime", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PickupTime", System.Data.SqlDbType.DateTime).Value = dtPickupTime
                    End If

                    If blnIsFinished.HasValue = False Then
                        .Parameters.Add("@IsFinished", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@IsFinished", System.Data.SqlDbType.Bit).Value = blnIsFinished
                    End If

                    If dtFinishedDate.HasValue = False Then
                        .Parameters.Add("@FinishedDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@FinishedDate", System.Data.SqlDbType.DateTime).Value = dtFinishedDate
                    End If

                    If blnIsDeleted.HasValue = False Then
                        .Parameters.Add("@IsDeleted", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@IsDeleted", System.Data.SqlDbType.Bit).Value = blnIsDeleted
                    End If

                    If dtDeletedDate.HasValue = False Then
                        .Parameters.Add("@DeletedDate", System.Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@DeletedDate", System.Data.SqlDbType.DateTime).Value = dtDeletedDate
                    End If

                    If strPaintMixer Is Nothing Then
                        .Parameters.Add("@PaintMixer", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        .Parameters.Add("@PaintMixer", System.Data.SqlDbType.NVarChar).Value = strPaintMixer
                    End If
                    ' The method neither commits nor rolls back stTransaction; whether this
                    ' succeeds or throws, the caller decides how the transaction ends.
                    .ExecuteNonQuery()

                End With

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbJobs.Update: Error updating record in table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Partial-column update enlisted in the caller's transaction. It combines the name-derived SET
    ''' list of the ParamArray forms with the transaction binding of the typed Update just above.
    ''' </summary>
    Friend Shared Sub Update _
    ( _
        ByVal scConnection As System.Data.SqlClient.SqlConnection, _
        ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
        ByVal guidID As System.Guid, _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
    )

        Dim strSql As System.String
        Dim aryFields As System.Collections.Generic.List(Of System.String) = New System.Collections.Generic.List(Of System.String)

        Try

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                aryFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            ' For a single parameter "@IsFinished", the text becomes "UPDATE [Jobs] SET
            ' [IsFinished] = @IsFinished WHERE [ID] = @ID".
            strSql = "UPDATE [Jobs] SET " & System.String.Join(", ", aryFields.ToArray) & " WHERE [ID] = @ID"

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSql, scConnection, stTransaction)

                scCommand.Parameters.Add("@ID", System.Data.SqlDbType.UniqueIdentifier).Value = guidID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbJobs.Update: Error updating record in table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region " Select Methods "

    ''' <summary>
    ''' Returns the first row that a SELECT of all Jobs columns yields, typed as clsDrJobs, or
    ''' Nothing when the table is empty. The query has no WHERE or ORDER BY, so the whole table is
    ''' loaded, including rows flagged IsDeleted, and which row comes first is up to the server.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDbJobs.clsDrJobs

        ' Stays Nothing unless the fill produces at least one row, which is how an empty table
        ' reaches the caller.
        Dim drJobs As clsDbJobs.clsDrJobs = Nothing

        Try

            ' Selects ID plus the nineteen columns the Update statements write; Fill maps these
            ' result columns onto the clsDtJobs columns by name.
            Dim strSql As System.String = _
                "SELECT " & _
                    "[ID], " & _
                    "[PaintID], " & _
                    "[Priority], " & _
                    "[Customer], " & _
                    "[Manufacturer], " & _
                    "[Color], " & _
                    "[PhoneNumber], " & _
                    "[Year], " & _
                    "[PaintCode], " & _
                    "[Qty], " & _
                    "[UOM], " & _
                    "[AdditionalInfo], " & _
                    "[CreatedBy], " & _
                    "[EnteredDate], " & _
                    "[PickupTime], " & _
                    "[IsFinished], " & _
                    "[FinishedDate], " & _
                    "[IsDeleted], " & _
                    "[DeletedDate], " & _
                    "[PaintMixer] " & _
                "FROM [Jobs]"

            Using scConnection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSql, scConnection)

                    ' The adapter runs the command on the connection already opened above and
                    ' leaves it open, since Fill closes only connections it opened itself.
                    Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)

                        Using dtJobs As clsDbJobs.clsDtJobs = New clsDbJobs.clsDtJobs()

                            ' Fill reads every row the query returns into dtJobs before the first
                            ' one is taken.
                            sdaAdapter.Fill(dtJobs)

                            ' DirectCast requires the rows of clsDtJobs to be clsDrJobs instances;
                            ' otherwise it throws InvalidCastException, which the Catch below
                            ' wraps.
                            If dtJobs.Rows.Count > 0 Then drJobs = DirectCast(dtJobs.Rows(0), clsDbJobs.clsDrJobs)

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As System.Exception
            ' Failures are wrapped the same way as in Update, with this method's name in the
            ' message and the original as InnerException.
            Throw New System.ApplicationException("clsDbJobs.GetDataRow: Error retrieving data from table ""Jobs"": " & ex.Message, ex)

        End Try

        Return drJobs

    End Function

#End Region

#End Region ' Public Methods

End Class
