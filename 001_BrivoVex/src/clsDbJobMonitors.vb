' Reads and writes the JobMonitors table, whose columns are ID, Name and IsValid, through ADO.NET,
' and defines the typed DataTable, DataRow and event-argument classes that the reads fill. Most
' operations come in three connection forms: one opens and closes its own SqlConnection from
' g_strConnectionString, one runs on a connection the caller owns, and one also enlists the
' caller's SqlTransaction. Filtered reads turn each SqlParameter's name into a column condition,
' the Like forms use LIKE for string values, and the Sort forms append ORDER BY only after
' ValidateOrderBy has checked the expression with IsOrderByList. The generated members rethrow
' ThreadAbortException as it is and wrap every other failure in an ApplicationException that names
' the method. HasNewJobs and UpdateNewJobsStatus work only on rows whose Name is 'Job Added'.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.Serialization
Imports System.Text.RegularExpressions

''' <summary>
''' All members of the outer class are Shared, and it keeps no state between calls. Each call builds
''' its own statement and command, and the connection-string forms also build their own connection,
''' so concurrent calls share only the global g_strConnectionString.
''' </summary>
Friend NotInheritable Class clsDbJobMonitors

#Region "Table functions"

#Region "General"

#Region "Insert"

#Region "Without Transaction"

#Region "Connection String"
  ''' <summary>
  ''' Insert a record into the database.
  ''' </summary>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <returns>System.Guid of the inserted record.</returns>
  ''' <remarks></remarks>
  Friend Shared Function Insert(ByVal strName As String _
                                , ByVal blnIsValid As Nullable(Of Boolean) _
                                ) As Guid

    ' The ID is made on the client before the insert runs, so the caller gets the new key back
    ' without a second query to read it from the database.
    Try

      ' The column list and the VALUES list must stay in the same order. The parameters themselves
      ' are bound by name, so the order in which they are added below does not change the SQL.
      Dim strStatement As String = _
                  "INSERT INTO [JobMonitors] " & _
                  "([ID], [Name], [IsValid]) " & _
                  "VALUES (@ID, @Name, @IsValid)"
      ' Assigning to the function name sets the return value at once. Guid.NewGuid gives a random
      ' value, so concurrent callers need no shared counter. If the insert then fails, the
      ' exception below means the caller never receives this ID.
      Insert = Guid.NewGuid

      ' In the connection-string form the connection lives only for this call. Using disposes it
      ' even when ExecuteNonQuery throws, so no open connection is left behind for the caller.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' ExecuteNonQuery needs an open connection. SqlClient pools connections by connection
        ' string unless pooling is turned off, so opening one on each call usually reuses a pooled
        ' physical connection.
        SqlConnection.Open()

        ' This Using is nested inside the connection's Using, so the command is disposed before
        ' the connection is closed.
        Using SqlCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The @ID parameter reads the function's own return value, so the key stored in the row
          ' is the same Guid the caller gets back.
          SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert

          ' Nothing is sent as DBNull.Value and stored as NULL. An empty string is not Nothing and
          ' is stored as an empty NVarChar. No size is given, so SqlClient sizes the parameter
          ' from the value it holds.
          If strName Is Nothing Then
            SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
          End If
          ' For a Nullable(Of Boolean), Is Nothing is true when the value is missing, and that is
          ' stored as NULL. True and False go in as bit 1 and 0.
          If blnIsValid Is Nothing Then
            SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
          Else
            ' The Nullable is boxed as the Boolean it holds, so the parameter receives a plain
            ' True or False rather than the Nullable wrapper.
            SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
          End If

          ' The count of affected rows is not checked. A duplicate key or any other constraint
          ' breach arrives as a SqlException and is wrapped by the general catch below.
          SqlCommand.ExecuteNonQuery()
        End Using
        ' Close is called explicitly, and the enclosing Using also disposes the connection, so the
        ' connection is released either way.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' ThreadAbortException is caught first and rethrown unchanged so that it is not buried
      ' inside an ApplicationException. The general Exception clause below would otherwise catch
      ' it.
      Throw
    Catch ex As Exception
      ' Every other failure becomes an ApplicationException. Its message starts with the class,
      ' method and table name, and its InnerException keeps the original error and stack trace.
      Throw New System.ApplicationException("clsDbJobMonitors.Insert: Error inserting record to table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Insert a record into the database.
  ''' </summary>
  ''' <param name="guidID"></param>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Insert(ByVal guidID As Guid _
                           , ByVal strName As String _
                           , ByVal blnIsValid As Nullable(Of Boolean) _
                           )

    ' The statement is the same as in the key-generating overload, but the caller supplies the
    ' key. The ID can therefore be known before the row exists, and nothing is returned.
    Try

      ' This statement matches the other Insert overloads; only where @ID comes from is different.
      Dim strStatement As String = _
                  "INSERT INTO [JobMonitors] " & _
                  "([ID], [Name], [IsValid]) " & _
                  "VALUES (@ID, @Name, @IsValid)"

      ' Because a new connection is opened for each call, this insert cannot join a caller's
      ' transaction. The overloads that take stTransaction cover that case.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        SqlConnection.Open()

        Using SqlCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' guidID is bound exactly as given. No check is made here that the key is still free, so
          ' a clash is left for the database to reject, and the rejection comes back wrapped.
          SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

          ' Name follows the same rule as the other Insert overloads: Nothing becomes DBNull.Value
          ' and is stored as NULL.
          If strName Is Nothing Then
            SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
          End If
          ' A missing IsValid value is stored as NULL. HasNewJobs counts only rows with IsValid=1,
          ' so it will not count such a row even when its Name is 'Job Added'.
          If blnIsValid Is Nothing Then
            SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
          Else
            SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
          End If

          ' ExecuteNonQuery is the only call that reaches the server, so it is where most database
          ' errors appear. Each of them is turned into the ApplicationException below.
          SqlCommand.ExecuteNonQuery()
        End Using
        ' Close happens only on the success path. When an error occurs, the Using block still
        ' disposes the connection.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' As in every generated member, a thread abort passes through without being wrapped.
      Throw
    Catch ex As Exception
      ' The same message text is used by the other Insert overloads, so the stack trace of the
      ' inner exception shows which overload failed.
      Throw New System.ApplicationException("clsDbJobMonitors.Insert: Error inserting record to table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#Region "Specific Connection"
  ''' <summary>
  ''' Insert a record into the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <returns>System.Guid of the inserted record.</returns>
  ''' <remarks></remarks>
  Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection _
                                , ByVal strName As String _
                                , ByVal blnIsValid As Nullable(Of Boolean) _
                                ) As Guid

    ' The caller owns this connection, and it must already be open: ExecuteNonQuery does not open
    ' a closed connection and throws InvalidOperationException, which is then wrapped. This method
    ' neither opens nor closes the connection.
    Try

      ' This statement matches the connection-string overloads, so the connection is the only
      ' thing that differs.
      Dim strStatement As String = _
                  "INSERT INTO [JobMonitors] " & _
                  "([ID], [Name], [IsValid]) " & _
                  "VALUES (@ID, @Name, @IsValid)"
      ' A new key is generated here as well and returned to the caller once the insert succeeds.
      Insert = Guid.NewGuid

      ' SqlClient rejects a command made without a transaction when scConnection already has a
      ' local transaction in progress. In that case the caller must use the overloads that take
      ' stTransaction.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The stored ID and the returned ID are the same Guid because both come from the
        ' function's return variable.
        SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert

        ' A Name of Nothing is written as NULL, which the Name column in clsDtJobMonitors also
        ' allows when the row is read back.
        If strName Is Nothing Then
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        ' An IsValid without a value becomes NULL, which the typed IsValid column also accepts.
        If blnIsValid Is Nothing Then
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
        End If

        ' The insert takes effect immediately because no transaction is attached to this command.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown as it is, without the ApplicationException wrapper.
      Throw
    Catch ex As Exception
      ' Any other error, including a closed connection, reaches the caller as an
      ' ApplicationException with the original error as its InnerException.
      Throw New System.ApplicationException("clsDbJobMonitors.Insert: Error inserting record to table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Insert a record into the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection _
                           , ByVal guidID As Guid _
                           , ByVal strName As String _
                           , ByVal blnIsValid As Nullable(Of Boolean) _
                           )

    ' The caller supplies both the open connection and the key. Nothing is opened, closed or
    ' returned here.
    Try

      ' The same three columns are inserted as in every other Insert overload.
      Dim strStatement As String = _
                  "INSERT INTO [JobMonitors] " & _
                  "([ID], [Name], [IsValid]) " & _
                  "VALUES (@ID, @Name, @IsValid)"

      ' The command runs on the caller's connection. The Using disposes only the command, and the
      ' connection stays open for the caller's next operation.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's key is used unchanged, so inserting the same guidID twice depends on what
        ' the database does with a duplicate ID.
        SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

        ' An empty string and Nothing are treated differently: only Nothing becomes NULL.
        If strName Is Nothing Then
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        ' Nullable IsValid maps three ways: no value becomes NULL, True becomes 1 and False
        ' becomes 0.
        If blnIsValid Is Nothing Then
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
        End If

        ' When scConnection is closed, this call throws before any SQL is sent.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown here without being wrapped.
      Throw
    Catch ex As Exception
      ' The error is wrapped with the same message text as the other Insert overloads.
      Throw New System.ApplicationException("clsDbJobMonitors.Insert: Error inserting record to table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#End Region

#Region "WithTransaction"

#Region "Specific Connection and Transaction"
  ''' <summary>
  ''' Insert a record into the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <returns>System.Guid of the inserted record.</returns>
  ''' <remarks></remarks>
  Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection _
                                , ByVal stTransaction As SqlClient.SqlTransaction _
                                , ByVal strName As String _
                                , ByVal blnIsValid As Nullable(Of Boolean) _
                                ) As Guid

    ' The insert joins stTransaction. It becomes permanent only when the caller commits and is
    ' undone on rollback, yet the generated ID is returned in both cases. Committing or rolling
    ' back is left entirely to the caller.
    Try

      ' This statement is shared with the non-transactional overloads.
      Dim strStatement As String = _
                  "INSERT INTO [JobMonitors] " & _
                  "([ID], [Name], [IsValid]) " & _
                  "VALUES (@ID, @Name, @IsValid)"
      ' The key is made before the command runs. If the caller later rolls back, this Guid refers
      ' to a row that no longer exists.
      Insert = Guid.NewGuid

      ' Passing stTransaction to the command is what enlists it. stTransaction must belong to
      ' scConnection, or SqlClient rejects the command.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The same Guid is bound as @ID and returned to the caller.
        SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert

        ' A Name of Nothing is written as NULL inside the transaction.
        If strName Is Nothing Then
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        ' An IsValid without a value is written as NULL.
        If blnIsValid Is Nothing Then
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
        End If

        ' Until the caller commits, other connections see this row only as their isolation level
        ' allows, while reads through the same transaction see it at once.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown unchanged. The transaction is left for the caller to end.
      Throw
    Catch ex As Exception
      ' The method does not roll back on failure. The caller receives the wrapped error and
      ' decides what to do with stTransaction.
      Throw New System.ApplicationException("clsDbJobMonitors.Insert: Error inserting record to table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Insert a record into the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection _
                           , ByVal stTransaction As SqlClient.SqlTransaction _
                           , ByVal guidID As Guid _
                           , ByVal strName As String _
                           , ByVal blnIsValid As Nullable(Of Boolean) _
                           )

    ' The caller supplies the key, and the insert runs inside the caller's transaction, so it can
    ' be grouped with other changes that use the same ID.
    Try

      ' This statement is identical to the other Insert overloads.
      Dim strStatement As String = _
                  "INSERT INTO [JobMonitors] " & _
                  "([ID], [Name], [IsValid]) " & _
                  "VALUES (@ID, @Name, @IsValid)"

      ' Both the connection and the transaction belong to the caller. Only the command is disposed
      ' here.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' guidID is bound as a UniqueIdentifier exactly as passed in.
        SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

        ' Nothing in Name becomes DBNull.Value, and any other string, including an empty one, is
        ' stored as it is.
        If strName Is Nothing Then
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        ' A Nullable IsValid with no value is written as NULL.
        If blnIsValid Is Nothing Then
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
        End If

        ' The new row becomes visible to other connections only after the caller commits
        ' stTransaction.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort escapes without being wrapped, and the transaction stays open for the
      ' caller.
      Throw
    Catch ex As Exception
      ' Other failures are wrapped, and no rollback is attempted here.
      Throw New System.ApplicationException("clsDbJobMonitors.Insert: Error inserting record to table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#End Region

#End Region

#Region "Update"

#Region "Without Transaction"

#Region "Connection String"
  ''' <summary>
  ''' Update a record in the database.
  ''' </summary>
  ''' <param name="guidID"></param>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Update(ByVal guidID As Guid _
                           , ByVal strName As String _
                           , ByVal blnIsValid As Nullable(Of Boolean) _
                           )

    ' Both Name and IsValid are overwritten for the row whose ID matches. No partial update is
    ' possible with this overload: passing Nothing for a column sets it to NULL rather than
    ' keeping the stored value.
    Try

      ' The WHERE clause on ID limits the change to that one key. If no row has the key, nothing
      ' changes and no error is raised, because the count from ExecuteNonQuery is ignored.
      Dim strStatement As String = _
                  "UPDATE [JobMonitors] SET " & _
                  "[Name] = @Name, " & _
                  "[IsValid] = @IsValid " & _
                  "WHERE [ID] = @ID"

      ' A connection is opened just for this update and disposed when it ends.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before the command is built, because ExecuteNonQuery requires
        ' an open connection.
        SqlConnection.Open()

        ' The command is disposed before the connection is closed, because its Using is nested
        ' inside.
        Using SqlCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The key selects the row; it is never changed by this statement.
          SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

          ' Nothing clears Name to NULL, which is what separates this overload from the ParamArray
          ' one that leaves unnamed columns alone.
          If strName Is Nothing Then
            SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
          End If
          ' An IsValid with no value clears the column to NULL.
          If blnIsValid Is Nothing Then
            SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
          Else
            SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
          End If

          ' The number of rows changed is discarded, so the caller cannot tell whether a row
          ' matched.
          SqlCommand.ExecuteNonQuery()
        End Using
        ' The explicit Close is followed by disposal at End Using.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the method name Update and the table name, keeping the original
      ' error as the InnerException.
      Throw New System.ApplicationException("clsDbJobMonitors.Update: Error updating record in table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Update a record in the database.
  ''' </summary>
  ''' <param name="guidID"></param>
  ''' <param name="aspParams">Parameters to update. Do not include @ID parameter.</param>
  ''' <remarks></remarks>
  Friend Shared Sub Update(ByVal guidID As Guid _
                           , ByVal ParamArray aspParams As SqlParameter() _
                           )

    ' Only the columns named by aspParams are changed, and the others keep their stored values.
    ' This differs from the fixed Update, which always writes both Name and IsValid.
    Dim strStatement As String
    ' This list collects one SET fragment per parameter, in the order the parameters were passed.
    Dim lstrParts As New List(Of String)

    ' The loop that builds the SET list sits inside the Try, so its own ApplicationException is
    ' caught below and wrapped again.
    Try

      ' The parameter name must be the column name with a leading @. For example, @Name produces
      ' [Name] = @Name.
      For Each spParam As SqlParameter In aspParams
        ' A name without the leading @ stops the call before any connection is opened.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' TrimStart removes only leading @ characters. The bracketed column name and the
        ' placeholder come from the same string, so they always refer to the same name.
        lstrParts.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' For example, parameters @Name and @IsValid give UPDATE [JobMonitors] SET [Name] = @Name,
      ' [IsValid] = @IsValid WHERE [ID] = @ID. The SET list is built only from aspParams and @ID
      ' is bound separately, so passing an @ID parameter as well would add [ID] = @ID to the SET
      ' list and put a second @ID on the command.
      strStatement = "UPDATE [JobMonitors] SET " & Join(lstrParts.ToArray, ", ") & " WHERE [ID] = @ID"

      ' A fresh connection is used, as in the other connection-string overloads.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        SqlConnection.Open()

        ' The statement is complete before the command is created; only its parameter values are
        ' still to be set.
        Using SqlCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' @ID is added first and the caller's parameters after it. SqlClient binds parameters by
          ' name, so this order has no effect on the SQL.
          SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

          ' AddRange attaches the caller's own SqlParameter objects to this command. ADO.NET
          ' allows a parameter to belong to only one collection at a time, so build fresh
          ' parameters for each call rather than reusing ones passed to an earlier call.
          SqlCommand.Parameters.AddRange(aspParams)

          ' The count of changed rows is discarded, so a missing ID passes silently.
          SqlCommand.ExecuteNonQuery()

        End Using
        ' The connection is closed on success, and disposal by Using covers the error path.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Both a missing @ and a database error end up here, wrapped with the Update method name.
      Throw New System.ApplicationException("clsDbJobMonitors.Update: Error updating record in table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#Region "Specific Connection"
  ''' <summary>
  ''' Update a record in the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection _
                           , ByVal guidID As Guid _
                           , ByVal strName As String _
                           , ByVal blnIsValid As Nullable(Of Boolean) _
                           )

    ' This updates both columns on a connection the caller has already opened, and the connection
    ' is left open afterwards.
    Try

      ' This statement matches the connection-string overload, so Nothing still clears a column.
      Dim strStatement As String = _
                  "UPDATE [JobMonitors] SET " & _
                  "[Name] = @Name, " & _
                  "[IsValid] = @IsValid " & _
                  "WHERE [ID] = @ID"

      ' The command is bound to scConnection. If that connection has a pending local transaction,
      ' this call is rejected and the transaction overload is needed.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The key is bound as a UniqueIdentifier, and it decides which row changes.
        SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

        ' Nothing in strName becomes DBNull.Value, so the stored Name becomes NULL.
        If strName Is Nothing Then
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        ' An IsValid with no value becomes NULL, so later HasNewJobs calls do not count the row.
        If blnIsValid Is Nothing Then
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
        End If

        ' The connection must already be open here; this method does not open it.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort passes through without being wrapped.
      Throw
    Catch ex As Exception
      ' Any other error, including a closed connection, is wrapped with the Update method name.
      Throw New System.ApplicationException("clsDbJobMonitors.Update: Error updating record in table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Update a record in the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <param name="aspParams">Parameters to update. Do not include @ID parameter.</param>
  ''' <remarks></remarks>
  Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection _
                           , ByVal guidID As Guid _
                           , ByVal ParamArray aspParams As SqlParameter() _
                           )

    ' This is the partial update on the caller's open connection. Only the columns named in
    ' aspParams change.
    Dim strStatement As String
    ' This list holds the [Column] = @Column fragments before they are joined with commas.
    Dim lstrParts As New List(Of String)

    ' Validating parameter names happens inside the Try, so a bad name reaches the caller wrapped
    ' twice.
    Try

      ' Each parameter contributes one SET assignment, named after the parameter with the leading
      ' @ removed.
      For Each spParam As SqlParameter In aspParams
        ' The @ check runs before anything is sent, so a bad name leaves the row untouched.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' The column name inside the brackets is the parameter name without its leading @.
        lstrParts.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' With @IsValid alone this becomes UPDATE [JobMonitors] SET [IsValid] = @IsValid WHERE [ID]
      ' = @ID, and Name is left as it was.
      strStatement = "UPDATE [JobMonitors] SET " & Join(lstrParts.ToArray, ", ") & " WHERE [ID] = @ID"

      ' The command uses the caller's connection, and only the command is disposed.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The row key is bound separately from the SET parameters, which is why aspParams should
        ' not contain @ID.
        SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

        ' The caller's parameter objects become owned by this command's collection, so reusing
        ' them in another call would fail.
        SqlCommand.Parameters.AddRange(aspParams)

        ' The command runs immediately on scConnection, and the count of changed rows is not
        ' returned.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Failures reach the caller wrapped, with the original error as the InnerException.
      Throw New System.ApplicationException("clsDbJobMonitors.Update: Error updating record in table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#End Region

#Region "WithTransaction"

#Region "Specific Connection and Transaction"
  ''' <summary>
  ''' Update a record in the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <param name="strName"></param>
  ''' <param name="blnIsValid"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection _
                           , ByVal stTransaction As SqlClient.SqlTransaction _
                           , ByVal guidID As Guid _
                           , ByVal strName As String _
                           , ByVal blnIsValid As Nullable(Of Boolean) _
                           )

    ' Both columns are written inside the caller's transaction. The change lasts only if the
    ' caller commits stTransaction.
    Try

      ' This statement matches the other full updates, so Nothing still clears a column.
      Dim strStatement As String = _
                  "UPDATE [JobMonitors] SET " & _
                  "[Name] = @Name, " & _
                  "[IsValid] = @IsValid " & _
                  "WHERE [ID] = @ID"

      ' stTransaction must be the transaction currently running on scConnection, or SqlClient
      ' refuses the command.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The key is bound as a UniqueIdentifier and selects the row to change.
        SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

        ' A Name of Nothing becomes NULL inside the transaction.
        If strName Is Nothing Then
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        ' An IsValid with no value becomes NULL inside the transaction.
        If blnIsValid Is Nothing Then
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = DBNull.Value
        Else
          SqlCommand.Parameters.Add("@IsValid", SqlDbType.Bit).Value = blnIsValid
        End If

        ' The row lock taken by this update is held until the caller ends the transaction.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown, and the transaction is left for the caller to close.
      Throw
    Catch ex As Exception
      ' No rollback happens here; the wrapped error tells the caller to decide.
      Throw New System.ApplicationException("clsDbJobMonitors.Update: Error updating record in table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Update a record in the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <param name="aspParams">Parameters to update. Do not include @ID parameter.</param>
  ''' <remarks></remarks>
  Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection _
                           , ByVal stTransaction As SqlClient.SqlTransaction _
                           , ByVal guidID As Guid _
                           , ByVal ParamArray aspParams As SqlParameter() _
                           )

    ' This is the partial update inside the caller's transaction. Columns not named in aspParams
    ' keep their values.
    Dim strStatement As String
    ' One SET fragment is stored per parameter, in the order the parameters were passed.
    Dim lstrParts As New List(Of String)

    ' A missing @ raised inside the loop is wrapped by the general catch like any database error.
    Try

      ' Each parameter name must start with @ and otherwise equal a column name.
      For Each spParam As SqlParameter In aspParams
        ' This check runs before the command exists, so nothing reaches the transaction when a
        ' name is wrong.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' For example, @Name becomes [Name] = @Name.
        lstrParts.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' The fragments are joined with ", " and the row is chosen by @ID. For example, one
      ' parameter @Name gives SET [Name] = @Name WHERE [ID] = @ID.
      strStatement = "UPDATE [JobMonitors] SET " & Join(lstrParts.ToArray, ", ") & " WHERE [ID] = @ID"

      ' The command is enlisted in stTransaction so that the change commits or rolls back with the
      ' caller's other work.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' @ID is bound from guidID and kept apart from the caller's parameters.
        SqlCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

        ' The caller's parameters are attached here, so each one can be passed only once.
        SqlCommand.Parameters.AddRange(aspParams)

        ' The change stays pending until the caller commits or rolls back.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Other failures are wrapped, and the transaction is left open.
      Throw New System.ApplicationException("clsDbJobMonitors.Update: Error updating record in table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#End Region

#End Region

#Region "General Select"

#Region "Single DataRow"

#Region "Without Transaction"

#Region "Connection String"
  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow() As clsDrJobMonitors
    ' This stays Nothing when the table has no rows, which is how callers learn there was no
    ' match. A query error throws instead of returning Nothing.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Everything that can fail, including opening the connection, sits inside the Try so that it
    ' is wrapped alike.
    Try

      ' There is no WHERE and no ORDER BY, so the row returned is whichever one the server sends
      ' first. SQL guarantees no order, so with several rows the choice is not stable between
      ' calls.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' The connection belongs to this call alone and is disposed before the row is returned.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened here, so Fill uses it as it is and does not open or close it
        ' itself.
        SqlConnection.Open()

        ' The command carries the fixed SELECT and has no parameters.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The adapter runs the command's SELECT when Fill is called.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' The typed table exists only to receive the rows. Only the first row leaves this
            ' Using block, through drJobMonitors.
            Using dtJobMonitors As New clsDtJobMonitors

              ' Fill matches result columns to the typed table's columns by name. The SELECT names
              ' match the three columns made in InitClass, so the values land in the typed
              ' columns.
              sdaNCAdapter.Fill(dtJobMonitors)
              ' An empty result leaves drJobMonitors as Nothing.
              If dtJobMonitors.Rows.Count > 0 Then
                ' DirectCast succeeds because the typed table's NewRowFromBuilder makes every row
                ' a clsDrJobMonitors. Only the first row is kept, and any others go with the
                ' table.
                drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
              End If
            End Using
          End Using
        End Using
        ' The connection is closed before returning, since the row already holds its data.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Failures are wrapped with the GetDataRow method name and the table name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' The row is returned after the Using blocks end. It still refers to its table through
    ' m_dtJobMonitors, which its typed properties use to find columns.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As clsDrJobMonitors
    ' This is Nothing when no row matches the filter.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Building the filter is inside the Try, so a parameter name without @ is also wrapped.
    Try

      ' The statement starts without a WHERE clause and gains one only when parameters are given.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds one equality condition per parameter, later joined with AND.
      Dim alistConditions As New List(Of String)

      ' The same three columns are selected as in every read, so the result always fits the typed
      ' table.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes an equality test on the column named after it.
      For Each av_param In aspParams
        ' A name without a leading @ stops the call before the database is touched.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' Trim removes @ from both ends of the name, so @IsValid gives [IsValid] = @IsValid.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND, so a row must meet all of them. For example, @Name='Job
      ' Added' and @IsValid=True give WHERE [Name] = @Name AND [IsValid] = @IsValid. With no
      ' parameters the WHERE clause is left out and the first row of the whole table is returned.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' A fresh connection is used for each call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill, so Fill leaves it open and the explicit Close
        ' below ends it.
        SqlConnection.Open()

        ' The command text already contains every placeholder that the parameters must fill.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' A parameter whose Value is DBNull.Value produces [Col] = @Col, which under SQL
          ' Server's default ANSI_NULLS setting is never true. It therefore matches no row, not
          ' rows where the column is NULL. The parameters also become owned by this command, so
          ' pass new ones on each call.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the filtered SELECT when Fill is called.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' This table only receives the rows, and only the first row is handed back.
            Using dtJobMonitors As New clsDtJobMonitors

              ' Every matching row is fetched even though only one is kept.
              sdaNCAdapter.Fill(dtJobMonitors)
              ' When no row matches, the result stays Nothing.
              If dtJobMonitors.Rows.Count > 0 Then
                ' The first matching row in server order is chosen. With several matches and no
                ' ORDER BY, which one comes first is not fixed.
                drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
              End If
            End Using
          End Using
        End Using
        ' The connection is closed once the row has been read.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Both bad parameter names and SQL errors are wrapped here.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the first match, or Nothing.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As clsDrJobMonitors
    ' This works like the filtered GetDataRow, except that string values are matched with LIKE.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' The @ check and the choice of operator both run inside the Try.
    Try

      ' The statement is built up in steps: the SELECT first, then an optional WHERE clause.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds one condition per parameter, each using LIKE or =.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed, so the result always fits clsDtJobMonitors.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition, and the conditions are combined with AND.
      For Each av_param In aspParams
        ' A name must begin with @. The rest of the name is the column name.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The operator is chosen from the runtime type of each parameter's Value: a String gets
        ' LIKE, and anything else, such as a Guid, a Boolean or DBNull, gets =. No wildcards are
        ' added, so the caller puts % or _ in the value. For example, 'Job%' matches names
        ' starting with Job, while 'Job' matches only that exact text.
        If TypeOf av_param.Value Is String Then
          ' @Name holding 'Job%' produces [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' A Boolean @IsValid produces [IsValid] = @IsValid, because non-string values are
          ' compared exactly.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' For example, @Name='Job%' with @IsValid=True gives WHERE [Name] LIKE @Name AND [IsValid] =
      ' @IsValid.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' A connection is opened for this call only.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill, so Fill does not open or close it itself.
        SqlConnection.Open()

        ' The command holds the text with its LIKE and = placeholders.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The values are sent as parameters, so wildcard characters in a value keep their LIKE
          ' meaning but are never read as SQL.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the command when Fill is called.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' This temporary table receives every match.
            Using dtJobMonitors As New clsDtJobMonitors

              ' All matching rows are fetched.
              sdaNCAdapter.Fill(dtJobMonitors)
              ' No match leaves the result as Nothing.
              If dtJobMonitors.Rows.Count > 0 Then
                ' Only the first row the server returns is kept.
                drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
              End If
            End Using
          End Using
        End Using
        ' The connection is closed after reading.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the inner exception attached.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the first LIKE match, or Nothing.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="guidID"></param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal guidID As Guid) As clsDrJobMonitors
    ' This is Nothing when no row has the given ID.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Every step below is wrapped on failure.
    Try

      ' A fixed WHERE on ID is used, so no parameter names have to be checked.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' A fresh connection is used for this lookup.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened here and closed after Fill.
        SqlConnection.Open()

        ' The command has one placeholder, @ID.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' AddWithValue takes the type from the value, and a Guid maps to UniqueIdentifier, so
          ' this binds the same way as the explicit type used in Insert and Update.
          scmNCCommand.Parameters.AddWithValue("@ID", guidID)

          ' The adapter runs the keyed SELECT when Fill is called.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' This table receives the matching rows.
            Using dtJobMonitors As New clsDtJobMonitors

              ' Rows whose ID equals guidID are fetched.
              sdaNCAdapter.Fill(dtJobMonitors)
              ' An ID that is not present leaves the result as Nothing.
              If dtJobMonitors.Rows.Count > 0 Then
                ' The first row with this ID is taken.
                drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
              End If
            End Using
          End Using
        End Using
        ' The connection is closed before returning.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Failures are wrapped with the GetDataRow method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the row for guidID, or Nothing.
    Return drJobMonitors

  End Function

#End Region

#Region "Specific Connection"
  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDrJobMonitors
    ' This reads on the caller's connection. It returns Nothing for an empty table.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Errors from the caller's connection are wrapped like any other.
    Try

      ' An unfiltered SELECT is used, so the first row in server order is returned.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' SqlDataAdapter.Fill opens scConnection itself if it is closed and closes it again
      ' afterwards, and it leaves an open connection open. Unlike the insert, update and delete
      ' forms, these read forms therefore accept a closed connection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The adapter runs the SELECT on scConnection.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' This table exists only to receive the rows.
          Using dtJobMonitors As New clsDtJobMonitors

            ' The rows are fetched on the caller's connection.
            sdaNCAdapter.Fill(dtJobMonitors)
            ' An empty result leaves drJobMonitors as Nothing.
            If dtJobMonitors.Rows.Count > 0 Then
              ' The row is cast to the typed row class and kept.
              drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
            End If
          End Using
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped; the caller's connection is neither closed nor disposed here.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the first row, or Nothing.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal ParamArray aspParams As SqlParameter() _
                                    ) As clsDrJobMonitors
    ' This is the filtered single-row read on a connection supplied by the caller.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Parameter checks and the query share one Try.
    Try

      ' The statement grows a WHERE clause only if parameters are passed.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed to ID, Name and IsValid.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one [Column] = @Column condition.
      For Each av_param In aspParams
        ' A missing @ is refused before the command is built.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' @ is trimmed from both ends of the name to get the column.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND. With no parameters, the whole table is read and its first
      ' row returned.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is bound to the caller's connection, so if that connection has a pending
      ' transaction the transaction overload must be used instead.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters now belong to this command's collection.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter can open a closed scConnection for the Fill and close it again.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' This table receives the matching rows.
          Using dtJobMonitors As New clsDtJobMonitors

            ' All matching rows are read.
            sdaNCAdapter.Fill(dtJobMonitors)
            ' No match leaves the result as Nothing.
            If dtJobMonitors.Rows.Count > 0 Then
              ' The first match is kept as the typed row.
              drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
            End If
          End Using
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped, and the connection is left to the caller.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the first match, or Nothing.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection _
                                        , ByVal ParamArray aspParams As SqlParameter() _
                                        ) As clsDrJobMonitors
    ' This is the LIKE form of the single-row read, on the caller's connection.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Operator choice and the @ check run inside the Try.
    Try

      ' The statement is built from the SELECT and an optional WHERE clause.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds LIKE or = conditions, one per parameter.
      Dim alistConditions As New List(Of String)

      ' The same three columns are selected as in every read.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter's Value type decides its operator.
      For Each av_param In aspParams
        ' Only names starting with @ are accepted.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value means a pattern match; the caller supplies any % or _.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='%Added' produces [Name] LIKE @Name, which matches names ending in
          ' Added.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Guid and Boolean values are compared exactly.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' The conditions are combined with AND; with none, the table is read unfiltered.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command runs on scConnection without a transaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameter objects are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' Fill can open and close a closed scConnection itself.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' This table receives every match.
          Using dtJobMonitors As New clsDtJobMonitors

            ' The matches are fetched.
            sdaNCAdapter.Fill(dtJobMonitors)
            ' An empty result means Nothing is returned.
            If dtJobMonitors.Rows.Count > 0 Then
              ' The first row the server returns is kept.
              drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
            End If
          End Using
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the original error kept as the InnerException.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the first match, or Nothing.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal guidID As Guid _
                                    ) As clsDrJobMonitors
    ' This is the keyed single-row read on the caller's connection.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Failures are wrapped below.
    Try

      ' A fixed WHERE on ID is used; there are no caller parameters to validate.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' The command uses scConnection, and Fill can open it if it is closed.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)
        ' The Guid value is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the keyed SELECT.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' This table holds whatever rows match.
          Using dtJobMonitors As New clsDtJobMonitors

            ' Rows with this ID are fetched.
            sdaNCAdapter.Fill(dtJobMonitors)
            ' An unknown ID leaves the result as Nothing.
            If dtJobMonitors.Rows.Count > 0 Then
              ' The first row with this ID is kept.
              drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
            End If
          End Using
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetDataRow method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the row for guidID, or Nothing.
    Return drJobMonitors

  End Function

