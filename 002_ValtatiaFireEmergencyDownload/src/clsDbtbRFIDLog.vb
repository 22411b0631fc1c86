Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' Shared data access for [tbRFIDLog]. Most operations come in three forms. The first opens and
''' closes its own connection from g_strConnectionString. The second runs on a connection the caller
''' owns and never closes it. The third also enlists the command in the caller's transaction,
''' leaving commit and rollback to the caller. Failures are rethrown as ApplicationException with
''' the method name and the original exception as InnerException; only ThreadAbortException passes
''' through as is.
''' </summary>
Friend NotInheritable Class clsDbtbRFIDLog

#Region "Insert Methods"
    ''' <summary>
    ''' Inserts one read under a RecordID generated here and returns that id, so the caller can
    ''' address the row again without another query. A timestamp without a value and any string
    ''' argument that is Nothing are stored as NULL.
    ''' </summary>
    Friend Shared Function Insert(ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String) As Guid

        Try

            Dim strSQL As String = "INSERT INTO [tbRFIDLog] ([RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI]) VALUES (@RecordID, @EventTimestamp, @TagID, @AntennaID, @RSSI)"
            ' The key is generated on the client before the INSERT runs, so its value is known
            ' even though the statement returns nothing.
            Dim guidRecordID As Guid = Guid.NewGuid()

            ' The connection belongs to this call alone. Using guarantees that it is disposed, and
            ' so closed, even when ExecuteNonQuery throws. Open has to come first because
            ' ExecuteNonQuery never opens a closed connection by itself.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Declaring UniqueIdentifier sends the key as a binary GUID. That is the type
                    ' the typed table gives its RecordID column, so a value read back through
                    ' clsDrtbRFIDLog.RecordID compares equal to guidRecordID.
                    scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                    ' An empty Nullable boxes to Nothing, and SqlClient treats a parameter whose
                    ' Value is Nothing as not supplied rather than as NULL. That is why the empty
                    ' case sends DBNull.Value explicitly.
                    If dtEventTimestamp.HasValue Then
                        ' Assigning the Nullable boxes its inner DateTime. SqlDbType.DateTime
                        ' accepts only the years 1753 through 9999 and stores time in steps of
                        ' roughly 3.33 milliseconds, so 12:00:00.001 is kept as 12:00:00.000 and
                        ' 12:00:00.002 as 12:00:00.003. A value below the range, such as
                        ' DateTime.MinValue, fails when the command runs and reaches the caller
                        ' wrapped as ApplicationException.
                        scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                    Else
                        scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                    End If

                    ' Only Nothing becomes NULL. An empty string is stored as an empty string, so
                    ' a caller that means "no tag" must pass Nothing.
                    If (strTagID Is Nothing) Then
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                    End If

                    ' AntennaID follows the same Nothing-to-NULL rule as TagID. An NVarChar
                    ' parameter without an explicit Size takes its size from the string it
                    ' carries, so a long value is sent whole, and whether it fits is decided by
                    ' the column definition on the server.
                    If (strAntennaID Is Nothing) Then
                        scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                    End If

                    ' RSSI goes out as text, not as a number. Whatever string the caller formats,
                    ' for example "-61" or "-61 dBm", is stored exactly as given; nothing here
                    ' parses or range-checks it.
                    If (strRSSI Is Nothing) Then
                        scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                    End If

                    ' The affected-row count that ExecuteNonQuery returns is discarded. Success is
                    ' judged only by the absence of an exception, and SqlCommand's default
                    ' CommandTimeout of 30 seconds turns a statement that waits longer into a
                    ' wrapped timeout error.
                    scCommand.ExecuteNonQuery()
                End Using
                ' End Using would close the connection anyway while disposing it. The explicit
                ' Close just does it one step earlier, and running both is harmless because
                ' closing an already closed SqlConnection does nothing.
                scConnection.Close()
            End Using
            ' guidRecordID was created before anything reached the server, so this is the very
            ' value now stored in [RecordID]. Any exception above skips this line, so no id is
            ' returned for a row that was not written.
            Return guidRecordID
        Catch ex As Threading.ThreadAbortException
            ' ThreadAbortException is listed before Exception because Visual Basic tries Catch
            ' clauses in order and takes the first one that matches. With the general clause
            ' first, an abort would be wrapped like any other error. The bare Throw rethrows the
            ' same exception object with its original stack trace.
            Throw
        Catch ex As Exception
            ' The server's message is copied into the new message and the original kept as
            ' InnerException, so the cause stays visible at the top level while callers catch a
            ' single exception type.
            Throw New ApplicationException("clsDbtbRFIDLog.Insert: Error inserting record to table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' The same insert with a RecordID chosen by the caller, for callers that need the key before
    ''' the row exists. Nothing here checks whether the id is already in use; whatever the database
    ''' does with a repeated key reaches the caller as ApplicationException.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidRecordID As Guid, ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String)

        ' Nothing is returned because the caller already holds the key it passed. Guid.Empty is
        ' accepted like any other value; nothing here rejects it.
        Try

            Dim strSQL As String = "INSERT INTO [tbRFIDLog] ([RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI]) VALUES (@RecordID, @EventTimestamp, @TagID, @AntennaID, @RSSI)"
            ' Each call opens its own connection, so a run of these inserts is not one unit: if
            ' the third of five fails, the first two stay in the table. The overloads that take a
            ' SqlTransaction are the way to make a group all-or-nothing.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                    ' A Visual Basic caller may pass Nothing for the timestamp argument. It
                    ' converts to a Nullable whose HasValue is False, so it takes the DBNull
                    ' branch.
                    If dtEventTimestamp.HasValue Then
                        scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                    Else
                        scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                    End If

                    If (strTagID Is Nothing) Then
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                    End If

                    If (strAntennaID Is Nothing) Then
                        scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                    End If

                    If (strRSSI Is Nothing) Then
                        scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                    End If

                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message says only "Insert", the same text in all six Insert overloads. The stack
            ' trace of the ApplicationException is what shows which overload failed, and its
            ' InnerException holds the server's own error.
            Throw New ApplicationException("clsDbtbRFIDLog.Insert: Error inserting record to table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Insert on a connection the caller owns. The connection must already be open, because
    ''' ExecuteNonQuery does not open it and this method never opens or closes it. A closed
    ''' connection fails, and the error arrives wrapped as ApplicationException.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String) As Guid

        ' There is no Using for the connection here. scConnection belongs to the caller, and
        ' disposing it would close it under the caller, so the only object this method disposes is
        ' the command it creates.
        Try
            Dim strSQL As String = "INSERT INTO [tbRFIDLog] ([RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI]) VALUES (@RecordID, @EventTimestamp, @TagID, @AntennaID, @RSSI)"
            ' As in the self-connecting overload, the key is made on the client. Several inserts
            ' on one open connection therefore each get their own NewGuid value without a round
            ' trip to ask the server for one.
            Dim guidRecordID As Guid = Guid.NewGuid()

            ' If the caller has begun a local transaction on scConnection, this command carries
            ' none and SqlClient refuses to run it. The overloads that take a SqlTransaction exist
            ' for exactly that case.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                If dtEventTimestamp.HasValue Then
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                Else
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                End If

                If (strTagID Is Nothing) Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If

                If (strAntennaID Is Nothing) Then
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                End If

                If (strRSSI Is Nothing) Then
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                End If


                ' A Nothing scConnection makes ExecuteNonQuery throw InvalidOperationException
                ' because the command has no connection. That exception is wrapped like any other
                ' failure.
                scCommand.ExecuteNonQuery()
            End Using
            ' scConnection is still open at this point, exactly as the caller handed it over, and
            ' the caller may go on using it for further commands.
            Return guidRecordID
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Insert: Error inserting record to table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Caller-keyed insert on the caller's open connection. The connection stays open afterwards
    ''' for further commands.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid, ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String)

        ' The caller supplies both the key and the connection. The only object this method creates
        ' and disposes is its command.
        Try

            Dim strSQL As String = "INSERT INTO [tbRFIDLog] ([RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI]) VALUES (@RecordID, @EventTimestamp, @TagID, @AntennaID, @RSSI)"
            ' If the caller still has a SqlDataReader open on scConnection and the connection
            ' string does not enable MARS, SqlClient refuses this command until the reader is
            ' closed. That error also arrives wrapped as ApplicationException.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                If dtEventTimestamp.HasValue Then
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                Else
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                End If

                If (strTagID Is Nothing) Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If

                If (strAntennaID Is Nothing) Then
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                End If

                If (strRSSI Is Nothing) Then
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                End If


                ' One ExecuteNonQuery runs one single-row INSERT, so the row is either written
                ' completely or not at all. An exception never leaves a partly written row behind
                ' to clean up.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Insert: Error inserting record to table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Insert inside the caller's transaction. While a SqlConnection has a pending local
    ''' transaction, SqlClient refuses any command on it that is not given that transaction, so this
    ''' is the overload to use mid-transaction. Other connections see the new row only after the
    ''' caller commits. After a rollback, the returned id names no row.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String) As Guid

        ' The caller begins stTransaction on scConnection, usually with BeginTransaction, and
        ' commits or rolls back after this returns. This method does neither, so after a failure
        ' the transaction is still pending and the caller decides what to do with it.
        Try

            ' The SQL text is the same in all six Insert overloads; only connection handling and
            ' transaction enlistment differ. A change to the column list has to be repeated in
            ' each of them.
            Dim strSQL As String = "INSERT INTO [tbRFIDLog] ([RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI]) VALUES (@RecordID, @EventTimestamp, @TagID, @AntennaID, @RSSI)"
            Dim guidRecordID As Guid = Guid.NewGuid()

            ' stTransaction must belong to scConnection; SqlClient rejects a transaction started
            ' on a different connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                If dtEventTimestamp.HasValue Then
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                Else
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                End If

                If (strTagID Is Nothing) Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If

                If (strAntennaID Is Nothing) Then
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                End If

                If (strRSSI Is Nothing) Then
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                End If


                ' Until the caller commits or rolls back, stTransaction holds a lock on the new
                ' row, so readers on other connections may have to wait for it.
                scCommand.ExecuteNonQuery()
            End Using
            Return guidRecordID
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Insert: Error inserting record to table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Caller-keyed insert inside the caller's transaction. After a rollback, the id the caller
    ''' chose is free again.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid, ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String)

        ' A caller-chosen key inside the caller's transaction lets a caller write this row
        ' together with other rows that refer to guidRecordID. One commit then keeps them all, and
        ' one rollback discards them all.
        Try

            Dim strSQL As String = "INSERT INTO [tbRFIDLog] ([RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI]) VALUES (@RecordID, @EventTimestamp, @TagID, @AntennaID, @RSSI)"
            ' A Nothing stTransaction is accepted by the SqlCommand constructor. The command then
            ' runs without a transaction, which SqlClient allows only while scConnection has none
            ' pending.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                If dtEventTimestamp.HasValue Then
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                Else
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                End If

                If (strTagID Is Nothing) Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If

                If (strAntennaID Is Nothing) Then
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                End If

                If (strRSSI Is Nothing) Then
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                End If


                ' If this INSERT fails, earlier statements of stTransaction are not undone here;
                ' whether to roll them back is left to the caller.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Insert: Error inserting record to table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Overwrites all four data columns of the row with the given RecordID. A Nothing string or a
    ''' timestamp without a value sets the column to NULL rather than leaving it unchanged; use the
    ''' ParamArray overload to change only some columns. An id that matches no row changes nothing
    ''' and raises no error, because the affected-row count is discarded.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidRecordID As Guid, ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String)

        ' The usual edit path is to read a row, change its properties, and pass all four values
        ' back here. Because every data column is overwritten, a value the caller did not copy
        ' over becomes NULL.
        Try

            ' [RecordID] appears only in the WHERE clause, so no Update overload ever changes a
            ' row's key. Giving a read a different key takes a Delete followed by an Insert.
            Dim strSQL As String = "UPDATE [tbRFIDLog] SET [EventTimestamp] = @EventTimestamp, [TagID] = @TagID, [AntennaID] = @AntennaID, [RSSI] = @RSSI WHERE [RecordID] = @RecordID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                    If dtEventTimestamp.HasValue Then
                        scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                    Else
                        scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                    End If

                    If (strTagID Is Nothing) Then
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                    End If

                    If (strAntennaID Is Nothing) Then
                        scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                    End If

                    If (strRSSI Is Nothing) Then
                        scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                    End If


                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Update: Error updating record in table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    Friend Shared Sub Update(ByVal guidRecordID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' With no parameters, the loop adds nothing and the statement becomes "UPDATE [tbRFIDLog]
        ' SET  WHERE [RecordID] = @RecordID". The server rejects that, so an empty call ends in
        ' ApplicationException.
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                ' The name check runs before any SQL is built, so a parameter named without '@'
                ' fails here without any round trip to the server.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, so the general Catch below wraps it once
                    ' more. The caller sees an ApplicationException whose message begins with
                    ' "clsDbtbRFIDLog.Update" and whose InnerException holds the offending name.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' TrimStart strips only the leading '@'. The rest of the name is used as the
                ' column name as given, so it must name a real column of [tbRFIDLog].
                lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            ' The key condition is fixed, so this overload always changes exactly the row with
            ' guidRecordID, or none.
            strSQL = "UPDATE [tbRFIDLog] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [RecordID] = @RecordID"

            ' The names are checked and the statement text is complete before the connection
            ' opens, so a bad name never costs a connection.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                    ' AddRange attaches the caller's own SqlParameter objects to this command, not
                    ' copies. ADO.NET refuses to add a parameter that another
                    ' SqlParameterCollection already holds, so build fresh parameter objects for
                    ' every call instead of reusing them.
                    scCommand.Parameters.AddRange(aspParams)

                    ' One statement sets every listed column. A parameter that names a column
                    ' which does not exist, such as "@Tag", makes the server reject the whole
                    ' UPDATE, so none of the other columns change either.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Update: Error updating record in table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Full-column update on the caller's open connection, with the same NULL rules as the
    ''' self-connecting overload. The connection is neither opened nor closed here.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid, ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String)

        ' scConnection must already be open. If the caller has a transaction pending on it, this
        ' command, which carries none, is refused; use the overload that takes stTransaction
        ' instead.
        Try

            Dim strSQL As String = "UPDATE [tbRFIDLog] SET [EventTimestamp] = @EventTimestamp, [TagID] = @TagID, [AntennaID] = @AntennaID, [RSSI] = @RSSI WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                If dtEventTimestamp.HasValue Then
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                Else
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                End If

                If (strTagID Is Nothing) Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If

                If (strAntennaID Is Nothing) Then
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                End If

                If (strRSSI Is Nothing) Then
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                End If


                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Update: Error updating record in table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Column-selective update on the caller's open connection. The same naming rule applies, at
    ''' least one parameter is required, and the parameter objects follow the same ownership rule.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' Apart from running on the caller's open connection, which stays open, this builds and
        ' runs the same statement as the self-connecting ParamArray overload. The same example
        ' applies: "@TagID" and "@RSSI" give SET [TagID] = @TagID, [RSSI] = @RSSI.
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            strSQL = "UPDATE [tbRFIDLog] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Update: Error updating record in table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Full-column update inside the caller's transaction. The change stays invisible to other
    ''' connections until the caller commits.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid, ByVal dtEventTimestamp As Nullable(Of DateTime), ByVal strTagID As String, ByVal strAntennaID As String, ByVal strRSSI As String)

        ' A later rollback of stTransaction restores all four previous values of the row,
        ' including any that this call set to NULL.
        Try

            Dim strSQL As String = "UPDATE [tbRFIDLog] SET [EventTimestamp] = @EventTimestamp, [TagID] = @TagID, [AntennaID] = @AntennaID, [RSSI] = @RSSI WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID

                If dtEventTimestamp.HasValue Then
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = dtEventTimestamp
                Else
                    scCommand.Parameters.Add("@EventTimestamp", SqlDbType.DateTime).Value = DBNull.Value
                End If

                If (strTagID Is Nothing) Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If

                If (strAntennaID Is Nothing) Then
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AntennaID", SqlDbType.NVarChar).Value = strAntennaID
                End If

                If (strRSSI Is Nothing) Then
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RSSI", SqlDbType.NVarChar).Value = strRSSI
                End If


                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Update: Error updating record in table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Column-selective update inside the caller's transaction, with the same parameter rules as
    ''' the self-connecting ParamArray overload.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' The SET list is built from the parameter names exactly as in the other ParamArray
        ' overloads. The only difference is that the command joins stTransaction, so the change is
        ' kept or discarded together with the rest of that transaction.
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            strSQL = "UPDATE [tbRFIDLog] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                scCommand.Parameters.AddRange(aspParams)

                ' If the statement fails, for example on an unknown column name, nothing here
                ' rolls stTransaction back; that choice is left to the caller.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Update: Error updating record in table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "Select Methods"
    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. Without ORDER
    ''' BY the server chooses which row comes first, so repeated calls need not return the same
    ''' read.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtbRFIDLog
        ' drReturn stays Nothing unless Fill produced at least one row. That is how an empty table
        ' turns into a Nothing result instead of an error.
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            ' The SELECT has no TOP and no WHERE, so the server sends every row, and all of them
            ' are loaded into dtTable before the first one is taken.
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The typed table already holds its five typed columns before Fill runs.
                        ' Fill therefore maps the result columns onto them by name instead of
                        ' creating untyped ones, and the row it produces exposes the typed
                        ' properties.
                        Using dtTable As New clsDttbRFIDLog()
                            ' Fill builds its rows through NewRowFromBuilder, which is why the
                            ' cast below holds.
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' Rows(0) is whichever row the server sent first. The remaining
                                ' rows are not returned and go away with dtTable.
                                drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            ' A parameter whose value is DBNull.Value produces "= NULL", which matches no row
            ' under SQL Server's default ANSI_NULLS setting. Use IS NULL queries elsewhere to find
            ' NULL columns.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name. Here the column name is the
                ' parameter name with any leading and trailing '@' removed.
                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE is added only when there is at least one condition, so a call without
            ' parameters yields a valid unfiltered SELECT.
            If lstParams.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, which puts " AND " only between
                ' items. A single condition is therefore appended alone, and two become "[TagID] =
                ' @TagID AND [AntennaID] = @AntennaID".
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameter objects move into this command; the ownership rule of
                    ' the ParamArray Update applies.
                    scCommand.Parameters.AddRange(aspParams)
                    ' The parameters are already in the command, so the adapter's SelectCommand
                    ' carries them when Fill runs.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDttbRFIDLog()
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice depends on the runtime type of Value, not on SqlDbType. A Guid, a
                ' Date or DBNull.Value therefore always compares with '='.
                If TypeOf spParam.Value Is String Then
                    ' A String value with no % or _ in it works as a plain match, so callers can
                    ' pass exact text to the Like methods as well.
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A parameter whose Value is still Nothing is not a String either. It
                    ' therefore gets '=' and is then sent as not supplied, the rule explained at
                    ' Insert.
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDttbRFIDLog()
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' Looks up one read by key and returns Nothing when the id is not present.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidRecordID As Guid) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            ' The only condition is the key, so when RecordID values are unique at most one row
            ' comes back, and the first-row logic below takes it.
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid, the same type Insert and
                    ' Update declare explicitly.
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDttbRFIDLog()
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' Returns every row in the order the server sends them. When the log is empty the result is an
    ''' empty table, never Nothing; any failure throws instead of returning.
    ''' </summary>
    Friend Shared Function GetDataTable() As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The table is created inside the adapter's Using but not in a Using of
                        ' its own, because it is the result and has to stay alive after the method
                        ' returns.
                        dtReturn = New clsDttbRFIDLog()
                        ' Fill appends to whatever rows a table already holds. Since dtReturn is
                        ' brand new, it ends up with exactly the rows of this query, each with
                        ' RowState Unchanged, so GetChanges on it returns Nothing until the caller
                        ' edits a row.
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Returns the whole table ordered by strOrderBy, which is spliced into the statement after
    ''' CheckOrderBy. The expression must name at least one column.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            ' Column names cannot be passed as SqlParameter values, so the sort expression goes
            ' into the statement as text, and CheckOrderBy must run on it first.
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] ORDER BY " & CheckOrderBy(strOrderBy)

            ' CheckOrderBy already ran while strSQL was being built, so a rejected sort fails
            ' before any connection opens, and its ApplicationException is wrapped once more by
            ' the Catch below. For example, "[EventTimestamp] DESC" produces "... FROM [tbRFIDLog]
            ' ORDER BY [EventTimestamp] DESC", newest reads first, with NULL timestamps last.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Returns all rows that match every parameter with '='. With no parameters it returns the
    ''' whole table, and an empty table when nothing matches.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            ' With '=' on a string column, whether "t-17" finds "T-17" depends on the column's
            ' collation on the server, not on anything in this method.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New clsDttbRFIDLog()
                        ' When nothing matches, dtReturn keeps its five columns and has no rows,
                        ' so callers can read Count or loop over Rows without a Nothing check.
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Filtered and sorted. The WHERE clause is built first and ORDER BY appended after it, the
    ''' order SQL requires.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            ' Each parameter becomes one condition and every condition must hold. The sort applies
            ' only to the rows that pass the filter.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' This must stay after the WHERE clause is appended; ORDER BY before WHERE is a syntax
            ' error.
            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with LIKE for String values and '=' for everything else. Wildcards come from
    ''' the caller's values.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Only the runtime type of Value is examined. A parameter declared as
                ' SqlDbType.NVarChar but holding an Integer is compared with '=', while the same
                ' name holding the String "7" gets LIKE.
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' A String value of "%" alone matches every row whose column is not NULL. Rows with
            ' NULL in that column never match, because LIKE against NULL is not true.
            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' LIKE filter followed by the checked sort; the sort expression must name at least one column.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' The LIKE and '=' conditions come first and ORDER BY is appended last, the same
            ' layout as in GetDataTableSort.
            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table holding the row with this RecordID, or an empty table when none matches.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal guidRecordID As Guid) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New clsDttbRFIDLog()
                        ' A missing key gives an empty clsDttbRFIDLog rather than Nothing; that is
                        ' the difference between this overload and GetDataRow(Guid).
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Even a single-key lookup sends its sort through CheckOrderBy, so the same sort rules apply.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidRecordID As Guid) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            ' With at most one matching row, the sort has no visible effect on the result. The
            ' expression is still checked and must still be valid on the server, so an unknown
            ' column name fails here as well.
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Fills the whole log into a new clsDstbRFIDLog under the table name "tbRFIDLog"; callers
    ''' reach the rows through that name.
    ''' </summary>
    Friend Shared Function GetDataSet() As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' A new dataset is created for every call, so the results of different
                        ' calls never share a table, and a caller may change one without affecting
                        ' another.
                        dsReturn = New clsDstbRFIDLog()
                        ' Fill(DataSet, String) loads the rows into the DataSet table with this
                        ' name and creates it if the DataSet has none.
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' The whole log in a dataset, sorted by a checked expression.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        ' Fill adds rows to the "tbRFIDLog" table in the order the server returns
                        ' them, so its Rows collection keeps the requested order. ORDER BY
                        ' [RecordID] follows SQL Server's uniqueidentifier ordering, which weighs
                        ' the last byte group first, so it differs from the order of
                        ' Guid.CompareTo in .NET.
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset of the rows matching every parameter with '='. With no parameters it holds the whole
    ''' log.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Filtering works as in GetDataTable(ParamArray); only the container differs, and
                ' the rows land in the dataset's "tbRFIDLog" table.
                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with '=' and sorted; the WHERE clause precedes ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' ORDER BY [EventTimestamp] puts reads with a NULL timestamp first, because SQL Server
            ' sorts NULL before every value in ascending order; with DESC they come last.
            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with LIKE for String values and '=' for the rest.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Several LIKE conditions are joined with AND as well, so "@TagID" = "T-%"
                ' together with "@AntennaID" = "2" keeps only reads of T- tags on antenna 2.
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with LIKE and then sorted.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' The sort is checked after the filter text is built, but still before the connection
            ' opens.
            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset holding at most the row with this RecordID; an unknown id gives an empty "tbRFIDLog"
    ''' table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal guidRecordID As Guid) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        ' DateTime values that SqlClient returns come back with Kind Unspecified.
                        ' Nothing here marks them as local or UTC time.
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Key lookup into a dataset with a checked sort applied.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidRecordID As Guid) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same query and same result as GetDataSet(Guid); only the method name in the error message
    ''' differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidRecordID As Guid) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        ' The same statement, parameter and result shape as GetDataSet(Guid); the
                        ' two can be used interchangeably.
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same result as GetDataSet with the same parameters; only the method name in the error
    ''' message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        ' Every parameter passed here ends up in this command's collection, just
                        ' as in GetDataSet(ParamArray), so the same ownership rule for parameter
                        ' objects applies.
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same result as GetDataSetLike with the same parameters.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' The LIKE-or-equals choice is the one GetDataSetLike makes, parameter by
                    ' parameter, from the runtime type of Value.
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New clsDstbRFIDLog()
                        sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' From here on, the reads run on a connection the caller supplies. SqlDataAdapter.Fill opens a
    ''' closed connection and closes it again afterwards, so unlike the Insert, Update and Delete
    ''' overloads these reads also work on a closed connection. An open connection is left open.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrtbRFIDLog
        ' No connection is created or disposed here; scConnection is used as the caller left it. A
        ' Nothing connection makes Fill throw InvalidOperationException, which is wrapped like
        ' other failures.
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            ' If a transaction is pending on scConnection, this command has none attached and
            ' SqlClient refuses it. The transactional overloads further down cover that case.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' First row matching every parameter on the caller's connection, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' The same WHERE text as in GetDataRow(ParamArray) runs on the caller's connection. If
            ' that connection was closed, Fill opens it only for this read and closes it again.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' First row matching the LIKE and '=' conditions on the caller's connection, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' Instances of SqlConnection are not made for use from several threads at once, so
            ' concurrent calls that share scConnection have to be serialized by the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' Key lookup on the caller's connection; Nothing when the id is absent.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is the only condition, so on an open connection this is a single short
                ' query, and the connection stays open for the caller's next command.
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' Whole table read on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' When Fill had to open a closed scConnection itself, it closes it again
                    ' before returning, so the caller finds the connection in the state it passed.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' In this overload the sort string comes before the connection; the sort expression must name
    ''' at least one column.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            ' For example, "AntennaID, EventTimestamp" groups the reads by antenna and orders each
            ' group by time.
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with '=' on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Each condition is still written with a parameter, so the values never enter the
                ' SQL text; only the column names taken from the parameter names do.
                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with '=' and sorted, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' The sort is appended after the optional WHERE, so a call with no parameters yields
            ' "... FROM [tbRFIDLog] ORDER BY" followed by the checked expression.
            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with LIKE on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' A pattern that starts with %, such as "%17", matches "T-17" and "17" as well
                    ' as any other TagID ending in 17.
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with LIKE and sorted, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' Conditions and sort combine as in GetDataTableLikeSort; the caller's connection is
            ' the only difference.
            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Key lookup into a table on the caller's connection; empty when the id is absent.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' An unknown id gives an empty table, exactly as in the self-connecting
                ' GetDataTable(Guid).
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Key lookup with a checked sort on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' The sort is applied to at most one row, but the expression still has to pass
                    ' CheckOrderBy and the server.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Whole log into a dataset on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The dataset table keeps the name "tbRFIDLog", the same name clsDttbRFIDLog
                    ' gives itself, so callers find the rows under one name whichever overload
                    ' filled them.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Sorted whole log into a dataset on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The dataset is filled in one pass; a failure partway leaves the exception to
                    ' propagate, and no half-filled dataset is returned.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with '=' on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' Rows filled here start Unchanged, so a caller's later edits show up in
                    ' GetChanges on the dataset, but nothing in this class writes those edits
                    ' back.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with '=' and sorted, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' Filtering, sorting and connection handling are combined exactly as in the
                    ' other sorted ParamArray overloads on a caller's connection.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with LIKE on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' Like every overload here, this one treats a parameter whose Value is a
                    ' String with LIKE, whatever the column's type on the server.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with LIKE and sorted, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' LIKE filter first, then ORDER BY, then Fill on the caller's connection.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Key lookup into a dataset on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' An unknown id gives a dataset whose "tbRFIDLog" table has no rows.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Key lookup into a dataset with a checked sort, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The key filter allows at most one row, so the checked sort does not change
                    ' the result.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same as GetDataSet(SqlConnection, Guid) apart from the error message name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The same query, parameter and connection handling as
                    ' GetDataSet(SqlConnection, Guid).
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same as GetDataSet(SqlConnection, ParamArray) apart from the error message name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' Rows match every parameter with '=', as in GetDataSet(SqlConnection,
                    ' ParamArray).
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same as GetDataSetLike(SqlConnection, ParamArray) apart from the error message name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' String values get LIKE, all other values '=', as in
                    ' GetDataSetLike(SqlConnection, ParamArray).
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' From here on, the reads run inside the caller's transaction, which SqlClient requires once
    ''' the connection has a pending local transaction. These reads see that transaction's own
    ''' uncommitted inserts, updates and deletes.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrtbRFIDLog
        ' stTransaction must have been started on scConnection. SqlClient rejects a transaction
        ' that belongs to another connection, and that error comes back wrapped.
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            ' Because the read runs inside stTransaction, the locks it takes follow that
            ' transaction's isolation level, so readers and writers on other connections may have
            ' to wait until the caller commits or rolls back.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' First row matching every parameter inside the caller's transaction, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' The WHERE text is built exactly as in the non-transactional GetDataRow(ParamArray);
            ' only the command's enlistment in stTransaction differs.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' First row matching the LIKE conditions inside the caller's transaction, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' LIKE for String values and '=' for the rest, run inside stTransaction, so it also
            ' matches rows the transaction itself has inserted or changed.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' Key lookup inside the caller's transaction; it finds a row inserted earlier in the same
    ''' uncommitted transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDrtbRFIDLog
        Dim drReturn As clsDrtbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            ' After a rollback, the same id may no longer be found, because a row inserted earlier
            ' in the transaction is gone.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDttbRFIDLog()
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = CType(dtTable.Rows(0), clsDrtbRFIDLog)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataRow: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function
    ''' <summary>
    ''' Whole table read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' All rows visible to stTransaction are loaded, including its own uncommitted
                    ' changes.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Sorted whole table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' The checked sort is applied inside the transaction; an invalid expression
                    ' fails before the command is even built, and stTransaction stays pending.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with '=' inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' Filtering with '=' works as in the other ParamArray overloads; a failure
                    ' here leaves stTransaction pending for the caller to resolve.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with '=' and sorted, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' Filter, then sort, then Fill, all inside the caller's transaction.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with LIKE inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' The Like rules apply unchanged inside the transaction.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Table filtered with LIKE and sorted, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' LIKE filter and checked sort inside the transaction.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Key lookup into a table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' An unknown id gives an empty table; a row deleted earlier in the same
                    ' transaction is not found either.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Key lookup with a checked sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDttbRFIDLog
        Dim dtReturn As clsDttbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDttbRFIDLog()
                    ' Key lookup with a sort that must pass CheckOrderBy, run inside
                    ' stTransaction.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataTable: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function
    ''' <summary>
    ''' Whole log into a dataset inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The whole log as the transaction sees it, placed into the dataset's
                    ' "tbRFIDLog" table.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Sorted whole log into a dataset inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The sorted whole log as stTransaction sees it.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with '=' inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' '=' filter into a dataset inside the transaction.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with '=' and sorted, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' '=' filter and checked sort into a dataset inside the transaction.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with LIKE inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' LIKE filter into a dataset inside the transaction.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Dataset filtered with LIKE and sorted, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' LIKE filter and checked sort into a dataset inside the transaction.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Key lookup into a dataset inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' An unknown id gives a dataset whose "tbRFIDLog" table is empty.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetDataSet: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same as the transactional GetDataSet by key apart from the error message name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The same statement and transaction handling as the transactional GetDataSet
                    ' by key.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same as the transactional GetDataSet with parameters apart from the error message name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The same '=' filtering and transaction handling as the transactional
                    ' GetDataSet with parameters.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function
    ''' <summary>
    ''' Same as the transactional GetDataSetLike apart from the error message name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDLog
        Dim dsReturn As clsDstbRFIDLog = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstParams As New List(Of String)

            strSQL = "SELECT [RecordID], [EventTimestamp], [TagID], [AntennaID], [RSSI] FROM [tbRFIDLog]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New clsDstbRFIDLog()
                    ' The same LIKE filtering and transaction handling as the transactional
                    ' GetDataSetLike.
                    sdaAdapter.Fill(dsReturn, "tbRFIDLog")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.GetRecord: Error retrieving data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Checks a sort expression before it is pasted into the SQL text. It must be a comma-separated
    ''' list of column names, plain or in square brackets and optionally dotted, each optionally
    ''' followed by ASC or DESC. "[EventTimestamp] DESC, TagID" passes, "LEN(TagID)" fails on the
    ''' parentheses, "TagID;" on the semicolon and "TagID DROP" on the word after the column.
    ''' Nothing and the empty string pass unchanged, and every caller then appends them
    ''' after ORDER BY. The caller must therefore supply at least one column, or the server rejects
    ''' the bare ORDER BY.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' AndAlso skips IsMatch for Nothing, because Regex.IsMatch throws ArgumentNullException on
        ' a null input. In .NET, \w also accepts non-ASCII letters and digits, not just A to Z and
        ' 0 to 9.
        Dim strName As String = "(?:\w+|\[[\w\s]+\])"
        ' An item is one name, any number of dotted names after it, then an optional direction.
        ' "dbo.tbRFIDLog.[TagID] desc" is taken as "dbo", then ".tbRFIDLog", then ".[TagID]", then
        ' " desc". "[Tag-ID]" fails because a hyphen is neither \w nor whitespace.
        Dim strItem As String = strName & "(?:\." & strName & ")*(?:\s+(?:ASC|DESC))?"
        ' ^ and $ anchor the pattern, so the entire string must be a list of items: "TagID, RSSI
        ' DESC" is item, comma, item, while "TagID,,RSSI" and "TagID ASC DESC" fail. Because \w
        ' matches digits, "2 DESC" also passes, and SQL Server then sorts by the second selected
        ' column, EventTimestamp, newest first.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^\s*(?:" & strItem & "(?:\s*,\s*" & strItem & ")*)?\s*$", RegexOptions.IgnoreCase) Then
            ' Every caller runs this inside its own Try, so the caller of the public method gets
            ' this exception wrapped once more, with this one as InnerException.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If

        ' The string is returned exactly as passed, including its spacing and letter case;
        ' IgnoreCase only lets "asc" and "Desc" pass the check.
        Return strOrderBy
    End Function
#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' Deletes the row with this RecordID. An id that matches nothing deletes nothing and raises no
    ''' error.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidRecordID As Guid)

        Try
            ' The key is the only condition, so a single call removes at most one row when
            ' RecordID values are unique.
            Dim strSQL As String = "DELETE FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    ' The affected-row count is discarded, so 0 for an unknown id and 1 for a hit
                    ' look the same to the caller.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Delete: Error deleting data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Delete on the caller's connection, which must already be open and stays open afterwards.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid)

        ' scConnection belongs to the caller; only the command is created and disposed here.
        Try
            Dim strSQL As String = "DELETE FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' If scConnection has a transaction pending, this command carries none and is
                ' refused; use the overload that takes stTransaction.
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Delete: Error deleting data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Delete inside the caller's transaction. A rollback restores the row.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid)

        ' Until the caller commits, other connections still see the row, or may have to wait on
        ' its lock.
        Try
            Dim strSQL As String = "DELETE FROM [tbRFIDLog] WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                ' After commit the row is gone; a rollback restores it unchanged.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDLog.Delete: Error deleting data from table ""tbRFIDLog"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "Typed Data Row Class"
    ''' <summary>
    ''' Typed DataTable for the five [tbRFIDLog] columns. Fill matches result columns to table
    ''' columns by name. A SELECT column whose name differs from the names here is added as an extra
    ''' untyped column instead of filling the typed one.
    ''' </summary>
    Friend Class clsDttbRFIDLog
        Inherits TypedTableBase(Of clsDrtbRFIDLog)

        ''' <summary>
        ''' The five fields cache the table's DataColumn objects. InitClass sets them on
        ''' construction and InitVars after Clone or deserialization, and the typed row properties
        ''' read through them instead of looking up columns by name on every access.
        ''' </summary>
        Private m_dcRecordID As DataColumn
        Private m_dcEventTimestamp As DataColumn
        Private m_dcTagID As DataColumn
        Private m_dcAntennaID As DataColumn
        Private m_dcRSSI As DataColumn

        ''' <summary>
        ''' Builds the five columns under the table name "tbRFIDLog", the same name used when
        ''' filling datasets.
        ''' </summary>
        Public Sub New()

            MyBase.New()
            Me.TableName = "tbRFIDLog"
            ' BeginInit and EndInit bracket InitClass, so the five columns are added as one
            ' initialization step.
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies naming and culture settings from another table. The source must belong to a
        ''' DataSet, because its settings are compared with that DataSet's. No columns are created
        ''' here; the column fields stay Nothing until InitVars runs on a table that has the
        ''' columns.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)

            MyBase.New()
            ' Only the name and settings are copied; this constructor creates no rows and no
            ' columns.
            Me.TableName = table.TableName

            ' Only settings that differ from the DataSet's are copied, so anything the source
            ' inherits from its DataSet is left at this table's own default.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If

            ' Locales are compared by name rather than by reference.
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If

            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If

            ' Prefix and MinimumCapacity are copied whatever their values.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Serialization constructor. The base restores the columns, and InitVars then points the
        ''' fields at them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)

            MyBase.New(info, context)
            ' Without InitVars the fields would stay Nothing after deserialization, and every
            ' typed property would fail.
            Me.InitVars()
        End Sub

        Public ReadOnly Property RecordIDColumn() As DataColumn
            Get
                ' Nothing until InitClass or InitVars has bound it; the other four column
                ' properties behave the same way.
                Return m_dcRecordID
            End Get

        End Property

        Public ReadOnly Property EventTimestampColumn() As DataColumn
            Get
                Return m_dcEventTimestamp
            End Get

        End Property

        Public ReadOnly Property TagIDColumn() As DataColumn
            Get
                Return m_dcTagID
            End Get

        End Property

        Public ReadOnly Property AntennaIDColumn() As DataColumn
            Get
                Return m_dcAntennaID
            End Get

        End Property

        Public ReadOnly Property RSSIColumn() As DataColumn
            Get
                Return m_dcRSSI
            End Get

        End Property

        ''' <summary>
        ''' The same value as Rows.Count.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including rows whose RowState is Deleted.
                Return Me.Rows.Count
            End Get

        End Property

        ''' <summary>
        ''' Typed indexer. An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtbRFIDLog
            Get
                ' The cast holds because every row of this table is created by NewRowFromBuilder.
                Return CType(Me.Rows(index), clsDrtbRFIDLog)
            End Get

        End Property

        ''' <summary>
        ''' Raised from OnRowChanging before a change is applied; handlers receive the typed row and
        ''' need no cast.
        ''' </summary>
        Public Event tbRFIDLogRowChanging As tbRFIDLogRowChangeEventHandler

        ''' <summary>
        ''' Raised from OnRowChanged after the change has been applied.
        ''' </summary>
        Public Event tbRFIDLogRowChanged As tbRFIDLogRowChangeEventHandler

        ''' <summary>
        ''' Raised from OnRowDeleting before a row is marked Deleted.
        ''' </summary>
        Public Event tbRFIDLogRowDeleting As tbRFIDLogRowChangeEventHandler

        ''' <summary>
        ''' Raised from OnRowDeleted after the row is marked Deleted.
        ''' </summary>
        Public Event tbRFIDLogRowDeleted As tbRFIDLogRowChangeEventHandler

        ''' <summary>
        ''' The row must come from this table's NewtbRFIDLogRow and must not be in Rows yet.
        ''' Rows.Add throws ArgumentException for a row that belongs to another table or is already
        ''' in this one, and NoNullAllowedException if RecordID was never set.
        ''' </summary>
        Public Overloads Sub AddtbRFIDLogRow(ByVal row As clsDrtbRFIDLog)

            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Adds a row built from separate values. EventTimestamp is a plain Date here, so this
        ''' overload cannot store NULL. For a NULL timestamp, use NewtbRFIDLogRow, then
        ''' SetEventTimestampNull, then AddtbRFIDLogRow(row).
        ''' </summary>
        Public Overloads Function AddtbRFIDLogRow(ByVal RecordID As Guid, ByVal EventTimestamp As Date, ByVal TagID As String, ByVal AntennaID As String, ByVal RSSI As String) As clsDrtbRFIDLog

            ' NewRow goes through NewRowFromBuilder, so the cast holds.
            Dim rowtbRFIDLogRow As clsDrtbRFIDLog = CType(Me.NewRow(), clsDrtbRFIDLog)
            ' ItemArray is positional. The array must stay in the order RecordID, EventTimestamp,
            ' TagID, AntennaID, RSSI, which is the order InitClass adds the columns in; reordering
            ' either one silently puts values in the wrong columns.
            Dim columnValuesArray() As Object = New Object() {RecordID, EventTimestamp, TagID, AntennaID, RSSI}
            rowtbRFIDLogRow.ItemArray = columnValuesArray
            ' Rows.Add checks AllowDBNull, but nothing checks uniqueness: InitClass sets no
            ' primary key or unique column, so two rows with the same RecordID can sit in one
            ' table. For the same reason Rows.Find throws MissingPrimaryKeyException; search with
            ' Select or a loop instead.
            Me.Rows.Add(rowtbRFIDLogRow)

            Return rowtbRFIDLogRow
        End Function

        ''' <summary>
        ''' The base Clone copies the schema. InitVars then binds the copy's column fields by name,
        ''' so its typed properties read the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable

            ' The cast holds because CreateInstance below makes the base class produce a
            ' clsDttbRFIDLog.
            Dim cln As clsDttbRFIDLog = CType(MyBase.Clone(), clsDttbRFIDLog)
            cln.InitVars()

            Return cln
        End Function

        ''' <summary>
        ''' DataTable.Clone and Copy create the new table through this method, so copies come out as
        ''' clsDttbRFIDLog; the cast in Clone relies on it.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            ' A parameterless New runs InitClass, so the instance starts with the five columns.
            Return New clsDttbRFIDLog()
        End Function

        ''' <summary>
        ''' Columns are looked up by name; a name not present leaves its field Nothing, and the
        ''' typed properties that use it then fail.
        ''' </summary>
        Friend Sub InitVars()

            ' Columns are looked up by exact name, so a column renamed anywhere else is no longer
            ' bound here.
            m_dcRecordID = Me.Columns("RecordID")
            m_dcEventTimestamp = Me.Columns("EventTimestamp")
            m_dcTagID = Me.Columns("TagID")
            m_dcAntennaID = Me.Columns("AntennaID")
            m_dcRSSI = Me.Columns("RSSI")
        End Sub

        ''' <summary>
        ''' RecordID is the only column that rejects DBNull. The other four accept it, matching the
        ''' NULLs that Insert and Update write for missing values.
        ''' </summary>
        Private Sub InitClass()

            ' The column types match the parameter types that Insert and Update send:
            ' UniqueIdentifier as Guid, DateTime as DateTime, and NVarChar as String.
            m_dcRecordID = New DataColumn("RecordID", GetType(System.Guid), Nothing, MappingType.Element)
            m_dcRecordID.AllowDBNull = False
            Me.Columns.Add(m_dcRecordID)

            m_dcEventTimestamp = New DataColumn("EventTimestamp", GetType(System.DateTime), Nothing, MappingType.Element)
            m_dcEventTimestamp.AllowDBNull = True
            Me.Columns.Add(m_dcEventTimestamp)

            m_dcTagID = New DataColumn("TagID", GetType(System.String), Nothing, MappingType.Element)
            m_dcTagID.AllowDBNull = True
            Me.Columns.Add(m_dcTagID)

            m_dcAntennaID = New DataColumn("AntennaID", GetType(System.String), Nothing, MappingType.Element)
            m_dcAntennaID.AllowDBNull = True
            Me.Columns.Add(m_dcAntennaID)

            m_dcRSSI = New DataColumn("RSSI", GetType(System.String), Nothing, MappingType.Element)
            m_dcRSSI.AllowDBNull = True
            Me.Columns.Add(m_dcRSSI)
        End Sub

        Public Function NewtbRFIDLogRow() As clsDrtbRFIDLog
            ' The new row is detached: it has this table's columns but stays out of Rows until
            ' AddtbRFIDLogRow(row) adds it.
            Return CType(Me.NewRow(), clsDrtbRFIDLog)
        End Function

        ''' <summary>
        ''' Every row made by NewRow or by SqlDataAdapter.Fill is created here. That is what makes
        ''' the CType casts to clsDrtbRFIDLog throughout this file valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The builder ties the row to this table, which the row's constructor relies on when
            ' it caches Me.Table.
            Return New clsDrtbRFIDLog(builder)
        End Function

        ''' <summary>
        ''' DataTable uses this type when it creates arrays of its rows, so such arrays hold
        ''' clsDrtbRFIDLog.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            ' Returning the typed row type here is what makes arrays of this table's rows arrays
            ' of clsDrtbRFIDLog.
            Return GetType(clsDrtbRFIDLog)
        End Function

        ''' <summary>
        ''' The base handler runs first, so the standard RowChanged event fires before the typed
        ''' one.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowChanged(e)

            ' RaiseEvent with no subscribed handler does nothing in Visual Basic, so when nobody
            ' listens the typed events cost only the EventArgs object.
            RaiseEvent tbRFIDLogRowChanged(Me, New clsDttbRFIDLogRowChangeEventArgs(CType(e.Row, clsDrtbRFIDLog), e.Action))
        End Sub

        ''' <summary>
        ''' The base handler runs first here too; the standard event fires before the typed one.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowChanging(e)

            ' Handlers of the typed changing event see the row before the change completes, as
            ' with the base RowChanging event.
            RaiseEvent tbRFIDLogRowChanging(Me, New clsDttbRFIDLogRowChangeEventArgs(CType(e.Row, clsDrtbRFIDLog), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowDeleted(e)

            ' The base RowDeleted event fires first, then the typed one.
            RaiseEvent tbRFIDLogRowDeleted(Me, New clsDttbRFIDLogRowChangeEventArgs(CType(e.Row, clsDrtbRFIDLog), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowDeleting(e)

            ' The base RowDeleting event fires first, then the typed one.
            RaiseEvent tbRFIDLogRowDeleting(Me, New clsDttbRFIDLogRowChangeEventArgs(CType(e.Row, clsDrtbRFIDLog), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the table at once instead of marking it Deleted, so an
        ''' adapter update afterwards would not delete it from the database. Delete by RecordID for
        ''' that.
        ''' </summary>
        Public Sub RemovetbRFIDLogRow(ByVal row As clsDrtbRFIDLog)

            ' A row that is not in this table makes Rows.Remove throw ArgumentException.
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The signature every typed row event uses: the table as sender and the typed row with its
        ''' action as e.
        ''' </summary>
        Public Delegate Sub tbRFIDLogRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttbRFIDLogRowChangeEventArgs)

    End Class
    ''' <summary>
    ''' Typed row over clsDttbRFIDLog. Rows come only from the table's row builder, never from New
    ''' directly.
    ''' </summary>
    Friend Class clsDrtbRFIDLog
        Inherits DataRow

        ''' <summary>
        ''' The owning table, cached once; the row never moves to another table, so it stays valid.
        ''' </summary>
        Private m_dttbRFIDLog As clsDttbRFIDLog

        Friend Sub New(ByVal rb As DataRowBuilder)

            MyBase.New(rb)
            ' The owning table is cached so every property can reach its column objects without a
            ' cast on each access.
            Me.m_dttbRFIDLog = CType(Me.Table, clsDttbRFIDLog)
        End Sub

        ''' <summary>
        ''' RecordID never holds DBNull because its column forbids it, so this getter needs no
        ''' guard.
        ''' </summary>
        Public Property RecordID() As Guid
            Get
                ' Safe to read without an IsNull check only because the column forbids DBNull.
                Return CType(Me(Me.m_dttbRFIDLog.RecordIDColumn), System.Guid)
            End Get
            Set(ByVal value As Guid)

                ' Setting a property changes only the in-memory row. Nothing in this class writes
                ' it back, so the values have to be passed to Update to reach the database.
                Me(Me.m_dttbRFIDLog.RecordIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Reading a NULL timestamp fails: the cast of DBNull throws InvalidCastException, which is
        ''' turned into StrongTypingException. Check IsEventTimestampNull first.
        ''' </summary>
        Public Property EventTimestamp() As Date
            Get
                Try

                    Return CType(Me(Me.m_dttbRFIDLog.EventTimestampColumn), System.DateTime)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'EventTimestamp' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As Date)

                ' The setter takes a Date, so it cannot write NULL; SetEventTimestampNull does
                ' that.
                Me(Me.m_dttbRFIDLog.EventTimestampColumn) = value
            End Set
        End Property

        Public Function IsEventTimestampNull() As Boolean
            ' True only when the current value is DBNull; a stored date of any value, even the
            ' smallest, counts as not NULL.
            Return Me.IsNull(Me.m_dttbRFIDLog.EventTimestampColumn)
        End Function

        Public Sub SetEventTimestampNull()

            ' System.Convert.DBNull is the same value as DBNull.Value.
            Me(Me.m_dttbRFIDLog.EventTimestampColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A NULL TagID, which Insert stores for a Nothing argument, makes this getter throw
        ''' StrongTypingException; check IsTagIDNull first.
        ''' </summary>
        Public Property TagID() As String
            Get
                Try

                    Return CType(Me(Me.m_dttbRFIDLog.TagIDColumn), System.String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'TagID' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)

                ' To store NULL, call SetTagIDNull; reading TagID afterwards throws, as described
                ' above.
                Me(Me.m_dttbRFIDLog.TagIDColumn) = value
            End Set
        End Property

        Public Function IsTagIDNull() As Boolean
            ' Check this before reading TagID on any row that may have come from an insert with a
            ' Nothing tag.
            Return Me.IsNull(Me.m_dttbRFIDLog.TagIDColumn)
        End Function

        Public Sub SetTagIDNull()

            Me(Me.m_dttbRFIDLog.TagIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A NULL AntennaID throws here the same way; check IsAntennaIDNull first.
        ''' </summary>
        Public Property AntennaID() As String
            Get
                Try

                    Return CType(Me(Me.m_dttbRFIDLog.AntennaIDColumn), System.String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'AntennaID' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)

                ' To store NULL here, call SetAntennaIDNull instead of assigning a value.
                Me(Me.m_dttbRFIDLog.AntennaIDColumn) = value
            End Set
        End Property

        Public Function IsAntennaIDNull() As Boolean
            Return Me.IsNull(Me.m_dttbRFIDLog.AntennaIDColumn)
        End Function

        Public Sub SetAntennaIDNull()

            Me(Me.m_dttbRFIDLog.AntennaIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' RSSI comes back as a string. Comparing values in .NET is textual, so "10" sorts before
        ''' "9". A NULL RSSI throws here, so check IsRSSINull first.
        ''' </summary>
        Public Property RSSI() As String
            Get
                Try

                    Return CType(Me(Me.m_dttbRFIDLog.RSSIColumn), System.String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'RSSI' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)

                ' Any string is accepted; nothing here checks that it holds a number.
                Me(Me.m_dttbRFIDLog.RSSIColumn) = value
            End Set
        End Property

        Public Function IsRSSINull() As Boolean
            ' Check this before reading RSSI on rows that may have been stored without one.
            Return Me.IsNull(Me.m_dttbRFIDLog.RSSIColumn)
        End Function

        Public Sub SetRSSINull()

            Me(Me.m_dttbRFIDLog.RSSIColumn) = System.Convert.DBNull
        End Sub

    End Class
#End Region

    ''' <summary>
    ''' Event data for the typed row events: the affected row and the DataRowAction that DataTable
    ''' reported.
    ''' </summary>
    Friend Class clsDttbRFIDLogRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrtbRFIDLog
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrtbRFIDLog, ByVal action As DataRowAction)

            MyBase.New()
            ' Row and action are fixed at construction and exposed read-only, so handlers cannot
            ' replace them.
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtbRFIDLog
            Get
                ' The row the table reported, already cast to the typed row.
                Return Me.eventRow
            End Get

        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                ' The DataRowAction passed on from the base event, such as Add, Change or Delete.
                Return Me.eventAction
            End Get

        End Property

    End Class

    ''' <summary>
    ''' Lists reads, oldest first, together with the description of their tag, from the start of
    ''' dtDateTime's day through the end of today. The result is a plain DataSet, not the typed one.
    ''' Its table "tbRFIDLog" holds RecordID, EventTimestamp, TagID, Description and AntennaID but
    ''' no RSSI, so clsDttbRFIDLog and clsDrtbRFIDLog do not fit it. Unlike every other method in
    ''' this class, a failure here reaches the caller as the raw SqlClient exception, not wrapped in
    ''' ApplicationException.
    ''' </summary>
    Friend Shared Function GetRFIDLog(dtDateTime As DateTime) As DataSet
        Dim strSql As String
        ' dsReturn exists before any query runs, so a successful call always returns a dataset
        ' holding the "tbRFIDLog" table, empty when no read falls in the range.
        Dim dsReturn As New DataSet

        ' Only the date part of dtDateTime is used, and the upper bound always comes from
        ' Date.Now, whatever the argument. For example, a call at 14:30 with a value from two days
        ' ago at 09:00 covers three whole calendar days: from 00:00:00 two days back through
        ' 23:59:59 today. A start date later than today leaves the BETWEEN range empty, so no rows
        ' come back. CONVERT with style 102 reads the text year first, so the server's language
        ' and date-format settings do not change the meaning.
        strSql = "SELECT l.RecordID, l.EventTimestamp, l.TagID, t. Description, l.AntennaID  FROM tbRFIDLog as l " _
               & "LEFT OUTER JOIN tbRFIDTags as t  ON l.TagID = t.TagID  " _
               & "WHERE (l.EventTimestamp BETWEEN CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd") & " 00:00:00', 102) " _
               & "AND CONVERT(DATETIME, '" & Format(Date.Now, "yyyy-MM-dd") & " 23:59:59', 102)) ORDER BY l.EventTimestamp ASC"

        ' Using closes and disposes the connection even when Fill throws; no exception is caught
        ' here, so it goes to the caller unchanged.
        Using scConnection As New SqlConnection(g_strConnectionString)

            ' The command and adapter are built before the connection opens; only Fill needs it
            ' open.
            Dim scCommand As New SqlCommand(strSql, scConnection)
            scConnection.Open()

            ' The adapter runs the command already bound to the open connection; since the
            ' connection is open, Fill leaves it open.
            Dim sdaAdapter As New SqlDataAdapter(scCommand)
            ' The join uses l.TagID, so TagID is filled even for reads with no matching tag, whose
            ' Description is NULL. If tbRFIDTags held two rows for one TagID, each read of that
            ' tag would appear twice.
            sdaAdapter.Fill(dsReturn, "tbRFIDLog")

            ' End Using would close the connection as well; the explicit Close only does it
            ' sooner.
            scConnection.Close()

        End Using

        ' The dataset is plain, not typed, so callers read its columns by name, for example
        ' row("Description"), and must test for DBNull themselves.
        Return dsReturn


    End Function

End Class
