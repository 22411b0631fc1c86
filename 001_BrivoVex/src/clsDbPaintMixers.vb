Friend NotInheritable Class clsDbPaintMixers

   ''' <summary>
   ''' Checks an ORDER BY fragment before it is pasted into the SQL text unchanged, because column
   ''' names and sort directions can't be sent as parameters. Only a comma-separated list of column
   ''' names, each optionally in brackets, dotted and followed by ASC or DESC, passes. For example,
   ''' "[LastName] DESC, [FirstName]" is accepted, while any expression containing a quote,
   ''' semicolon, hyphen, parenthesis or a further word such as "LastName DROP" throws.
   ''' </summary>
   Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
      ' Null or empty skips the check and is returned unchanged. The Sort callers would then end
      ' their statement with a bare "ORDER BY ", so they need a non-empty expression.
      If Not String.IsNullOrEmpty(strOrderBy) AndAlso Not clsDbJobMonitors.IsOrderByList(strOrderBy) Then
         ' This throw happens inside the calling method's Try, so the caller receives it wrapped
         ' again in that method's own ApplicationException.
         Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
      End If
      ' The checked text comes back unaltered, so each Sort method splices the call straight into
      ' its concatenation, as in "... ORDER BY " & SafeOrderBy(strOrderBy), and the server sees
      ' the column names exactly as the caller wrote them.
      Return strOrderBy
   End Function

   ''' <summary>
   ''' Inserts a row on a connection opened from g_strConnectionString and returns the new ID.
   ''' Nothing for either name, or an IsActive without a value, stores NULL.
   ''' </summary>
   Friend Shared Function Insert(ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean)) As System.Guid
      ' One Try covers building the SQL, opening the connection and executing, so a bad connection
      ' string, an unreachable server and a rejected row all end in the same wrapped
      ' ApplicationException.
      Try
         ' The four placeholders must match the four parameter names added below exactly, because
         ' SqlClient binds parameters by name, not by position. Renaming only one side makes the
         ' server report an undeclared variable.
         Dim strSQL As String = "INSERT INTO [PaintMixers] ([ID], [FirstName], [LastName], [IsActive]) VALUES (@ID, @FirstName, @LastName, @IsActive)"

         ' The key is created on the client so it can be returned without reading it back from the
         ' server.
         Dim guidID As Guid = System.Guid.NewGuid()

         ' A new SqlConnection is made for each call. SqlClient pools connections by default, so
         ' Open usually hands back an idle pooled connection for the same connection string rather
         ' than logging in again.
         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            ' ExecuteNonQuery needs this, because unlike a data adapter's Fill it does not open a
            ' closed connection. A wrong connection string or an unreachable server throws here,
            ' before any parameter is built.
            scConnection.Open()

            ' The command is disposed at its End Using, before the connection is closed, and it
            ' never outlives this call.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' The type is set explicitly as UniqueIdentifier rather than inferred. The
               ' single-ID select methods leave that inference to AddWithValue.
               scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
               ' A parameter whose Value is Nothing counts as not supplied, and the server then
               ' reports a missing parameter. Mapping Nothing to DBNull.Value stores SQL NULL
               ' instead.
               If strFirstName Is Nothing Then
                  ' No size is given, so SqlClient sizes the NVarChar parameter from the value it
                  ' carries. For DBNull.Value there is nothing to size.
                  scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
               Else
                  ' Only Nothing becomes NULL. An empty string is a value, so "" is stored as an
                  ' empty string, and IsFirstNameNull on a row read back returns False.
                  scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
               End If

               If strLastName Is Nothing Then
                  ' This follows the same rule as FirstName. Nothing for LastName gives NULL,
                  ' which the typed table's LastName column accepts because its AllowDBNull is
                  ' True.
                  scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
               Else
                  ' There is no length check here. Any limit on LastName is enforced by the column
                  ' definition on the server, and a rejection arrives through the Catch below.
                  scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
               End If

               ' A Nullable without a value stores NULL. A value of True or False is sent as bit 1
               ' or 0.
               If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
                  ' In VB, "Is Nothing" on a Nullable is already true exactly when HasValue is
                  ' False, so both parts of this condition test the same thing.
                  scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
               Else
                  ' Boxing a Nullable that has a value yields the plain Boolean, so the
                  ' parameter's Value is a Boolean, not a Nullable.
                  scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
               End If

               ' The returned row count, 1 for a successful insert, is not used. Failure is
               ' signalled only by an exception.
               scCommand.ExecuteNonQuery()
            End Using

            ' End Using also closes the connection, including when an exception is thrown. This
            ' line only closes it earlier on the success path.
            scConnection.Close()
         End Using

         ' This line is reached only after ExecuteNonQuery succeeded, so a caller never gets back
         ' an ID for which no row was written. No transaction is involved, so the row is already
         ' committed.
         Return guidID
      Catch tae As System.Threading.ThreadAbortException
         ' The runtime raises a ThreadAbortException again at the end of any catch block, so
         ' wrapping it would not stop the abort. Rethrowing it as is keeps its own type visible to
         ' the caller.
         Throw
      Catch ex As Exception
         ' Adds the method and table name and keeps the original exception as InnerException.
         ' Callers therefore see only ApplicationException, for example for a key or constraint
         ' violation.
         Throw New ApplicationException("clsDbPaintMixers.Insert: Error inserting record to table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' Same as the Insert above, but the caller chooses the ID, so nothing is returned.
   ''' </summary>
   Friend Shared Sub Insert(ByVal guidID As System.Guid, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))
      ' The flow is the same as in the generating Insert: build the SQL, open, add parameters,
      ' execute, close. The caller's Guid is not checked against existing rows, so a clash shows
      ' up only as the server's error, wrapped below.
      Try
         ' The statement text is identical to the generating overload. The two differ only in
         ' where the value for @ID comes from.
         Dim strSQL As String = "INSERT INTO [PaintMixers] ([ID], [FirstName], [LastName], [IsActive]) VALUES (@ID, @FirstName, @LastName, @IsActive)"

         ' With no transaction on this private connection, the statement runs in autocommit mode,
         ' so the row is permanent once ExecuteNonQuery returns.
         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' The Guid is written as given. Nothing here tells a reused value from a new one.
               scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
               If strFirstName Is Nothing Then
                  scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
               Else
                  scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
               End If

               If strLastName Is Nothing Then
                  scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
               Else
                  scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
               End If

               If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
                  scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
               Else
                  scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
               End If

               ' This runs on the method's own connection with no Transaction set, so nothing the
               ' caller has pending on another connection covers this insert.
               scCommand.ExecuteNonQuery()
            End Using

            ' Close returns the physical connection to the pool at once. The Dispose at End Using
            ' after it has nothing left to release.
            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         ' Thread aborts pass through unwrapped, as in every method of this class except
         ' GetPaintMixers, which has only a general Catch.
         Throw
      Catch ex As Exception
         ' The message text is the same as in the other Insert overloads, so the error alone does
         ' not show which overload ran. The original exception is in InnerException.
         Throw New ApplicationException("clsDbPaintMixers.Insert: Error inserting record to table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Runs on the caller's connection, which must already be open because ExecuteNonQuery doesn't
   ''' open it, and the connection is left open. If that connection has a pending local transaction,
   ''' SqlClient refuses a command without it, so use the transaction overload in that case.
   ''' </summary>
   Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean)) As System.Guid
      ' There is no connection Using here. The caller owns scConnection, and this method neither
      ' opens, closes nor disposes it, so the caller can run several statements on the same
      ' connection in a row.
      Try
         Dim strSQL As String = "INSERT INTO [PaintMixers] ([ID], [FirstName], [LastName], [IsActive]) VALUES (@ID, @FirstName, @LastName, @IsActive)"

         ' The ID is generated before the command exists, so the same value is both sent as @ID
         ' and returned.
         Dim guidID As Guid = System.Guid.NewGuid()

         ' Only the command is disposed at End Using. scConnection stays open for the caller's
         ' next statement.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
            If strFirstName Is Nothing Then
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
            End If

            If strLastName Is Nothing Then
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
            End If

            If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
            End If

            ' A closed scConnection makes this throw InvalidOperationException, which the Catch
            ' below wraps just like a server error.
            scCommand.ExecuteNonQuery()
         End Using

         ' Without a transaction on scConnection, the row is committed in autocommit mode by the
         ' time this value is returned.
         Return guidID
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The failure path doesn't touch the caller's connection either, so it stays in whatever
         ' state the error left it.
         Throw New ApplicationException("clsDbPaintMixers.Insert: Error inserting record to table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' Inserts with a caller-chosen ID on the caller's open connection, which stays open.
   ''' </summary>
   Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))
      ' This overload uses a caller-chosen ID on a caller-owned connection. The command is
      ' disposed here; the connection is not.
      Try
         Dim strSQL As String = "INSERT INTO [PaintMixers] ([ID], [FirstName], [LastName], [IsActive]) VALUES (@ID, @FirstName, @LastName, @IsActive)"

         ' The command is built with no transaction. If scConnection has a pending local
         ' transaction, ExecuteNonQuery fails and the failure is wrapped below; the transaction
         ' overloads exist for that case.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
            If strFirstName Is Nothing Then
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
            End If

            If strLastName Is Nothing Then
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
            End If

            If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
            End If

            ' When the connection has no transaction, this executes immediately in autocommit
            ' mode, so there is nothing to commit afterwards.
            scCommand.ExecuteNonQuery()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The wrapped message is the same for all six Insert overloads. Read InnerException for
         ' the underlying error.
         Throw New ApplicationException("clsDbPaintMixers.Insert: Error inserting record to table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Enlists the command in stTransaction, which must belong to scConnection and still be active.
   ''' The row is only permanent once the caller commits, and nothing here commits or rolls back.
   ''' </summary>
   Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean)) As System.Guid
      ' This overload uses neither g_strConnectionString nor Open. The connection and the
      ' transaction are supplied by the caller and remain the caller's.
      Try
         Dim strSQL As String = "INSERT INTO [PaintMixers] ([ID], [FirstName], [LastName], [IsActive]) VALUES (@ID, @FirstName, @LastName, @IsActive)"

         ' The ID is fixed before execution, so the caller can use it for related writes in the
         ' same transaction before committing.
         Dim guidID As Guid = System.Guid.NewGuid()

         ' The three-argument constructor sets the command's Transaction. SqlClient requires it
         ' when the connection has a pending local transaction, and a transaction belonging to a
         ' different connection makes ExecuteNonQuery throw.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
            If strFirstName Is Nothing Then
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
            End If

            If strLastName Is Nothing Then
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
            End If

            If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
            End If

            ' Under SQL Server's default READ COMMITTED isolation, other sessions don't see this
            ' row until the caller commits.
            scCommand.ExecuteNonQuery()
         End Using

         ' The ID is meaningful only after a commit. If the caller rolls back, no row carries it.
         Return guidID
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Nothing here rolls back on error. The transaction is left in whatever state the server
         ' left it, and deciding what to do next is the caller's job.
         Throw New ApplicationException("clsDbPaintMixers.Insert: Error inserting record to table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' Inserts with a caller-chosen ID inside the caller's transaction. Committing or rolling back
   ''' is left to the caller.
   ''' </summary>
   Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))
      ' The connection and transaction pair works as in the generating transaction overload. Only
      ' the source of the ID differs.
      Try
         Dim strSQL As String = "INSERT INTO [PaintMixers] ([ID], [FirstName], [LastName], [IsActive]) VALUES (@ID, @FirstName, @LastName, @IsActive)"

         ' stTransaction must still be active and belong to scConnection, or execution throws
         ' before anything is written.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
            If strFirstName Is Nothing Then
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
            End If

            If strLastName Is Nothing Then
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
            End If

            If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
            End If

            ' The insert becomes part of the caller's unit of work. A later rollback removes it
            ' together with the transaction's other changes.
            scCommand.ExecuteNonQuery()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' No rollback happens here on failure. The caller's own Catch must decide.
         Throw New ApplicationException("clsDbPaintMixers.Insert: Error inserting record to table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Overwrites all three columns of the row with the given ID. Nothing, or an IsActive without a
   ''' value, writes NULL, so pass the current values for fields that must stay. If no row has this
   ''' ID, nothing changes and no error is raised, because the affected-row count is not checked.
   ''' </summary>
   Friend Shared Sub Update(ByVal guidID As System.Guid, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))
      ' This runs in autocommit mode on its own connection, so the three columns change together
      ' in one statement for each row whose ID equals guidID.
      Try
         ' ID appears only in the WHERE clause, so this statement never changes the key itself.
         Dim strSQL As String = "UPDATE [PaintMixers] SET [FirstName] = @FirstName, [LastName] = @LastName, [IsActive] = @IsActive WHERE [ID] = @ID"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' Here @ID feeds the WHERE clause, while the other three parameters feed the SET
               ' list.
               scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
               If strFirstName Is Nothing Then
                  scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
               Else
                  ' An empty string overwrites FirstName with "", not NULL. Only Nothing writes
                  ' NULL.
                  scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
               End If

               If strLastName Is Nothing Then
                  scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
               Else
                  scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
               End If

               If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
                  scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
               Else
                  ' Passing the row's current IsActive keeps it. Passing a Nullable without a
                  ' value clears it to NULL, even if it was 1 before.
                  scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
               End If

               scCommand.ExecuteNonQuery()
            End Using

            ' This closes the connection early on success. End Using closes it on the failure path
            ' too.
            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' A constraint or type error from the server arrives here and is wrapped with the Update
         ' method name.
         Throw New ApplicationException("clsDbPaintMixers.Update: Error updating record in table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   Friend Shared Sub Update(ByVal guidID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
      ' The name check runs inside this Try, so a name without '@' reaches the caller as an
      ' ApplicationException wrapped in a second one that carries the Update prefix.
      Try
         ' Holds one SET assignment per parameter, in the order the parameters were passed.
         Dim lstParams As New List(Of String)
         ' At least one parameter is needed. An empty array leaves "SET  WHERE" in the statement,
         ' which the server rejects.
         For Each spParam As SqlClient.SqlParameter In aspParams
            ' The same name supplies both the bracketed column and the placeholder, so a name
            ' without '@' could not match a placeholder. It is refused before any SQL is sent.
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' TrimStart removes only leading '@' characters. For example, "@FirstName" becomes
               ' "[FirstName] = @FirstName".
               lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam

         ' Column names come from the parameter names without being checked against the table. A
         ' name that is not a PaintMixers column fails on the server as an invalid column name.
         Dim strSQL As String = "UPDATE [PaintMixers] SET " & String.Join(", ", lstParams.ToArray) & " WHERE [ID] = @ID"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            ' The connection is opened only after the statement text is complete, so a rejected
            ' parameter name never opens one.
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' @ID is added here, so the passed parameters must not include an @ID of their own.
               ' A second @ID would be a duplicate name in the collection and would also put [ID]
               ' into the SET list.
               scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
               ' The passed SqlParameter objects now belong to this command's Parameters
               ' collection. SqlClient refuses to add a parameter that is already held by another
               ' collection, so every call needs freshly created parameter instances.
               scCommand.Parameters.AddRange(aspParams)

               ' This is a single statement, so the listed columns change together or not at all.
               scCommand.ExecuteNonQuery()
            End Using

            ' The early close applies only on success. End Using covers the error path.
            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message is the same as for the full-overwrite Update, so the error does not say
         ' which form was called.
         Throw New ApplicationException("clsDbPaintMixers.Update: Error updating record in table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Full overwrite of all three columns on the caller's open connection. The connection is not
   ''' closed here.
   ''' </summary>
   Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))
      ' Full overwrite on the caller's open connection. A closed one makes ExecuteNonQuery throw
      ' InvalidOperationException, which is wrapped below.
      Try
         Dim strSQL As String = "UPDATE [PaintMixers] SET [FirstName] = @FirstName, [LastName] = @LastName, [IsActive] = @IsActive WHERE [ID] = @ID"

         ' The command is built without a transaction, so it fails on a connection that has a
         ' pending local transaction. Use the transaction overload in that case.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
            If strFirstName Is Nothing Then
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
            End If

            If strLastName Is Nothing Then
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
            End If

            If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
            End If

            scCommand.ExecuteNonQuery()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The caller's connection is left open after a failure as well.
         Throw New ApplicationException("clsDbPaintMixers.Update: Error updating record in table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Partial update on the caller's open connection. The same naming rules apply as in the
   ''' ParamArray Update above, and the parameter instances can't be reused.
   ''' </summary>
   Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
      ' The SET list is built the same way as in the ParamArray Update that opens its own
      ' connection, but it runs on scConnection, which stays open.
      Try
         Dim lstParams As New List(Of String)
         For Each spParam As SqlClient.SqlParameter In aspParams
            ' The check runs for every parameter before any SQL is built, so one bad name anywhere
            ' in the array stops the whole call.
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' TrimStart removes only leading '@', so "@Name@" becomes "[Name@] = @Name@". The
               ' select builders use Trim, which would produce "[Name] = @Name@".
               lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam

         ' The WHERE clause always filters on @ID alone, so the passed parameters only ever set
         ' columns and never select rows.
         Dim strSQL As String = "UPDATE [PaintMixers] SET " & String.Join(", ", lstParams.ToArray) & " WHERE [ID] = @ID"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' @ID is added before the caller's parameters. AddRange then appends them in array
            ' order.
            scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
            scCommand.Parameters.AddRange(aspParams)

            ' This executes immediately unless scConnection has a pending local transaction. In
            ' that case SqlClient throws, because the command has none.
            scCommand.ExecuteNonQuery()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The wrapped message is the same as in the other Update overloads.
         Throw New ApplicationException("clsDbPaintMixers.Update: Error updating record in table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Full overwrite inside the caller's transaction, which must belong to scConnection.
   ''' </summary>
   Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))
      ' Full overwrite inside the caller's transaction. Other sessions under the default READ
      ' COMMITTED isolation can't read the new values until the caller commits.
      Try
         Dim strSQL As String = "UPDATE [PaintMixers] SET [FirstName] = @FirstName, [LastName] = @LastName, [IsActive] = @IsActive WHERE [ID] = @ID"

         ' Passing stTransaction is required here. SqlClient refuses a command without it on a
         ' connection that has a pending transaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
            If strFirstName Is Nothing Then
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
            End If

            If strLastName Is Nothing Then
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
            End If

            If blnIsActive Is Nothing OrElse Not blnIsActive.HasValue Then
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
            Else
               scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
            End If

            ' The update holds its row locks until the caller ends the transaction.
            scCommand.ExecuteNonQuery()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Nothing here rolls back on error. The caller keeps control of stTransaction.
         Throw New ApplicationException("clsDbPaintMixers.Update: Error updating record in table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
      Try
         Dim lstParams As New List(Of String)
         ' Validation and SQL building finish before the command touches the transaction, so a bad
         ' name leaves the transaction unaffected.
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' For @LastName this adds "[LastName] = @LastName".
               lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam

         ' For a single parameter @IsActive this gives "UPDATE [PaintMixers] SET [IsActive] =
         ' @IsActive WHERE [ID] = @ID".
         Dim strSQL As String = "UPDATE [PaintMixers] SET " & String.Join(", ", lstParams.ToArray) & " WHERE [ID] = @ID"

         ' The command is built with stTransaction, so it runs inside the caller's unit of work.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
            ' The caller's parameters are appended after @ID, in array order.
            scCommand.Parameters.AddRange(aspParams)

            ' A failure here does not roll back. The caller's transaction decides what happens
            ' next.
            scCommand.ExecuteNonQuery()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.Update: Error updating record in table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Returns the first row of an unfiltered select without ORDER BY, so the server decides which
   ''' mixer comes back. Returns Nothing when the table is empty.
   ''' </summary>
   Friend Shared Function GetDataRow() As clsDrPaintMixers
      ' Declared before the Try so that it can be returned after End Try. It stays Nothing unless
      ' Fill produced a row.
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         ' The four columns are named explicitly rather than selected with *, so Fill maps exactly
         ' onto the typed columns ID, FirstName, LastName and IsActive.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' The adapter uses scCommand as its SelectCommand. Because the connection is
               ' already open, Fill leaves it open.
               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  ' The returned row keeps its reference to this table through the column fields
                  ' it uses, so its typed accessors still work after End Using.
                  Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                     ' Fill reads every row even though only the first one is kept.
                     sdaDataAdapter.Fill(dtPaintMixers)
                     ' The row count is checked first because Rows(0) throws on an empty table.
                     If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
                  End Using
               End Using
            End Using

            ' Closed here only on success. End Using closes it on the failure path.
            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Errors from both Open and Fill are wrapped here with the GetDataRow name.
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      ' Returned after the connection is closed. The row carries the values as read and has no
      ' live link to the database.
      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns the first row that matches all parameters by equality, or Nothing. Which row counts
   ''' as first among several matches is up to the server.
   ''' </summary>
   Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPaintMixers
      ' Stays Nothing when no row matches.
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         ' Assigned in two steps: the base SELECT first, then an optional WHERE clause.
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         ' The column list is the same four columns as in every other select here, so the typed
         ' table fits all of them.
         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         ' A parameter with value DBNull.Value produces "[Column] = @Name", which is never true
         ' for NULL under the default ANSI_NULLS setting. Such a filter therefore finds no rows
         ' with NULL in that column.
         For Each spParam As SqlClient.SqlParameter In aspParams
            ' A rejected name stops the loop at that parameter, before any connection is opened or
            ' any SQL is sent.
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim removes '@' from both ends of the name. The result must be an existing
               ' column, or the server reports an invalid column name, which arrives wrapped
               ' below.
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' Conditions are joined with AND. For example, @FirstName and @IsActive give "... WHERE
         ' [FirstName] = @FirstName AND [IsActive] = @IsActive". With no parameters there is no
         ' WHERE clause and every row is read.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         ' Opened only after the statement text is complete.
         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            ' The WHERE text and the parameter collection must match by name. Every placeholder in
            ' the text comes from a parameter added on the next line.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' These parameter instances join this command's collection and can't be passed to
               ' another call.
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                     ' Fill reads all matching rows and only Rows(0) is kept, so a filter that
                     ' matches many rows still transfers them all.
                     sdaDataAdapter.Fill(dtPaintMixers)
                     If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
                  End Using
               End Using
            End Using

            ' Closed early on success. End Using covers errors.
            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The wrapped message is shared with the other GetDataRow overloads.
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      ' Nothing when no row matched; otherwise the first row Fill added.
      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Works like GetDataRow with a ParamArray, but string values are matched with LIKE, and the
   ''' caller puts the wildcards into the value. For example, "Mar%" matches "Mark" and "Maria". '_'
   ''' and '[' are pattern characters too, so "A_n" matches "Ann" and "Ain". A string without
   ''' pattern characters matches only that exact text.
   ''' </summary>
   Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPaintMixers
      ' Stays Nothing when no row satisfies both the LIKE and the equality conditions.
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         ' Each parameter's Value is inspected at build time, so the operator follows the value's
         ' runtime type rather than its declared SqlDbType.
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               ' The name is checked before the Value test, so a name without '@' is refused
               ' whatever its value.
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Only a value that is a String at this point gets LIKE. Guid, Boolean and DBNull
               ' values are compared with '='.
               If TypeOf spParam.Value Is String Then
                  ' A String value gives LIKE even when it has no wildcard. "%" alone then matches
                  ' every non-NULL value in that column.
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  ' A Guid for @ID or a Boolean for @IsActive gives plain equality here.
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         ' For @FirstName "Mar%" and @IsActive True, this appends " WHERE [FirstName] LIKE
         ' @FirstName AND [IsActive] = @IsActive".
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' Parameters join the command after the text is built, so the text and the
               ' collection use the same names.
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                     ' All matching rows are read. The first is kept, and the rest are discarded
                     ' with the table.
                     sdaDataAdapter.Fill(dtPaintMixers)
                     If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
                  End Using
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetDataRow, so a failure here reads the same as one from the equality
         ' overloads.
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns the row with this ID, or Nothing when there is none.
   ''' </summary>
   Friend Shared Function GetDataRow(ByVal guidID As System.Guid) As clsDrPaintMixers
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         ' Filters on the key only. The column list matches the typed table.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' AddWithValue infers UniqueIdentifier from the Guid value.
               scCommand.Parameters.AddWithValue("@ID", guidID)

               ' Fill runs on the already open connection and leaves it open for the Close below.
               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                     sdaDataAdapter.Fill(dtPaintMixers)
                     ' With no row for the ID, Rows.Count is 0 and Nothing is returned.
                     If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
                  End Using
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Wrapped with the GetDataRow name, like the other single-row reads.
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns all rows in server order. The result is an empty table, never Nothing, when there are
   ''' no rows.
   ''' </summary>
   Friend Shared Function GetDataTable() As clsDtPaintMixers
      ' Not initialised here. It is assigned before Fill, and any failure leaves through the
      ' Catch, so the Return below runs only with an assigned table.
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         ' No WHERE and no ORDER BY: every row, in whatever order the server produces.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            ' The command and the adapter are disposed at their End Using statements. The returned
            ' table is not disposed.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  ' The table is created before Fill so that an empty result still returns an
                  ' empty typed table.
                  dtPaintMixers = New clsDtPaintMixers
                  ' Fill matches result columns to the typed columns by name: ID, FirstName,
                  ' LastName, IsActive.
                  sdaDataAdapter.Fill(dtPaintMixers)
               End Using
            End Using

            ' Closed early on success. End Using covers errors.
            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Wrapped with the GetDataTable name.
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      ' An empty result gives a table with the four columns and no rows.
      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns all rows ordered by strOrderBy, which is validated by SafeOrderBy and must not be
   ''' empty.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         ' SafeOrderBy runs while the string is built, inside the Try, so invalid sort text fails
         ' before a connection is opened. "[LastName] DESC" makes the statement end in "ORDER BY
         ' [LastName] DESC".
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] ORDER BY " & SafeOrderBy(strOrderBy)

         ' Opened only after the sort text has passed the check.
         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dtPaintMixers = New clsDtPaintMixers
                  ' Rows enter the table in the order the server returns them, so the table's row
                  ' order follows the ORDER BY.
                  sdaDataAdapter.Fill(dtPaintMixers)
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetDataTable, not GetDataTableSort.
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the rows where every parameter's column equals its value. With no parameters, all
   ''' rows are returned.
   ''' </summary>
   Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         ' The base SELECT. A WHERE clause is added only when at least one parameter is passed.
         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         ' Each parameter adds one equality condition. No conditions are combined with OR.
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim removes '@' from both ends, so "@LastName" gives "[LastName] = @LastName".
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' Join here is the Visual Basic string function. With one parameter, no " AND " appears
         ' at all.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' The parameters join this command's collection after the text is built.
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dtPaintMixers = New clsDtPaintMixers
                  ' An empty match leaves a typed table with columns and no rows, not Nothing.
                  sdaDataAdapter.Fill(dtPaintMixers)
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Equality filter plus the validated ORDER BY. strOrderBy must not be empty.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         ' The same base SELECT as in the unsorted form.
         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' For example, @IsActive True with the sort "[LastName]" gives "... WHERE [IsActive] =
         ' @IsActive ORDER BY [LastName]".
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' ORDER BY is appended after the WHERE clause because SQL Server requires it at the end
         ' of the SELECT.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' Only the filter values are parameters. The sort text is already part of the SQL
               ' string.
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dtPaintMixers = New clsDtPaintMixers
                  ' The row order in the table follows the ORDER BY.
                  sdaDataAdapter.Fill(dtPaintMixers)
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' String values are matched with LIKE and other values with '=', all joined with AND.
   ''' </summary>
   Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         ' Parameters are processed in array order, which is also the order of the conditions in
         ' the WHERE clause.
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Only the value's type is tested, so a parameter declared as NVarChar but holding
               ' DBNull gets '='.
               If TypeOf spParam.Value Is String Then
                  ' For @LastName "R%" this adds "[LastName] LIKE @LastName".
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         ' The conditions are joined with AND, so every LIKE pattern and every equality must hold
         ' for a row to be returned.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dtPaintMixers = New clsDtPaintMixers
                  ' An empty result gives an empty typed table.
                  sdaDataAdapter.Fill(dtPaintMixers)
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetDataTable.
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' LIKE filter plus the validated ORDER BY, which is appended after the WHERE clause.
   ''' </summary>
   Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' The operator is chosen per parameter, so one call can mix LIKE on the names with
               ' equality on IsActive.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the WHERE loop, so a bad parameter name is reported
         ' before a bad sort text.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' Parameters are added after the full text, including the ORDER BY, is complete.
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dtPaintMixers = New clsDtPaintMixers
                  ' Rows arrive in sorted order.
                  sdaDataAdapter.Fill(dtPaintMixers)
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetDataTable.
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns zero or one row for the ID as a typed table. A missing ID gives an empty table.
   ''' </summary>
   Friend Shared Function GetDataTable(ByVal guidID As System.Guid) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         ' A key filter without sorting.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' @ID is the only parameter, and no text from the caller goes into the SQL.
               scCommand.Parameters.AddWithValue("@ID", guidID)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dtPaintMixers = New clsDtPaintMixers
                  ' The table holds every row whose ID equals guidID, and none when the ID is
                  ' unknown.
                  sdaDataAdapter.Fill(dtPaintMixers)
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetDataTable.
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' ID filter plus the validated ORDER BY. strOrderBy must not be empty.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidID As System.Guid) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         ' The ORDER BY still applies to the rows matching the ID; with a single matching row it
         ' changes nothing. Bad sort text fails before the connection opens.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID ORDER BY " & SafeOrderBy(strOrderBy)

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' @ID is the only parameter. The sort text is part of the SQL string.
               scCommand.Parameters.AddWithValue("@ID", guidID)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dtPaintMixers = New clsDtPaintMixers
                  ' Fill leaves the connection open for the explicit Close.
                  sdaDataAdapter.Fill(dtPaintMixers)
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Loads all rows into a new clsDsPaintMixers.
   ''' </summary>
   Friend Shared Function GetDataSet() As clsDsPaintMixers
      ' Assigned before Fill, so the Return below runs only with a DataSet.
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' The same unfiltered SELECT as GetDataTable, but the target is a DataSet.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  ' A new DataSet is created on each call, so rows from earlier calls never
                  ' accumulate in it.
                  dsPaintMixers = New clsDsPaintMixers
                  ' Rows go into the DataSet table named "PaintMixers". Fill creates a table with
                  ' that name if the DataSet has none.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            ' Closed early on success.
            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Wrapped with the GetDataSet name.
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      ' The caller reaches the rows through the DataSet table named "PaintMixers".
      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads all rows into a new clsDsPaintMixers, ordered by the validated strOrderBy.
   ''' </summary>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' Bad sort text throws while this string is built, before the connection opens.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] ORDER BY " & SafeOrderBy(strOrderBy)

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  ' Rows are added in the server's sorted order.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetDataSet.
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the rows matching all parameters by equality into the "PaintMixers" table of a new
   ''' DataSet. With no parameters, everything is loaded.
   ''' </summary>
   Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         ' The base SELECT. A WHERE clause follows only when parameters are passed.
         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' With no parameters, the whole table is loaded into the DataSet.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' Adds the caller's parameters to this command. Their names already appear in the
               ' WHERE text.
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  ' Matching rows go into the "PaintMixers" table of the new DataSet.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetDataSet.
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Equality filter plus ORDER BY, loaded into a new DataSet.
   ''' </summary>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' The WHERE clause must come before the ORDER BY appended next.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' For example, @FirstName "Ana" with the sort "[LastName] DESC" gives "... WHERE
         ' [FirstName] = @FirstName ORDER BY [LastName] DESC".
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  ' The sorted, filtered rows go into the DataSet table.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' String values are matched with LIKE and others with '=', loaded into a new DataSet.
   ''' </summary>
   Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Each String value becomes a LIKE pattern. Values of other types use equality.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         ' All conditions must hold for a row to load.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  ' Loaded into the "PaintMixers" table of a new DataSet.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' LIKE filter plus the validated ORDER BY, loaded into a new DataSet.
   ''' </summary>
   Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' The operator is chosen per parameter by the value's type.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the filter names.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  ' The filtered rows go into the DataSet in sorted order.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads zero or one row for the ID into a new DataSet.
   ''' </summary>
   Friend Shared Function GetDataSet(ByVal guidID As System.Guid) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' A key filter. Only @ID is bound.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' Bound after the text, matching its @ID placeholder.
               scCommand.Parameters.AddWithValue("@ID", guidID)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  ' An unknown ID leaves the DataSet table empty.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' ID filter plus the validated ORDER BY, loaded into a new DataSet.
   ''' </summary>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidID As System.Guid) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' The sort text is validated as this string is built.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID ORDER BY " & SafeOrderBy(strOrderBy)

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               scCommand.Parameters.AddWithValue("@ID", guidID)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  ' The rows for the ID go into the DataSet.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the row for this ID into a new DataSet. A missing ID leaves the "PaintMixers" table
   ''' empty rather than returning Nothing.
   ''' </summary>
   Friend Shared Function GetRecord(ByVal guidID As System.Guid) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' The same query and target as GetDataSet(guidID). Only the method name in the error
         ' message differs.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' @ID is the only parameter.
               scCommand.Parameters.AddWithValue("@ID", guidID)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  ' An unknown ID leaves the table empty.
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetRecord.
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the rows matching all parameters by equality into a new DataSet.
   ''' </summary>
   Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         ' The same base SELECT as GetDataSet with parameters. This method differs from it only in
         ' the name used in error messages.
         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' With no parameters, every row is loaded.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' The parameters are bound after the text is built.
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetRecord.
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the LIKE-filtered rows into a new DataSet.
   ''' </summary>
   Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         ' The same as GetDataSetLike apart from the name in the error message.
         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         ' The conditions are joined with AND.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               scCommand.Parameters.AddRange(aspParams)

               Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                  dsPaintMixers = New clsDsPaintMixers
                  sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
               End Using
            End Using

            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message says GetRecord, not GetRecordLike.
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Returns the first row, read on the caller's connection. Fill opens a closed connection and
   ''' closes it again afterwards, and leaves an open one open. Returns Nothing when the table is
   ''' empty.
   ''' </summary>
   Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDrPaintMixers
      ' Stays Nothing unless Fill returns at least one row.
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         ' There is no transaction on the command, so on a connection with a pending local
         ' transaction Fill fails with a wrapped error.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                  sdaDataAdapter.Fill(dtPaintMixers)
                  ' Keeps only the first row of an unordered read.
                  If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
               End Using
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Wrapped with the GetDataRow name.
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns the first row that matches all parameters, read on the caller's connection, or
   ''' Nothing.
   ''' </summary>
   Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPaintMixers
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         ' Builds the filter the same way as the overload that opens its own connection.
         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' With no parameters, every row is read and the first one is kept.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' The parameters are bound after the text is built.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                  ' Fill handles a closed scConnection itself, so this overload does not need an
                  ' open one.
                  sdaDataAdapter.Fill(dtPaintMixers)
                  If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
               End Using
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns the first LIKE or equality match, read on the caller's connection, or Nothing.
   ''' </summary>
   Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPaintMixers
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         ' The conditions are joined with AND.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                  sdaDataAdapter.Fill(dtPaintMixers)
                  ' The first match is kept.
                  If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
               End Using
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns the row for the ID, read on the caller's connection, or Nothing.
   ''' </summary>
   Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid) As clsDrPaintMixers
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' @ID is this command's only parameter.
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                  sdaDataAdapter.Fill(dtPaintMixers)
                  ' Nothing is returned when the ID is unknown.
                  If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
               End Using
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns all rows, read on the caller's connection. The result is an empty table when there
   ''' are none.
   ''' </summary>
   Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDtPaintMixers
      ' Assigned before Fill. The Catch throws on any failure.
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               ' A new typed table. Fill adds rows without replacing its columns.
               dtPaintMixers = New clsDtPaintMixers
               ' This works on a closed connection too, because Fill opens and closes it.
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns all rows ordered by the validated strOrderBy, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         ' Here the sort text comes first and the connection second, while the unsorted overloads
         ' take the connection first.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               ' Rows arrive in sorted order.
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the equality-filtered rows, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim strips '@' from both ends of each name.
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' The conditions are joined with AND; with none, all rows are read.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' The parameters are bound after the text is built.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the equality-filtered rows with ORDER BY, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' The WHERE clause comes before the ORDER BY.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the filter names.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' Only the filter values are parameters.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the LIKE-filtered rows, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         ' The conditions are joined with AND.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the LIKE-filtered rows with ORDER BY, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' LIKE and equality can be mixed in one call.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the loop.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' The parameters are bound after the text is built.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns zero or one row for the ID as a table, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' The single parameter of this command.
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               ' An unknown ID gives an empty typed table.
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the ID-filtered rows with the validated ORDER BY, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         ' The sort text is validated while the string is built.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               ' Rows arrive in sorted order.
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Loads all rows into a new DataSet, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         ' There is no transaction on this command.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               ' All rows go into the DataSet table "PaintMixers".
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads all rows ordered by strOrderBy into a new DataSet, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' The sort text is validated before the command exists.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               ' The sorted rows go into the DataSet.
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the equality-filtered rows into a new DataSet, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim strips '@' from both ends of each name.
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' The parameters are bound after the text is built.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the equality-filtered rows with ORDER BY into a new DataSet, read on the caller's
   ''' connection.
   ''' </summary>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' The WHERE clause comes before the ORDER BY.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the filter names.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the LIKE-filtered rows into a new DataSet, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' The parameters are bound after the text is built.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the LIKE-filtered rows with ORDER BY into a new DataSet, read on the caller's
   ''' connection.
   ''' </summary>
   Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' The operator is chosen per parameter.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the loop.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the row for the ID into a new DataSet, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' @ID is the only parameter.
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               ' An unknown ID leaves the table empty.
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the ID-filtered rows with ORDER BY into a new DataSet, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' The sort text is validated while the string is built.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               ' The sorted rows go into the DataSet.
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the row for the ID into a new DataSet, read on the caller's connection. A missing ID
   ''' leaves the table empty.
   ''' </summary>
   Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' The same as GetDataSet(scConnection, guidID) apart from the name in the error message.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               ' An unknown ID leaves the table empty.
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the equality-filtered rows into a new DataSet, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim strips '@' from both ends of each name.
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            ' The parameters are bound after the text is built.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the LIKE-filtered rows into a new DataSet, read on the caller's connection.
   ''' </summary>
   Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         ' The conditions are joined with AND.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Returns the first row, read inside stTransaction, so the transaction's own uncommitted
   ''' changes are visible. The transaction must belong to scConnection.
   ''' </summary>
   Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDrPaintMixers
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         ' A transaction that belongs to another connection makes Fill throw, and the error is
         ' wrapped below.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                  sdaDataAdapter.Fill(dtPaintMixers)
                  ' Keeps the first row of an unordered read.
                  If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
               End Using
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns the first equality match, read inside the caller's transaction, or Nothing.
   ''' </summary>
   Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPaintMixers
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim strips '@' from both ends of each name.
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         ' The command is enlisted in stTransaction, so rows inserted earlier in the same
         ' transaction can match the filter.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                  sdaDataAdapter.Fill(dtPaintMixers)
                  If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
               End Using
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns the first LIKE or equality match, read inside the caller's transaction, or Nothing.
   ''' </summary>
   Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPaintMixers
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         ' Enlisted in the caller's transaction, so its pending changes are included in the
         ' search.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                  sdaDataAdapter.Fill(dtPaintMixers)
                  If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
               End Using
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns the row for the ID, read inside the caller's transaction, or Nothing.
   ''' </summary>
   Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid) As clsDrPaintMixers
      Dim drPaintMixers As clsDrPaintMixers = Nothing
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         ' Enlisted in stTransaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               Using dtPaintMixers As clsDtPaintMixers = New clsDtPaintMixers
                  sdaDataAdapter.Fill(dtPaintMixers)
                  ' A row inserted earlier in this transaction, for example through the
                  ' transactional Insert, is found here before the commit.
                  If dtPaintMixers.Rows.Count > 0 Then drPaintMixers = CType(dtPaintMixers.Rows(0), clsDrPaintMixers)
               End Using
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataRow: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return drPaintMixers
   End Function

   ''' <summary>
   ''' Returns all rows, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         ' Enlisted in stTransaction, so the rows reflect the transaction's own uncommitted
         ' changes.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               ' An empty result gives an empty typed table.
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns all rows ordered by the validated strOrderBy, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         ' The sort text is validated while the string is built.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] ORDER BY " & SafeOrderBy(strOrderBy)

         ' Enlisted in the caller's transaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the equality-filtered rows, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim strips '@' from both ends of each name.
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         ' Enlisted in stTransaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the equality-filtered rows with ORDER BY, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' The WHERE clause comes before the ORDER BY.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the filter names.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         ' Enlisted in the caller's transaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the LIKE-filtered rows, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         ' Enlisted in stTransaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the LIKE-filtered rows with ORDER BY, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' The operator is chosen per parameter.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the loop.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns zero or one row for the ID, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' @ID is the only parameter.
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               ' An unknown ID gives an empty typed table.
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Returns the ID-filtered rows with ORDER BY, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid) As clsDtPaintMixers
      Dim dtPaintMixers As clsDtPaintMixers
      Try
         ' The sort text is validated while the string is built.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dtPaintMixers = New clsDtPaintMixers
               sdaDataAdapter.Fill(dtPaintMixers)
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataTable: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dtPaintMixers
   End Function

   ''' <summary>
   ''' Loads all rows into a new DataSet, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"

         ' Enlisted in the caller's transaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               ' All rows visible to the transaction go into the DataSet.
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads all rows ordered by strOrderBy into a new DataSet, read inside the caller's
   ''' transaction.
   ''' </summary>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' The sort text is validated while the string is built.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the equality-filtered rows into a new DataSet, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         ' The conditions are joined with AND; with none, all rows are read.
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         ' Enlisted in stTransaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the equality-filtered rows with ORDER BY into a new DataSet, read inside the caller's
   ''' transaction.
   ''' </summary>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the filter names.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' The parameters are bound after the text is built.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the LIKE-filtered rows into a new DataSet, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         ' Enlisted in stTransaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the LIKE-filtered rows with ORDER BY into a new DataSet, read inside the caller's
   ''' transaction.
   ''' </summary>
   Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' The operator is chosen per parameter.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
         ' The sort text is validated after the loop.
         strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the row for the ID into a new DataSet, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' @ID is the only parameter.
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               ' An unknown ID leaves the DataSet table empty.
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetDataSet: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the row for the ID into a new DataSet, read inside the caller's transaction. A missing
   ''' ID leaves the table empty.
   ''' </summary>
   Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         ' The same as the transactional GetDataSet for an ID apart from the name in the error
         ' message.
         Dim strSQL As String = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers] WHERE [ID] = @ID"

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddWithValue("@ID", guidID)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The message names GetRecord.
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the equality-filtered rows into a new DataSet, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim strips '@' from both ends of each name.
               lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' The parameters are bound after the text is built.
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Loads the LIKE-filtered rows into a new DataSet, read inside the caller's transaction.
   ''' </summary>
   Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPaintMixers
      Dim dsPaintMixers As clsDsPaintMixers
      Try
         Dim strSQL As String
         Dim lstParams As New List(Of String)

         strSQL = "SELECT [ID], [FirstName], [LastName], [IsActive] FROM [PaintMixers]"
         For Each spParam As SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' String values give LIKE.
               If TypeOf spParam.Value Is String Then
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next spParam
         If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddRange(aspParams)

            Using sdaDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
               dsPaintMixers = New clsDsPaintMixers
               ' The filtered rows go into the DataSet.
               sdaDataAdapter.Fill(dsPaintMixers, "PaintMixers")
            End Using
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.GetRecord: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      Return dsPaintMixers
   End Function

   ''' <summary>
   ''' Deletes the row with this ID on its own connection. A missing ID is not an error, because the
   ''' affected-row count is not checked.
   ''' </summary>
   Friend Shared Sub Delete(ByVal guidID As System.Guid)
      Try
         ' The WHERE clause is fixed to ID, so this statement can't delete by any other column.
         Dim strSQL As String = "DELETE FROM [PaintMixers] WHERE [ID] = @ID"

         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            ' Autocommit on this private connection, so the delete is permanent when
            ' ExecuteNonQuery returns.
            scConnection.Open()

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
               ' @ID is the only value sent.
               scCommand.Parameters.AddWithValue("@ID", guidID)

               ' The command's default timeout of 30 seconds applies, including any time spent
               ' waiting for locks that another session holds on the row.
               scCommand.ExecuteNonQuery()
            End Using

            ' Closed early on success.
            scConnection.Close()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Any server error arrives here, wrapped with the Delete name.
         Throw New ApplicationException("clsDbPaintMixers.Delete: Error deleting data from table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Deletes on the caller's connection, which must already be open and is left open.
   ''' </summary>
   Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As System.Guid)
      Try
         Dim strSQL As String = "DELETE FROM [PaintMixers] WHERE [ID] = @ID"

         ' There is no transaction on this command, so it fails on a connection with a pending
         ' local transaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddWithValue("@ID", guidID)

            ' scConnection must be open, because ExecuteNonQuery does not open it.
            scCommand.ExecuteNonQuery()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsDbPaintMixers.Delete: Error deleting data from table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Deletes inside the caller's transaction. The row is only gone for good once the caller
   ''' commits.
   ''' </summary>
   Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As System.Guid)
      Try
         Dim strSQL As String = "DELETE FROM [PaintMixers] WHERE [ID] = @ID"

         ' Enlisted in stTransaction.
         Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.Parameters.AddWithValue("@ID", guidID)

            ' Until the caller commits, the transaction itself no longer sees the row, for example
            ' through the transactional GetDataRow.
            scCommand.ExecuteNonQuery()
         End Using
      Catch tae As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' Nothing here rolls back on failure.
         Throw New ApplicationException("clsDbPaintMixers.Delete: Error deleting data from table ""PaintMixers"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Returns the active mixers as a plain DataTable named "PaintMixers" with only two columns, ID
   ''' and FullName, ordered by full name. The result is an empty table when no mixer is active.
   ''' </summary>
   Friend Shared Function GetPaintMixers() As DataTable
      ' Declared outside the Try for the Return below, and assigned just before Fill.
      Dim dt As DataTable
      Try

         ' IsActive = 1 leaves out rows whose IsActive is NULL as well as rows with 0. Under the
         ' default CONCAT_NULL_YIELDS_NULL setting, a NULL first or last name makes FullName NULL,
         ' and such rows sort first. For example, "Ana" and "Ruiz" give "Ana Ruiz".
         Dim strSelect As String = "SELECT [ID], ([FirstName] + ' ' + [LastName]) AS [FullName] FROM [PaintMixers] WHERE [IsActive]=1 ORDER BY ([FirstName] + ' ' + [LastName])"
         ' Its own connection from g_strConnectionString. This method has no overload that takes a
         ' connection or a transaction.
         Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()

            ' The statement has no parameters, and nothing from the caller goes into it.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelect, scConnection)
               Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                  ' A plain DataTable, not clsDtPaintMixers, because the result has FullName
                  ' instead of the typed columns. Fill creates the ID and FullName columns from
                  ' the result.
                  dt = New DataTable("PaintMixers")
                  ' Rows arrive ordered by FullName, and the table keeps that order.
                  sdaAdapter.Fill(dt)

               End Using
            End Using
            ' Closed early on success.
            scConnection.Close()
         End Using

      Catch ex As Exception
         ' Wrapped with the GetPaintMixers name.
         Throw New ApplicationException("clsDbPaintMixers.GetPaintMixers: Error retrieving data from table ""PaintMixers"": " & ex.Message, ex)
      End Try

      ' Callers read the rows by the column names "ID" and "FullName", because no typed row exists
      ' for this shape.
      Return dt
   End Function


#Region " Data Table "

   ''' <summary>
   ''' Typed table for PaintMixers rows. The column fields are set in InitClass for new tables and
   ''' in InitVars for cloned or deserialized ones.
   ''' </summary>
   Friend Class clsDtPaintMixers
      Inherits System.Data.TypedTableBase(Of clsDrPaintMixers)

      ''' <summary>
      ''' Set by InitClass for a new table or by InitVars for a clone or a deserialized one, and
      ''' read by clsDrPaintMixers on every ID access.
      ''' </summary>
      Private m_dcID As DataColumn
      Private m_dcFirstName As DataColumn
      Private m_dcLastName As DataColumn
      ''' <summary>
      ''' These column fields stay Nothing until InitClass or InitVars runs. The constructor that
      ''' copies settings from another table calls neither.
      ''' </summary>
      Private m_dcIsActive As DataColumn

      ''' <summary>
      ''' Sets the table name, then creates the four columns between BeginInit and EndInit.
      ''' </summary>
      Public Sub New()
         MyBase.New()
         ' Named "PaintMixers", the same name the DataSet reads use for Fill.
         Me.TableName = "PaintMixers"
         ' BeginInit and EndInit bracket the column creation as one initialisation of the table.
         Me.BeginInit()
         Me.InitClass()
         Me.EndInit()
      End Sub

      ''' <summary>
      ''' Copies the name and settings from another table but none of its columns. The source table
      ''' must belong to a DataSet, because its DataSet's settings are read for the comparisons.
      ''' CaseSensitive, Locale and Namespace are copied only where the source table differs from
      ''' its DataSet.
      ''' </summary>
      Friend Sub New(ByVal table As DataTable)
         MyBase.New()
         ' Only the name and the table settings are taken; columns and rows are not copied.
         Me.TableName = table.TableName
         If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
            Me.CaseSensitive = table.CaseSensitive
         End If
         ' Locales are compared by their ToString names, so two CultureInfo objects for the same
         ' culture count as equal.
         If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
            Me.Locale = table.Locale
         End If
         If (table.Namespace <> table.DataSet.Namespace) Then
            Me.Namespace = table.Namespace
         End If
         ' Prefix and MinimumCapacity are copied unconditionally.
         Me.Prefix = table.Prefix
         Me.MinimumCapacity = table.MinimumCapacity
      End Sub

      ''' <summary>
      ''' The base constructor restores the columns from the serialized data. InitVars then binds
      ''' the column fields by name.
      ''' </summary>
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
         MyBase.New(info, context)
         ' The deserialized columns are new objects. Without InitVars the column fields would stay
         ' Nothing and every typed accessor would fail.
         Me.InitVars()
      End Sub

      ''' <summary>
      ''' The row accessors use this column object instead of a lookup by name.
      ''' </summary>
      Public ReadOnly Property IDColumn() As DataColumn
         Get
            Return Me.m_dcID
         End Get
      End Property

      Public ReadOnly Property FirstNameColumn() As DataColumn
         Get
            Return Me.m_dcFirstName
         End Get
      End Property

      Public ReadOnly Property LastNameColumn() As DataColumn
         Get
            Return Me.m_dcLastName
         End Get
      End Property

      Public ReadOnly Property IsActiveColumn() As DataColumn
         Get
            Return Me.m_dcIsActive
         End Get
      End Property

      ''' <summary>
      ''' Returns the same value as Rows.Count, so rows marked Deleted but not yet accepted are
      ''' counted too.
      ''' </summary>
      Public ReadOnly Property Count() As Integer
         Get
            Return Me.Rows.Count
         End Get
      End Property

      ''' <summary>
      ''' Rows(index) throws for an index outside 0 to Count - 1.
      ''' </summary>
      Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrPaintMixers
         Get
            Return CType(Me.Rows(index), clsDrPaintMixers)
         End Get
      End Property

      ''' <summary>
      ''' Raised from OnRowChanging with the typed row, and only when at least one handler is
      ''' attached.
      ''' </summary>
      Public Event PaintMixersRowChanging As PaintMixersRowChangeEventHandler

      ''' <summary>
      ''' Raised from OnRowChanged, after the base RowChanged event.
      ''' </summary>
      Public Event PaintMixersRowChanged As PaintMixersRowChangeEventHandler

      ''' <summary>
      ''' Raised from OnRowDeleting, before the row is marked Deleted.
      ''' </summary>
      Public Event PaintMixersRowDeleting As PaintMixersRowChangeEventHandler

      ''' <summary>
      ''' Raised from OnRowDeleted, once the row is marked Deleted.
      ''' </summary>
      Public Event PaintMixersRowDeleted As PaintMixersRowChangeEventHandler

      Public Overloads Sub AddPaintMixersRow(ByVal row As clsDrPaintMixers)
         ' The row must come from this table's NewRow or NewPaintMixersRow and must not already be
         ' in a table; otherwise Rows.Add throws.
         Me.Rows.Add(row)
      End Sub

      ''' <summary>
      ''' The value array must follow the column order set in InitClass: ID, FirstName, LastName,
      ''' IsActive. IsActive can't be NULL through this method; call SetIsActiveNull on the returned
      ''' row to store NULL.
      ''' </summary>
      Public Overloads Function AddPaintMixersRow(ByVal ID As Guid, ByVal FirstName As String, ByVal LastName As String, ByVal IsActive As Boolean) As clsDrPaintMixers
         ' NewRow builds the row through NewRowFromBuilder, so this cast succeeds.
         Dim rowPaintMixers As clsDrPaintMixers = CType(Me.NewRow, clsDrPaintMixers)
         ' The Guid and the Boolean are boxed into the Object array in column order.
         Dim columnValuesArray() As Object = New Object() {ID, FirstName, LastName, IsActive}
         ' Setting ItemArray throws if the array has more entries than the table's four columns.
         rowPaintMixers.ItemArray = columnValuesArray
         ' Adding raises the RowChanging and RowChanged events with Action Add, and these reach
         ' the typed events when handlers are attached.
         Me.Rows.Add(rowPaintMixers)
         Return rowPaintMixers
      End Function

      ''' <summary>
      ''' InitVars binds the fields to the clone's own columns, so accessors on the clone read the
      ''' clone's columns.
      ''' </summary>
      Public Overrides Function Clone() As DataTable
         ' The base Clone creates the new instance through CreateInstance, so this cast holds. The
         ' clone has the columns but no rows.
         Dim cln As clsDtPaintMixers = CType(MyBase.Clone, clsDtPaintMixers)
         cln.InitVars()
         Return cln
      End Function

      ''' <summary>
      ''' Lets the base DataTable create this typed class, not a plain DataTable, when it needs a
      ''' new instance.
      ''' </summary>
      Protected Overrides Function CreateInstance() As DataTable
         ' Without this override, a clone would be a plain DataTable and the cast in Clone would
         ' fail.
         Return New clsDtPaintMixers
      End Function

      ''' <summary>
      ''' Columns are looked up by name. A column that doesn't exist leaves its field Nothing, and
      ''' the matching accessor then fails.
      ''' </summary>
      Friend Sub InitVars()
         ' The names must match those used in InitClass: ID, FirstName, LastName and IsActive.
         Me.m_dcID = Me.Columns("ID")
         Me.m_dcFirstName = Me.Columns("FirstName")
         Me.m_dcLastName = Me.Columns("LastName")
         Me.m_dcIsActive = Me.Columns("IsActive")
      End Sub

      Private Sub InitClass()
         ' A Guid column with no expression, mapped as an XML element when the table is written as
         ' XML.
         Me.m_dcID = New DataColumn("ID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
         ' Every row must carry an ID. FirstName, LastName and IsActive accept NULL, matching what
         ' the insert and update methods can write.
         Me.m_dcID.AllowDBNull = False
         Me.Columns.Add(Me.m_dcID)

         Me.m_dcFirstName = New DataColumn("FirstName", GetType(String), Nothing, System.Data.MappingType.Element)
         Me.m_dcFirstName.AllowDBNull = True
         Me.Columns.Add(Me.m_dcFirstName)

         Me.m_dcLastName = New DataColumn("LastName", GetType(String), Nothing, System.Data.MappingType.Element)
         Me.m_dcLastName.AllowDBNull = True
         Me.Columns.Add(Me.m_dcLastName)

         ' A Boolean column. With AllowDBNull True it holds True, False or DBNull, which mirrors a
         ' NULL in the bit column.
         Me.m_dcIsActive = New DataColumn("IsActive", GetType(Boolean), Nothing, System.Data.MappingType.Element)
         Me.m_dcIsActive.AllowDBNull = True
         Me.Columns.Add(Me.m_dcIsActive)

      End Sub

      Public Function NewPaintMixersRow() As clsDrPaintMixers
         ' The cast holds because NewRowFromBuilder builds only clsDrPaintMixers.
         Return CType(Me.NewRow, clsDrPaintMixers)
      End Function

      ''' <summary>
      ''' Every row built by this table is a clsDrPaintMixers. The CType casts to clsDrPaintMixers
      ''' in this file depend on that.
      ''' </summary>
      Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
         Return New clsDrPaintMixers(builder)
      End Function

      Protected Overrides Function GetRowType() As System.Type
         ' Lets the base table create arrays of clsDrPaintMixers rather than of DataRow.
         Return GetType(clsDrPaintMixers)
      End Function

      Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
         ' The base method runs first, so untyped RowChanged handlers see the change before the
         ' typed handlers do.
         MyBase.OnRowChanged(e)
         ' PaintMixersRowChangedEvent is the hidden backing field that VB declares for the event.
         ' It is Nothing while no handler is attached, and then no event args object is built.
         If (Not (Me.PaintMixersRowChangedEvent) Is Nothing) Then
            ' The typed args carry the same row and action as e, with the row cast to
            ' clsDrPaintMixers.
            RaiseEvent PaintMixersRowChanged(Me, New clsDtPaintMixersRowChangeEventArgs(CType(e.Row, clsDrPaintMixers), e.Action))
         End If

      End Sub

      Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
         ' The base method runs first, then the typed event, in the same order as in the other
         ' three overrides.
         MyBase.OnRowChanging(e)
         ' When no handler is attached, no args object is built.
         If (Not (Me.PaintMixersRowChangingEvent) Is Nothing) Then
            RaiseEvent PaintMixersRowChanging(Me, New clsDtPaintMixersRowChangeEventArgs(CType(e.Row, clsDrPaintMixers), e.Action))
         End If

      End Sub

      Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
         ' The row is already marked Deleted when this runs, so handlers should read its values
         ' only through the Original version.
         MyBase.OnRowDeleted(e)
         If (Not (Me.PaintMixersRowDeletedEvent) Is Nothing) Then
            RaiseEvent PaintMixersRowDeleted(Me, New clsDtPaintMixersRowChangeEventArgs(CType(e.Row, clsDrPaintMixers), e.Action))
         End If

      End Sub

      Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
         ' Raised before the delete takes effect, so handlers still see the row's current values.
         MyBase.OnRowDeleting(e)
         If (Not (Me.PaintMixersRowDeletingEvent) Is Nothing) Then
            RaiseEvent PaintMixersRowDeleting(Me, New clsDtPaintMixersRowChangeEventArgs(CType(e.Row, clsDrPaintMixers), e.Action))
         End If

      End Sub

      Public Sub RemovePaintMixersRow(ByVal row As clsDrPaintMixers)
         ' Remove takes the row out of the collection outright instead of marking it Deleted, so
         ' an adapter's Update would send no DELETE for it.
         Me.Rows.Remove(row)
      End Sub

      ''' <summary>
      ''' Handler signature shared by the four typed row events.
      ''' </summary>
      Public Delegate Sub PaintMixersRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtPaintMixersRowChangeEventArgs)

   End Class

#End Region


#Region " Data Row "

   ''' <summary>
   ''' Typed row for PaintMixers. Every accessor goes through the column fields of the owning
   ''' clsDtPaintMixers.
   ''' </summary>
   Friend Class clsDrPaintMixers
      Inherits DataRow

      ''' <summary>
      ''' The owning table is cached, so the accessors reach the column fields without casting
      ''' Me.Table each time.
      ''' </summary>
      Private m_dtPaintMixers As clsDtPaintMixers

      Friend Sub New(ByVal rb As DataRowBuilder)
         ' The base DataRow attaches the row to its table first, so Me.Table can be read below.
         MyBase.New(rb)
         ' This value is taken once, when the row is built. Rows come only from NewRowFromBuilder,
         ' so the cast to clsDtPaintMixers holds.
         Me.m_dtPaintMixers = CType(Me.Table, clsDtPaintMixers)
      End Sub

      Public Property ID() As System.Guid
         Get
            ' A row in the table always has an ID, because its column disallows DBNull. A new row
            ' read before its ID is set holds DBNull, and the cast below then throws
            ' InvalidCastException.
            Dim value As Object = Me.Item(Me.m_dtPaintMixers.IDColumn)
            ' Returning Nothing from a Guid property yields Guid.Empty.
            If value Is Nothing Then
               Return Nothing
            Else
               Return CType(value, System.Guid)
            End If
         End Get
         Set(ByVal value As System.Guid)
            ' No unique constraint is declared in InitClass, so the table accepts two rows with
            ' the same ID.
            Me.Item(Me.m_dtPaintMixers.IDColumn) = value
         End Set
      End Property

      Public Property FirstName() As String
         Get
            Try
               ' DBNull can't be cast to String, so reading a NULL FirstName throws
               ' StrongTypingException. Call IsFirstNameNull first when the column may be NULL.
               Return CType(Me.Item(Me.m_dtPaintMixers.FirstNameColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("The value for column 'FirstName' in table 'dtDataTable' is DBNull.", e)
            End Try
         End Get
         Set(ByVal value As String)
            ' The value is stored as given, with no trimming and no length check.
            Me.Item(Me.m_dtPaintMixers.FirstNameColumn) = value
         End Set
      End Property

      Public Function IsFirstNameNull() As Boolean
         ' True for DBNull, which is what Fill stores for a NULL FirstName.
         Return Me.IsNull(Me.m_dtPaintMixers.FirstNameColumn)
      End Function

      Public Sub SetFirstNameNull()
         ' Convert.DBNull is DBNull.Value and stands for SQL NULL in the column.
         Me.Item(Me.m_dtPaintMixers.FirstNameColumn) = System.Convert.DBNull
      End Sub

      Public Property LastName() As String
         Get
            Try
               ' A NULL LastName throws StrongTypingException here. Check IsLastNameNull before
               ' reading.
               Return CType(Me.Item(Me.m_dtPaintMixers.LastNameColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("The value for column 'LastName' in table 'dtDataTable' is DBNull.", e)
            End Try
         End Get
         Set(ByVal value As String)
            ' The value is stored as given, with no trimming and no length check.
            Me.Item(Me.m_dtPaintMixers.LastNameColumn) = value
         End Set
      End Property

      Public Function IsLastNameNull() As Boolean
         Return Me.IsNull(Me.m_dtPaintMixers.LastNameColumn)
      End Function

      Public Sub SetLastNameNull()
         ' Marks LastName as NULL so that IsLastNameNull returns True.
         Me.Item(Me.m_dtPaintMixers.LastNameColumn) = System.Convert.DBNull
      End Sub

      Public Property IsActive() As Boolean
         Get
            Try
               ' A NULL IsActive, which the insert and update methods can store, throws
               ' StrongTypingException here. Check IsIsActiveNull before reading.
               Return CType(Me.Item(Me.m_dtPaintMixers.IsActiveColumn), Boolean)
            Catch e As InvalidCastException
               Throw New StrongTypingException("The value for column 'IsActive' in table 'dtDataTable' is DBNull.", e)
            End Try
         End Get
         Set(ByVal value As Boolean)
            ' Writes True or False. To store NULL, use SetIsActiveNull.
            Me.Item(Me.m_dtPaintMixers.IsActiveColumn) = value
         End Set
      End Property

      Public Function IsIsActiveNull() As Boolean
         ' True for a NULL IsActive, which Fill stores when the server returns NULL.
         Return Me.IsNull(Me.m_dtPaintMixers.IsActiveColumn)
      End Function

      Public Sub SetIsActiveNull()
         ' Marks IsActive as NULL so that IsIsActiveNull returns True.
         Me.Item(Me.m_dtPaintMixers.IsActiveColumn) = System.Convert.DBNull
      End Sub

   End Class

#End Region


#Region " Data Table Row Change Event Args "

   ''' <summary>
   ''' Carries the typed row and its DataRowAction to the handlers of the four typed row events.
   ''' </summary>
   Friend Class clsDtPaintMixersRowChangeEventArgs
      Inherits EventArgs

      ''' <summary>
      ''' Set once in the constructor and exposed read-only.
      ''' </summary>
      Private eventRow As clsDrPaintMixers
      Private eventAction As DataRowAction

      ''' <summary>
      ''' Built by the four event-raising overrides of clsDtPaintMixers, and only when a handler is
      ''' attached.
      ''' </summary>
      Public Sub New(ByVal row As clsDrPaintMixers, ByVal action As DataRowAction)
         MyBase.New()
         Me.eventRow = row
         Me.eventAction = action
      End Sub

      ''' <summary>
      ''' The row as a clsDrPaintMixers, so handlers need no cast.
      ''' </summary>
      Public ReadOnly Property Row() As clsDrPaintMixers
         Get
            Return Me.eventRow
         End Get
      End Property

      ''' <summary>
      ''' The DataRowAction from the base event, such as Add, Change or Delete.
      ''' </summary>
      Public ReadOnly Property Action() As DataRowAction
         Get
            Return Me.eventAction
         End Get
      End Property

   End Class

#End Region


End Class