#End Region

#End Region

#Region "WithTransaction"

#Region "Specific Connection and Transaction"
  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal stTransaction As SqlClient.SqlTransaction _
                                    ) As clsDrJobMonitors
    ' This reads inside the caller's transaction, so rows the caller has inserted or changed but
    ' not yet committed are visible.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Errors are wrapped, and the transaction is not touched here.
    Try

      ' An unfiltered SELECT is used, so the first row in server order is returned.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' The command is enlisted in stTransaction, which must belong to scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The adapter runs the SELECT inside the transaction.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' This table is temporary, and only its first row is returned.
          Using dtJobMonitors As New clsDtJobMonitors

            ' Rows are read under the transaction's isolation level.
            sdaNCAdapter.Fill(dtJobMonitors)
            ' An empty table leaves the result as Nothing.
            If dtJobMonitors.Rows.Count > 0 Then
              ' The first row is kept as a clsDrJobMonitors.
              drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
            End If
          End Using
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped, and the transaction stays open for the caller.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the first row, or Nothing.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal stTransaction As SqlClient.SqlTransaction _
                                    , ByVal ParamArray aspParams As SqlParameter() _
                                    ) As clsDrJobMonitors
    ' This is the filtered single-row read inside the caller's transaction.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' The @ checks and the query share this Try.
    Try

      ' A WHERE clause is added only when parameters are given.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The fixed column list keeps the result compatible with the typed table.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one equality condition on its named column.
      For Each av_param In aspParams
        ' A missing @ is refused before any SQL runs in the transaction.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' For example, @ID becomes [ID] = @ID, with @ trimmed from both ends.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' The conditions are joined with AND; with none, the whole table is read.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is enlisted in stTransaction so that it sees the caller's uncommitted work.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command and cannot be added to another one.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the filtered SELECT.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' This table receives the matches.
          Using dtJobMonitors As New clsDtJobMonitors

            ' The matching rows are fetched.
            sdaNCAdapter.Fill(dtJobMonitors)
            ' No match leaves the result as Nothing.
            If dtJobMonitors.Rows.Count > 0 Then
              ' The first match is kept.
              drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
            End If
          End Using
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped; no rollback is made.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the first match, or Nothing.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection _
                                        , ByVal stTransaction As SqlClient.SqlTransaction _
                                        , ByVal ParamArray aspParams As SqlParameter() _
                                        ) As clsDrJobMonitors
    ' This is the LIKE single-row read inside the caller's transaction.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement is built in steps.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions, each using LIKE or =.
      Dim alistConditions As New List(Of String)

      ' The column list is the same as in every read.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter is inspected for its name and its value type.
      For Each av_param In aspParams
        ' Names must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' String values get LIKE; all other values get =.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='Job%' gives [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' A Boolean or Guid value is compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' The conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is enlisted in the caller's transaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters join this command's collection.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query inside the transaction.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' This table receives every match.
          Using dtJobMonitors As New clsDtJobMonitors

            ' The matching rows are fetched.
            sdaNCAdapter.Fill(dtJobMonitors)
            ' No match leaves the result as Nothing.
            If dtJobMonitors.Rows.Count > 0 Then
              ' The first row in server order is kept.
              drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
            End If
          End Using
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped, and the transaction is left to the caller.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the first match, or Nothing.
    Return drJobMonitors

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <returns>DataRow</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal stTransaction As SqlClient.SqlTransaction _
                                    , ByVal guidID As Guid _
                                    ) As clsDrJobMonitors
    ' This is the keyed single-row read inside the caller's transaction.
    Dim drJobMonitors As clsDrJobMonitors = Nothing

    ' Errors below are wrapped.
    Try

      ' The fixed key filter needs no parameter-name checks.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' The command runs inside stTransaction, so a row inserted earlier in the same transaction
      ' can be found before commit.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the keyed SELECT.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' This table receives the result.
          Using dtJobMonitors As New clsDtJobMonitors

            ' Rows with the key are fetched.
            sdaNCAdapter.Fill(dtJobMonitors)
            ' A missing key leaves the result as Nothing.
            If dtJobMonitors.Rows.Count > 0 Then
              ' The matching row is kept.
              drJobMonitors = DirectCast(dtJobMonitors.Rows(0), clsDrJobMonitors)
            End If
          End Using
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetDataRow method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataRow: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

    ' This returns the row for guidID, or Nothing.
    Return drJobMonitors

  End Function

