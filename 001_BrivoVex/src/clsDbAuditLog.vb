' Provides data access for the AuditLog table: shared methods insert, update, read and delete rows
' with parameterized SQL, and nested typed DataTable and DataRow classes hold what the reads
' return. Most operations come in three forms: one opens and closes its own connection from
' g_strConnectionString, one runs on a caller's SqlConnection, and one also enlists the caller's
' SqlTransaction so several statements can share one unit of work. Filtered reads and the
' ParamArray Update turn each SqlParameter name into a bracketed column name, and the Like
' variants switch string values from '=' to LIKE. Sort text is passed through CheckOrderBy before
' it is concatenated into any ORDER BY. The Insert, Update, Get and Delete methods, apart from
' GetAuditLog, rethrow ThreadAbortException unchanged and wrap every other failure in an
' ApplicationException that names the method.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

''' <summary>
''' Holds no instance state: its members are Shared methods plus nested typed-table classes, and the
''' overloads that own a connection all build it from g_strConnectionString. The overloads differ
''' only in how the connection and transaction are supplied. The SQL text and column lists are
''' written out again in each one, so a change to a column has to be repeated in every overload to
''' keep them consistent.
''' </summary>
Friend NotInheritable Class clsDbAuditLog

#Region " Insert Methods "

  ''' <summary>
  ''' Writes one audit row on a connection this call opens and closes, lets the server assign ID,
  ''' and returns that ID. Timestamp is whatever the caller passes; the server does not stamp it.
  ''' Optional values map to NULL: a Guid? without a value for RecordID, and Nothing for either XML
  ''' text. A failure at any step, including opening the connection, comes back as an
  ''' ApplicationException whose InnerException is the original error.
  ''' </summary>
  Friend Shared Function Insert(dtTimestamp As DateTime, strClient As String, strTableName As String, guidRecordID As Guid?,
                                strOperation As String, strOldRecords As String, strNewRecords As String) As Long
    Try
      ' ID is left out of the column list so the server supplies it; the new value is fetched
      ' afterwards with SELECT @@Identity on the same connection.
      Dim strSql As String = "INSERT INTO [AuditLog] ([Timestamp], [Client], [TableName], [RecordID], [Operation]," &
       " [OldRecords], [NewRecords]) VALUES (@Timestamp, @Client, @TableName, @RecordID, @Operation, @OldRecords, @NewRecords)"

      ' The connection lives only for this call; End Using disposes it, which also closes it when
      ' an exception skips the explicit Close further down.
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          ' DateTime2 keeps the full precision of the .NET DateTime, whereas the older SQL
          ' DateTime type would round fractional seconds to steps of about three milliseconds.
          sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
          ' Client, TableName and Operation are passed through as given, with none of the
          ' Nothing-to-DBNull mapping applied to RecordID and the XML values below; the typed
          ' table also declares these three columns as not accepting DBNull, so callers are
          ' expected to supply real values.
          sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
          sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
          ' When the Guid? has no value the parameter carries DBNull and the column is stored as
          ' NULL; otherwise the boxed Guid is sent. Rows read back through clsDrAuditLog report
          ' the NULL case via IsRecordIDNull.
          If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
          ' Operation goes out as fixed-length Char; no size is set on the parameter, so its
          ' length follows the string passed in.
          sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
          ' Typed as Xml, so a non-Nothing string is converted to XML by the server and a
          ' malformed document makes the INSERT fail; Nothing is sent as DBNull and stored as
          ' NULL.
          If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
          ' NewRecords follows the same rule as OldRecords, so a row may carry old data, new data,
          ' both or neither.
          If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
          ' The affected-row count returned here is discarded; success is judged only by the
          ' absence of an exception.
          sqlCommand.ExecuteNonQuery()
        End Using ' sqlCommand

        ' retrieve the actual new ID field value
        Using sqlCommand As New SqlCommand("SELECT @@Identity", sqlConnection)
          ' @@Identity reports the last identity value generated in the current session, so it has
          ' to run on this same open connection straight after the INSERT; a fresh connection
          ' would not see this insert. CLng turns the numeric result into the Long returned to the
          ' caller.
          Insert = CLng(sqlCommand.ExecuteScalar())
        End Using ' sqlCommand

        ' Explicit close before End Using; the Dispose that follows also releases the connection,
        ' so the two together leave nothing open whether or not this line is reached.
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      ' ThreadAbortException is rethrown as is, so an abort keeps its own type instead of being
      ' wrapped like every other error below.
      Throw
    Catch e As Exception
      ' Every other failure, from opening the connection to reading the identity, is wrapped with
      ' the method and table name followed by the inner message, for example clsDbAuditLog.Insert:
      ' Error inserting record to table "AuditLog": and then the server's error text; the original
      ' exception stays available as InnerException.
      Throw New ApplicationException("clsDbAuditLog.Insert: Error inserting record to table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' Insert()

  ''' <summary>
  ''' Variant of Insert in which the caller supplies the ID: ID is written explicitly and nothing is
  ''' read back, so this is a Sub with no result. Whether the server accepts an explicit value for
  ''' ID depends on how the AuditLog table defines that column.
  ''' </summary>
  Friend Shared Sub Insert(lngID As Long, dtTimestamp As DateTime, strClient As String, strTableName As String, guidRecordID As Guid?,
                           strOperation As String, strOldRecords As String, strNewRecords As String)
    Try
      Dim strSql As String = "INSERT INTO [AuditLog] ([ID], [Timestamp], [Client], [TableName], [RecordID], [Operation]," &
       " [OldRecords], [NewRecords]) VALUES (@ID, @Timestamp, @Client, @TableName, @RecordID, @Operation, @OldRecords, @NewRecords)"

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          ' The key is sent as BigInt, matching the Long type the typed table uses for its ID
          ' column.
          sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
          sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
          sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
          sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
          If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
          sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
          If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
          If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
          ' Any value the server rejects, including one for ID, surfaces as the
          ' ApplicationException built below with the server error as InnerException.
          sqlCommand.ExecuteNonQuery()
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Insert: Error inserting record to table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Insert()

  Friend Shared Function Insert(scConnection As SqlConnection, dtTimestamp As DateTime, strClient As String, strTableName As String,
                                guidRecordID As Guid?, strOperation As String, strOldRecords As String,
                                strNewRecords As String) As Long
    Try
      Dim strSql As String = "INSERT INTO [AuditLog] ([Timestamp], [Client], [TableName], [RecordID], [Operation]," &
       " [OldRecords], [NewRecords]) VALUES (@Timestamp, @Client, @TableName, @RecordID, @Operation, @OldRecords, @NewRecords)"

      ' The command carries no transaction. If scConnection has a pending local transaction,
      ' SqlClient refuses to execute a command without it, and the transaction overload further
      ' down has to be used instead.
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
        sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
        sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
        If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
        sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
        If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
        If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
        ' ExecuteNonQuery on a closed scConnection throws InvalidOperationException, which reaches
        ' the caller wrapped in the ApplicationException below.
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

      ' retrieve the actual new ID field value
      Using sqlCommand As New SqlCommand("SELECT @@Identity", scConnection)
        ' Runs on scConnection right after the INSERT so the session's last identity is this
        ' row's; CLng converts the numeric result.
        Insert = CLng(sqlCommand.ExecuteScalar())
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Insert: Error inserting record to table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' Insert()

  ''' <summary>
  ''' Caller-connection form of the explicit-ID insert: scConnection must be open, it is left open,
  ''' and no identity is read back.
  ''' </summary>
  Friend Shared Sub Insert(scConnection As SqlConnection, lngID As Long, dtTimestamp As DateTime, strClient As String,
                           strTableName As String, guidRecordID As Guid?, strOperation As String, strOldRecords As String,
                           strNewRecords As String)
    Try
      Dim strSql As String = "INSERT INTO [AuditLog] ([ID], [Timestamp], [Client], [TableName], [RecordID], [Operation]," &
       " [OldRecords], [NewRecords]) VALUES (@ID, @Timestamp, @Client, @TableName, @RecordID, @Operation, @OldRecords, @NewRecords)"

      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
        sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
        sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
        sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
        If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
        sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
        If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
        If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Insert: Error inserting record to table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Insert()

  Friend Shared Function Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, dtTimestamp As DateTime,
                                strClient As String, strTableName As String, guidRecordID As Guid?, strOperation As String,
                                strOldRecords As String, strNewRecords As String) As Long
    Try
      Dim strSql As String = "INSERT INTO [AuditLog] ([Timestamp], [Client], [TableName], [RecordID], [Operation]," &
       " [OldRecords], [NewRecords]) VALUES (@Timestamp, @Client, @TableName, @RecordID, @Operation, @OldRecords, @NewRecords)"

      ' Passing stTransaction is required once the connection has a pending local transaction;
      ' SqlClient rejects a command on that connection without it.
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
        sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
        sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
        If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
        sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
        If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
        If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

      ' retrieve the actual new ID field value
      Using sqlCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
        ' The identity read must carry the same transaction as the INSERT, for the same reason as
        ' the command above; the value reflects the row inserted inside that transaction.
        Insert = CLng(sqlCommand.ExecuteScalar())
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Insert: Error inserting record to table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' Insert()

  ''' <summary>
  ''' Explicit-ID insert inside the caller's transaction; nothing is committed or rolled back here,
  ''' which remains the caller's job.
  ''' </summary>
  Friend Shared Sub Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, lngID As Long, dtTimestamp As DateTime,
                           strClient As String, strTableName As String, guidRecordID As Guid?, strOperation As String,
                           strOldRecords As String, strNewRecords As String)
    Try
      Dim strSql As String = "INSERT INTO [AuditLog] ([ID], [Timestamp], [Client], [TableName], [RecordID], [Operation]," &
       " [OldRecords], [NewRecords]) VALUES (@ID, @Timestamp, @Client, @TableName, @RecordID, @Operation, @OldRecords, @NewRecords)"

      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
        sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
        sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
        sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
        If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
        sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
        If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
        If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Insert: Error inserting record to table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Insert()

#End Region ' Insert Methods

#Region " Update Methods "

  ''' <summary>
  ''' Overwrites every data column of the row whose ID equals lngID, applying the same NULL rules as
  ''' Insert. If no row has that ID the UPDATE affects zero rows and the method returns normally,
  ''' because the affected count is not checked.
  ''' </summary>
  Friend Shared Sub Update(lngID As Long, dtTimestamp As DateTime, strClient As String, strTableName As String,
                           guidRecordID As Guid?, strOperation As String, strOldRecords As String, strNewRecords As String)
    Try
      ' ID appears only in the WHERE clause, so this statement selects the row by key but cannot
      ' change the key itself.
      Dim strSql As String = "UPDATE [AuditLog] SET [Timestamp] = @Timestamp, [Client] = @Client, [TableName] = @TableName," &
       " [RecordID] = @RecordID, [Operation] = @Operation, [OldRecords] = @OldRecords, [NewRecords] = @NewRecords WHERE [ID] = @ID"

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
          sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
          sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
          sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
          If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
          sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
          If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
          If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
          Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
          sqlCommand.ExecuteNonQuery()
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Update: Error updating record in table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Update()

  Friend Shared Sub Update(lngID As Long, ParamArray aspParams() As SqlParameter)
    Try
      Dim lstFields As New List(Of String)

      ' One SET item is built per parameter, in the order given; because the names become column
      ' names, every parameter must be named after an AuditLog column.
      For Each spParam In aspParams
        ' A name without '@' is rejected before any connection is opened; that
        ' ApplicationException is caught by the handler below and wrapped again, so its message
        ' ends up behind the clsDbAuditLog.Update prefix.
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' TrimStart removes only leading '@' characters, so "@Client" becomes the item [Client] =
        ' @Client, with the untouched name used as the placeholder.
        lstFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next ' spParam

      ' With no parameters the list is empty and the text becomes UPDATE [AuditLog] SET  WHERE
      ' [ID] = @ID, which the server rejects as a syntax error; that error reaches the caller as
      ' an ApplicationException.
      Dim strSql As String = "UPDATE [AuditLog] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [ID] = @ID"

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          ' The key is always bound from lngID, independently of the caller's parameters.
          sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
          ' The caller's SqlParameter objects are attached directly rather than copied. A
          ' SqlParameter can belong to only one parameter collection at a time, so each call needs
          ' parameter objects that have not been added to another command.
          sqlCommand.Parameters.AddRange(aspParams)
          sqlCommand.ExecuteNonQuery()
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Update: Error updating record in table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Update()

  ''' <summary>
  ''' Full-column update on the caller's open connection; the connection is left open and no
  ''' transaction is attached, so it cannot be used while scConnection has a pending local
  ''' transaction.
  ''' </summary>
  Friend Shared Sub Update(scConnection As SqlConnection, lngID As Long, dtTimestamp As DateTime, strClient As String,
                           strTableName As String, guidRecordID As Guid?, strOperation As String, strOldRecords As String,
                           strNewRecords As String)
    Try
      Dim strSql As String = "UPDATE [AuditLog] SET [Timestamp] = @Timestamp, [Client] = @Client, [TableName] = @TableName," &
       " [RecordID] = @RecordID, [Operation] = @Operation, [OldRecords] = @OldRecords, [NewRecords] = @NewRecords WHERE [ID] = @ID"

      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
        sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
        sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
        sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
        If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
        sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
        If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
        If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Update: Error updating record in table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Update()

  ''' <summary>
  ''' Partial update on the caller's open connection; the SET list comes from parameter names
  ''' exactly as in the self-connecting ParamArray Update, including the failure on an empty
  ''' parameter list.
  ''' </summary>
  Friend Shared Sub Update(scConnection As SqlConnection, lngID As Long, ParamArray aspParams() As SqlParameter)
    Try
      Dim lstFields As New List(Of String)

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next ' spParam

      Dim strSql As String = "UPDATE [AuditLog] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [ID] = @ID"

      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
        sqlCommand.Parameters.AddRange(aspParams)
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Update: Error updating record in table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Update()

  ''' <summary>
  ''' Full-column update enlisted in the caller's transaction; the change becomes permanent only if
  ''' the caller commits.
  ''' </summary>
  Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngID As Long, dtTimestamp As DateTime,
                           strClient As String, strTableName As String, guidRecordID As Guid?, strOperation As String,
                           strOldRecords As String, strNewRecords As String)
    Try
      Dim strSql As String = "UPDATE [AuditLog] SET [Timestamp] = @Timestamp, [Client] = @Client, [TableName] = @TableName," &
       " [RecordID] = @RecordID, [Operation] = @Operation, [OldRecords] = @OldRecords, [NewRecords] = @NewRecords WHERE [ID] = @ID"

      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
        sqlCommand.Parameters.Add("@Timestamp", SqlDbType.DateTime2).Value = dtTimestamp
        sqlCommand.Parameters.Add("@Client", SqlDbType.NVarChar).Value = strClient
        sqlCommand.Parameters.Add("@TableName", SqlDbType.VarChar).Value = strTableName
        If Not guidRecordID.HasValue Then sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
        sqlCommand.Parameters.Add("@Operation", SqlDbType.Char).Value = strOperation
        If strOldRecords Is Nothing Then sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@OldRecords", SqlDbType.Xml).Value = strOldRecords
        If strNewRecords Is Nothing Then sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = DBNull.Value _
        Else sqlCommand.Parameters.Add("@NewRecords", SqlDbType.Xml).Value = strNewRecords
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Update: Error updating record in table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Update()

  ''' <summary>
  ''' Partial update inside the caller's transaction; parameter names still need a leading '@' and
  ''' must otherwise be column names, and a rejected name stops the method before the command is
  ''' created.
  ''' </summary>
  Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngID As Long, ParamArray aspParams() As SqlParameter)
    Try
      Dim lstFields As New List(Of String)

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next ' spParam

      Dim strSql As String = "UPDATE [AuditLog] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [ID] = @ID"

      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.Add("@ID", SqlDbType.BigInt).Value = lngID
        sqlCommand.Parameters.AddRange(aspParams)
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Update: Error updating record in table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Update()

#End Region ' Update Methods

#Region " GetDataRow Methods "

  ''' <summary>
  ''' Returns the first row of an unfiltered SELECT with no ORDER BY, or Nothing when the table is
  ''' empty. The server decides the row order, so which row comes back is not defined.
  ''' </summary>
  Friend Shared Function GetDataRow() As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            ' A typed clsDtAuditLog is filled, so every row Fill creates comes from
            ' NewRowFromBuilder as a clsDrAuditLog; that is what lets the CType below succeed.
            Using dtAuditLog As New clsDtAuditLog
              sqlDataAdapter.Fill(dtAuditLog)
              ' Guard for the empty result: the function keeps the Nothing assigned at its start
              ' instead of indexing Rows(0), which would throw.
              If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
            End Using ' dtAuditLog
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

  Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      For Each spParam In aspParams
        ' The check runs per parameter inside the loop, so the first bad name stops the method
        ' before any connection is opened.
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Trim strips '@' from both ends of the name; the result is bracketed as the column while
        ' the original name is kept as the placeholder.
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      If lstWhere.Count > 0 Then
        ' Join here is the Visual Basic Strings.Join; the filters are combined with AND, so a
        ' returned row satisfies all of them.
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          ' Parameters are attached after the text is built; their names match the placeholders
          ' just written because both come from the same ParameterName.
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            Using dtAuditLog As New clsDtAuditLog
              sqlDataAdapter.Fill(dtAuditLog)
              If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
            End Using ' dtAuditLog
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

  Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As clsDrAuditLog
    GetDataRowLike = Nothing

    Try
      Dim lstWhere As New List(Of String),
          strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Only a value whose runtime type is String switches to LIKE; a Guid, DateTime or Long
        ' stays an equality test. A DBNull value is not a String, so it produces "= @Name", which
        ' under the server's default NULL comparison rules matches no rows.
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next ' spParam

      ' Single-line form of the WHERE assembly used in the other methods; with no parameters the
      ' statement stays unfiltered.
      If lstWhere.Count > 0 Then strSql &= " WHERE " & Microsoft.VisualBasic.Join(lstWhere.ToArray, " AND ")

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            Using dtAuditLog As New clsDtAuditLog
              sqlDataAdapter.Fill(dtAuditLog)
              If dtAuditLog.Rows.Count > 0 Then GetDataRowLike = CType(dtAuditLog.Rows(0), clsDrAuditLog)
            End Using ' dtAuditLog
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      ' The error text carries the GetDataRow label shared with the equality overloads.
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRowLike()

  ''' <summary>
  ''' Looks up one row by key and returns it, or Nothing when no row has that ID.
  ''' </summary>
  Friend Shared Function GetDataRow(lngID As Long) As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          ' AddWithValue infers BigInt from the Long argument, matching the explicit type used by
          ' Insert and Update for @ID.
          sqlCommand.Parameters.AddWithValue("@ID", lngID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            Using dtAuditLog As New clsDtAuditLog
              sqlDataAdapter.Fill(dtAuditLog)
              If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
            End Using ' dtAuditLog
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

#End Region ' GetDataRow Methods

#Region " GetDataTable Methods "

  ''' <summary>
  ''' Returns every AuditLog row in a new typed table in whatever order the server sends them; an
  ''' empty table yields an empty clsDtAuditLog, not Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable() As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            ' The typed table is created before Fill so that Fill produces clsDrAuditLog rows
            ' through it; the returned table belongs to the caller.
            GetDataTable = New clsDtAuditLog
            sqlDataAdapter.Fill(GetDataTable)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' Returns all rows sorted by strOrderBy. The sort text is concatenated into the SQL, so it is
  ''' first passed through CheckOrderBy, and a rejected value raises before any connection is
  ''' opened. For example "Timestamp DESC, ID" gives ... FROM [AuditLog] ORDER BY Timestamp DESC,
  ''' ID.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataTableSort = New clsDtAuditLog
            sqlDataAdapter.Fill(GetDataTableSort)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

  ''' <summary>
  ''' Returns all rows matching every column = value filter given, or the whole table when no
  ''' parameters are passed. Nothing matching yields an empty table rather than Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Example: a parameter named @TableName holding "Orders" adds the item [TableName] =
        ' @TableName.
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataTable = New clsDtAuditLog
            sqlDataAdapter.Fill(GetDataTable)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' Filtered and sorted: the WHERE clause is built first and ORDER BY appended last, so the sort
  ''' applies to the filtered rows. Parameter names are checked before CheckOrderBy runs, and both
  ''' checks happen before the connection is opened.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataTableSort = New clsDtAuditLog
            sqlDataAdapter.Fill(GetDataTableSort)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

  ''' <summary>
  ''' Table-returning counterpart of GetDataRowLike: String values filter with LIKE, all others with
  ''' '=', and every matching row is returned rather than only the first.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Example: @Client = "%mobile%" becomes [Client] LIKE @Client, while @RecordID holding a
        ' Guid becomes [RecordID] = @RecordID.
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataTableLike = New clsDtAuditLog
            sqlDataAdapter.Fill(GetDataTableLike)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableLike()

  ''' <summary>
  ''' Combines the LIKE/equality filtering of GetDataTableLike with a checked ORDER BY appended
  ''' after the WHERE clause.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataTableLikeSort = New clsDtAuditLog
            sqlDataAdapter.Fill(GetDataTableLikeSort)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableLikeSort()

  ''' <summary>
  ''' Returns a typed table holding the row with this ID; unlike GetDataRow(lngID), an absent ID
  ''' gives an empty table instead of Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable(lngID As Long) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddWithValue("@ID", lngID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataTable = New clsDtAuditLog
            sqlDataAdapter.Fill(GetDataTable)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' Key lookup with a sort clause appended; the ORDER BY text still goes through CheckOrderBy even
  ''' though the filter is on ID alone.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, lngID As Long) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddWithValue("@ID", lngID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataTableSort = New clsDtAuditLog
            sqlDataAdapter.Fill(GetDataTableSort)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

#End Region ' GetDataTable Methods

#Region " GetDataSet Methods "

  ''' <summary>
  ''' Fills a new clsDsAuditLog with every AuditLog row. Fill is given the source table name
  ''' AuditLog, so the rows go into the set's table of that name, which Fill adds if the set does
  ''' not already contain one.
  ''' </summary>
  Friend Shared Function GetDataSet() As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataSet = New clsDsAuditLog
            ' The name passed here selects the destination table inside the set; the same name is
            ' used by every DataSet-returning method in this class.
            sqlDataAdapter.Fill(GetDataSet, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' DataSet form of the sorted full read; the sort text is validated by CheckOrderBy before the
  ''' query text is complete.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataSetSort = New clsDsAuditLog
            sqlDataAdapter.Fill(GetDataSetSort, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetSort()

  ''' <summary>
  ''' DataSet form of the equality-filtered read: the WHERE clause is built from parameter names
  ''' exactly as in GetDataTable, and the rows go into the set's AuditLog table.
  ''' </summary>
  Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataSet = New clsDsAuditLog
            sqlDataAdapter.Fill(GetDataSet, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' DataSet form of the filtered and sorted read; WHERE items come first and the checked ORDER BY
  ''' last.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataSetSort = New clsDsAuditLog
            sqlDataAdapter.Fill(GetDataSetSort, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetSort()

  ''' <summary>
  ''' DataSet form of the LIKE read: String values use LIKE, everything else uses '='.
  ''' </summary>
  Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataSetLike = New clsDsAuditLog
            sqlDataAdapter.Fill(GetDataSetLike, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetLike()

  ''' <summary>
  ''' DataSet form of the LIKE read with a checked ORDER BY appended after the WHERE clause.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataSetLikeSort = New clsDsAuditLog
            sqlDataAdapter.Fill(GetDataSetLikeSort, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetLikeSort()

  ''' <summary>
  ''' Key lookup returned as a DataSet; when the ID is absent the set's AuditLog table simply holds
  ''' no rows.
  ''' </summary>
  Friend Shared Function GetDataSet(lngID As Long) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddWithValue("@ID", lngID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataSet = New clsDsAuditLog
            sqlDataAdapter.Fill(GetDataSet, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' Sorted key lookup returned as a DataSet; the sort text is checked as in the other Sort
  ''' methods.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String, lngID As Long) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddWithValue("@ID", lngID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetDataSetSort = New clsDsAuditLog
            sqlDataAdapter.Fill(GetDataSetSort, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetSort()

  ''' <summary>
  ''' Issues the same query as GetDataSet(lngID) and returns the same shape, a clsDsAuditLog whose
  ''' AuditLog table holds the matching row if there is one; only the label in its error text
  ''' differs.
  ''' </summary>
  Friend Shared Function GetRecord(lngID As Long) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddWithValue("@ID", lngID)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetRecord = New clsDsAuditLog
            sqlDataAdapter.Fill(GetRecord, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecord()

  ''' <summary>
  ''' Same query construction as GetDataSet with parameters; failures are labelled GetRecord in the
  ''' wrapped message.
  ''' </summary>
  Friend Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetRecord = New clsDsAuditLog
            sqlDataAdapter.Fill(GetRecord, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecord()

  ''' <summary>
  ''' Same construction as GetDataSetLike, with failures labelled GetRecord.
  ''' </summary>
  Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddRange(aspParams)
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            GetRecordLike = New clsDsAuditLog
            sqlDataAdapter.Fill(GetRecordLike, "AuditLog")
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecordLike()

#Region " Overloaded GetDataRow Methods "

  ''' <summary>
  ''' Caller-connection form of the first-row read. SqlDataAdapter.Fill opens scConnection if it is
  ''' closed and closes it again afterwards, and leaves an already open connection open, so either
  ''' state works here. No transaction is attached, so a connection with a pending local transaction
  ''' needs the transaction overload.
  ''' </summary>
  Friend Shared Function GetDataRow(scConnection As SqlConnection) As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      Using sqlCommand As New SqlCommand(strSql, scConnection)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          Using dtAuditLog As New clsDtAuditLog
            sqlDataAdapter.Fill(dtAuditLog)
            If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
          End Using ' dtAuditLog
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

  ''' <summary>
  ''' First row matching all equality filters, read on the caller's connection; Nothing when no row
  ''' matches.
  ''' </summary>
  Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          Using dtAuditLog As New clsDtAuditLog
            sqlDataAdapter.Fill(dtAuditLog)
            If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
          End Using ' dtAuditLog
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

  ''' <summary>
  ''' First row matching the LIKE/equality filters, read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDrAuditLog
    GetDataRowLike = Nothing

    Try
      Dim lstWhere As New List(Of String),
          strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstWhere.Count > 0 Then strSql &= " WHERE " & Microsoft.VisualBasic.Join(lstWhere.ToArray, " AND ")

      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          Using dtAuditLog As New clsDtAuditLog
            sqlDataAdapter.Fill(dtAuditLog)
            If dtAuditLog.Rows.Count > 0 Then GetDataRowLike = CType(dtAuditLog.Rows(0), clsDrAuditLog)
          End Using ' dtAuditLog
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRowLike()

  ''' <summary>
  ''' Key lookup on the caller's connection; Nothing when the ID is absent.
  ''' </summary>
  Friend Shared Function GetDataRow(scConnection As SqlConnection, lngID As Long) As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          Using dtAuditLog As New clsDtAuditLog
            sqlDataAdapter.Fill(dtAuditLog)
            If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
          End Using ' dtAuditLog
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

#End Region ' Overloaded GetDataRow Methods

#Region " Overloaded GetDataTable Methods "

  ''' <summary>
  ''' All rows into a typed table through the caller's connection, which may be open or closed
  ''' because Fill handles both.
  ''' </summary>
  Friend Shared Function GetDataTable(scConnection As SqlConnection) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTable = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTable)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' In every Sort overload the sort text comes before the connection, unlike the connection-first
  ''' order of the unsorted overloads.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableSort = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableSort)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

  ''' <summary>
  ''' Equality-filtered read into a typed table on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTable = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTable)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' Filtered, sorted read on the caller's connection; with the ParamArray last, the sort text and
  ''' connection are passed before any filter parameters.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection,
                                          ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableSort = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableSort)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

  ''' <summary>
  ''' LIKE/equality filtered read into a typed table on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableLike = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableLike)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableLike()

  ''' <summary>
  ''' LIKE/equality filtered and sorted read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection,
                                              ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableLikeSort = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableLikeSort)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableLikeSort()

  ''' <summary>
  ''' Key lookup into a typed table on the caller's connection; an absent ID gives an empty table.
  ''' </summary>
  Friend Shared Function GetDataTable(scConnection As SqlConnection, lngID As Long) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTable = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTable)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' Sorted key lookup into a typed table on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, lngID As Long) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableSort = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableSort)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

#End Region ' Overloaded GetDataTable Methods

#Region " Overloaded GetDataSet Methods "

  ''' <summary>
  ''' All rows into a new DataSet through the caller's connection, landing in the set's AuditLog
  ''' table.
  ''' </summary>
  Friend Shared Function GetDataSet(scConnection As SqlConnection) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSet = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSet, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' Sorted full read into a DataSet on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetSort = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetSort, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetSort()

  ''' <summary>
  ''' Equality-filtered DataSet read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSet = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSet, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' Filtered and sorted DataSet read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection,
                                        ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetSort = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetSort, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetSort()

  ''' <summary>
  ''' LIKE/equality DataSet read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetLike = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetLike, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetLike()

  ''' <summary>
  ''' LIKE/equality sorted DataSet read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection,
                                            ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetLikeSort = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetLikeSort, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetLikeSort()

  ''' <summary>
  ''' Key lookup into a DataSet on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSet(scConnection As SqlConnection, lngID As Long) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSet = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSet, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' Sorted key lookup into a DataSet on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, lngID As Long) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetSort = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetSort, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetSort()

  ''' <summary>
  ''' Caller-connection GetRecord; the same query and result as GetDataSet(scConnection, lngID).
  ''' </summary>
  Friend Shared Function GetRecord(scConnection As SqlConnection, lngID As Long) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetRecord = New clsDsAuditLog
          sqlDataAdapter.Fill(GetRecord, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecord()

  ''' <summary>
  ''' Caller-connection GetRecord with equality filters built from parameter names.
  ''' </summary>
  Friend Shared Function GetRecord(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetRecord = New clsDsAuditLog
          sqlDataAdapter.Fill(GetRecord, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecord()

  ''' <summary>
  ''' Caller-connection GetRecordLike; String values use LIKE and other values use '='.
  ''' </summary>
  Friend Shared Function GetRecordLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetRecordLike = New clsDsAuditLog
          sqlDataAdapter.Fill(GetRecordLike, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecordLike()

  ''' <summary>
  ''' Reads inside the caller's transaction, so the SELECT sees rows the same transaction has
  ''' inserted or changed but not yet committed. Returns the first row, in no defined order, or
  ''' Nothing.
  ''' </summary>
  Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      ' The transaction is attached because SqlClient rejects commands on a connection with a
      ' pending local transaction unless they carry that transaction.
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          Using dtAuditLog As New clsDtAuditLog
            sqlDataAdapter.Fill(dtAuditLog)
            If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
          End Using ' dtAuditLog
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

  ''' <summary>
  ''' Equality-filtered first-row read inside the caller's transaction; parameter names must start
  ''' with '@' and otherwise name columns.
  ''' </summary>
  Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                    ParamArray aspParams() As SqlParameter) As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          Using dtAuditLog As New clsDtAuditLog
            sqlDataAdapter.Fill(dtAuditLog)
            If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
          End Using ' dtAuditLog
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

  ''' <summary>
  ''' LIKE/equality first-row read inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                        ParamArray aspParams() As SqlParameter) As clsDrAuditLog
    GetDataRowLike = Nothing

    Try
      Dim lstWhere As New List(Of String),
          strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstWhere.Count > 0 Then strSql &= " WHERE " & Microsoft.VisualBasic.Join(lstWhere.ToArray, " AND ")

      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          Using dtAuditLog As New clsDtAuditLog
            sqlDataAdapter.Fill(dtAuditLog)
            If dtAuditLog.Rows.Count > 0 Then GetDataRowLike = CType(dtAuditLog.Rows(0), clsDrAuditLog)
          End Using ' dtAuditLog
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRowLike()

  ''' <summary>
  ''' Key lookup inside the caller's transaction; it can read back a row written earlier in the same
  ''' transaction by one of the transactional Insert overloads.
  ''' </summary>
  Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                    lngID As Long) As clsDrAuditLog
    GetDataRow = Nothing

    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          Using dtAuditLog As New clsDtAuditLog
            sqlDataAdapter.Fill(dtAuditLog)
            If dtAuditLog.Rows.Count > 0 Then GetDataRow = CType(dtAuditLog.Rows(0), clsDrAuditLog)
          End Using ' dtAuditLog
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataRow: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataRow()

  ''' <summary>
  ''' Reads all rows into a typed table inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTable = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTable)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' Sorted full read inside the caller's transaction; a rejected sort text raises before any
  ''' command runs, so nothing is sent to the server.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection,
                                          stTransaction As SqlTransaction) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableSort = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableSort)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

  ''' <summary>
  ''' Equality-filtered read into a typed table inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                      ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTable = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTable)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' Filtered and sorted read inside the caller's transaction; the argument order is sort text,
  ''' connection, transaction, then the filter parameters.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction,
                                          ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableSort = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableSort)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

  ''' <summary>
  ''' LIKE/equality read into a typed table inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                          ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableLike = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableLike)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableLike()

  ''' <summary>
  ''' LIKE/equality sorted read into a typed table inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection,
                                              stTransaction As SqlTransaction,
                                              ParamArray aspParams() As SqlParameter) As clsDtAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableLikeSort = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableLikeSort)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableLikeSort()

  ''' <summary>
  ''' Key lookup into a typed table inside the caller's transaction; an absent ID gives an empty
  ''' table.
  ''' </summary>
  Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                      lngID As Long) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTable = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTable)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTable()

  ''' <summary>
  ''' Sorted key lookup into a typed table inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction,
                                          lngID As Long) As clsDtAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataTableSort = New clsDtAuditLog
          sqlDataAdapter.Fill(GetDataTableSort)
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataTable: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataTableSort()

  ''' <summary>
  ''' Full read into a DataSet inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog]"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSet = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSet, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' Sorted full read into a DataSet inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection,
                                        stTransaction As SqlTransaction) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetSort = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetSort, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetSort()

  ''' <summary>
  ''' Equality-filtered DataSet read inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                    ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSet = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSet, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' Filtered and sorted DataSet read inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction,
                                        ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetSort = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetSort, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetSort()

  ''' <summary>
  ''' LIKE/equality DataSet read inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSetLike(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                        ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetLike = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetLike, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetLike()

  ''' <summary>
  ''' LIKE/equality sorted DataSet read inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction,
                                            ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' finally, tack on ORDER BY
      strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSetLikeSort = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSetLikeSort, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSetLikeSort()

  ''' <summary>
  ''' Key lookup into a DataSet inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, lngID As Long) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetDataSet = New clsDsAuditLog
          sqlDataAdapter.Fill(GetDataSet, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetDataSet: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetDataSet()

  ''' <summary>
  ''' Transactional GetRecord by key; the same query and result as the matching GetDataSet overload.
  ''' </summary>
  Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, lngID As Long) As clsDsAuditLog
    Try
      Dim strSql As String = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords]," &
                             " [NewRecords] FROM [AuditLog] WHERE [ID] = @ID"

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetRecord = New clsDsAuditLog
          sqlDataAdapter.Fill(GetRecord, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecord()

  ''' <summary>
  ''' Transactional GetRecord with equality filters.
  ''' </summary>
  Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                   ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetRecord = New clsDsAuditLog
          sqlDataAdapter.Fill(GetRecord, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecord()

  ''' <summary>
  ''' Transactional GetRecordLike; String values use LIKE.
  ''' </summary>
  Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction,
                                       ParamArray aspParams() As SqlParameter) As clsDsAuditLog
    Try
      Dim strWhere As String, strSql As String, lstWhere As New List(Of String)

      ' construct the SQL statement
      strSql = "SELECT [ID], [Timestamp], [Client], [TableName], [RecordID], [Operation], [OldRecords], [NewRecords]" &
               " FROM [AuditLog]"

      ' construct WHERE
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' add WHERE if parameters exist
      If lstWhere.Count > 0 Then
        strWhere = Join(lstWhere.ToArray, " AND ")
        strSql &= " WHERE " & strWhere
      End If

      ' retrieve the data
      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddRange(aspParams)
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
          GetRecordLike = New clsDsAuditLog
          sqlDataAdapter.Fill(GetRecordLike, "AuditLog")
        End Using ' sqlDataAdapter
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.GetRecord: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetRecordLike()

#End Region ' Overloaded GetDataSet Methods

#End Region ' GetDataSet Methods

#Region " Delete Methods "

  ''' <summary>
  ''' Deletes the row with this ID on a connection of its own; an ID that matches nothing deletes
  ''' nothing and raises no error, since the affected count is not checked.
  ''' </summary>
  Friend Shared Sub Delete(lngID As Long)
    Try
      Dim strSql As String = "DELETE FROM [AuditLog] WHERE [ID] = @ID"

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          sqlCommand.Parameters.AddWithValue("@ID", lngID)
          sqlCommand.ExecuteNonQuery()
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Delete: Error deleting data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Delete()

#Region " Overloaded Delete Methods "

  ''' <summary>
  ''' Delete on the caller's open connection, with no transaction attached.
  ''' </summary>
  Friend Shared Sub Delete(scConnection As SqlConnection, lngID As Long)
    Try
      Dim strSql As String = "DELETE FROM [AuditLog] WHERE [ID] = @ID"

      Using sqlCommand As New SqlCommand(strSql, scConnection)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Delete: Error deleting data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Delete()

  ''' <summary>
  ''' Delete enlisted in the caller's transaction; the row is removed for good only when the caller
  ''' commits.
  ''' </summary>
  Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction, lngID As Long)
    Try
      Dim strSql As String = "DELETE FROM [AuditLog] WHERE [ID] = @ID"

      Using sqlCommand As New SqlCommand(strSql, scConnection, stTransaction)
        sqlCommand.Parameters.AddWithValue("@ID", lngID)
        sqlCommand.ExecuteNonQuery()
      End Using ' sqlCommand

    Catch threadEx As Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clsDbAuditLog.Delete: Error deleting data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Sub ' Delete()

#End Region ' Overloaded Delete Methods

#End Region ' Delete Method

#Region " Custom Methods "

  ''' <summary>
  ''' Returns the history of one audited record: every log row whose TableName and RecordID match,
  ''' oldest first, in a plain untyped DataTable. Only ID, Timestamp, Client, Operation and the two
  ''' XML columns are selected, since table and record are already fixed by the filter.
  ''' </summary>
  Friend Shared Function GetAuditLog(strTableName As String, guidRecordID As Guid) As DataTable
    Try
      Dim strSql As String

      strSql = "SELECT [ID], [Timestamp], [Client], [Operation], [OldRecords], [NewRecords]"
      strSql &= " FROM [AuditLog]"
      ' Equality on RecordID means rows logged with a NULL RecordID are not returned here,
      ' whatever guidRecordID holds.
      strSql &= " WHERE [TableName]=@TableName AND [RecordID]=@RecordID"
      ' Ascending Timestamp gives chronological order; rows sharing a timestamp have no defined
      ' order among themselves.
      strSql &= " ORDER BY [Timestamp] ASC"

      Using sqlConnection As New SqlConnection(g_strConnectionString)
        sqlConnection.Open()
        Using sqlCommand As New SqlCommand(strSql, sqlConnection)
          ' The SqlParameter(String, Object) constructor infers the parameter types from the
          ' values: NVarChar from the String and UniqueIdentifier from the Guid.
          sqlCommand.Parameters.Add(New SqlParameter("@TableName", strTableName))
          sqlCommand.Parameters.Add(New SqlParameter("@RecordID", guidRecordID))
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
            ' A plain DataTable named AuditLog: Fill builds its columns from the six selected
            ' fields, and its rows are ordinary DataRow objects rather than clsDrAuditLog.
            GetAuditLog = New DataTable("AuditLog")
            sqlDataAdapter.Fill(GetAuditLog)
          End Using ' sqlDataAdapter
        End Using ' sqlCommand
        sqlConnection.Close()
      End Using ' sqlConnection

    Catch e As Exception
      ' This handler has no separate ThreadAbortException clause, so every exception, an abort
      ' included, is wrapped here.
      Throw New ApplicationException("clsDbAuditLog.GetAuditLog: Error retrieving data from table ""AuditLog"": " & e.Message, e)
    End Try
  End Function ' GetAuditLog()

  ' accepts only known column names, each optionally followed by ASC or DESC
  Private Shared Function CheckOrderBy(strOrderBy As String) As String
    ' Each comma-separated item must be exactly one AuditLog column name, optionally bracketed,
    ' with optional surrounding spaces and an optional ASC or DESC; matching ignores case.
    ' "timestamp desc" and " [Client]" pass, while "Timestamp DESC, " fails on its empty last
    ' item.
    Dim strPattern As String = "^\s*\[?(ID|Timestamp|Client|TableName|RecordID|Operation|OldRecords|NewRecords)\]?(\s+(ASC|DESC))?\s*$"

    ' Nothing is treated as an empty string, which splits into one empty item; an empty item
    ' cannot match the pattern, so Nothing or empty sort text raises instead of producing a bare
    ' ORDER BY.
    For Each strItem In If(strOrderBy, "").Split(","c)
      ' One failing item rejects the whole clause, and the message quotes the full input text.
      If Not Text.RegularExpressions.Regex.IsMatch(strItem, strPattern, Text.RegularExpressions.RegexOptions.IgnoreCase) Then
        Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      End If
    Next ' strItem

    ' The input is returned as given, not normalized, so brackets, letter case and spacing reach
    ' the SQL exactly as the caller wrote them.
    Return strOrderBy
  End Function ' CheckOrderBy()

#End Region ' Custom Methods

#Region " Data Table "

  ''' <summary>
  ''' Typed DataTable for AuditLog rows: it defines the eight columns with the types and nullability
  ''' the data-access methods rely on, creates clsDrAuditLog rows, and re-raises row notifications
  ''' as typed events. Its cached column fields must be bound, by InitClass when built from scratch
  ''' or by InitVars after Clone or deserialization, before rows can read or write through them.
  ''' </summary>
  Friend Class clsDtAuditLog
    Inherits TypedTableBase(Of clsDrAuditLog)

    ''' <summary>
    ''' Column references are cached so row properties can index by DataColumn rather than by name;
    ''' they stay Nothing until InitClass or InitVars runs.
    ''' </summary>
    Private m_dcID As DataColumn
    Private m_dcTimestamp As DataColumn
    Private m_dcClient As DataColumn
    Private m_dcTableName As DataColumn
    Private m_dcRecordID As DataColumn
    Private m_dcOperation As DataColumn
    Private m_dcOldRecords As DataColumn
    Private m_dcNewRecords As DataColumn

    ''' <summary>
    ''' Names the table, then builds the columns between BeginInit and EndInit, the DataTable's
    ''' initialization pair.
    ''' </summary>
    Public Sub New()
      TableName = "AuditLog"
      BeginInit()
      InitClass()
      EndInit()
    End Sub

    ''' <summary>
    ''' Copies table-level settings from an existing table: name, Prefix and MinimumCapacity always,
    ''' and CaseSensitive, Locale and Namespace only when they differ from the values of that
    ''' table's DataSet. No columns are created or bound here, and table.DataSet is read, so the
    ''' source table has to belong to a DataSet.
    ''' </summary>
    Friend Sub New(table As DataTable)
      TableName = table.TableName
      If table.CaseSensitive <> table.DataSet.CaseSensitive Then
        CaseSensitive = table.CaseSensitive
      End If
      ' Locales are compared through their ToString names, so two CultureInfo objects for the same
      ' culture count as equal and Locale is not copied.
      If table.Locale.ToString <> table.DataSet.Locale.ToString Then
        Locale = table.Locale
      End If
      If table.Namespace <> table.DataSet.Namespace Then
        Me.Namespace = table.Namespace
      End If
      Prefix = table.Prefix
      MinimumCapacity = table.MinimumCapacity
    End Sub

    ''' <summary>
    ''' Deserialization constructor: the base class restores columns and rows from the stream, and
    ''' InitVars then binds the cached column fields to those restored columns by name.
    ''' </summary>
    Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
      InitVars()
    End Sub

    Public ReadOnly Property IDColumn As DataColumn
      Get
        Return m_dcID
      End Get
    End Property

    Public ReadOnly Property TimestampColumn As DataColumn
      Get
        Return m_dcTimestamp
      End Get
    End Property

    Public ReadOnly Property ClientColumn As DataColumn
      Get
        Return m_dcClient
      End Get
    End Property

    Public ReadOnly Property TableNameColumn As DataColumn
      Get
        Return m_dcTableName
      End Get
    End Property

    Public ReadOnly Property RecordIDColumn As DataColumn
      Get
        Return m_dcRecordID
      End Get
    End Property

    Public ReadOnly Property OperationColumn As DataColumn
      Get
        Return m_dcOperation
      End Get
    End Property

    Public ReadOnly Property OldRecordsColumn As DataColumn
      Get
        Return m_dcOldRecords
      End Get
    End Property

    Public ReadOnly Property NewRecordsColumn As DataColumn
      Get
        Return m_dcNewRecords
      End Get
    End Property

    ''' <summary>
    ''' Number of rows, read straight from Rows.Count.
    ''' </summary>
    Public ReadOnly Property Count As Integer
      Get
        Return Rows.Count
      End Get
    End Property

    ''' <summary>
    ''' Typed indexer returning Rows(index) as clsDrAuditLog; the cast holds because every row of
    ''' this table is created by NewRowFromBuilder, and an index outside the rows throws from Rows
    ''' itself.
    ''' </summary>
    Public Overloads Default ReadOnly Property Item(index As Integer) As clsDrAuditLog
      Get
        Return CType(Me.Rows(index), clsDrAuditLog)
      End Get
    End Property

    ''' <summary>
    ''' Typed change events, raised by the On... overrides below after the base DataTable
    ''' notification has run.
    ''' </summary>
    Public Event AuditLogRowChanging As AuditLogRowChangeEventHandler

    Public Event AuditLogRowChanged As AuditLogRowChangeEventHandler

    Public Event AuditLogRowDeleting As AuditLogRowChangeEventHandler

    Public Event AuditLogRowDeleted As AuditLogRowChangeEventHandler

    ''' <summary>
    ''' Adds an existing row to Rows; the row has to come from NewAuditLogRow on this same table,
    ''' because a DataRow can be added only to the table that created it.
    ''' </summary>
    Public Overloads Sub AddAuditLogRow(row As clsDrAuditLog)
      Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Creates, fills and adds a row in one step and returns it. Because RecordID is a Guid here,
    ''' this overload cannot leave RecordID NULL; for that, use NewAuditLogRow, set the fields, call
    ''' SetRecordIDNull, then AddAuditLogRow(row).
    ''' </summary>
    Public Overloads Function AddAuditLogRow(ID As Long, Timestamp As DateTime, Client As String, TableName As String, RecordID As Guid,
                                             Operation As String, OldRecords As String, NewRecords As String) As clsDrAuditLog
      Dim drAuditLog As clsDrAuditLog = CType(NewRow(), clsDrAuditLog)
      ' Values must follow the InitClass column order ID, Timestamp, Client, TableName, RecordID,
      ' Operation, OldRecords, NewRecords, because ItemArray assigns by position; reordering the
      ' columns would put values in the wrong columns.
      Dim aobjItems() As Object = New Object() {ID, Timestamp, Client, TableName, RecordID, Operation, OldRecords, NewRecords}
      drAuditLog.ItemArray = aobjItems
      Rows.Add(drAuditLog)
      Return drAuditLog
    End Function ' AddAuditLogRow()

    ''' <summary>
    ''' Copies the schema without rows. The base Clone builds the copy through CreateInstance, and
    ''' InitVars then rebinds the copy's cached column fields to its own columns, so its typed
    ''' column properties and rows refer to the copy's columns.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
      Dim table As clsDtAuditLog = CType(MyBase.Clone(), clsDtAuditLog)
      table.InitVars()
      Return table
    End Function ' Clone()

    ''' <summary>
    ''' Makes the base Clone produce a clsDtAuditLog, which the CType in Clone depends on.
    ''' </summary>
    Protected Overrides Function CreateInstance() As DataTable
      Return New clsDtAuditLog()
    End Function ' CreateInstance()

    ''' <summary>
    ''' Binds the cached column fields by looking each column up by name; a name that is not present
    ''' leaves its field Nothing.
    ''' </summary>
    Friend Sub InitVars()
      m_dcID = MyBase.Columns("ID")
      m_dcTimestamp = MyBase.Columns("Timestamp")
      m_dcClient = MyBase.Columns("Client")
      m_dcTableName = MyBase.Columns("TableName")
      m_dcRecordID = MyBase.Columns("RecordID")
      m_dcOperation = MyBase.Columns("Operation")
      m_dcOldRecords = MyBase.Columns("OldRecords")
      m_dcNewRecords = MyBase.Columns("NewRecords")
    End Sub ' InitVars()

    ''' <summary>
    ''' Builds the eight columns. ID, Timestamp, Client, TableName and Operation reject DBNull;
    ''' RecordID, OldRecords and NewRecords accept it, matching the NULLs that Insert and Update can
    ''' write for those three.
    ''' </summary>
    Private Sub InitClass()
      m_dcID = New DataColumn("ID", GetType(Long), Nothing, MappingType.Element)
      m_dcID.AllowDBNull = False
      MyBase.Columns.Add(m_dcID)
      m_dcTimestamp = New DataColumn("Timestamp", GetType(DateTime), Nothing, MappingType.Element)
      m_dcTimestamp.AllowDBNull = False
      MyBase.Columns.Add(m_dcTimestamp)
      m_dcClient = New DataColumn("Client", GetType(String), Nothing, MappingType.Element)
      m_dcClient.AllowDBNull = False
      MyBase.Columns.Add(m_dcClient)
      m_dcTableName = New DataColumn("TableName", GetType(String), Nothing, MappingType.Element)
      m_dcTableName.AllowDBNull = False
      MyBase.Columns.Add(m_dcTableName)
      m_dcRecordID = New DataColumn("RecordID", GetType(Guid), Nothing, MappingType.Element)
      m_dcRecordID.AllowDBNull = True
      MyBase.Columns.Add(m_dcRecordID)
      m_dcOperation = New DataColumn("Operation", GetType(String), Nothing, MappingType.Element)
      m_dcOperation.AllowDBNull = False
      MyBase.Columns.Add(m_dcOperation)
      m_dcOldRecords = New DataColumn("OldRecords", GetType(String), Nothing, MappingType.Element)
      m_dcOldRecords.AllowDBNull = True
      MyBase.Columns.Add(m_dcOldRecords)
      m_dcNewRecords = New DataColumn("NewRecords", GetType(String), Nothing, MappingType.Element)
      m_dcNewRecords.AllowDBNull = True
      MyBase.Columns.Add(m_dcNewRecords)
    End Sub ' InitClass()

    ''' <summary>
    ''' Creates a detached typed row with this table's schema; it is not part of Rows until
    ''' AddAuditLogRow(row) is called.
    ''' </summary>
    Public Function NewAuditLogRow() As clsDrAuditLog
      Return CType(Me.NewRow, clsDrAuditLog)
    End Function ' NewAuditLogRow()

    ''' <summary>
    ''' Every row this table creates, whether through NewRow, NewAuditLogRow or SqlDataAdapter.Fill,
    ''' is built here as a clsDrAuditLog; the casts to clsDrAuditLog throughout this class depend on
    ''' it.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
      Return New clsDrAuditLog(builder)
    End Function ' NewRowFromBuilder()

    ''' <summary>
    ''' Reports clsDrAuditLog as the row type so the DataTable can create row arrays of that type.
    ''' </summary>
    Protected Overrides Function GetRowType() As Type
      Return GetType(clsDrAuditLog)
    End Function ' GetRowType()

    ''' <summary>
    ''' Base handling runs first, so the ordinary RowChanged event fires before the typed
    ''' AuditLogRowChanged event; the row and action are passed through unchanged.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(e As DataRowChangeEventArgs)
      MyBase.OnRowChanged(e)
      RaiseEvent AuditLogRowChanged(Me, New clsDtAuditLogRowChangeEventArgs(CType(e.Row, clsDrAuditLog), e.Action))
    End Sub ' OnRowChanged()

    ''' <summary>
    ''' Same order for the Changing notification: the base RowChanging event first, then the typed
    ''' one.
    ''' </summary>
    Protected Overrides Sub OnRowChanging(e As DataRowChangeEventArgs)
      MyBase.OnRowChanging(e)
      RaiseEvent AuditLogRowChanging(Me, New clsDtAuditLogRowChangeEventArgs(CType(e.Row, clsDrAuditLog), e.Action))
    End Sub ' OnRowChanging()

    ''' <summary>
    ''' Base RowDeleted first, then the typed AuditLogRowDeleted event with the same row and action.
    ''' </summary>
    Protected Overrides Sub OnRowDeleted(e As DataRowChangeEventArgs)
      MyBase.OnRowDeleted(e)
      RaiseEvent AuditLogRowDeleted(Me, New clsDtAuditLogRowChangeEventArgs(CType(e.Row, clsDrAuditLog), e.Action))
    End Sub ' OnRowDeleted()

    ''' <summary>
    ''' Base RowDeleting first, then the typed AuditLogRowDeleting event, raised while the row is
    ''' still in the table.
    ''' </summary>
    Protected Overrides Sub OnRowDeleting(e As DataRowChangeEventArgs)
      MyBase.OnRowDeleting(e)
      RaiseEvent AuditLogRowDeleting(Me, New clsDtAuditLogRowChangeEventArgs(CType(e.Row, clsDrAuditLog), e.Action))
    End Sub ' OnRowDeleting()

    ''' <summary>
    ''' Removes the row from Rows outright instead of marking it Deleted, so no pending delete
    ''' remains for later change tracking.
    ''' </summary>
    Public Sub RemoveAuditLogRow(row As clsDrAuditLog)
      Rows.Remove(row)
    End Sub ' RemoveAuditLogRow()

    ''' <summary>
    ''' Handler signature shared by the four typed row events.
    ''' </summary>
    Public Delegate Sub AuditLogRowChangeEventHandler(sender As Object, e As clsDtAuditLogRowChangeEventArgs)
  End Class ' clsDtAuditLog

#End Region ' Data Table

#Region " Data Row "

  ''' <summary>
  ''' Typed row over clsDtAuditLog: each property reads or writes its column through the table's
  ''' cached DataColumn. The five non-null columns convert the stored value directly; the three
  ''' nullable ones wrap the DBNull cast failure in StrongTypingException and come with Is...Null
  ''' and Set...Null helpers.
  ''' </summary>
  Friend Class clsDrAuditLog
    Inherits DataRow

    Private m_dtAuditLog As clsDtAuditLog

    Friend Sub New(rb As DataRowBuilder)
      MyBase.New(rb)
      ' The owning table is cached once at construction; the properties rely on that table's
      ' column fields already being bound.
      m_dtAuditLog = CType(Me.Table, clsDtAuditLog)
    End Sub

    ''' <summary>
    ''' ID, Timestamp, Client, TableName and Operation convert the stored value directly, so reading
    ''' one that still holds DBNull, as on a fresh row before assignment, throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property ID As Long
      Get
        Return CType(Me(m_dtAuditLog.IDColumn), Long)
      End Get
      Set(value As Long)
        Me(m_dtAuditLog.IDColumn) = value
      End Set
    End Property

    Public Property Timestamp As DateTime
      Get
        Return CType(Me(m_dtAuditLog.TimestampColumn), DateTime)
      End Get
      Set(value As DateTime)
        Me(m_dtAuditLog.TimestampColumn) = value
      End Set
    End Property

    Public Property Client As String
      Get
        Return CType(Me(m_dtAuditLog.ClientColumn), String)
      End Get
      Set(value As String)
        Me(m_dtAuditLog.ClientColumn) = value
      End Set
    End Property

    Public Property TableName As String
      Get
        Return CType(Me(m_dtAuditLog.TableNameColumn), String)
      End Get
      Set(value As String)
        Me(m_dtAuditLog.TableNameColumn) = value
      End Set
    End Property

    ''' <summary>
    ''' RecordID maps to the nullable column, so its getter is guarded against DBNull.
    ''' </summary>
    Public Property RecordID As Guid
      Get
        Try
          Return CType(Me(m_dtAuditLog.RecordIDColumn), Guid)
        Catch e As InvalidCastException
          ' Reading a NULL RecordID ends up here: the InvalidCastException from converting DBNull
          ' to Guid is rethrown as StrongTypingException with the original as InnerException.
          ' Calling IsRecordIDNull first avoids it.
          Throw New StrongTypingException("The value for column 'RecordID' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(value As Guid)
        Me(m_dtAuditLog.RecordIDColumn) = value
      End Set
    End Property

    Public Function IsRecordIDNull() As Boolean
      Return Me.IsNull(m_dtAuditLog.RecordIDColumn)
    End Function ' IsRecordIDNull()

    ''' <summary>
    ''' Stores DBNull, the typed-row way to write NULL, since the Guid setter cannot express a
    ''' missing value.
    ''' </summary>
    Public Sub SetRecordIDNull()
      Me(m_dtAuditLog.RecordIDColumn) = System.Convert.DBNull
    End Sub ' SetRecordIDNull()

    Public Property Operation As String
      Get
        Return CType(Me(m_dtAuditLog.OperationColumn), String)
      End Get
      Set(value As String)
        Me(m_dtAuditLog.OperationColumn) = value
      End Set
    End Property

    ''' <summary>
    ''' OldRecords holds the XML as a String; it is NULL for rows whose Insert or Update was given
    ''' Nothing for the old data.
    ''' </summary>
    Public Property OldRecords As String
      Get
        Try
          Return CType(Me(m_dtAuditLog.OldRecordsColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'OldRecords' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(m_dtAuditLog.OldRecordsColumn) = value
      End Set
    End Property

    Public Function IsOldRecordsNull() As Boolean
      Return Me.IsNull(m_dtAuditLog.OldRecordsColumn)
    End Function ' IsOldRecordsNull()

    Public Sub SetOldRecordsNull()
      Me(m_dtAuditLog.OldRecordsColumn) = System.Convert.DBNull
    End Sub ' SetOldRecordsNull()

    ''' <summary>
    ''' NewRecords uses the same NULL handling as OldRecords: check IsNewRecordsNull before reading,
    ''' or the getter raises StrongTypingException.
    ''' </summary>
    Public Property NewRecords As String
      Get
        Try
          Return CType(Me(m_dtAuditLog.NewRecordsColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'NewRecords' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(m_dtAuditLog.NewRecordsColumn) = value
      End Set
    End Property

    Public Function IsNewRecordsNull() As Boolean
      Return Me.IsNull(m_dtAuditLog.NewRecordsColumn)
    End Function ' IsNewRecordsNull()

    Public Sub SetNewRecordsNull()
      Me(m_dtAuditLog.NewRecordsColumn) = System.Convert.DBNull
    End Sub ' SetNewRecordsNull()
  End Class ' clsDrAuditLog

#End Region ' Data Row

#Region " Event Class "

  ''' <summary>
  ''' Event data for the typed row events: the clsDrAuditLog involved and the DataRowAction from the
  ''' base notification, both fixed at construction and read-only afterwards.
  ''' </summary>
  Friend Class clsDtAuditLogRowChangeEventArgs
    Inherits EventArgs

    Private eventRow As clsDrAuditLog
    Private eventAction As DataRowAction

    Public Sub New(row As clsDrAuditLog, action As DataRowAction)
      eventRow = row
      eventAction = action
    End Sub ' New()

    Public ReadOnly Property Row As clsDrAuditLog
      Get
        Return eventRow
      End Get
    End Property

    Public ReadOnly Property Action As DataRowAction
      Get
        Return eventAction
      End Get
    End Property
  End Class ' clsDtAuditLogRowChangeEventArgs

#End Region ' Event Class

End Class
