' Reads and writes the JobBoardStatus table through Shared methods that each build one
' parameterized SQL statement, run it on SQL Server and return a new Guid, a typed row, a typed
' table or a data set. Most operations come in three forms: one opens and closes its own
' connection from g_strConnectionString, one runs on a connection the caller supplies, and one
' also enlists the command in the caller's transaction. Filtering overloads turn each SqlParameter
' name into an equality or LIKE condition, and sorting overloads splice a caller-supplied ORDER BY
' only after ValidateOrderBy has accepted it. Query results are loaded into the nested
' clsDtJobBoardStatus table, whose row factory makes every row a clsDrJobBoardStatus, so callers
' can cast rows and read columns through typed properties. In the database methods, failures are
' rethrown as an ApplicationException that names the method and keeps the original as
' InnerException, and most of them let a thread abort pass unwrapped.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' Every data-access member is Shared, so callers use the class without creating an instance; the
''' nested types give the table, row and event-argument shapes that the query methods fill and
''' return.
''' </summary>
Friend NotInheritable Class clsDbJobBoardStatus

	''' <summary>
	''' Inserts a record into the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Function Insert(ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String) As Guid
		' Opens its own connection, creates the new key on the client with Guid.NewGuid, sends it
		' with the four column values in one INSERT, and returns that key only after
		' ExecuteNonQuery succeeds. If the insert fails, the caller gets the wrapped exception and
		' never sees the Guid, so a returned value always belongs to a row the server accepted.
		Try
			Const strSQL As String = "INSERT INTO [JobBoardStatus] ([ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor]) VALUES (@ID, @Name, @RemainHours, @RemainMinutes, @BoardBgHexColor)"

            ' The key is made here rather than by the server, so the method can return it without
            ' a second query to read it back.
            Dim guidID As Guid = Guid.NewGuid()

            ' The Using block disposes the connection even when the insert throws, so a failure
            ' never leaves this method's connection open.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The ID parameter is given the UniqueIdentifier type explicitly rather than
                    ' having it inferred from the value.
                    scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                    ' A parameter whose Value is Nothing counts as not supplied, and the
                    ' parameterized statement would then fail, so a missing string is mapped to
                    ' DBNull.Value and stored as SQL NULL.
                    If strName Is Nothing Then
                        scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                    End If
                    ' A Nullable(Of Integer) without a value compares equal to Nothing, so
                    ' HasValue = False takes this branch. For example, passing Nothing for hours
                    ' and 45 for minutes stores NULL and 45.
                    If intRemainHours Is Nothing Then
                        scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' The boxed Nullable arrives as a boxed Integer, so the Int parameter
                        ' receives the plain number. No range is enforced: 90 minutes is stored as
                        ' 90, not folded into 1 hour and 30 minutes, and negative numbers pass
                        ' through unchanged.
                        scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                    End If
                    If intRemainMinutes Is Nothing Then
                        scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                    End If
                    ' An empty string is not Nothing, so "" is stored as an empty NVarChar value
                    ' and not as NULL; only Nothing produces NULL.
                    If strBoardBgHexColor Is Nothing Then
                        scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                    End If

                    ' The affected-row count is not read; the single VALUES list means a
                    ' successful call adds exactly one row.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Close hands the connection back to the pool straight away. The enclosing Using
                ' would close it as well, and it is the Using alone that closes it when an
                ' exception skips this line.
                scConnection.Close()
            End Using

            Return guidID
		Catch Ex As System.Threading.ThreadAbortException
			' A thread abort is passed on unchanged so that it is not hidden inside an
			' ApplicationException.
			Throw
		Catch Ex As Exception
			' Any other failure, such as a lost connection or an error reported by the server, is
			' wrapped with the method and table name. The original message is appended, and the
			' original exception is kept as InnerException for the full detail.
			Throw New System.ApplicationException("clsDbJobBoardStatus.Insert: Error inserting record to table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Function

	''' <summary>
	''' Inserts a record into the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Insert(ByVal guidID As Guid, ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String)
		' This is the same INSERT as the Guid-returning overload, but the caller supplies the key.
		' The caller can therefore know the ID before the row exists, for example to refer to it
		' from other records. Guid.Empty is sent like any other value, because nothing here
		' rejects it.
		Try
			Const strSQL As String = "INSERT INTO [JobBoardStatus] ([ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor]) VALUES (@ID, @Name, @RemainHours, @RemainMinutes, @BoardBgHexColor)"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' guidID is written exactly as given; this overload generates nothing.
                    scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                    If strName Is Nothing Then
                        scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                    End If
                    ' A Nothing hours value becomes NULL in the row and is not treated as zero.
                    If intRemainHours Is Nothing Then
                        scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                    End If
                    If intRemainMinutes Is Nothing Then
                        scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                    End If
                    ' As with Name, only Nothing turns into NULL; an empty colour string is stored
                    ' as given.
                    If strBoardBgHexColor Is Nothing Then
                        scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                    End If

                    ' Nothing is returned, because the caller already holds the key it passed in.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Explicit close before the Using's own dispose; both end this method's ownership
                ' of the connection.
                scConnection.Close()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Insert: Error inserting record to table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Inserts a record into the "JobBoardStatus" table. Returns a Guid object.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String) As Guid
		' Runs on a connection the caller owns. It must already be open, because nothing here
		' calls Open, and it is neither closed nor disposed afterwards, so the caller can issue
		' several statements on one connection. No transaction is attached, so if the connection
		' has a pending local transaction, SqlCommand refuses to execute and the error comes back
		' wrapped.
		Try
			Const strSQL As String = "INSERT INTO [JobBoardStatus] ([ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor]) VALUES (@ID, @Name, @RemainHours, @RemainMinutes, @BoardBgHexColor)"

            Dim guidID As Guid = Guid.NewGuid()

            ' Only the command is disposed here; the lifetime of the connection stays with the
            ' caller.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                If strName Is Nothing Then
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                End If
                If intRemainHours Is Nothing Then
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                End If
                If intRemainMinutes Is Nothing Then
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                End If
                If strBoardBgHexColor Is Nothing Then
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                End If

                ' This executes on the caller's connection in whatever state the caller left it; a
                ' closed connection makes this line throw.
                scCommand.ExecuteNonQuery()
            End Using

            ' The generated ID is returned only after the statement has run without error on the
            ' caller's connection.
            Return guidID
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Insert: Error inserting record to table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Function

	''' <summary>
	''' Inserts a record into the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidID As Guid, ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String)
		' Uses the caller's open connection together with a key the caller chose, combining the
		' rules of the two previous overloads. The connection is left open afterwards, and no
		' transaction is attached.
		Try
			Const strSQL As String = "INSERT INTO [JobBoardStatus] ([ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor]) VALUES (@ID, @Name, @RemainHours, @RemainMinutes, @BoardBgHexColor)"

            ' The command is bound to scConnection but not to any transaction, so it runs as its
            ' own statement on that connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                If strName Is Nothing Then
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                End If
                If intRemainHours Is Nothing Then
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                End If
                If intRemainMinutes Is Nothing Then
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                End If
                If strBoardBgHexColor Is Nothing Then
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                End If

                scCommand.ExecuteNonQuery()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Insert: Error inserting record to table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Inserts a record into the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String) As Guid
		' Transactional insert with a generated key. The command is enlisted in stTransaction, so
		' the row becomes permanent only when the caller commits and disappears on rollback, even
		' though the Guid has already been returned. stTransaction must belong to scConnection; a
		' transaction from another connection makes SqlCommand throw, and that error is wrapped
		' like any other.
		Try
			Const strSQL As String = "INSERT INTO [JobBoardStatus] ([ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor]) VALUES (@ID, @Name, @RemainHours, @RemainMinutes, @BoardBgHexColor)"

            Dim guidID As Guid = Guid.NewGuid()

            ' Passing the transaction to the constructor sets the command's Transaction property
            ' before it runs, which SqlCommand requires on a connection with a pending local
            ' transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                If strName Is Nothing Then
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                End If
                If intRemainHours Is Nothing Then
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                End If
                If intRemainMinutes Is Nothing Then
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                End If
                If strBoardBgHexColor Is Nothing Then
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                End If

                scCommand.ExecuteNonQuery()
            End Using

            ' A returned Guid does not show that the row persists; that still depends on the
            ' caller's Commit.
            Return guidID
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Insert: Error inserting record to table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Function

	''' <summary>
	''' Inserts a record into the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid, ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String)
		' Transactional insert with a key chosen by the caller. This lets the caller write other
		' records that refer to guidID in the same transaction, so they commit or roll back
		' together with this row.
		Try
			Const strSQL As String = "INSERT INTO [JobBoardStatus] ([ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor]) VALUES (@ID, @Name, @RemainHours, @RemainMinutes, @BoardBgHexColor)"

            ' The command belongs to the caller's transaction; this method neither commits nor
            ' rolls back.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                If strName Is Nothing Then
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                End If
                If intRemainHours Is Nothing Then
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                End If
                If intRemainMinutes Is Nothing Then
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                End If
                If strBoardBgHexColor Is Nothing Then
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                End If

                scCommand.ExecuteNonQuery()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Insert: Error inserting record to table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Update(ByVal guidID As Guid, ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String)
		' Overwrites all four data columns of the row whose ID is guidID in one statement. A
		' Nothing argument sets that column to NULL rather than leaving it unchanged, so a caller
		' changing one field must pass the current values of the others, or use the ParamArray
		' overload. If no row has that ID, the UPDATE changes nothing and no error is raised,
		' because the affected-row count is not examined.
		Try
			Const strSQL As String = "UPDATE [JobBoardStatus] SET [Name] = @Name, [RemainHours] = @RemainHours, [RemainMinutes] = @RemainMinutes, [BoardBgHexColor] = @BoardBgHexColor WHERE [ID] = @ID"

            ' Each call opens a fresh connection, so two Update calls are separate statements with
            ' nothing tying them together.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                    ' Passing Nothing here clears the stored name to NULL; it does not mean "keep
                    ' the old name".
                    If strName Is Nothing Then
                        scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                    End If
                    If intRemainHours Is Nothing Then
                        scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                    End If
                    ' For example, Update(id, "Pack", 2, Nothing, "#FFAA00") keeps hours at 2 and
                    ' sets minutes to NULL.
                    If intRemainMinutes Is Nothing Then
                        scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                    End If
                    If strBoardBgHexColor Is Nothing Then
                        scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                    End If

                    ' The count of affected rows that ExecuteNonQuery returns is discarded, so the
                    ' caller cannot tell a matched row from a missing one.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Update: Error updating record in table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Update(ByVal guidID As Guid, ByVal ParamArray aspParams As SqlParameter())
		' Updates only the columns named by the supplied parameters. Each parameter name, without
		' its leading '@', serves both as the column to set and as the placeholder for its value,
		' so New SqlParameter("@RemainMinutes", 15) yields UPDATE [JobBoardStatus] SET
		' [RemainMinutes] = @RemainMinutes WHERE [ID] = @ID. Columns that are not named keep their
		' stored values.
		Try
            Dim lstParams As New List(Of String)

            ' All names are checked before any connection is opened, so a bad name fails without a
            ' round trip to the database.
            For Each scParam As SqlParameter In aspParams
                ' A name without '@' could not serve as a SQL variable in the SET clause, so it is
                ' rejected. This exception is raised inside the Try, caught by the general clause
                ' below and wrapped again, so the caller finds it as InnerException.
                If Not scParam.ParameterName.StartsWith("@"c) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' TrimStart removes only leading '@' characters. What remains must be the name of
                ' a real column in the table, or the server rejects the statement.
                lstParams.Add("[" & scParam.ParameterName.TrimStart("@"c) & "] = " & scParam.ParameterName)
            Next

            ' Two parameters give "[Name] = @Name, [RemainHours] = @RemainHours". With no
            ' parameters the SET list is empty and the text is not valid SQL, so the call ends in
            ' a wrapped server error rather than quietly doing nothing.
            Dim strSQL As String = "UPDATE [JobBoardStatus] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [ID] = @ID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' @ID is always added here from guidID, so the row selected by the WHERE
                    ' clause never comes from the caller's parameters.
                    scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                    ' AddRange places the caller's own SqlParameter objects in this command's
                    ' collection, so the Value and any SqlDbType the caller set are sent as given.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Update: Error updating record in table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidID As Guid, ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String)
		' Full-row update on a connection the caller owns and has already opened, which is left
		' open afterwards. No transaction is attached, and as with the other update overloads, a
		' Nothing argument writes NULL.
		Try
			Const strSQL As String = "UPDATE [JobBoardStatus] SET [Name] = @Name, [RemainHours] = @RemainHours, [RemainMinutes] = @RemainMinutes, [BoardBgHexColor] = @BoardBgHexColor WHERE [ID] = @ID"

            ' Only the command is disposed; the caller keeps the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                If strName Is Nothing Then
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                End If
                If intRemainHours Is Nothing Then
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                End If
                If intRemainMinutes Is Nothing Then
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                End If
                If strBoardBgHexColor Is Nothing Then
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                End If

                ' If scConnection is closed this throws, because this overload never opens the
                ' connection itself.
                scCommand.ExecuteNonQuery()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Update: Error updating record in table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidID As Guid, ByVal ParamArray aspParams As SqlParameter())
		' Partial update on the caller's open connection. It builds the SET list from the
		' parameter names exactly as the overload that opens its own connection does, so an empty
		' parameter list again produces invalid SQL.
		Try
            Dim lstParams As New List(Of String)

            For Each scParam As SqlParameter In aspParams
                If Not scParam.ParameterName.StartsWith("@"c) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' For example, "@BoardBgHexColor" becomes "[BoardBgHexColor] = @BoardBgHexColor".
                lstParams.Add("[" & scParam.ParameterName.TrimStart("@"c) & "] = " & scParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [JobBoardStatus] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [ID] = @ID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Update: Error updating record in table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid, ByVal strName As String, ByVal intRemainHours As System.Nullable(Of Integer), ByVal intRemainMinutes As System.Nullable(Of Integer), ByVal strBoardBgHexColor As String)
		' Full-row update inside the caller's transaction. The new values are undone if the caller
		' rolls back, and a Nothing argument still writes NULL rather than keeping the old value.
		Try
			Const strSQL As String = "UPDATE [JobBoardStatus] SET [Name] = @Name, [RemainHours] = @RemainHours, [RemainMinutes] = @RemainMinutes, [BoardBgHexColor] = @BoardBgHexColor WHERE [ID] = @ID"

            ' stTransaction must be the pending transaction of scConnection, or SqlCommand refuses
            ' to execute.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                If strName Is Nothing Then
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
                End If
                If intRemainHours Is Nothing Then
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainHours", SqlDbType.Int).Value = intRemainHours
                End If
                If intRemainMinutes Is Nothing Then
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RemainMinutes", SqlDbType.Int).Value = intRemainMinutes
                End If
                If strBoardBgHexColor Is Nothing Then
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BoardBgHexColor", SqlDbType.NVarChar).Value = strBoardBgHexColor
                End If

                scCommand.ExecuteNonQuery()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Update: Error updating record in table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid, ByVal ParamArray aspParams As SqlParameter())
		' Partial update inside the caller's transaction. Only the named columns change, and every
		' change depends on the caller's eventual Commit.
		Try
            Dim lstParams As New List(Of String)

            For Each scParam As SqlParameter In aspParams
                If Not scParam.ParameterName.StartsWith("@"c) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                lstParams.Add("[" & scParam.ParameterName.TrimStart("@"c) & "] = " & scParam.ParameterName)
            Next

            ' With one parameter, "@Name", the statement is UPDATE [JobBoardStatus] SET [Name] =
            ' @Name WHERE [ID] = @ID.
            Dim strSQL As String = "UPDATE [JobBoardStatus] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [ID] = @ID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Update: Error updating record in table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Function GetDataRow() As clsDrJobBoardStatus
		' The result starts as Nothing and stays Nothing when the table is empty, so callers must
		' test for Nothing before reading columns.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			' No WHERE or ORDER BY is used: the whole table is fetched and whichever row the
			' server sends first is kept. SQL does not promise that this is the same row on every
			' call.
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						' The typed table supplies the five columns and makes the adapter create
						' clsDrJobBoardStatus rows, which is why the DirectCast below succeeds.
						Using dtJobBoardStatus As New clsDtJobBoardStatus()
							' Fill matches result columns to table columns by name, and the SELECT
							' list uses exactly the names that InitClass defines.
							sdaAdapter.Fill(dtJobBoardStatus)
							' Only row 0 is kept and the others are discarded; the returned row
							' object still refers to the table it was filled into.
							If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		' The Return sits outside the Try, so both a found row and Nothing leave through the same
		' path.
		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table matching the specified parameters.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As clsDrJobBoardStatus
		' Returns the first row matching every supplied parameter by "=", or Nothing when none
		' does. Each parameter name without its '@' becomes a column in the WHERE clause, joined
		' with AND, so "@Name" = "Board A" together with "@RemainHours" = 2 gives WHERE [Name] =
		' @Name AND [RemainHours] = @RemainHours. With no parameters there is no WHERE clause, and
		' the method behaves like the parameterless overload.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				' The names are checked before the connection is opened; a rejected name is
				' wrapped by the general Catch below.
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				' Trim removes '@' from both ends, unlike the TrimStart used by the Update
				' overloads; for ordinary names such as "@Name" both give "Name".
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			' Join here is the Visual Basic string function, with the array first and the
			' separator second.
			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' A parameter whose value is DBNull produces "= NULL", which matches no row
					' under SQL Server's default ANSI_NULLS setting, so this overload cannot find
					' rows where a column is NULL.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtJobBoardStatus As New clsDtJobBoardStatus()
							sdaAdapter.Fill(dtJobBoardStatus)
							If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As clsDrJobBoardStatus
		' Works like GetDataRow(ParamArray), but a parameter whose Value is a String is compared
		' with LIKE, so '%' and '_' in the value act as wildcards. For example, "@Name" = "Pack%"
		' matches "Packing" and "Packed". Values of any other type, including DBNull, still use
		' "=", and whether a LIKE match ignores case depends on the column's collation.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				' The choice depends on the runtime type of Value, not on the parameter's
				' SqlDbType: a number supplied as the string "2" is compared with LIKE, while the
				' Integer 2 is compared with "=".
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			' Conditions are joined with AND, so each parameter narrows the match further.
			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtJobBoardStatus As New clsDtJobBoardStatus()
							sdaAdapter.Fill(dtJobBoardStatus)
							' The first row the server returns among the matches is kept; with a
							' wildcard pattern that may be any of several rows.
							If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			' The message names GetDataRow, the same text as the equality overloads, so a logged
			' failure does not show that the LIKE variant ran.
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the record of the "JobBoardStatus" table with the specified ID.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal guidID As Guid) As clsDrJobBoardStatus
		' Looks up the row with the given ID and returns Nothing when no row has it. Guid.Empty is
		' queried like any other value rather than being rejected.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' AddWithValue infers the UniqueIdentifier type from the Guid argument.
					scCommand.Parameters.AddWithValue("@ID", guidID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtJobBoardStatus As New clsDtJobBoardStatus()
							sdaAdapter.Fill(dtJobBoardStatus)
							' If several rows shared the ID, only the first one returned would be
							' kept.
							If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Function GetDataTable() As clsDtJobBoardStatus
		' Returns every row in a new typed table. An empty database table gives a table with zero
		' rows, never Nothing, unless an exception is thrown first.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						' The table is created inside the Using blocks but is not one of their
						' resources, so it survives them and passes to the caller.
						dtJobBoardStatus = New clsDtJobBoardStatus()
						' No ORDER BY is used, so the row order is whatever the server produces
						' and may differ between calls.
						sdaAdapter.Fill(dtJobBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table in the specified order.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtJobBoardStatus
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			' Validation runs before the connection is opened, so a rejected expression fails
			' without a round trip. The ApplicationException from ValidateOrderBy is caught by the
			' general clause below and wrapped, so it arrives as InnerException.
			ValidateOrderBy(strOrderBy)
			' strOrderBy is spliced into the SQL text as written. Only the check above stands
			' between it and the server.
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] ORDER BY " & strOrderBy

			' For example, "RemainHours DESC, RemainMinutes DESC" lists the rows with the most
			' remaining time first. A Nothing or blank expression skips validation but leaves the
			' text ending in "ORDER BY ", which the server rejects.
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtJobBoardStatus = New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			' The message names GetDataTable rather than GetDataTableSort.
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' Uses the same equality filter as GetDataRow(ParamArray) but returns every matching row;
		' when nothing matches, the result is an empty table and not Nothing.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				' Each parameter contributes one "[Column] = @Column" condition, in the order the
				' parameters were passed.
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The same caller-owned parameter objects whose names were used to build the
					' text are added here, so each placeholder has a value.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtJobBoardStatus = New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, in the specified order.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' Validates the sort expression before building anything, then appends WHERE (when there
		' are parameters) and ORDER BY in that order. For example, one "@RemainHours" parameter
		' and "RemainMinutes" give ... WHERE [RemainHours] = @RemainHours ORDER BY RemainMinutes.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			' ORDER BY must come after the WHERE clause; appending it earlier would produce
			' invalid SQL.
			strSQL &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtJobBoardStatus = New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' Returns every row in which each string-valued parameter matches by LIKE and every other
		' parameter matches by "="; "@Name" = "%Urgent%" returns all rows whose Name contains
		' Urgent. No match gives an empty table.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				' The LIKE-or-equals choice is made separately for each parameter, so one call can
				' mix a wildcard name with an exact hour count.
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtJobBoardStatus = New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			' The message reads GetDataTable, the same text as the non-LIKE overloads.
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values, in the specified order.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' Combines the LIKE filter with a validated ORDER BY. The sort expression is checked
		' first, so a bad one fails before any parameter name is inspected.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			' The sort text is appended after the filter exactly as it was validated, with no
			' bracketing or escaping added.
			strSQL &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtJobBoardStatus = New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal guidID As Guid) As clsDtJobBoardStatus
		' Returns a table holding the row with that ID, or no rows. Unlike GetDataRow(Guid), it
		' never returns Nothing on a miss, so callers test Rows.Count instead.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The ID travels as a typed parameter and is never spliced into the text.
					scCommand.Parameters.AddWithValue("@ID", guidID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtJobBoardStatus = New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID, in the specified order.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidID As Guid) As clsDtJobBoardStatus
		' Filters by ID and then sorts. The expression is validated and sent to the server even
		' though the result is limited to a single ID.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			' Here ORDER BY follows a fixed WHERE clause, and only strOrderBy varies between
			' calls.
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ID", guidID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtJobBoardStatus = New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table as a data set.
	''' </summary>
	Friend Shared Function GetDataSet() As clsDsJobBoardStatus
		' Loads every row into the table named "JobBoardStatus" inside a new clsDsJobBoardStatus;
		' Fill creates that table if the data set does not already contain one by that name.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						' Callers find the rows by this name, for example
						' ds.Tables("JobBoardStatus").
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table as a data set, in the specified order.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsJobBoardStatus
		' Same as GetDataSet() with a validated ORDER BY; a rejected expression throws before the
		' connection is opened.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						' The ordered rows go into the same named table as in the unsorted
						' overload.
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Equality-filtered rows, loaded into the "JobBoardStatus" table of a new data set; no
		' parameters means every row is loaded.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				' Trim strips '@' at both ends of each name before it is used as a column name.
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, in the specified order.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Equality filter plus a validated ORDER BY, with the results placed in a data set.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			' Sorting is applied after the filter conditions, as the other Sort overloads do.
			strSQL &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' LIKE filter for string values and "=" for everything else, with the matches returned in
		' a data set.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				' Only a String value gets LIKE; a Char or a character array stays with "=".
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values, in the specified order.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' LIKE filter with a validated ORDER BY, returned as a data set; the sort expression is
		' checked before the parameters.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID as a data set.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal guidID As Guid) As clsDsJobBoardStatus
		' Rows with the given ID in a data set; the named table is empty when no row matches.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ID", guidID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID as a data set, in the specified order.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidID As Guid) As clsDsJobBoardStatus
		' ID filter with a validated sort expression, returned as a data set.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ID", guidID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the record of the "JobBoardStatus" table with the specified ID as a data set.
	''' </summary>
	Friend Shared Function GetRecord(ByVal guidID As Guid) As clsDsJobBoardStatus
		' Runs the same query and fill as GetDataSet(Guid); only the method name in the error
		' message differs.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ID", guidID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			' The text names GetRecord, which separates this failure from GetDataSet in logs.
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set.
	''' </summary>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Identical to GetDataSet(ParamArray) apart from the error text. Although the name
		' suggests one record, the data set may hold many matching rows or none.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Identical to GetDataSetLike(ParamArray) apart from the error text.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsJobBoardStatus = New clsDsJobBoardStatus()
						sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table using the specified connection.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrJobBoardStatus
		' Uses the caller's connection. Fill opens it itself if it is closed and closes it again
		' afterwards, while an already open connection is left open. No transaction is attached,
		' so the connection must have no pending local transaction.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobBoardStatus As New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
						' Returns Nothing for an empty table, as the overload that opens its own
						' connection does.
						If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table matching the specified parameters, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDrJobBoardStatus
		' Equality-filtered first row on the caller's connection; without parameters it returns
		' the first row of the whole table.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			' The connection is used as it is; this method never disposes it.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobBoardStatus As New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
						If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values and the specified connection.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDrJobBoardStatus
		' LIKE-filtered first row on the caller's connection; string values act as patterns.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobBoardStatus As New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
						If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			' The message names GetDataRow even though the LIKE variant failed.
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the record of the "JobBoardStatus" table with the specified ID, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDrJobBoardStatus
		' Row by ID on the caller's connection, or Nothing when the ID is absent.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobBoardStatus As New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
						If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table using the specified connection.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtJobBoardStatus
		' Every row in a typed table, read over the caller's connection; an empty result is a
		' zero-row table.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table in the specified order, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtJobBoardStatus
		' Validated sort over every row on the caller's connection; validation happens before the
		' command is created.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' Equality filter on the caller's connection, returning all matches.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters in the specified order, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' Equality filter and validated sort on the caller's connection. The parameter order
		' decides the order of the WHERE conditions, not the order of the rows.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values and the specified connection.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' LIKE filter on the caller's connection, returning all matches.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values, in the specified order and using the specified connection.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' LIKE filter with a validated sort on the caller's connection.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDtJobBoardStatus
		' Rows with the given ID on the caller's connection, in a typed table.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID in the specified order, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDtJobBoardStatus
		' ID filter and validated sort on the caller's connection.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table as a data set, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsJobBoardStatus
		' Every row into a new data set over the caller's connection; Fill opens and closes a
		' closed connection as it does for the table overloads.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table as a data set in the specified order, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsJobBoardStatus
		' Every row, sorted by the validated expression, into a data set on the caller's
		' connection.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Equality-filtered rows into a data set on the caller's connection.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set in the specified order, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Equality filter and validated sort into a data set on the caller's connection.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values and the specified connection.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' LIKE-filtered rows into a data set on the caller's connection.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values, in the specified order and using the specified connection.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' LIKE filter and validated sort into a data set on the caller's connection.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID as a data set, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDsJobBoardStatus
		' Rows with the given ID into a data set on the caller's connection.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID as a data set in the specified order, using the specified connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDsJobBoardStatus
		' ID filter with a validated sort into a data set on the caller's connection.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the record of the "JobBoardStatus" table with the specified ID as a data set, using the specified connection.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidID As Guid) As clsDsJobBoardStatus
		' Same query and fill as GetDataSet(SqlConnection, Guid); only the error text differs.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using the specified connection.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Same as GetDataSet(SqlConnection, ParamArray) apart from the error text.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values and the specified connection.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Same as GetDataSetLike(SqlConnection, ParamArray) apart from the error text.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrJobBoardStatus
		' Reads inside the caller's transaction, so the result includes that transaction's own
		' uncommitted inserts and updates. If scConnection has a pending transaction,
		' stTransaction must be that transaction, or SqlCommand refuses to run.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobBoardStatus As New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
						' As in the other GetDataRow forms, only the first row survives, and
						' Nothing means the table is empty.
						If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table matching the specified parameters, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrJobBoardStatus
		' Equality-filtered first row inside the caller's transaction, so rows the transaction has
		' just written or changed are matched as well.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobBoardStatus As New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
						If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the first record of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values and the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrJobBoardStatus
		' LIKE-filtered first row inside the caller's transaction.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobBoardStatus As New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
						If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets the record of the "JobBoardStatus" table with the specified ID, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDrJobBoardStatus
		' Row by ID inside the caller's transaction. A row inserted earlier in the same
		' transaction is found here before it is committed.
		Dim drJobBoardStatus As clsDrJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtJobBoardStatus As New clsDtJobBoardStatus()
						sdaAdapter.Fill(dtJobBoardStatus)
						If dtJobBoardStatus.Rows.Count > 0 Then drJobBoardStatus = DirectCast(dtJobBoardStatus.Rows(0), clsDrJobBoardStatus)
					End Using
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataRow: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return drJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtJobBoardStatus
		' Every row inside the caller's transaction, in a typed table.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table in the specified order, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtJobBoardStatus
		' Validated sort over every row inside the caller's transaction.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' Equality filter inside the caller's transaction, returning all matches.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters in the specified order, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' Equality filter and validated sort inside the caller's transaction.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values and the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' LIKE filter inside the caller's transaction, returning all matches.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters, using LIKE for string values, in the specified order and using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtJobBoardStatus
		' LIKE filter and validated sort inside the caller's transaction.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDtJobBoardStatus
		' Rows with the given ID inside the caller's transaction, in a typed table.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID in the specified order, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDtJobBoardStatus
		' ID filter and validated sort inside the caller's transaction.
		Dim dtJobBoardStatus As clsDtJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtJobBoardStatus = New clsDtJobBoardStatus()
					sdaAdapter.Fill(dtJobBoardStatus)
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataTable: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table as a data set, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsJobBoardStatus
		' Every row into a new data set, read inside the caller's transaction.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets all records of the "JobBoardStatus" table as a data set in the specified order, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsJobBoardStatus
		' Every row, sorted by the validated expression, into a data set inside the caller's
		' transaction.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Equality-filtered rows into a data set inside the caller's transaction.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set in the specified order, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Equality filter and validated sort into a data set inside the caller's transaction.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values and the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' LIKE-filtered rows into a data set inside the caller's transaction.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values, in the specified order and using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' LIKE filter and validated sort into a data set inside the caller's transaction.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			ValidateOrderBy(strOrderBy)
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
			strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table with the specified ID as a data set, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDsJobBoardStatus
		' Rows with the given ID into a data set inside the caller's transaction.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetDataSet: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the record of the "JobBoardStatus" table with the specified ID as a data set, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid) As clsDsJobBoardStatus
		' Same query and fill as GetDataSet(SqlConnection, SqlTransaction, Guid); only the error
		' text differs.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Const strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Same as GetDataSet(SqlConnection, SqlTransaction, ParamArray) apart from the error text.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Gets the records of the "JobBoardStatus" table matching the specified parameters as a data set, using LIKE for string values and the specified connection and transaction.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsJobBoardStatus
		' Same as GetDataSetLike(SqlConnection, SqlTransaction, ParamArray) apart from the error
		' text.
		Dim dsJobBoardStatus As clsDsJobBoardStatus = Nothing
		Try
			Dim lstParams As New List(Of String)
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"

			For Each scParam As SqlParameter In aspParams
				If Not scParam.ParameterName.StartsWith("@"c) Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
				End If
				If TypeOf scParam.Value Is String Then
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
				Else
					lstParams.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
				End If
			Next

			If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsJobBoardStatus = New clsDsJobBoardStatus()
					sdaAdapter.Fill(dsJobBoardStatus, "JobBoardStatus")
				End Using
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetRecord: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dsJobBoardStatus
	End Function

	''' <summary>
	''' Deletes the record with the specified ID from the "JobBoardStatus" table.
	''' </summary>
	Friend Shared Sub Delete(ByVal guidID As Guid)
		' Removes every row with the given ID. An ID that matches no row deletes nothing and
		' raises no error, because the affected-row count is not examined.
		Try
			Const strSQL As String = "DELETE FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The ID is the only input to the statement, so the WHERE clause cannot widen
					' beyond that key.
					scCommand.Parameters.AddWithValue("@ID", guidID)
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Delete: Error deleting data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Deletes the record with the specified ID from the "JobBoardStatus" table, using the specified connection.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidID As Guid)
		' Delete on the caller's open connection, which is left open; no transaction is attached.
		Try
			Const strSQL As String = "DELETE FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				scCommand.ExecuteNonQuery()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Delete: Error deleting data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Deletes the record with the specified ID from the "JobBoardStatus" table, using the specified connection and transaction.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As Guid)
		' Delete inside the caller's transaction. The row comes back if the caller rolls back.
		Try
			Const strSQL As String = "DELETE FROM [JobBoardStatus] WHERE [ID] = @ID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ID", guidID)
				scCommand.ExecuteNonQuery()
			End Using
		Catch Ex As System.Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New System.ApplicationException("clsDbJobBoardStatus.Delete: Error deleting data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try
	End Sub

	''' <summary>
	''' Gets all board status records ordered by remaining hours and minutes.
	''' </summary>
	Friend Shared Function GetBoardStatus() As DataTable
		' Returns a plain DataTable rather than the typed one, holding every row ordered by
		' remaining time.
		Dim dtBoardStatus As DataTable = Nothing
		Try
			Dim strSQL As String = "SELECT [ID], [Name], [RemainHours], [RemainMinutes], [BoardBgHexColor] FROM [JobBoardStatus]"
			' The sort is ascending on hours and then minutes, and SQL Server places NULLs before
			' any number. For example, rows of 2 h 30, 0 h 45 and 2 h 5 come back as 0:45, 2:05,
			' 2:30.
			strSQL &= " ORDER BY RemainHours, RemainMinutes"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						' Because this is an untyped table, its rows cannot be cast to
						' clsDrJobBoardStatus; Fill creates its columns from the result set.
						dtBoardStatus = New DataTable("JobBoardStatus")
						sdaAdapter.Fill(dtBoardStatus)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch Ex As Exception
			' There is no separate thread-abort clause here, so every exception, including a
			' thread abort, reaches this wrapping clause.
			Throw New System.ApplicationException("clsDbJobBoardStatus.GetBoardStatus: Error retrieving data from table ""JobBoardStatus"": " & Ex.Message, Ex)
		End Try

		Return dtBoardStatus
	End Function

	''' <summary>
	''' Rejects sort expressions containing anything other than column names, brackets, spaces, commas and dots.
	''' </summary>
	Private Shared Sub ValidateOrderBy(ByVal strOrderBy As String)
		' The pattern allows only a comma-separated list of column names, each optionally in
		' brackets, dotted and followed by ASC or DESC. So "RemainHours DESC, [Name]" passes, while
		' a quote, semicolon, dash, parenthesis, '@' or a further word such as "Name DROP" throws
		' before any SQL is built. Nothing, an empty and a blank string skip the check. Column names
		' are not checked against the table, so an unknown column only fails at the server.
		If Not String.IsNullOrWhiteSpace(strOrderBy) AndAlso Not clsDbJobMonitors.IsOrderByList(strOrderBy) Then
			' The rejected text is included in the message, and each sorting method wraps this
			' exception again, so callers find it as InnerException.
			Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
		End If
	End Sub


	''' <summary>
	''' Strongly typed data table class for the "JobBoardStatus" table.
	''' </summary>
	Friend Class clsDtJobBoardStatus
		Inherits System.Data.TypedTableBase(Of clsDrJobBoardStatus)

		''' <summary>
		''' Column references cached by InitClass or InitVars, so the typed row properties need no
		''' lookup by name. They are Nothing until one of those methods has run.
		''' </summary>
		Private m_dcID As DataColumn
		Private m_dcName As DataColumn
		Private m_dcRemainHours As DataColumn
		Private m_dcRemainMinutes As DataColumn
		Private m_dcBoardBgHexColor As DataColumn


		''' <summary>
		''' Initializes a new instance of the <see cref="clsDtJobBoardStatus"/> class.
		''' </summary>
		Public Sub New()
			MyBase.New()

			' The name is fixed here, because the typed table always represents the JobBoardStatus
			' table.
			Me.TableName = "JobBoardStatus"
			' BeginInit and EndInit surround the creation of the columns, so the table treats the
			' whole column set as one initialization step.
			Me.BeginInit()
			InitClass()
			Me.EndInit()
		End Sub

		''' <summary>
		''' Initializes a new instance of the <see cref="clsDtJobBoardStatus"/> class using the specified <see cref="DataTable"/> object.
		''' </summary>
		''' <param name="table">The <see cref="DataTable"/> object to use to initialize the table.</param>
		Friend Sub New(ByVal table As DataTable)
			' Builds an empty typed shell from an existing table's settings. It adds no columns
			' and does not call InitVars, so the column properties stay Nothing until columns are
			' added and InitVars is called.
			MyBase.New()

			Me.TableName = table.TableName
			' table.DataSet is read without a check, so the source table must belong to a DataSet.
			' A setting is copied only where the table differs from its data set, for example a
			' case-sensitive table inside a case-insensitive set.
			If table.CaseSensitive <> table.DataSet.CaseSensitive Then Me.CaseSensitive = table.CaseSensitive
			' Locales are compared by their names through ToString.
			If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then Me.Locale = table.Locale
			If table.Namespace <> table.DataSet.Namespace Then Me.Namespace = table.Namespace
			Me.Prefix = table.Prefix
			Me.MinimumCapacity = table.MinimumCapacity
		End Sub

		''' <summary>
		''' Initializes a new instance of the <see cref="clsDtJobBoardStatus"/> class using the specified <see cref="System.Runtime.Serialization.SerializationInfo"/> object
		''' and <see cref="System.Runtime.Serialization.StreamingContext"/> object.
		''' </summary>
		''' <param name="info">The serialization data to restore the table from.</param>
		''' <param name="context">The source of the serialized stream.</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' The base constructor restores the columns and rows from the serialized data.
			MyBase.New(info, context)

			' InitVars then re-binds the cached column fields to those restored columns by name,
			' since InitClass does not run on this path.
			InitVars()
		End Sub


		''' <summary>
		''' Gets the <see cref="DataColumn"/> object for the "ID" column of the "clsDtJobBoardStatus" table.
		''' </summary>
		Public ReadOnly Property IDColumn() As DataColumn
			Get
				Return m_dcID
			End Get
		End Property

		''' <summary>
		''' Gets the <see cref="DataColumn"/> object for the "Name" column of the "clsDtJobBoardStatus" table.
		''' </summary>
		Public ReadOnly Property NameColumn() As DataColumn
			Get
				Return m_dcName
			End Get
		End Property

		''' <summary>
		''' Gets the <see cref="DataColumn"/> object for the "RemainHours" column of the "clsDtJobBoardStatus" table.
		''' </summary>
		Public ReadOnly Property RemainHoursColumn() As DataColumn
			Get
				Return m_dcRemainHours
			End Get
		End Property

		''' <summary>
		''' Gets the <see cref="DataColumn"/> object for the "RemainMinutes" column of the "clsDtJobBoardStatus" table.
		''' </summary>
		Public ReadOnly Property RemainMinutesColumn() As DataColumn
			Get
				Return m_dcRemainMinutes
			End Get
		End Property

		''' <summary>
		''' Gets the <see cref="DataColumn"/> object for the "BoardBgHexColor" column of the "clsDtJobBoardStatus" table.
		''' </summary>
		Public ReadOnly Property BoardBgHexColorColumn() As DataColumn
			Get
				Return m_dcBoardBgHexColor
			End Get
		End Property


		''' <summary>
		''' Gets the number of <see cref="clsDrJobBoardStatus"/> objects in the "clsDtJobBoardStatus" table.
		''' </summary>
		Public ReadOnly Property Count() As Integer
			Get
				' Equivalent to Rows.Count, including rows in the Deleted state.
				Return Me.Rows.Count
			End Get
		End Property

		''' <summary>
		''' Gets the <see cref="clsDrJobBoardStatus"/> object at the specified zero-based index.
		''' </summary>
		Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrJobBoardStatus
			Get
				' Rows(index) throws for an index outside 0 to Count - 1. The cast succeeds
				' because every row of this table is created by NewRowFromBuilder.
				Return DirectCast(Me.Rows(index), clsDrJobBoardStatus)
			End Get
		End Property


		''' <summary>
		''' Occurs when the <see cref="clsDrJobBoardStatus"/> object is changing any of its fields.
		''' </summary>
		Public Event JobBoardStatusRowChanging As JobBoardStatusRowChangeEventHandler

		''' <summary>
		''' Occurs after the <see cref="clsDrJobBoardStatus"/> object has been changed.
		''' </summary>
		Public Event JobBoardStatusRowChanged As JobBoardStatusRowChangeEventHandler

		''' <summary>
		''' Occurs before the <see cref="clsDrJobBoardStatus"/> object is to be deleted.
		''' </summary>
		Public Event JobBoardStatusRowDeleting As JobBoardStatusRowChangeEventHandler

		''' <summary>
		''' Occurs after the <see cref="clsDrJobBoardStatus"/> object has been deleted.
		''' </summary>
		Public Event JobBoardStatusRowDeleted As JobBoardStatusRowChangeEventHandler


		''' <summary>
		''' Adds the specified <see cref="clsDrJobBoardStatus"/> object to the "clsDtJobBoardStatus" table.
		''' </summary>
		Public Sub AddJobBoardStatusRow(ByVal row As clsDrJobBoardStatus)
			' Rows.Add throws if the row already belongs to a table, so a row taken from another
			' table cannot be added as it is.
			Me.Rows.Add(row)
		End Sub

		''' <overloads>
		''' Creates and adds a new <see cref="clsDrJobBoardStatus"/> object to the "clsDtJobBoardStatus" table.
		''' </overloads>
		Public Function AddJobBoardStatusRow( _
					ByVal ID As Guid, _
					ByVal Name As String, _
					ByVal RemainHours As Integer, _
					ByVal RemainMinutes As Integer, _
					ByVal BoardBgHexColor As String) As clsDrJobBoardStatus
			' NewRow gives a detached typed row whose cells are then filled in a single step.
			Dim rowclsDrJobBoardStatus As clsDrJobBoardStatus = DirectCast(Me.NewRow(), clsDrJobBoardStatus)
			' Values are assigned by position, so the array order must match the column order
			' InitClass creates: ID, Name, RemainHours, RemainMinutes, BoardBgHexColor.
			' RemainHours and RemainMinutes are Integer here, so NULL cannot be passed; clear them
			' afterwards with SetRemainHoursNull or SetRemainMinutesNull.
			Dim columnValuesArray() As Object = New Object() {ID, Name, RemainHours, RemainMinutes, BoardBgHexColor}
			rowclsDrJobBoardStatus.ItemArray = columnValuesArray
			' Adding the row raises the RowChanging and RowChanged events with the Add action.
			Me.Rows.Add(rowclsDrJobBoardStatus)
			Return rowclsDrJobBoardStatus
		End Function


		''' <summary>
		''' Gets a copy of the structure of the <see cref="clsDtJobBoardStatus"/> table.
		''' </summary>
		''' <returns>Returns a new <see cref="clsDtJobBoardStatus"/> object containing the table's structure.</returns>
		Public Overrides Function Clone() As DataTable
			' The base Clone copies the structure without rows.
			Dim cln As clsDtJobBoardStatus = CType(MyBase.Clone(), clsDtJobBoardStatus)
			' The clone needs its own cached columns; without InitVars its fields would stay
			' Nothing.
			cln.InitVars()
			Return cln
		End Function

		''' <summary>
		''' Creates a new instance of the <see cref="clsDtJobBoardStatus"/> class.
		''' </summary>
		''' <returns>Returns a new <see cref="DataTable"/> object of the appropriate type, with no rows.</returns>
		Protected Overrides Function CreateInstance() As DataTable
			' The base DataTable calls this when it needs an empty table of the same type, so
			' copies made that way are still clsDtJobBoardStatus.
			Return New clsDtJobBoardStatus()
		End Function

		''' <summary>
		''' Maps table fields to data columns.
		''' </summary>
		Friend Sub InitVars()
			' Lookups are by name; a column that does not exist leaves its field Nothing and makes
			' the matching typed row property fail.
			m_dcID = MyBase.Columns("ID")
			m_dcName = MyBase.Columns("Name")
			m_dcRemainHours = MyBase.Columns("RemainHours")
			m_dcRemainMinutes = MyBase.Columns("RemainMinutes")
			m_dcBoardBgHexColor = MyBase.Columns("BoardBgHexColor")
		End Sub

		''' <summary>
		''' Initializes the <see cref="clsDtJobBoardStatus"/> class.
		''' </summary>
		Private Sub InitClass()
			' ID is the only column that rejects DBNull.
			m_dcID = New DataColumn("ID", GetType(Guid), Nothing, System.Data.MappingType.Element)
			m_dcID.AllowDBNull = False
			MyBase.Columns.Add(m_dcID)
			m_dcName = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
			' Name, RemainHours, RemainMinutes and BoardBgHexColor accept DBNull, which matches
			' the Nothing-to-NULL handling in Insert and Update.
			m_dcName.AllowDBNull = True
			MyBase.Columns.Add(m_dcName)
			m_dcRemainHours = New DataColumn("RemainHours", GetType(Integer), Nothing, System.Data.MappingType.Element)
			m_dcRemainHours.AllowDBNull = True
			MyBase.Columns.Add(m_dcRemainHours)
			m_dcRemainMinutes = New DataColumn("RemainMinutes", GetType(Integer), Nothing, System.Data.MappingType.Element)
			m_dcRemainMinutes.AllowDBNull = True
			MyBase.Columns.Add(m_dcRemainMinutes)
			m_dcBoardBgHexColor = New DataColumn("BoardBgHexColor", GetType(String), Nothing, System.Data.MappingType.Element)
			m_dcBoardBgHexColor.AllowDBNull = True
			MyBase.Columns.Add(m_dcBoardBgHexColor)
		End Sub

		''' <summary>
		''' Creates a new <see cref="clsDrJobBoardStatus"/> object.
		''' </summary>
		''' <returns>Returns a new <see cref="clsDrJobBoardStatus"/> object.</returns>
		Public Function NewJobBoardStatusRow() As clsDrJobBoardStatus
			' The row is created detached and is not part of Rows until it is passed to
			' AddJobBoardStatusRow.
			Return DirectCast(Me.NewRow(), clsDrJobBoardStatus)
		End Function

		''' <summary>
		''' Creates a new <see cref="clsDrJobBoardStatus"/> object.
		''' </summary>
		''' <param name="builder">The <see cref="DataRowBuilder"/> object to use when constructing the row.</param>
		''' <returns>Returns a new <see cref="clsDrJobBoardStatus"/> object.</returns>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			' This override makes every row created by NewRow, or by a data adapter's Fill, a
			' clsDrJobBoardStatus, which the query methods depend on when they cast.
			Return New clsDrJobBoardStatus(builder)
		End Function

		''' <summary>
		''' Returns the type of the row for the strongly typed data table.
		''' </summary>
		''' <returns>Returns the type of the row.</returns>
		Protected Overrides Function GetRowType() As Type
			' The base class uses this type when it needs to know which row class the table holds.
			Return GetType(clsDrJobBoardStatus)
		End Function

		''' <summary>
		''' Executes when a <see cref="clsDrJobBoardStatus"/> row has been changed successfully.
		''' </summary>
		Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
			' The base handler runs first, so the table's ordinary RowChanged event fires before
			' the typed one.
			MyBase.OnRowChanged(e)
			' JobBoardStatusRowChangedEvent is the hidden field that Visual Basic creates for the
			' event. It is Nothing while no handler is attached, in which case no event-args
			' object is built.
			If (Not (JobBoardStatusRowChangedEvent) Is Nothing) Then
				RaiseEvent JobBoardStatusRowChanged(Me, New clsDtJobBoardStatusRowChangeEventArgs(DirectCast(e.Row, clsDrJobBoardStatus), e.Action))
			End If
		End Sub

		''' <summary>
		''' Executes when a <see cref="clsDrJobBoardStatus"/> row is changing.
		''' </summary>
		Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
			' Raised before a change is applied to the row; an exception thrown by a handler stops
			' the change.
			MyBase.OnRowChanging(e)
			If (Not (JobBoardStatusRowChangingEvent) Is Nothing) Then
				RaiseEvent JobBoardStatusRowChanging(Me, New clsDtJobBoardStatusRowChangeEventArgs(DirectCast(e.Row, clsDrJobBoardStatus), e.Action))
			End If
		End Sub

		''' <summary>
		''' Executes when a <see cref="clsDrJobBoardStatus"/> row has been deleted.
		''' </summary>
		Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
			' By now the row is in the Deleted state, so reading its current values throws;
			' handlers can still use e.Row to identify it.
			MyBase.OnRowDeleted(e)
			If (Not (JobBoardStatusRowDeletedEvent) Is Nothing) Then
				RaiseEvent JobBoardStatusRowDeleted(Me, New clsDtJobBoardStatusRowChangeEventArgs(DirectCast(e.Row, clsDrJobBoardStatus), e.Action))
			End If
		End Sub

		''' <summary>
		''' Executes when a <see cref="clsDrJobBoardStatus"/> row is being deleted.
		''' </summary>
		Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
			' The row's values can still be read at this point, before the deletion takes effect.
			MyBase.OnRowDeleting(e)
			If (Not (JobBoardStatusRowDeletingEvent) Is Nothing) Then
				RaiseEvent JobBoardStatusRowDeleting(Me, New clsDtJobBoardStatusRowChangeEventArgs(DirectCast(e.Row, clsDrJobBoardStatus), e.Action))
			End If
		End Sub

		''' <summary>
		''' Removes the specified <see cref="clsDrJobBoardStatus"/> object from the "clsDtJobBoardStatus" table.
		''' </summary>
		Public Sub RemoveJobBoardStatusRow(ByVal row As clsDrJobBoardStatus)
			' Rows.Remove detaches the row outright instead of marking it Deleted, as
			' DataRow.Delete would.
			Me.Rows.Remove(row)
		End Sub

		''' <summary>
		''' Represents the method that handles the row change events of the <see cref="clsDtJobBoardStatus"/> table.
		''' </summary>
		Public Delegate Sub JobBoardStatusRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtJobBoardStatusRowChangeEventArgs)

	End Class

	''' <summary>
	''' Strongly typed data row for the "JobBoardStatus" table.
	''' </summary>
	Friend Class clsDrJobBoardStatus
		Inherits DataRow

		''' <summary>
		''' The owning table, cached so that each property can reach its column objects without a
		''' cast on every access.
		''' </summary>
		Private m_dtJobBoardStatus As clsDtJobBoardStatus


		''' <summary>
		''' Created through NewRowFromBuilder; the cast below assumes the builder's table is a
		''' clsDtJobBoardStatus.
		''' </summary>
		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

            m_dtJobBoardStatus = CType(Me.Table, clsDtJobBoardStatus)
		End Sub

		''' <summary>
		''' Gets or sets the value of the <see cref="clsDtJobBoardStatus.IDColumn"/> column of the "clsDrJobBoardStatus" object.
		''' </summary>
		Public Property ID() As Guid
			Get
				' Reads the cell through the cached column object rather than by name.
				Dim eValue As Object = Me(m_dtJobBoardStatus.IDColumn)
				' Guid.Empty is returned only when the indexer yields Nothing; otherwise the
				' stored value is unboxed to a Guid.
				If eValue Is Nothing Then
					Return Guid.Empty
				Else
					Return CType(eValue, Guid)
				End If
			End Get
			Set(ByVal Value As Guid)
				' Assigning a value raises the table's RowChanging and RowChanged events.
				Me(m_dtJobBoardStatus.IDColumn) = Value
			End Set
		End Property

		''' <summary>
		''' Gets or sets the value of the <see cref="clsDtJobBoardStatus.NameColumn"/> column of the "clsDrJobBoardStatus" object.
		''' </summary>
		''' <exception cref="StrongTypingException">The value is DBNull.</exception>
		Public Property Name() As String
			Get
				' A DBNull cell cannot be converted to String, so the InvalidCastException becomes
				' a StrongTypingException. Call IsNameNull first to avoid it.
				Try 
					Return CType(Me(m_dtJobBoardStatus.NameColumn), String)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'Name' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set(ByVal Value As String)
				Me(m_dtJobBoardStatus.NameColumn) = Value
			End Set
		End Property

		''' <summary>
		''' Returns true if the value of the <see cref="clsDtJobBoardStatus.NameColumn"/> column of the "clsDrJobBoardStatus" object is DBNull.
		''' </summary>
		''' <returns>Returns true if the value is DBNull.</returns>
		Public Function IsNameNull() As Boolean
			' This is the safe check to make before reading Name on a row whose name was stored as
			' NULL.
			Return Me.IsNull(m_dtJobBoardStatus.NameColumn)
		End Function

		''' <summary>
		''' Sets the value of the <see cref="clsDtJobBoardStatus.NameColumn"/> column of the "clsDrJobBoardStatus" object to DBNull.
		''' </summary>
		Public Sub SetNameNull()
			' Convert.DBNull is the same value as DBNull.Value.
			Me(m_dtJobBoardStatus.NameColumn) = System.Convert.DBNull
		End Sub

		''' <summary>
		''' Gets or sets the value of the <see cref="clsDtJobBoardStatus.RemainHoursColumn"/> column of the "clsDrJobBoardStatus" object.
		''' </summary>
		''' <exception cref="StrongTypingException">The value is DBNull.</exception>
		Public Property RemainHours() As Integer
			Get
				' An Integer cannot hold DBNull, so a row stored by Insert with hours set to
				' Nothing throws here; check IsRemainHoursNull first.
				Try 
					Return CType(Me(m_dtJobBoardStatus.RemainHoursColumn), Integer)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'RemainHours' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set(ByVal Value As Integer)
				Me(m_dtJobBoardStatus.RemainHoursColumn) = Value
			End Set
		End Property

		''' <summary>
		''' Returns true if the value of the <see cref="clsDtJobBoardStatus.RemainHoursColumn"/> column of the "clsDrJobBoardStatus" object is DBNull.
		''' </summary>
		''' <returns>Returns true if the value is DBNull.</returns>
		Public Function IsRemainHoursNull() As Boolean
			' Returns True for rows where Insert or Update was given Nothing for hours.
			Return Me.IsNull(m_dtJobBoardStatus.RemainHoursColumn)
		End Function

		''' <summary>
		''' Sets the value of the <see cref="clsDtJobBoardStatus.RemainHoursColumn"/> column of the "clsDrJobBoardStatus" object to DBNull.
		''' </summary>
		Public Sub SetRemainHoursNull()
			' This is the only way to store NULL through the typed row, because the RemainHours
			' property takes a plain Integer.
			Me(m_dtJobBoardStatus.RemainHoursColumn) = System.Convert.DBNull
		End Sub

		''' <summary>
		''' Gets or sets the value of the <see cref="clsDtJobBoardStatus.RemainMinutesColumn"/> column of the "clsDrJobBoardStatus" object.
		''' </summary>
		''' <exception cref="StrongTypingException">The value is DBNull.</exception>
		Public Property RemainMinutes() As Integer
			Get
				' Same rule as RemainHours: a NULL minutes value throws StrongTypingException
				' instead of reading as zero.
				Try 
					Return CType(Me(m_dtJobBoardStatus.RemainMinutesColumn), Integer)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'RemainMinutes' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set(ByVal Value As Integer)
				Me(m_dtJobBoardStatus.RemainMinutesColumn) = Value
			End Set
		End Property

		''' <summary>
		''' Returns true if the value of the <see cref="clsDtJobBoardStatus.RemainMinutesColumn"/> column of the "clsDrJobBoardStatus" object is DBNull.
		''' </summary>
		''' <returns>Returns true if the value is DBNull.</returns>
		Public Function IsRemainMinutesNull() As Boolean
			' Check this before reading RemainMinutes on rows that may have been saved without
			' minutes.
			Return Me.IsNull(m_dtJobBoardStatus.RemainMinutesColumn)
		End Function

		''' <summary>
		''' Sets the value of the <see cref="clsDtJobBoardStatus.RemainMinutesColumn"/> column of the "clsDrJobBoardStatus" object to DBNull.
		''' </summary>
		Public Sub SetRemainMinutesNull()
			' The typed property cannot carry NULL, so minutes are cleared through this method.
			Me(m_dtJobBoardStatus.RemainMinutesColumn) = System.Convert.DBNull
		End Sub

		''' <summary>
		''' Gets or sets the value of the <see cref="clsDtJobBoardStatus.BoardBgHexColorColumn"/> column of the "clsDrJobBoardStatus" object.
		''' </summary>
		''' <exception cref="StrongTypingException">The value is DBNull.</exception>
		Public Property BoardBgHexColor() As String
			Get
				' A NULL colour throws StrongTypingException; an empty string comes back as "".
				Try 
					Return CType(Me(m_dtJobBoardStatus.BoardBgHexColorColumn), String)
				Catch e As InvalidCastException
					Throw New StrongTypingException("The value for column 'BoardBgHexColor' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set(ByVal Value As String)
				Me(m_dtJobBoardStatus.BoardBgHexColorColumn) = Value
			End Set
		End Property

		''' <summary>
		''' Returns true if the value of the <see cref="clsDtJobBoardStatus.BoardBgHexColorColumn"/> column of the "clsDrJobBoardStatus" object is DBNull.
		''' </summary>
		''' <returns>Returns true if the value is DBNull.</returns>
		Public Function IsBoardBgHexColorNull() As Boolean
			' Distinguishes a NULL colour from an empty string, which this check does not treat as
			' null.
			Return Me.IsNull(m_dtJobBoardStatus.BoardBgHexColorColumn)
		End Function

		''' <summary>
		''' Sets the value of the <see cref="clsDtJobBoardStatus.BoardBgHexColorColumn"/> column of the "clsDrJobBoardStatus" object to DBNull.
		''' </summary>
		Public Sub SetBoardBgHexColorNull()
			' Clears the colour to DBNull, as passing Nothing to Insert or Update does in the
			' database.
			Me(m_dtJobBoardStatus.BoardBgHexColorColumn) = System.Convert.DBNull
		End Sub


	End Class

	''' <summary>
	''' Row event argument class for the "JobBoardStatus" table.
	''' </summary>
	Friend Class clsDtJobBoardStatusRowChangeEventArgs
		Inherits System.EventArgs

		Private eventRow As clsDrJobBoardStatus
		Private eventAction As DataRowAction

		''' <summary>
		''' Initializes a new instance of the <see cref="clsDtJobBoardStatusRowChangeEventArgs"/> class.
		''' </summary>
		Public Sub New(ByVal row As clsDrJobBoardStatus, ByVal action As DataRowAction)
			' Captures the row and the action when the event is raised, so handlers see what
			' triggered it.
			MyBase.New()

			eventRow = row
			eventAction = action
		End Sub

		''' <summary>
		''' Gets the <see cref="clsDrJobBoardStatus"/> object for which the row is changing.
		''' </summary>
		Public ReadOnly Property Row() As clsDrJobBoardStatus
			Get
				' The row the table passed in when it raised the event.
				Return eventRow
			End Get
		End Property

		''' <summary>
		''' Gets the <see cref="DataRowAction"/> value for this event.
		''' </summary>
		Public ReadOnly Property Action() As DataRowAction
			Get
				' The DataRowAction reported with the event, such as Add, Change or Delete.
				Return eventAction
			End Get
		End Property

	End Class

End Class