#End Region

#End Region

#End Region

#Region "DataTable"

#Region "Without Transaction"

#Region "Connection String"
  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable() As clsDtJobMonitors
    ' The Nothing default is never handed back. Either Fill completes and a table is returned,
    ' empty if there are no rows, or an exception is thrown.
    GetDataTable = Nothing

    ' Every step below is wrapped on failure.
    Try

      ' Every row is read, in no guaranteed order.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened here, so Fill does not close it; the explicit Close does.
        SqlConnection.Open()

        ' The command carries the unfiltered SELECT.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The adapter runs the SELECT when Fill is called.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' The typed table is created just before Fill, so rows go into its predefined ID, Name
            ' and IsValid columns. It is not disposed here, so the caller holds it.
            GetDataTable = New clsDtJobMonitors
            ' Fill appends every row to the new table.
            sdaNCAdapter.Fill(GetDataTable)
          End Using
        End Using
        ' The connection is closed after the rows are in memory.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetDataTable method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtJobMonitors
    ' The result is the whole table in the requested order, or an exception.
    GetDataTableSort = Nothing

    ' The sort check runs inside this Try, so a refused expression is wrapped as well.
    Try

      ' The statement includes the ORDER BY clause from the start.
      Dim strStatement As String
      ' ValidateOrderBy runs while the statement is built, so a refused expression reaches the
      ' caller as an ApplicationException wrapping an ArgumentException. For example, 'Name DESC,
      ' ID' passes and gives ORDER BY Name DESC, ID, while 'LEN(Name)' fails because parentheses
      ' fit no accepted term.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' A fresh connection is opened once the statement is known to be valid.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill, so Fill does not close it.
        SqlConnection.Open()

        ' The command carries the sorted SELECT.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The adapter runs the sorted query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' The new typed table is returned to the caller.
            GetDataTableSort = New clsDtJobMonitors
            ' Rows are added in the order the server returns them, which is the ORDER BY order.
            sdaNCAdapter.Fill(GetDataTableSort)

          End Using
        End Using
        ' The connection is closed after the rows are loaded.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Failures in both validation and the query are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As clsDtJobMonitors
    ' The result is a table holding every row that matches all the parameters, empty when none do.
    GetDataTable = Nothing

    ' The @ checks run inside this Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The column list matches the typed table.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one [Column] = @Column condition.
      For Each av_param In aspParams
        ' A missing @ is refused before any connection is opened.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' @ is trimmed from both ends of the name to get the column.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND; with no parameters, every row is returned.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened here and closed after Fill.
        SqlConnection.Open()

        ' The command holds the filtered SELECT.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters move into this command's collection, so use new ones on each
          ' call.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the filtered query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new typed table is made for the caller.
            GetDataTable = New clsDtJobMonitors
            ' All matching rows are loaded.
            sdaNCAdapter.Fill(GetDataTable)
          End Using
        End Using
        ' The connection is closed after loading.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetDataTable method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobMonitors
    ' This filters by equality and then sorts.
    GetDataTableSort = Nothing

    ' The checks on both the parameters and the sort expression run inside the Try.
    Try

      ' The statement is built in three parts: SELECT, optional WHERE, then ORDER BY.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter becomes an equality condition on its column.
      For Each av_param In aspParams
        ' A missing @ is refused before the sort is even checked.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name with @ removed.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' The WHERE clause is added only when there are conditions.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' ORDER BY is appended after WHERE because SQL accepts only that order. For example,
      ' @IsValid=True with 'Name' gives ... WHERE [IsValid] = @IsValid ORDER BY Name.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The connection is opened only after the statement passes validation.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the filtered, sorted SELECT.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters are attached to this command.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new typed table is made for the result.
            GetDataTableSort = New clsDtJobMonitors
            ' Rows arrive already sorted.
            sdaNCAdapter.Fill(GetDataTableSort)

          End Using
        End Using
        ' The connection is closed after loading.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors from validation or the query are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As clsDtJobMonitors
    ' This returns every row that matches; string values are compared with LIKE.
    GetDataTableLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement is built from the SELECT and an optional WHERE.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the LIKE or = conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' A name must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value means LIKE; any other type means =.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='%Job%' matches any name containing Job.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Non-string values such as a Boolean IsValid are compared exactly.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND; with none, every row is returned.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the pattern query.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters join this command's collection.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new typed table is made for the result.
            GetDataTableLike = New clsDtJobMonitors
            ' All matching rows are loaded.
            sdaNCAdapter.Fill(GetDataTableLike)
          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the inner exception attached.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobMonitors
    ' This combines LIKE filtering with a checked sort order.
    GetDataTableLikeSort = Nothing

    ' All checks run inside this Try.
    Try

      ' The statement is built as SELECT, optional WHERE, then ORDER BY.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the LIKE or = conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='Job%' gives [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other value types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The sort clause comes last, after it passes ValidateOrderBy. For example, 'Name ASC' gives
      ' ... ORDER BY Name ASC.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the full statement.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters are attached to this command.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new typed table is made for the result.
            GetDataTableLikeSort = New clsDtJobMonitors
            ' Rows are loaded in sorted order.
            sdaNCAdapter.Fill(GetDataTableLikeSort)

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal guidID As Guid) As clsDtJobMonitors
    ' The result is a table holding the rows with this ID, empty when none exist.
    GetDataTable = Nothing

    ' Errors are wrapped below.
    Try

      ' A fixed key filter is used, so there are no names to check.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command has a single @ID placeholder.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)
          ' The Guid is bound as a UniqueIdentifier.
          scmNCCommand.Parameters.AddWithValue("@ID", guidID)

          ' The adapter runs the keyed query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new typed table is made for the result.
            GetDataTable = New clsDtJobMonitors
            ' The matching rows are loaded.
            sdaNCAdapter.Fill(GetDataTable)

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetDataTable method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidID As Guid) As clsDtJobMonitors
    ' This is a keyed read with a checked sort order.
    GetDataTableSort = Nothing

    ' The sort check runs inside this Try.
    Try

      ' The statement holds both the key filter and the sort.
      Dim strStatement As String
      ' The trailing space after @ID separates the WHERE clause from ORDER BY; without it the two
      ' would run together. The sort text is validated before it is concatenated.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "WHERE [ID] = @ID " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the sorted keyed query.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)
          ' The Guid is bound as a UniqueIdentifier.
          scmNCCommand.Parameters.AddWithValue("@ID", guidID)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new typed table is made for the result.
            GetDataTableSort = New clsDtJobMonitors
            ' The matching rows are loaded in order.
            sdaNCAdapter.Fill(GetDataTableSort)

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

#End Region

#Region "Specific Connection"
  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDtJobMonitors
    ' This reads the whole table on the caller's connection.
    GetDataTable = Nothing

    ' Errors are wrapped below.
    Try

      ' Every row is read, with no filter.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Fill opens scConnection if it is closed and closes it afterwards, and leaves an open
      ' connection open.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The adapter runs the SELECT.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the caller.
          GetDataTable = New clsDtJobMonitors
          ' Every row is loaded.
          sdaNCAdapter.Fill(GetDataTable)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped, and the caller's connection is not disposed.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDtJobMonitors
    ' This reads the whole table in a checked order, on the caller's connection.
    GetDataTableSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement includes ORDER BY from the start.
      Dim strStatement As String
      ' The sort text is used only after IsOrderByList accepts it. For example, 'IsValid DESC,
      ' Name' lists valid rows first and orders each group by name.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The adapter can open and close a closed scConnection itself.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableSort = New clsDtJobMonitors
          ' Rows are loaded in sorted order.
          sdaNCAdapter.Fill(GetDataTableSort)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection _
                                      , ByVal ParamArray aspParams As SqlParameter() _
                                      ) As clsDtJobMonitors
    ' This is the equality-filtered table read on the caller's connection.
    GetDataTable = Nothing

    ' The @ checks run inside this Try.
    Try

      ' The statement starts without a WHERE clause.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused before anything runs.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name with @ removed.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND; with none, every row is returned.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command uses scConnection without a transaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTable = New clsDtJobMonitors
          ' The matching rows are loaded.
          sdaNCAdapter.Fill(GetDataTable)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String _
                                          , ByVal scConnection As SqlClient.SqlConnection _
                                          , ByVal ParamArray aspParams As SqlParameter() _
                                          ) As clsDtJobMonitors
    ' This filters by equality and sorts, on the caller's connection.
    GetDataTableSort = Nothing

    ' All checks run inside this Try.
    Try

      ' The statement is built as SELECT, optional WHERE, then ORDER BY.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The name is trimmed of @ at both ends to get the column.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The validated sort expression is appended last.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableSort = New clsDtJobMonitors
          ' Rows are loaded in sorted order.
          sdaNCAdapter.Fill(GetDataTableSort)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection _
                                          , ByVal ParamArray aspParams As SqlParameter() _
                                          ) As clsDtJobMonitors
    ' This is the LIKE-filtered table read on the caller's connection.
    GetDataTableLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the LIKE or = conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' A name must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' String values get LIKE; other values get =.
        If TypeOf av_param.Value Is String Then
          ' A pattern such as '_ob%' matches any single first character followed by 'ob'.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Non-string values are compared exactly.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableLike = New clsDtJobMonitors
          ' All matches are loaded.
          sdaNCAdapter.Fill(GetDataTableLike)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String _
                                              , ByVal scConnection As SqlClient.SqlConnection _
                                              , ByVal ParamArray aspParams As SqlParameter() _
                                              ) As clsDtJobMonitors
    ' This combines LIKE filtering and a checked sort, on the caller's connection.
    GetDataTableLikeSort = Nothing

    ' All checks run inside this Try.
    Try

      ' The statement is built in three parts.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='Job%' gives [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The validated ORDER BY clause comes after the WHERE clause.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableLikeSort = New clsDtJobMonitors
          ' Rows are loaded in order.
          sdaNCAdapter.Fill(GetDataTableLikeSort)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection _
                                      , ByVal guidID As Guid _
                                      ) As clsDtJobMonitors
    ' This is a keyed table read on the caller's connection.
    GetDataTable = Nothing

    ' Errors are wrapped below.
    Try

      ' A fixed key filter is used.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' The command runs on scConnection, which Fill may open and close.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTable = New clsDtJobMonitors
          ' Rows with this ID are loaded, and the table is empty if there are none.
          sdaNCAdapter.Fill(GetDataTable)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String _
                                          , ByVal scConnection As SqlClient.SqlConnection _
                                          , ByVal guidID As Guid _
                                          ) As clsDtJobMonitors
    ' This is a keyed read with a checked sort, on the caller's connection.
    GetDataTableSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement holds both the key filter and the sort.
      Dim strStatement As String
      ' The space after @ID keeps WHERE and ORDER BY apart.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "WHERE [ID] = @ID " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableSort = New clsDtJobMonitors
          ' Rows are loaded in order.
          sdaNCAdapter.Fill(GetDataTableSort)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

#End Region

#End Region

#Region "WithTransaction"

#Region "Specific Connection and Transaction"
  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection _
                                      , ByVal stTransaction As SqlClient.SqlTransaction _
                                      ) As clsDtJobMonitors
    ' This reads the whole table inside the caller's transaction, including the caller's
    ' uncommitted changes.
    GetDataTable = Nothing

    ' Errors are wrapped, and the transaction is left alone.
    Try

      ' There is no filter and no order.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' The command is enlisted in stTransaction, which must be running on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The adapter runs the SELECT inside the transaction.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTable = New clsDtJobMonitors
          ' All rows are loaded.
          sdaNCAdapter.Fill(GetDataTable)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped, and no rollback is made.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String _
                                          , ByVal scConnection As SqlClient.SqlConnection _
                                          , ByVal stTransaction As SqlClient.SqlTransaction _
                                          ) As clsDtJobMonitors
    ' This is a sorted whole-table read inside the caller's transaction.
    GetDataTableSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement includes ORDER BY.
      Dim strStatement As String
      ' The sort text passes ValidateOrderBy before it is used.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableSort = New clsDtJobMonitors
          ' Rows are loaded in order.
          sdaNCAdapter.Fill(GetDataTableSort)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection _
                                      , ByVal stTransaction As SqlClient.SqlTransaction _
                                      , ByVal ParamArray aspParams As SqlParameter() _
                                      ) As clsDtJobMonitors
    ' This is an equality-filtered read inside the caller's transaction.
    GetDataTable = Nothing

    ' The @ checks run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name without @.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTable = New clsDtJobMonitors
          ' The matches are loaded.
          sdaNCAdapter.Fill(GetDataTable)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String _
                                          , ByVal scConnection As SqlClient.SqlConnection _
                                          , ByVal stTransaction As SqlClient.SqlTransaction _
                                          , ByVal ParamArray aspParams As SqlParameter() _
                                          ) As clsDtJobMonitors
    ' This filters by equality and sorts, inside the caller's transaction.
    GetDataTableSort = Nothing

    ' All checks run inside the Try.
    Try

      ' The statement is built as SELECT, WHERE, then ORDER BY.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The name is trimmed of @ to get the column.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The validated sort is appended last.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableSort = New clsDtJobMonitors
          ' Rows are loaded in order.
          sdaNCAdapter.Fill(GetDataTableSort)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection _
                                          , ByVal stTransaction As SqlClient.SqlTransaction _
                                          , ByVal ParamArray aspParams As SqlParameter() _
                                          ) As clsDtJobMonitors
    ' This is a LIKE-filtered read inside the caller's transaction.
    GetDataTableLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the LIKE or = conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' Names must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' The pattern is taken from the value as it is, so wildcards come from the caller.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableLike = New clsDtJobMonitors
          ' The matches are loaded.
          sdaNCAdapter.Fill(GetDataTableLike)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String _
                                              , ByVal scConnection As SqlClient.SqlConnection _
                                              , ByVal stTransaction As SqlClient.SqlTransaction _
                                              , ByVal ParamArray aspParams As SqlParameter() _
                                              ) As clsDtJobMonitors
    ' This combines LIKE filtering and a checked sort inside the caller's transaction.
    GetDataTableLikeSort = Nothing

    ' All checks run inside the Try.
    Try

      ' The statement is built in three parts.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='Job%' gives [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' ORDER BY comes after WHERE, and only once validated.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableLikeSort = New clsDtJobMonitors
          ' Rows are loaded in order.
          sdaNCAdapter.Fill(GetDataTableLikeSort)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection _
                                      , ByVal stTransaction As SqlClient.SqlTransaction _
                                      , ByVal guidID As Guid _
                                      ) As clsDtJobMonitors
    ' This is a keyed table read inside the caller's transaction.
    GetDataTable = Nothing

    ' Errors are wrapped below.
    Try

      ' A fixed key filter is used.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTable = New clsDtJobMonitors
          ' Rows with this ID are loaded.
          sdaNCAdapter.Fill(GetDataTable)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors table in datatable format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataTable</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String _
                                          , ByVal scConnection As SqlClient.SqlConnection _
                                          , ByVal stTransaction As SqlClient.SqlTransaction _
                                          , ByVal guidID As Guid _
                                          ) As clsDtJobMonitors
    ' This is a keyed, sorted read inside the caller's transaction.
    GetDataTableSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement holds both the key filter and the sort.
      Dim strStatement As String
      ' The space after @ID separates WHERE from ORDER BY.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "WHERE [ID] = @ID " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new typed table is made for the result.
          GetDataTableSort = New clsDtJobMonitors
          ' Rows are loaded in order.
          sdaNCAdapter.Fill(GetDataTableSort)

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataTable: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

#End Region

#End Region

#End Region

#Region "Dataset"

#Region "Without Transaction"

#Region "Connection String"
  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet() As clsDsJobMonitors
    ' The result is a DataSet, not a lone table. Either Fill completes or an exception is thrown,
    ' so the Nothing default is never returned.
    GetDataSet = Nothing

    ' Errors are wrapped below.
    Try

      ' Every row is read.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command carries the unfiltered SELECT.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the caller.
            GetDataSet = New clsDsJobMonitors
            ' The rows go into the DataSet's table named JobMonitors. Fill creates a table of that
            ' name if the DataSet has none, and otherwise adds rows to the one already present.
            sdaNCAdapter.Fill(GetDataSet, "JobMonitors")

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetDataSet method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsJobMonitors
    ' This is a sorted whole-table read returned as a DataSet.
    GetDataSetSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement includes ORDER BY.
      Dim strStatement As String
      ' A refused sort expression stops the call before any connection is opened.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command carries the sorted SELECT.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetDataSetSort = New clsDsJobMonitors
            ' Sorted rows go into the DataSet table named JobMonitors.
            sdaNCAdapter.Fill(GetDataSetSort, "JobMonitors")

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As clsDsJobMonitors
    ' This is an equality-filtered read returned as a DataSet.
    GetDataSet = Nothing

    ' The @ checks run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name without @.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND; with none, every row is read.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the filtered SELECT.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters are attached to this command.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetDataSet = New clsDsJobMonitors
            ' The matches go into the table named JobMonitors.
            sdaNCAdapter.Fill(GetDataSet, "JobMonitors")
          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobMonitors
    ' This filters by equality and sorts, returning a DataSet.
    GetDataSetSort = Nothing

    ' All checks run inside the Try.
    Try

      ' The statement is built as SELECT, WHERE, then ORDER BY.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The name is trimmed of @ to get the column.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The validated sort is appended after the filter.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the full statement.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters are attached to this command.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetDataSetSort = New clsDsJobMonitors
            ' Rows go into the JobMonitors table in sorted order.
            sdaNCAdapter.Fill(GetDataSetSort, "JobMonitors")

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As clsDsJobMonitors
    ' This is a LIKE-filtered read returned as a DataSet.
    GetDataSetLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the LIKE or = conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' Names must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' String values get LIKE.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='Job%' gives [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the pattern query.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters are attached to this command.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetDataSetLike = New clsDsJobMonitors
            ' The matches go into the table named JobMonitors.
            sdaNCAdapter.Fill(GetDataSetLike, "JobMonitors")
          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobMonitors
    ' This combines LIKE filtering and a checked sort, returning a DataSet.
    GetDataSetLikeSort = Nothing

    ' All checks run inside the Try.
    Try

      ' The statement is built in three parts.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' The pattern comes from the value, and the caller supplies any wildcards.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The sort is appended after the filter, once validated.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the full statement.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters are attached to this command.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetDataSetLikeSort = New clsDsJobMonitors
            ' Sorted matches go into the table named JobMonitors.
            sdaNCAdapter.Fill(GetDataSetLikeSort, "JobMonitors")
          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal guidID As Guid) As clsDsJobMonitors
    ' This is a keyed read returned as a DataSet.
    GetDataSet = Nothing

    ' Errors are wrapped below.
    Try

      ' A fixed key filter is used.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command has a single @ID placeholder.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)
          ' The Guid is bound as a UniqueIdentifier.
          scmNCCommand.Parameters.AddWithValue("@ID", guidID)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetDataSet = New clsDsJobMonitors
            ' The rows for this ID go into the table named JobMonitors, which stays empty when the
            ' ID is unknown.
            sdaNCAdapter.Fill(GetDataSet, "JobMonitors")

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidID As Guid) As clsDsJobMonitors
    ' This is a keyed, sorted read returned as a DataSet.
    GetDataSetSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement holds both the key filter and the sort.
      Dim strStatement As String
      ' The space after @ID separates WHERE from ORDER BY.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "WHERE [ID] = @ID " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the query.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)
          ' The Guid is bound as a UniqueIdentifier.
          scmNCCommand.Parameters.AddWithValue("@ID", guidID)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetDataSetSort = New clsDsJobMonitors
            ' The rows go into the table named JobMonitors.
            sdaNCAdapter.Fill(GetDataSetSort, "JobMonitors")

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecord(ByVal guidID As Guid) As clsDsJobMonitors
    ' This runs the same keyed query as GetDataSet with a guidID and returns the same kind of
    ' DataSet; only its method name in error messages differs.
    GetRecord = Nothing

    ' Errors are wrapped below.
    Try

      ' The statement filters on ID only.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command has a single @ID placeholder.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)
          ' The Guid is bound as a UniqueIdentifier.
          scmNCCommand.Parameters.AddWithValue("@ID", guidID)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetRecord = New clsDsJobMonitors
            ' The record, if any, goes into the table named JobMonitors. Callers read the row from
            ' that table, and an unknown ID leaves it empty.
            sdaNCAdapter.Fill(GetRecord, "JobMonitors")

          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetRecord method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As clsDsJobMonitors
    ' This is an equality-filtered record read returned as a DataSet. Every matching row is
    ' included, not only the first.
    GetRecord = Nothing

    ' The @ checks run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the equality conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name without @.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the filtered query.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters are attached to this command.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetRecord = New clsDsJobMonitors
            ' The matches go into the table named JobMonitors.
            sdaNCAdapter.Fill(GetRecord, "JobMonitors")
          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As clsDsJobMonitors
    ' This is the LIKE record read returned as a DataSet.
    GetRecordLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the LIKE or = conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' Names must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' The caller's wildcards decide how wide the match is.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' A fresh connection is used for this call.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' The connection is opened before Fill.
        SqlConnection.Open()

        ' The command holds the query.
        Using scmNCCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The caller's parameters are attached to this command.
          scmNCCommand.Parameters.AddRange(aspParams)

          ' The adapter runs the query.
          Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

            ' A new DataSet is made for the result.
            GetRecordLike = New clsDsJobMonitors
            ' The matches go into the table named JobMonitors.
            sdaNCAdapter.Fill(GetRecordLike, "JobMonitors")
          End Using
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

#End Region

#Region "Specific Connection"
  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDsJobMonitors
    ' This reads the whole table into a DataSet on the caller's connection.
    GetDataSet = Nothing

    ' Errors are wrapped below.
    Try

      ' Every row is read.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Fill opens scConnection if it is closed and closes it again afterwards.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSet = New clsDsJobMonitors
          ' The rows go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSet, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped, and the connection stays with the caller.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDsJobMonitors
    ' This is a sorted DataSet read on the caller's connection.
    GetDataSetSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement includes ORDER BY.
      Dim strStatement As String
      ' The sort text passes ValidateOrderBy before it is used.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetSort = New clsDsJobMonitors
          ' Sorted rows go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetSort, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal ParamArray aspParams As SqlParameter() _
                                    ) As clsDsJobMonitors
    ' This is an equality-filtered DataSet read on the caller's connection.
    GetDataSet = Nothing

    ' The @ checks run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name without @.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSet = New clsDsJobMonitors
          ' The matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSet, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String _
                                        , ByVal scConnection As SqlClient.SqlConnection _
                                        , ByVal ParamArray aspParams As SqlParameter() _
                                        ) As clsDsJobMonitors
    ' This filters by equality and sorts, into a DataSet, on the caller's connection.
    GetDataSetSort = Nothing

    ' All checks run inside the Try.
    Try

      ' The statement is built in three parts.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The name is trimmed of @ to get the column.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The validated ORDER BY clause is appended last.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetSort = New clsDsJobMonitors
          ' Sorted matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetSort, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection _
                                        , ByVal ParamArray aspParams As SqlParameter() _
                                        ) As clsDsJobMonitors
    ' This is a LIKE-filtered DataSet read on the caller's connection.
    GetDataSetLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' Names must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='Job%' gives [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetLike = New clsDsJobMonitors
          ' The matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetLike, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String _
                                            , ByVal scConnection As SqlClient.SqlConnection _
                                            , ByVal ParamArray aspParams As SqlParameter() _
                                            ) As clsDsJobMonitors
    ' This combines LIKE filtering and a checked sort, into a DataSet, on the caller's connection.
    GetDataSetLikeSort = Nothing

    ' All checks run inside the Try.
    Try

      ' The statement is built in three parts.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' The caller's pattern is used as it is.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The sort is appended after WHERE, once validated.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetLikeSort = New clsDsJobMonitors
          ' Sorted matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetLikeSort, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal guidID As Guid _
                                    ) As clsDsJobMonitors
    ' This is a keyed DataSet read on the caller's connection.
    GetDataSet = Nothing

    ' Errors are wrapped below.
    Try

      ' A fixed key filter is used.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSet = New clsDsJobMonitors
          ' The rows for this ID go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSet, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String _
                                        , ByVal scConnection As SqlClient.SqlConnection _
                                        , ByVal guidID As Guid _
                                        ) As clsDsJobMonitors
    ' This is a keyed, sorted DataSet read on the caller's connection.
    GetDataSetSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement holds both the key filter and the sort.
      Dim strStatement As String
      ' The space after @ID separates WHERE from ORDER BY.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "WHERE [ID] = @ID " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetSort = New clsDsJobMonitors
          ' The rows go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetSort, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection _
                                   , ByVal guidID As Guid _
                                   ) As clsDsJobMonitors
    ' This is the keyed record read on the caller's connection. Its query matches GetDataSet with
    ' a guidID.
    GetRecord = Nothing

    ' Errors are wrapped below.
    Try

      ' The statement filters on ID only.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetRecord = New clsDsJobMonitors
          ' The record goes into the table named JobMonitors, which stays empty when the ID is
          ' unknown.
          sdaNCAdapter.Fill(GetRecord, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetRecord method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection _
                                   , ByVal ParamArray aspParams As SqlParameter() _
                                   ) As clsDsJobMonitors
    ' This is the equality-filtered record read on the caller's connection.
    GetRecord = Nothing

    ' The @ checks run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name without @.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetRecord = New clsDsJobMonitors
          ' Every match goes into the table named JobMonitors, not only the first.
          sdaNCAdapter.Fill(GetRecord, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection _
                                       , ByVal ParamArray aspParams As SqlParameter() _
                                       ) As clsDsJobMonitors
    ' This is the LIKE record read on the caller's connection.
    GetRecordLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' Names must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='Job%' gives [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command runs on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetRecordLike = New clsDsJobMonitors
          ' The matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetRecordLike, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

#End Region

#End Region

#Region "WithTransaction"

#Region "Specific Connection and Transaction"
  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal stTransaction As SqlClient.SqlTransaction _
                                    ) As clsDsJobMonitors
    ' This reads the whole table into a DataSet inside the caller's transaction.
    GetDataSet = Nothing

    ' Errors are wrapped, and the transaction is left alone.
    Try

      ' Every row is read.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' The command is enlisted in stTransaction, which must be running on scConnection.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSet = New clsDsJobMonitors
          ' The rows go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSet, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String _
                                        , ByVal scConnection As SqlClient.SqlConnection _
                                        , ByVal stTransaction As SqlClient.SqlTransaction _
                                        ) As clsDsJobMonitors
    ' This is a sorted DataSet read inside the caller's transaction.
    GetDataSetSort = Nothing

    ' The sort check runs inside the Try.
    Try

      ' The statement includes ORDER BY.
      Dim strStatement As String
      ' The sort text passes ValidateOrderBy before it is used.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors] " & _
            "ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetSort = New clsDsJobMonitors
          ' Sorted rows go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetSort, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal stTransaction As SqlClient.SqlTransaction _
                                    , ByVal ParamArray aspParams As SqlParameter() _
                                    ) As clsDsJobMonitors
    ' This is an equality-filtered DataSet read inside the caller's transaction.
    GetDataSet = Nothing

    ' The @ checks run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name without @.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSet = New clsDsJobMonitors
          ' The matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSet, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String _
                                        , ByVal scConnection As SqlClient.SqlConnection _
                                        , ByVal stTransaction As SqlClient.SqlTransaction _
                                        , ByVal ParamArray aspParams As SqlParameter() _
                                        ) As clsDsJobMonitors
    ' This filters by equality and sorts, into a DataSet, inside the caller's transaction.
    GetDataSetSort = Nothing

    ' All checks run inside the Try.
    Try

      ' The statement is built in three parts.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The name is trimmed of @ to get the column.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The validated sort is appended after the filter.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetSort = New clsDsJobMonitors
          ' Sorted matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetSort, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection _
                                        , ByVal stTransaction As SqlClient.SqlTransaction _
                                        , ByVal ParamArray aspParams As SqlParameter() _
                                        ) As clsDsJobMonitors
    ' This is a LIKE-filtered DataSet read inside the caller's transaction.
    GetDataSetLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' Names must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' The caller's wildcards are used as given.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetLike = New clsDsJobMonitors
          ' The matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetLike, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String _
                                            , ByVal scConnection As SqlClient.SqlConnection _
                                            , ByVal stTransaction As SqlClient.SqlTransaction _
                                            , ByVal ParamArray aspParams As SqlParameter() _
                                            ) As clsDsJobMonitors
    ' This combines LIKE filtering and a checked sort, into a DataSet, inside the caller's
    ' transaction.
    GetDataSetLikeSort = Nothing

    ' All checks run inside the Try.
    Try

      ' The statement is built in three parts.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
            "SELECT [ID], [Name], [IsValid] " & _
            "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' For example, @Name='Job%' gives [Name] LIKE @Name.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' ORDER BY comes last, once validated.
      strStatement += " ORDER BY " & ValidateOrderBy(strOrderBy)

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSetLikeSort = New clsDsJobMonitors
          ' Sorted matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSetLikeSort, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets JobMonitors record(s) in dataset format.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection _
                                    , ByVal stTransaction As SqlClient.SqlTransaction _
                                    , ByVal guidID As Guid _
                                    ) As clsDsJobMonitors
    ' This is a keyed DataSet read inside the caller's transaction, so a row inserted earlier in
    ' the same transaction is found.
    GetDataSet = Nothing

    ' Errors are wrapped below.
    Try

      ' A fixed key filter is used.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetDataSet = New clsDsJobMonitors
          ' The rows for this ID go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetDataSet, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetDataSet: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection _
                                   , ByVal stTransaction As SqlClient.SqlTransaction _
                                   , ByVal guidID As Guid _
                                   ) As clsDsJobMonitors
    ' This is the keyed record read inside the caller's transaction. Its query matches GetDataSet
    ' with a guidID.
    GetRecord = Nothing

    ' Errors are wrapped below.
    Try

      ' The statement filters on ID only.
      Dim strStatement As String = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors] " & _
                  "WHERE [ID] = @ID"

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)
        ' The Guid is bound as a UniqueIdentifier.
        scmNCCommand.Parameters.AddWithValue("@ID", guidID)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetRecord = New clsDsJobMonitors
          ' The record goes into the table named JobMonitors.
          sdaNCAdapter.Fill(GetRecord, "JobMonitors")

        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the GetRecord method name.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection _
                                   , ByVal stTransaction As SqlClient.SqlTransaction _
                                   , ByVal ParamArray aspParams As SqlParameter() _
                                   ) As clsDsJobMonitors
    ' This is the equality-filtered record read inside the caller's transaction.
    GetRecord = Nothing

    ' The @ checks run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter becomes one condition.
      For Each av_param In aspParams
        ' A missing @ is refused.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' The column name is the parameter name without @.
        alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetRecord = New clsDsJobMonitors
          ' Every match goes into the table named JobMonitors.
          sdaNCAdapter.Fill(GetRecord, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Gets a record from the JobMonitors table.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="aspParams">SqlParameters for filtering data. Parameter name should match table column name.</param>
  ''' <returns>JobMonitorsDataSet</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection _
                                       , ByVal stTransaction As SqlClient.SqlTransaction _
                                       , ByVal ParamArray aspParams As SqlParameter() _
                                       ) As clsDsJobMonitors
    ' This is the LIKE record read inside the caller's transaction.
    GetRecordLike = Nothing

    ' The operator choice and the @ check run inside the Try.
    Try

      ' The statement starts unfiltered.
      Dim strStatement As String
      Dim av_param As SqlParameter
      ' This list holds the conditions.
      Dim alistConditions As New List(Of String)

      ' The column list is fixed.
      strStatement = _
                  "SELECT [ID], [Name], [IsValid] " & _
                  "FROM [JobMonitors]"

      ' Each parameter adds one condition.
      For Each av_param In aspParams
        ' Names must begin with @.
        If Not av_param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & av_param.ParameterName)
        ' A String value selects LIKE.
        If TypeOf av_param.Value Is String Then
          ' The pattern comes from the value as it is.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & av_param.ParameterName)
        Else
          ' Other types are compared with =.
          alistConditions.Add("[" & av_param.ParameterName.Trim(New Char() {"@"c}) & "] = " & av_param.ParameterName)
        End If
      Next
      ' Conditions are joined with AND.
      If alistConditions.Count > 0 Then strStatement += " WHERE " & Join(alistConditions.ToArray, " AND ")

      ' The command is enlisted in stTransaction.
      Using scmNCCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The caller's parameters are attached to this command.
        scmNCCommand.Parameters.AddRange(aspParams)

        ' The adapter runs the query.
        Using sdaNCAdapter As New SqlClient.SqlDataAdapter(scmNCCommand)

          ' A new DataSet is made for the result.
          GetRecordLike = New clsDsJobMonitors
          ' The matches go into the table named JobMonitors.
          sdaNCAdapter.Fill(GetRecordLike, "JobMonitors")
        End Using
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped.
      Throw New System.ApplicationException("clsDbJobMonitors.GetRecord: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Function

#End Region

#End Region

#End Region

#End Region

#Region "Delete"

#Region "Without Transaction"

#Region "Connection String"
  ''' <summary>
  ''' Delete a record in the database.
  ''' </summary>
  ''' <param name="guidID"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Delete(ByVal guidID As Guid)

    ' This removes every row whose ID equals guidID. An unknown ID deletes nothing and raises no
    ' error, because the count from ExecuteNonQuery is ignored.
    Try

      ' The statement filters on ID only; the column list and other filters do not apply to a
      ' delete.
      Dim strStatement As String = _
                  "DELETE FROM [JobMonitors] WHERE [ID] = @ID"

      ' A fresh connection is used, so this delete commits on its own.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' ExecuteNonQuery needs the connection to be open.
        SqlConnection.Open()

        ' The command has a single @ID placeholder.
        Using SqlCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)

          ' The Guid is bound as a UniqueIdentifier through AddWithValue.
          SqlCommand.Parameters.AddWithValue("@ID", guidID)

          ' Constraints in the database that refer to this row can make the delete fail, and that
          ' error is wrapped below.
          SqlCommand.ExecuteNonQuery()
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped with the Delete method name.
      Throw New System.ApplicationException("clsDbJobMonitors.Delete: Error deleting data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#Region "Specific Connection"
  ''' <summary>
  ''' Delete a record in the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="guidID"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection _
                           , ByVal guidID As Guid _
                           )

    ' This deletes on the caller's connection, which must already be open because ExecuteNonQuery
    ' does not open it.
    Try

      ' The statement filters on ID only.
      Dim strStatement As String = _
                  "DELETE FROM [JobMonitors] WHERE [ID] = @ID"

      ' The command runs on scConnection without a transaction.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection)

        ' The Guid is bound as a UniqueIdentifier.
        SqlCommand.Parameters.AddWithValue("@ID", guidID)

        ' A closed connection or a pending transaction on scConnection makes this throw, and the
        ' error is wrapped.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped; the connection stays with the caller.
      Throw New System.ApplicationException("clsDbJobMonitors.Delete: Error deleting data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#End Region

#Region "WithTransaction"
  ''' <summary>
  ''' Delete a record in the database.
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="guidID"></param>
  ''' <remarks></remarks>
  Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection _
                           , ByVal stTransaction As SqlClient.SqlTransaction _
                           , ByVal guidID As Guid _
                           )

    ' This deletes inside the caller's transaction. The row is gone for good only when the caller
    ' commits.
    Try

      ' The statement filters on ID only.
      Dim strStatement As String = _
                  "DELETE FROM [JobMonitors] WHERE [ID] = @ID"

      ' The command is enlisted in stTransaction, which must be running on scConnection.
      Using SqlCommand As New SqlClient.SqlCommand(strStatement, scConnection, stTransaction)

        ' The Guid is bound as a UniqueIdentifier.
        SqlCommand.Parameters.AddWithValue("@ID", guidID)

        ' Until commit, the deleted row remains visible to other connections as their isolation
        ' level allows.
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ThreadAbortException As System.Threading.ThreadAbortException
      ' A thread abort is rethrown without being wrapped.
      Throw
    Catch ex As Exception
      ' Errors are wrapped, and no rollback is made.
      Throw New System.ApplicationException("clsDbJobMonitors.Delete: Error deleting data from table ""JobMonitors"": " & ex.Message, ex)
    End Try

  End Sub
#End Region

#End Region

#End Region

#Region "Procedure Specific"

    ''' <summary>
    ''' Check if there are new jobs in the JobMonitors table.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function HasNewJobs() As Boolean
        ' False is the default. It changes only when the count comes back greater than zero.
        HasNewJobs = False

        ' Unlike the generated members, this Try has a single catch, so even a
        ' ThreadAbortException is wrapped here.
        Try

            ' Only rows whose Name is exactly 'Job Added' and whose IsValid is 1 are counted. Rows
            ' with IsValid 0 or NULL do not count. The literal is written into the SQL, so how
            ' Name is compared, including case, follows the column's collation.
            Dim strStatement As String =
                  "SELECT Count([ID]) FROM [JobMonitors] WHERE [Name]='Job Added' AND [IsValid]=1"
            ' This holds the count once it has been converted from the scalar result.
            Dim iCount As Integer

            ' A fresh connection is used for this call.
            Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened before ExecuteScalar.
                SqlConnection.Open()

                ' The command has no parameters because the filter uses literals.
                Using SqlCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)
                    ' ExecuteScalar returns the first column of the first row, which here is the
                    ' COUNT.
                    Dim vta As Object = SqlCommand.ExecuteScalar
                    ' The count is converted only when the scalar is not DBNull.
                    If Not vta Is DBNull.Value Then
                        ' COUNT comes back as an Integer. For example, three matching rows give 3.
                        iCount = CInt(vta)
                        ' Any count of one or more makes the function return True.
                        If iCount > 0 Then HasNewJobs = True
                    End If
                End Using
                ' The connection is closed afterwards.
                SqlConnection.Close()
            End Using

        Catch ex As Exception
            ' Every failure, including a thread abort, is wrapped with the HasNewJobs method name.
            Throw New System.ApplicationException("clsDbJobMonitors.HasNewJobs: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
        End Try

    End Function

  ''' <summary>
  ''' Updates IsValid status of all new jobs in the JobMonitors table.
  ''' </summary>
  ''' <param name="blnIsValid"></param>
  ''' <remarks></remarks>
  Friend Shared Sub UpdateNewJobsStatus(ByVal blnIsValid As Boolean)
    ' This sets IsValid on every 'Job Added' row at once, whatever value each row had before.
    ' HasNewJobs counts only rows with IsValid=1, so passing False makes it return False until
    ' some 'Job Added' row has IsValid 1 again, and passing True makes every such row count.
    Try

      ' The WHERE clause matches on Name alone, so rows of any IsValid value, including NULL, are
      ' overwritten.
      Dim strStatement As String =
              "UPDATE [JobMonitors] SET [IsValid]=@IsValid WHERE [Name]='Job Added'"

      ' A fresh connection is used, so the change commits at once.
      Using SqlConnection As New SqlClient.SqlConnection(g_strConnectionString)
        ' ExecuteNonQuery needs an open connection.
        SqlConnection.Open()
        ' The command holds the update.
        Using SqlCommand As New SqlClient.SqlCommand(strStatement, SqlConnection)
          ' The SqlParameter constructor that takes a value infers the type from the value, so a
          ' Boolean is sent as bit.
          SqlCommand.Parameters.Add(New SqlClient.SqlParameter("@IsValid", blnIsValid))
          ' The number of rows changed is not returned; zero 'Job Added' rows is not an error.
          SqlCommand.ExecuteNonQuery()
        End Using
        ' The connection is closed afterwards.
        SqlConnection.Close()
      End Using

    Catch ex As Exception
      ' Every failure, including a thread abort, is wrapped with the UpdateNewJobsStatus method
      ' name.
      Throw New System.ApplicationException("clsDbJobMonitors.UpdateNewJobsStatus: Error retrieving data from table ""JobMonitors"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Accepts only a list of column names, each optionally followed by ASC or DESC.
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <returns>The unchanged sort expression.</returns>
  ''' <remarks></remarks>
  Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
    ' Nothing skips the check and is returned as it came.
    If strOrderBy IsNot Nothing AndAlso Not IsOrderByList(strOrderBy) Then
      ' This is thrown before any SQL is sent. Every caller builds its statement inside its Try,
      ' so the caller receives this wrapped in an ApplicationException.
      Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
    End If
    ' The expression is returned unchanged, not quoted or rebuilt, so the text that passes the
    ' check is exactly what goes after ORDER BY.
    Return strOrderBy
  End Function

  ''' <summary>
  ''' True when strOrderBy is a list of sort terms. The JobBoardStatus and PaintMixers sort checks
  ''' use it too.
  ''' </summary>
  Friend Shared Function IsOrderByList(ByVal strOrderBy As String) As Boolean
    ' One sort term is a word in optional brackets, followed by any number of dot-separated words,
    ' then optional whitespace and ASC or DESC. \w matches letters, digits and underscore, so
    ' [JobMonitors].[Name] desc, Name and 2 are all terms, while LEN(Name), Name-1 and Name; are
    ' not. For example, 'Name DESC, [ID]' matches as two terms.
    Const strTerm As String = "\[?\w+\]?(\.\[?\w+\]?)*(\s+(ASC|DESC))?"
    ' The whole string must be such terms separated by commas, with only whitespace around them.
    ' An empty or blank string fails because a term needs at least one word character. IgnoreCase
    ' lets "asc" and "Desc" through.
    Return Regex.IsMatch(strOrderBy, "^\s*" & strTerm & "(\s*,\s*" & strTerm & ")*\s*$", RegexOptions.IgnoreCase)
  End Function

#End Region

#End Region

#Region "Table Structures"

  ''' <summary>
  ''' This is the typed table that every read fills. It fixes three columns, ID, Name and IsValid,
  ''' creates rows as clsDrJobMonitors, and raises typed change events.
  ''' </summary>
  Friend Class clsDtJobMonitors
    Inherits TypedTableBase(Of clsDrJobMonitors)

    ''' <summary>
    ''' These fields cache the column objects so that typed row properties need no lookup by name.
    ''' InitClass sets them for a new table, and InitVars rebinds them after Clone or
    ''' deserialization.
    ''' </summary>
    Private m_dcID As DataColumn
    ''' <summary>
    ''' This caches the Name column, which allows NULL.
    ''' </summary>
    Private m_dcName As DataColumn
    ''' <summary>
    ''' This caches the IsValid column, which allows NULL.
    ''' </summary>
    Private m_dcIsValid As DataColumn

    ''' <summary>
    ''' This constructor is used by every read and by CreateInstance.
    ''' </summary>
    Public Sub New()
      ' The base constructor runs first so the table is in a valid state before its columns are
      ' added.
      MyBase.New()
      ' The table is named JobMonitors, the same name the DataSet reads pass to Fill.
      Me.TableName = "JobMonitors"
      ' BeginInit and EndInit bracket the column setup so that the table finishes its
      ' initialization once, after all three columns exist.
      Me.BeginInit()
      ' The three typed columns are created here, in the order ID, Name, IsValid that
      ' AddJobMonitorsRow depends on.
      Me.InitClass()
      ' Initialization ends once the columns are in place.
      Me.EndInit()
    End Sub

    ''' <summary>
    ''' This copies table-level settings from another DataTable. It reads table.DataSet, so the
    ''' source table must belong to a DataSet. It creates no columns and does not set the cached
    ''' column fields.
    ''' </summary>
    Friend Sub New(ByVal table As DataTable)
      ' The source table's name is kept.
      Me.TableName = table.TableName
      ' Case sensitivity is copied only when the source table overrides its DataSet's setting.
      If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
        ' The table-level override is copied.
        Me.CaseSensitive = table.CaseSensitive
      End If
      ' The Locale is copied only when it differs from the DataSet's; the two are compared by
      ' their string names.
      If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
        ' The table-level culture is copied.
        Me.Locale = table.Locale
      End If
      ' The Namespace is copied only when it differs from the DataSet's.
      If (table.Namespace <> table.DataSet.Namespace) Then
        ' The table-level namespace is copied.
        Me.Namespace = table.Namespace
      End If
      ' The prefix and the minimum capacity are always copied.
      Me.Prefix = table.Prefix
      ' The minimum capacity is the number of rows the table reserves space for.
      Me.MinimumCapacity = table.MinimumCapacity
    End Sub

    ''' <summary>
    ''' This serialization constructor lets a table be rebuilt from serialized data.
    ''' </summary>
    Protected Sub New( _
                ByVal info As SerializationInfo, _
                ByVal context As StreamingContext)
      ' The base constructor restores the columns and rows from info.
      MyBase.New(info, context)
      ' The cached column fields are rebound to the restored columns by name, because InitClass
      ' does not run on this path.
      Me.InitVars()
    End Sub

    ''' <summary>
    ''' This returns the cached ID column that the typed row uses for its key.
    ''' </summary>
    Public ReadOnly Property IDColumn() As DataColumn
      Get
        ' The value is Nothing if the fields have not been bound.
        Return Me.m_dcID
      End Get
    End Property

    ''' <summary>
    ''' This returns the cached Name column.
    ''' </summary>
    Public ReadOnly Property NameColumn() As DataColumn
      Get
        ' This is the field set by InitClass or InitVars.
        Return Me.m_dcName
      End Get
    End Property

    ''' <summary>
    ''' This returns the cached IsValid column.
    ''' </summary>
    Public ReadOnly Property IsValidColumn() As DataColumn
      Get
        ' This is the field set by InitClass or InitVars.
        Return Me.m_dcIsValid
      End Get
    End Property

    ''' <summary>
    ''' This gives the number of rows currently in the table, including any marked deleted but not
    ''' yet accepted.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
      Get
        ' This reads Rows.Count directly.
        Return Me.Rows.Count
      End Get
    End Property

    ''' <summary>
    ''' This is the default indexer: table(0) returns the first row already cast to
    ''' clsDrJobMonitors.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrJobMonitors
      Get
        ' An index outside the range of rows throws from the Rows collection, and the cast
        ' succeeds because every row is made by NewRowFromBuilder.
        Return CType(Me.Rows(index), clsDrJobMonitors)
      End Get
    End Property

    ''' <summary>
    ''' This event is raised before a row changes, after the base DataTable's own RowChanging
    ''' handlers.
    ''' </summary>
    Public Event JobMonitorsRowChanging As JobMonitorsRowChangeEventHandler

    ''' <summary>
    ''' This event is raised after a row changes.
    ''' </summary>
    Public Event JobMonitorsRowChanged As JobMonitorsRowChangeEventHandler

    ''' <summary>
    ''' This event is raised before a row is deleted.
    ''' </summary>
    Public Event JobMonitorsRowDeleting As JobMonitorsRowChangeEventHandler

    ''' <summary>
    ''' This event is raised after a row is deleted.
    ''' </summary>
    Public Event JobMonitorsRowDeleted As JobMonitorsRowChangeEventHandler

    ''' <summary>
    ''' This adds a row built earlier, for example with NewJobMonitorsRow.
    ''' </summary>
    Public Overloads Sub AddJobMonitorsRow(ByVal row As clsDrJobMonitors)
      ' The row must have been made by this table; adding a row from another table throws.
      Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' This builds and adds a row from three values. IsValid is a plain Boolean here, so a NULL
    ''' IsValid cannot be added through this overload.
    ''' </summary>
    Public Overloads Function AddJobMonitorsRow(ByVal ID As System.Guid, ByVal Name As String, ByVal IsValid As Boolean) As clsDrJobMonitors
      ' NewRow calls NewRowFromBuilder, so the cast to the typed row succeeds.
      Dim drJobMonitors As clsDrJobMonitors = CType(Me.NewRow, clsDrJobMonitors)
      ' The values must follow the column order set in InitClass: ID, Name, IsValid.
      Dim av_columnValues() As Object = New Object() {ID, Name, IsValid}
      ' ItemArray sets all three columns in one assignment.
      drJobMonitors.ItemArray = av_columnValues
      ' The row joins the table and raises the change events.
      Me.Rows.Add(drJobMonitors)
      ' The added row is returned so the caller can keep working with it.
      Return drJobMonitors
    End Function

    ''' <summary>
    ''' This override makes Clone return a typed table whose column fields are bound.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
      ' The base Clone builds the copy through CreateInstance, so the result is a
      ' clsDtJobMonitors.
      Dim ds_cloned As clsDtJobMonitors = CType(MyBase.Clone, clsDtJobMonitors)
      ' InitVars points the cached fields at the clone's own columns, looked up by name.
      Call ds_cloned.InitVars()
      ' The clone is returned with its schema but without rows.
      Return ds_cloned
    End Function

    ''' <summary>
    ''' DataTable calls this whenever it needs a new table of the same type, for example in Clone.
    ''' </summary>
    Protected Overrides Function CreateInstance() As DataTable
      ' The full constructor runs, so the new table gets the three typed columns.
      Return New clsDtJobMonitors()
    End Function

    ''' <summary>
    ''' This rebinds the cached column fields by name. It is used after Clone and after
    ''' deserialization.
    ''' </summary>
    Friend Sub InitVars()
      ' If the table has no column named ID, the field becomes Nothing.
      Me.m_dcID = MyBase.Columns("ID")
      ' This looks up the Name column by name.
      Me.m_dcName = MyBase.Columns("Name")
      ' This looks up the IsValid column by name.
      Me.m_dcIsValid = MyBase.Columns("IsValid")
    End Sub

    ''' <summary>
    ''' This creates the three columns with their types and null rules.
    ''' </summary>
    Private Sub InitClass()
      ' ID holds a Guid, matching the uniqueidentifier that the SQL binds.
      Me.m_dcID = New DataColumn("ID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
      ' ID may not be NULL, so setting a row's ID to DBNull or filling a NULL ID throws.
      Me.m_dcID.AllowDBNull = False
      ' The ID column is added first, as position 0.
      MyBase.Columns.Add(Me.m_dcID)
      ' Name holds a String.
      Me.m_dcName = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
      ' Name may be NULL, matching the DBNull that Insert and Update send for Nothing.
      Me.m_dcName.AllowDBNull = True
      ' The Name column is added second, as position 1.
      MyBase.Columns.Add(Me.m_dcName)
      ' IsValid holds a Boolean.
      Me.m_dcIsValid = New DataColumn("IsValid", GetType(Boolean), Nothing, System.Data.MappingType.Element)
      ' IsValid may be NULL, matching a Nullable(Of Boolean) that has no value.
      Me.m_dcIsValid.AllowDBNull = True
      ' The IsValid column is added third, as position 2.
      MyBase.Columns.Add(Me.m_dcIsValid)
    End Sub

    ''' <summary>
    ''' This returns a new detached row; it is not in the table until it is added.
    ''' </summary>
    Public Function NewJobMonitorsRow() As clsDrJobMonitors
      ' The cast succeeds because NewRow goes through NewRowFromBuilder.
      Return CType(Me.NewRow, clsDrJobMonitors)
    End Function

    ''' <summary>
    ''' DataTable calls this for every row it creates, including those Fill adds. It is what lets
    ''' the reads DirectCast rows to clsDrJobMonitors.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
      ' The builder is passed to the typed row's constructor.
      Return New clsDrJobMonitors(builder)
    End Function

    ''' <summary>
    ''' This tells the base table which row type it holds.
    ''' </summary>
    Protected Overrides Function GetRowType() As System.Type
      ' This is the typed row class.
      Return GetType(clsDrJobMonitors)
    End Function

    ''' <summary>
    ''' These four overrides call the base handler first, so the standard RowChanged event fires
    ''' before the typed one.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
      ' The base implementation raises the untyped RowChanged event.
      MyBase.OnRowChanged(e)
      ' JobMonitorsRowChangedEvent is the delegate that VB generates for the event, and it is
      ' Nothing when no handler is attached. The check avoids building event arguments when no one
      ' is listening.
      If (Not (Me.JobMonitorsRowChangedEvent) Is Nothing) Then
        ' The row is cast to the typed row and wrapped together with the action.
        RaiseEvent JobMonitorsRowChanged(Me, New clsDtJobMonitorsRowChangeEventArgs(CType(e.Row, clsDrJobMonitors), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' This override raises the typed event before a row changes.
    ''' </summary>
    Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
      ' The base handler runs first.
      MyBase.OnRowChanging(e)
      ' Event arguments are built only when a handler is attached.
      If (Not (Me.JobMonitorsRowChangingEvent) Is Nothing) Then
        ' The typed row and the action are passed to the handlers.
        RaiseEvent JobMonitorsRowChanging(Me, New clsDtJobMonitorsRowChangeEventArgs(CType(e.Row, clsDrJobMonitors), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' This override raises the typed event after a row is deleted.
    ''' </summary>
    Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
      ' The base handler runs first.
      MyBase.OnRowDeleted(e)
      ' Event arguments are built only when a handler is attached.
      If (Not (Me.JobMonitorsRowDeletedEvent) Is Nothing) Then
        ' The deleted row is passed as it is; reading its current values at this point throws,
        ' because they are deleted.
        RaiseEvent JobMonitorsRowDeleted(Me, New clsDtJobMonitorsRowChangeEventArgs(CType(e.Row, clsDrJobMonitors), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' This override raises the typed event before a row is deleted.
    ''' </summary>
    Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
      ' The base handler runs first.
      MyBase.OnRowDeleting(e)
      ' Event arguments are built only when a handler is attached.
      If (Not (Me.JobMonitorsRowDeletingEvent) Is Nothing) Then
        ' The row is still readable at this point.
        RaiseEvent JobMonitorsRowDeleting(Me, New clsDtJobMonitorsRowChangeEventArgs(CType(e.Row, clsDrJobMonitors), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' This detaches a row from the table for good, instead of marking it deleted.
    ''' </summary>
    Public Sub RemoveJobMonitorsRow(ByVal row As clsDrJobMonitors)
      ' Rows.Remove drops the row without keeping a deleted version, so a later database update
      ' would not see it.
      Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' This is the signature of the four typed row events.
    ''' </summary>
    Public Delegate Sub JobMonitorsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtJobMonitorsRowChangeEventArgs)

  End Class

  ''' <summary>
  ''' This is the typed row that every read returns. Its properties read and write the parent
  ''' table's cached columns.
  ''' </summary>
  Friend Class clsDrJobMonitors : Inherits DataRow

    ''' <summary>
    ''' The parent table is kept so that the property getters can use its cached column fields.
    ''' </summary>
    Private m_dtJobMonitors As clsDtJobMonitors

    ''' <summary>
    ''' Only NewRowFromBuilder constructs this row, because a DataRowBuilder comes only from the
    ''' table.
    ''' </summary>
    Friend Sub New(ByVal rb As DataRowBuilder)
      ' The base constructor attaches the row to its table.
      MyBase.New(rb)
      ' The cast holds because only clsDtJobMonitors creates these rows.
      Me.m_dtJobMonitors = CType(Me.Table, clsDtJobMonitors)
    End Sub

    ''' <summary>
    ''' This returns the row's key as a Guid.
    ''' </summary>
    Public Property ID() As Guid
      Get
        ' This reads the value through the cached ID column.
        Dim objID As System.Object = Me(Me.m_dtJobMonitors.IDColumn)
        ' The Nothing case returns a default Guid.
        If objID Is Nothing Then
          ' Nothing converted to a Guid is the default Guid.
          Return Nothing
        Else
          ' The stored value is cast to Guid.
          Return CType(objID, Guid)
        End If
      End Get
      Set(ByVal value As Guid)
        ' Writing the key changes it only in memory; nothing is saved until an Update or Insert
        ' call.
        Me(Me.m_dtJobMonitors.IDColumn) = value
      End Set
    End Property

    ''' <summary>
    ''' This reads Name as a String. A NULL value throws, so call IsNameNull before reading.
    ''' </summary>
    Public Property Name() As String
      Get
        ' A failed cast is turned into a typed exception.
        Try
          ' DBNull cannot be cast to String, so a NULL Name throws InvalidCastException here.
          Return CType(Me(Me.m_dtJobMonitors.NameColumn), String)
        Catch e As InvalidCastException
          ' The exception says the value was DBNull and keeps the cast failure as its inner
          ' exception.
          Throw New StrongTypingException("The value for column 'Name' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As String)
        ' A String is written as it is; to store NULL, use SetNameNull.
        Me(Me.m_dtJobMonitors.NameColumn) = value
      End Set
    End Property

    ''' <summary>
    ''' Calling this before Name avoids the exception on NULL.
    ''' </summary>
    Public Function IsNameNull() As Boolean
      ' This checks the cached Name column for DBNull.
      Return Me.IsNull(Me.m_dtJobMonitors.NameColumn)
    End Function

    ''' <summary>
    ''' This writes DBNull to Name so the column is NULL in memory.
    ''' </summary>
    Public Sub SetNameNull()
      ' Convert.DBNull is the same value as DBNull.Value.
      Me(Me.m_dtJobMonitors.NameColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' This reads IsValid as a Boolean. A NULL value throws, so call IsIsValidNull first.
    ''' </summary>
    Public Property IsValid() As Boolean
      Get
        ' A failed cast is turned into a typed exception.
        Try
          ' DBNull cannot be cast to Boolean, so a NULL IsValid throws here.
          Return CType(Me(Me.m_dtJobMonitors.IsValidColumn), Boolean)
        Catch e As InvalidCastException
          ' The exception keeps the cast failure as its inner exception.
          Throw New StrongTypingException("The value for column 'IsValid' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        ' The value is written to the IsValid column.
        Me(Me.m_dtJobMonitors.IsValidColumn) = value
      End Set
    End Property

    ''' <summary>
    ''' Calling this before IsValid avoids the exception on NULL.
    ''' </summary>
    Public Function IsIsValidNull() As Boolean
      ' This checks the cached IsValid column for DBNull.
      Return Me.IsNull(Me.m_dtJobMonitors.IsValidColumn)
    End Function

    ''' <summary>
    ''' This writes DBNull to IsValid.
    ''' </summary>
    Public Sub SetIsValidNull()
      ' IsValid becomes NULL in memory.
      Me(Me.m_dtJobMonitors.IsValidColumn) = System.Convert.DBNull
    End Sub
  End Class

  ''' <summary>
  ''' These event arguments carry the typed row and the change action for the four table events.
  ''' </summary>
  Friend Class clsDtJobMonitorsRowChangeEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' This is the row the event concerns.
    ''' </summary>
    Private eventRow As clsDrJobMonitors
    ''' <summary>
    ''' This records what happened to the row, such as Add, Change or Delete.
    ''' </summary>
    Private eventAction As DataRowAction

    ''' <summary>
    ''' Both values are set once here and can only be read afterwards.
    ''' </summary>
    Public Sub New(ByVal row As clsDrJobMonitors, ByVal action As DataRowAction)
      ' The base EventArgs constructor runs first.
      MyBase.New()
      ' The row is stored by reference, not copied.
      Me.eventRow = row
      ' The action is stored.
      Me.eventAction = action
    End Sub

    ''' <summary>
    ''' This returns the row the event concerns.
    ''' </summary>
    Public ReadOnly Property Row() As clsDrJobMonitors
      Get
        ' This is the stored row reference.
        Return Me.eventRow
      End Get
    End Property

    ''' <summary>
    ''' This returns the DataRowAction that raised the event.
    ''' </summary>
    Public ReadOnly Property Action() As DataRowAction
      Get
        ' This is the stored action.
        Return Me.eventAction
      End Get
    End Property
  End Class

#End Region

End Class
