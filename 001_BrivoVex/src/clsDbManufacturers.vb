Imports System.Data.SqlClient
''' <summary>
''' Every member is Shared and works on the Manufacturers table only. Most operations come in three
''' overload families. The first opens its own connection from g_strConnectionString. The second
''' runs on a SqlConnection the caller owns. The third also takes the caller's SqlTransaction. Every
''' failure leaves as an ApplicationException whose InnerException holds the original error, except
''' a thread abort, which passes through unchanged.
''' </summary>
Friend NotInheritable Class clsDbManufacturers

#Region "INSERT"
  ''' <summary>
  ''' Inserts a record into the Manufacturers.
  ''' </summary>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <returns>ID</returns>
  ''' <remarks>This method is not transacted.</remarks>
  ''' <history>
  ''' 	[Insert]	02/06/2014	Created
  ''' </history>
  Friend Shared Function Insert(ByVal strName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean), ByVal dtEnteredDate As System.Nullable(Of System.DateTime)) As System.Guid

    ' The ID is generated client-side with Guid.NewGuid and returned, so the caller learns the key
    ' without reading the row back. The value is returned only after ExecuteNonQuery completes. On
    ' any failure an exception propagates instead and no ID reaches the caller.
    Try

      Dim strSQL As String = "INSERT INTO [Manufacturers] ([ID], [Name], [IsActive], [EnteredDate]) VALUES (@ID, @Name, @IsActive, @EnteredDate)"

      ' The ID is assigned to the function name before the command runs, so the same value goes
      ' into @ID and back to the caller.
      Insert = System.Guid.NewGuid
      Using scConnection As New SqlConnection(g_strConnectionString)

        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert
          ' A Nothing argument is sent as DBNull.Value. A SqlParameter whose Value is Nothing is
          ' treated as not supplied, and the text command would fail. Sending NULL explicitly
          ' stores NULL in the column; no column default is applied in its place.
          If strName Is Nothing Then
            scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
          End If
          If blnIsActive Is Nothing Then
            scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
          End If
          If dtEnteredDate Is Nothing Then
            scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
          Else
            ' SQL Server datetime cannot hold DateTime.MinValue, so that value makes the insert
            ' fail. It also stores fractions of a second in steps of about 3 ms. For example, a
            ' time ending in .001 seconds is stored as .000.
            scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
          End If
          ' Rows affected are not examined. Success means only that no exception was raised.
          scCommand.ExecuteNonQuery()

        End Using
        scConnection.Close()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      ' ThreadAbortException is caught first and rethrown unchanged, so an aborting thread is not
      ' reported as a data error. Every other exception is wrapped here, with the original kept as
      ' InnerException. Callers that need a SqlException number must look there.
      Throw New System.ApplicationException("clsDbManufacturers.Insert: Error inserting record to table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Inserts a record into the Manufacturers.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <remarks>This method is not transacted.</remarks>
  ''' <history>
  ''' 	[Insert]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Insert(ByVal guidID As System.Guid, _
                           ByVal strName As System.String, _
                           ByVal blnIsActive As System.Nullable(Of System.Boolean), _
                           ByVal dtEnteredDate As System.Nullable(Of System.DateTime))

    ' Same insert, with the ID supplied by the caller instead of generated here. This method does
    ' not check whether the ID already exists. A repeated ID succeeds or fails according to the
    ' constraints the database itself keeps on [ID].
    Try

      Dim strSQL As String = "INSERT INTO [Manufacturers] ([ID], [Name], [IsActive], [EnteredDate]) VALUES (@ID, @Name, @IsActive, @EnteredDate)"

      Using scConnection As New SqlConnection(g_strConnectionString)

        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
          If strName Is Nothing Then
            scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
          End If
          If blnIsActive Is Nothing Then
            scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
          End If
          If dtEnteredDate Is Nothing Then
            scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
          End If
          scCommand.ExecuteNonQuery()

        End Using
        scConnection.Close()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Insert: Error inserting record to table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

  ''' <summary>
  ''' Inserts a record into the Manufacturers.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <returns>ID</returns>
  ''' 	[Insert]	02/06/2014	Created
  ''' </history>
  Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                                ByVal strName As System.String, _
                                ByVal blnIsActive As System.Nullable(Of System.Boolean), _
                                ByVal dtEnteredDate As System.Nullable(Of System.DateTime)) As System.Guid

    ' Insert on the caller's connection with a generated ID. The connection must already be open
    ' because ExecuteNonQuery refuses a closed one, and it is neither opened nor closed here. If a
    ' transaction is active on this connection, use the overload that takes it; SqlClient rejects
    ' a command that omits the active transaction.
    Try

      Dim strSQL As String = "INSERT INTO [Manufacturers] ([ID], [Name], [IsActive], [EnteredDate]) VALUES (@ID, @Name, @IsActive, @EnteredDate)"

      ' The ID is fixed before the insert runs and is returned whether or not the caller's
      ' surrounding work later succeeds. Nothing here confirms the row still exists when the
      ' caller uses the ID.
      Insert = System.Guid.NewGuid

      Using scCommand As New SqlCommand(strSQL, scConnection)


        scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert
        If strName Is Nothing Then
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        If blnIsActive Is Nothing Then
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        End If
        If dtEnteredDate Is Nothing Then
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
        End If
        scCommand.ExecuteNonQuery()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Insert: Error inserting record to table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Inserts a record into the Manufacturers.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="guidID">ID.</param>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <history>
  ''' 	[Insert]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
                           ByVal guidID As System.Guid, _
                           ByVal strName As System.String, _
                           ByVal blnIsActive As System.Nullable(Of System.Boolean), _
                           ByVal dtEnteredDate As System.Nullable(Of System.DateTime))

    ' Insert of a caller-supplied ID on the caller's open connection. Ownership and transaction
    ' rules are those of the generated-ID overload above. The caller keeps the connection open or
    ' closed as it was.
    Try

      Dim strSQL As String = "INSERT INTO [Manufacturers] ([ID], [Name], [IsActive], [EnteredDate]) VALUES (@ID, @Name, @IsActive, @EnteredDate)"

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
        If strName Is Nothing Then
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        If blnIsActive Is Nothing Then
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        End If
        If dtEnteredDate Is Nothing Then
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
        End If
        scCommand.ExecuteNonQuery()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Insert: Error inserting record to table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

  ''' <summary>
  ''' Inserts a record into the Manufacturers.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <returns>ID</returns>
  ''' 	[Insert]	02/06/2014	Created
  ''' </history>
  Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                                ByVal stTransaction As SqlTransaction, _
                                ByVal strName As System.String, _
                                ByVal blnIsActive As System.Nullable(Of System.Boolean), _
                                ByVal dtEnteredDate As System.Nullable(Of System.DateTime)) As System.Guid

    ' Insert with a generated ID as part of the caller's transaction. If the caller rolls back,
    ' the returned ID names no row. With stTransaction set to Nothing the insert runs outside any
    ' transaction. A transaction from a different connection makes SqlClient throw.
    Try

      Dim strSQL As String = "INSERT INTO [Manufacturers] ([ID], [Name], [IsActive], [EnteredDate]) VALUES (@ID, @Name, @IsActive, @EnteredDate)"

      Insert = System.Guid.NewGuid
      ' The command carries the transaction explicitly. SqlClient does not attach a connection's
      ' active transaction to new commands by itself.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert
        If strName Is Nothing Then
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        If blnIsActive Is Nothing Then
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        End If
        If dtEnteredDate Is Nothing Then
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
        End If
        scCommand.ExecuteNonQuery()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Insert: Error inserting record to table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Inserts a record into the Manufacturers.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="guidID">ID.</param>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <history>
  ''' 	[Insert]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
                           ByVal stTransaction As SqlTransaction, _
                           ByVal guidID As System.Guid, _
                           ByVal strName As System.String, _
                           ByVal blnIsActive As System.Nullable(Of System.Boolean), _
                           ByVal dtEnteredDate As System.Nullable(Of System.DateTime))

    ' Insert of a caller-supplied ID inside the caller's transaction, or outside any transaction
    ' when stTransaction is Nothing. The row becomes permanent only when the caller commits.
    Try

      Dim strSQL As String = "INSERT INTO [Manufacturers] ([ID], [Name], [IsActive], [EnteredDate]) VALUES (@ID, @Name, @IsActive, @EnteredDate)"

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
        If strName Is Nothing Then
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        If blnIsActive Is Nothing Then
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        End If
        If dtEnteredDate Is Nothing Then
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
        End If
        scCommand.ExecuteNonQuery()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Insert: Error inserting record to table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

#End Region

#Region "UPDATE"
  ''' <summary>
  ''' Updates a record in the Manufacturers.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <remarks>This method is not transacted.</remarks>
  ''' <history>
  ''' 	[Update]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Update(ByVal guidID As System.Guid, _
                           ByVal strName As System.String, _
                           ByVal blnIsActive As System.Nullable(Of System.Boolean), _
                           ByVal dtEnteredDate As System.Nullable(Of System.DateTime))

    ' Writes all three columns for the given ID. A Nothing argument sets that column to NULL
    ' rather than leaving it unchanged, so use a ParamArray overload to change only some columns.
    ' An ID that matches no row updates nothing and raises no error.
    Try

      Dim strSQL As String = "UPDATE [Manufacturers] SET [Name] = @Name, [IsActive] = @IsActive, [EnteredDate] = @EnteredDate WHERE [ID] = @ID"

      Using scConnection As New SqlConnection(g_strConnectionString)

        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)

          ' @ID selects the row only; ID itself is never changed by this statement.
          scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
          If strName Is Nothing Then
            scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
          End If
          If blnIsActive Is Nothing Then
            scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
          End If
          If dtEnteredDate Is Nothing Then
            scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
          End If
          scCommand.ExecuteNonQuery()

        End Using
        scConnection.Close()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Update: Error updating record in table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

  ''' <summary>
  ''' Updates a record in the Manufacturers.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <remarks>This method is not transacted.</remarks>
  ''' <history>
  ''' 	[Update]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Update(ByVal guidID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

    ' Sets only the columns named by the parameters. For example, a parameter "@IsActive" with
    ' value False gives "UPDATE [Manufacturers] SET [IsActive] = @IsActive WHERE [ID] = @ID". The
    ' column comes solely from the parameter name, and a name that is not a column of
    ' Manufacturers is reported by SQL Server as an error. This method adds @ID itself, so callers
    ' must not pass a parameter of that name.
    Dim strSQL As String
    Dim colCommandBuilder As New List(Of String)

    Try

      For Each spParameter As SqlParameter In aspParams
        ' A name without a leading '@' is refused before any SQL is built. The same string serves
        ' both as the placeholder and, with '@' removed, as the column name, so both must come
        ' from one well-formed name.
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' TrimStart removes only the leading '@' characters. Any '@' elsewhere in the name stays
        ' part of the column name.
        colCommandBuilder.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
      Next

      strSQL = "UPDATE [Manufacturers] SET " & String.Join(", ", colCommandBuilder.ToArray) & " WHERE [ID] = @ID"

      Using scConnection As New SqlConnection(g_strConnectionString)

        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
          ' The caller's SqlParameter objects are attached to this command. A SqlParameter can
          ' belong to only one parameter collection, so passing the same objects into a later call
          ' throws. Create new parameters for each call.
          scCommand.Parameters.AddRange(aspParams)
          scCommand.ExecuteNonQuery()

        End Using
        scConnection.Close()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Update: Error updating record in table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub


  ''' <summary>
  ''' Updates a record in the Manufacturers.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="guidID">ID.</param>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <history>
  ''' 	[Update]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                           ByVal guidID As System.Guid, _
                           ByVal strName As System.String, _
                           ByVal blnIsActive As System.Nullable(Of System.Boolean), _
                           ByVal dtEnteredDate As System.Nullable(Of System.DateTime))

    ' Full-row update on the caller's connection. The connection must be open, and this method
    ' neither opens nor closes it. Nothing arguments overwrite with NULL as in the overload
    ' without a connection. Use the transaction overload if a transaction is active on the
    ' connection.
    Try

      Dim strSQL As String = "UPDATE [Manufacturers] SET [Name] = @Name, [IsActive] = @IsActive, [EnteredDate] = @EnteredDate WHERE [ID] = @ID"

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
        If strName Is Nothing Then
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        If blnIsActive Is Nothing Then
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        End If
        If dtEnteredDate Is Nothing Then
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
        End If
        scCommand.ExecuteNonQuery()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Update: Error updating record in table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

  ''' <summary>
  ''' Updates a record in the Manufacturers.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="guidID">ID.</param>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[Update]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                           ByVal guidID As System.Guid, _
                           ByVal ParamArray aspParams() As SqlParameter)

    ' Partial update on the caller's connection. The connection must already be open because
    ' ExecuteNonQuery refuses a closed one, and this method never opens or closes it. If the
    ' caller has begun a transaction on this connection, SqlClient rejects a command without that
    ' transaction, so use the overload that takes the SqlTransaction.
    Dim strSQL As String
    Dim colCommandBuilder As New List(Of String)

    Try

      For Each spParameter As SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colCommandBuilder.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
      Next

      strSQL = "UPDATE [Manufacturers] SET " & String.Join(", ", colCommandBuilder.ToArray) & " WHERE [ID] = @ID"

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
        scCommand.Parameters.AddRange(aspParams)
        scCommand.ExecuteNonQuery()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Update: Error updating record in table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub


  ''' <summary>
  ''' Updates a record in the Manufacturers.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="guidID">ID.</param>
  ''' <param name="strName">Manufacturer Name.</param>
  ''' <param name="blnIsActive">Flag indicates whether this Manufacturer is active, inactive, or whether defaulted using triggers etc.
  ''' If the record is not active, it can still be selected by passing an explicit %intStatus parameter to GetRecords.</param>
  ''' <param name="dtEnteredDate">Date this row was entered.</param>
  ''' <history>
  ''' 	[Update]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                           ByVal stTransaction As SqlTransaction, _
                           ByVal guidID As System.Guid, _
                           ByVal strName As System.String, _
                           ByVal blnIsActive As System.Nullable(Of System.Boolean), _
                           ByVal dtEnteredDate As System.Nullable(Of System.DateTime))

    ' Full-row update inside the caller's transaction, or outside any transaction when
    ' stTransaction is Nothing. Other connections see the new values only after the caller
    ' commits, subject to their own isolation level.
    Try

      Dim strSQL As String = "UPDATE [Manufacturers] SET [Name] = @Name, [IsActive] = @IsActive, [EnteredDate] = @EnteredDate WHERE [ID] = @ID"

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
        If strName Is Nothing Then
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@Name", SqlDbType.NVarChar).Value = strName
        End If
        If blnIsActive Is Nothing Then
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        End If
        If dtEnteredDate Is Nothing Then
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
        End If
        scCommand.ExecuteNonQuery()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Update: Error updating record in table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

  ''' <summary>
  ''' Updates a record in the Manufacturers.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="guidID">ID.</param>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[Update]	02/06/2014	Created
  ''' </history>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                           ByVal stTransaction As SqlTransaction, _
                           ByVal guidID As System.Guid, _
                           ByVal ParamArray aspParams() As SqlParameter)

    ' Partial update as part of the caller's transaction when stTransaction is set, or outside any
    ' transaction when it is Nothing. The transaction must have been started on scConnection, or
    ' SqlClient throws. Column assignments follow the parameter names exactly as in the overload
    ' without a connection.
    Dim strSQL As String
    Dim colCommandBuilder As New List(Of String)

    Try

      For Each spParameter As SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colCommandBuilder.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
      Next

      strSQL = "UPDATE [Manufacturers] SET " & String.Join(", ", colCommandBuilder.ToArray) & " WHERE [ID] = @ID"

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
        scCommand.Parameters.AddRange(aspParams)
        scCommand.ExecuteNonQuery()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Update: Error updating record in table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

#End Region

#Region "GET"

  ''' <summary>
  ''' Builds the ORDER BY list from a sort expression made of columns of the Manufacturers table, each optionally followed by ASC or DESC.
  ''' </summary>
  Private Shared Function FormatOrderBy(ByVal strOrderBy As String) As String
    ' Only these four names may appear in a sort expression. The sort text becomes part of the
    ' SQL, so this list is what decides which words can reach an ORDER BY. Keep it in step with
    ' the SELECT lists and with the columns built in clsDtManufacturers.InitClass.
    Dim astrColumns() As String = {"ID", "Name", "IsActive", "EnteredDate"}
    Dim colTerms As New List(Of String)
    ' Each comma-separated term becomes one ORDER BY item. For example, "name desc, [EnteredDate]"
    ' gives "[Name] DESC, [EnteredDate]". An empty string or a trailing comma yields an empty
    ' term, which is refused below. A Nothing argument throws NullReferenceException on this
    ' Split.
    For Each strTerm As String In strOrderBy.Split(","c)
      ' Spaces, tabs and line breaks all count as separators, and empty entries are dropped. So
      ' "Name    DESC", or a term spread over two lines, still yields exactly a column and an
      ' optional direction. A term with three words, such as "Name DESC x", is refused.
      Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, System.StringSplitOptions.RemoveEmptyEntries)
      If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New System.ArgumentException("Invalid sort expression: " & strOrderBy)
      Dim strColumn As String = astrParts(0)
      ' One pair of surrounding brackets is removed, so "[Name]" and "Name" are treated alike.
      ' "[]" becomes an empty name and fails the lookup below.
      If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 1 Then strColumn = strColumn.Substring(1, strColumn.Length - 2)
      Dim strMatch As String = Nothing
      ' The comparison ignores case, and the text written out is the name from the list, not the
      ' caller's spelling. So "isactive" is emitted as "[IsActive]". The four names are distinct,
      ' so at most one candidate can match even though the loop does not stop early.
      For Each strCandidate As String In astrColumns
        If String.Equals(strCandidate, strColumn, System.StringComparison.OrdinalIgnoreCase) Then strMatch = strCandidate
      Next
      ' This ArgumentException reaches the caller wrapped in an ApplicationException by the
      ' calling method's handler. Unwrap InnerException to tell a bad sort expression apart from a
      ' database error.
      If strMatch Is Nothing Then Throw New System.ArgumentException("Invalid sort column: " & astrParts(0))
      Dim strTermSQL As String = "[" & strMatch & "]"
      If astrParts.Length = 2 Then
        ' Only ASC and DESC are accepted, in any case, and they are written in upper case. With no
        ' direction given, SQL Server sorts the column ascending.
        If String.Equals(astrParts(1), "ASC", System.StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", System.StringComparison.OrdinalIgnoreCase) Then
          strTermSQL &= " " & astrParts(1).ToUpperInvariant()
        Else
          Throw New System.ArgumentException("Invalid sort direction: " & astrParts(1))
        End If
      End If
      ' A column named twice, as in "Name, name", passes here. SQL Server refuses an ORDER BY that
      ' lists the same column more than once, so such input fails when the query runs.
      colTerms.Add(strTermSQL)
    Next
    ' Terms keep the caller's order, which sets sort priority. For example, "IsActive DESC, Name"
    ' sorts by IsActive first and by Name only within equal IsActive values.
    Return String.Join(", ", colTerms.ToArray)
  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow() As clsDrManufacturers

    ' No WHERE or ORDER BY, so the whole table is read into memory and only the first row is
    ' returned. Which row comes first is not defined by SQL Server. The result is Nothing when the
    ' table is empty.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            Using clsDataTable As New clsDtManufacturers
              sdaDataAdapter.Fill(clsDataTable)
              If clsDataTable.Rows.Count > 0 Then
                ' Rows(0) is typed as DataRow. It can be treated as clsDrManufacturers because
                ' NewRowFromBuilder makes every row of this table an instance of that class.
                drOutput = clsDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrManufacturers

    ' Exact-match lookup in which each parameter adds "[column] = @name" and all conditions are
    ' joined with AND. For example, "@Name" = "Acme" and "@IsActive" = True give "WHERE [Name] =
    ' @Name AND [IsActive] = @IsActive". With no parameters the WHERE is left out and the first
    ' row of the whole table is returned. When several rows match, only the first is kept, and
    ' with no ORDER BY which one that is is not defined.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' Trim removes '@' from both ends of the name, while the update overloads use TrimStart
        ' and remove it only at the start.
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          ' These SqlParameter objects now belong to this command's collection. The caller must
          ' build new ones for any further call.
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            Using clsDataTable As New clsDtManufacturers
              sdaDataAdapter.Fill(clsDataTable)
              If clsDataTable.Rows.Count > 0 Then
                drOutput = clsDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrManufacturers

    ' Pattern lookup: parameters whose Value is a String compare with LIKE, and all others compare
    ' with "=". Wildcards come only from the caller's value. "Ac%" matches names starting with
    ' "Ac", while "Acme" with no wildcard behaves like equality. As in the exact overload, only
    ' the first matching row is returned.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' The test is on the .NET type of Value, not on the parameter's SqlDbType. A DBNull value
        ' is not a String and so compares with "=". A Guid passed as text would compare with LIKE.
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            Using clsDataTable As New clsDtManufacturers
              sdaDataAdapter.Fill(clsDataTable)
              If clsDataTable.Rows.Count > 0 Then
                drOutput = clsDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow(ByVal guidID As System.Guid) As clsDrManufacturers

    ' Single lookup by key. Returns Nothing when no row has this ID. AddWithValue infers a
    ' uniqueidentifier parameter from the Guid.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddWithValue("@ID", guidID)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            Using clsDataTable As New clsDtManufacturers
              sdaDataAdapter.Fill(clsDataTable)
              If clsDataTable.Rows.Count > 0 Then
                drOutput = clsDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable() As clsDtManufacturers

    ' Returns every row as a typed table in no guaranteed order. An empty table gives an empty
    ' clsDtManufacturers, never Nothing.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            ' The table is created inside the Using blocks and returned through the function name.
            ' Only the adapter, command and connection are disposed; the filled table is not.
            GetDataTable = New clsDtManufacturers
            sdaDataAdapter.Fill(GetDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtManufacturers

    ' The sort expression is checked by FormatOrderBy before the connection opens. A bad
    ' expression therefore fails without contacting the database, wrapped in an
    ' ApplicationException.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] ORDER BY " & FormatOrderBy(strOrderBy)
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataTableSort = New clsDtManufacturers
            sdaDataAdapter.Fill(GetDataTableSort)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Exact-match filter, with conditions joined by AND, returning every matching row. With no
    ' parameters the result is the whole table. The parameter objects become owned by this command
    ' and cannot be reused.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataTable = New clsDtManufacturers
            sdaDataAdapter.Fill(GetDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Exact-match filter followed by sorting. ORDER BY must stay after WHERE in the built text, so
    ' the order of the two appends below matters.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      ' FormatOrderBy runs after the WHERE text is built but still before the connection opens. A
      ' bad sort expression therefore never reaches SQL Server.
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataTableSort = New clsDtManufacturers
            sdaDataAdapter.Fill(GetDataTableSort)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Pattern filter: String values use LIKE with wildcards taken from the caller, other values
    ' use "=", and all conditions are joined with AND. With no parameters every row is returned.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataTableLike = New clsDtManufacturers
            sdaDataAdapter.Fill(GetDataTableLike)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Pattern filter plus a validated sort. The WHERE clause is built first and ORDER BY appended
    ' last. The sort is checked before the connection opens.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataTableLikeSort = New clsDtManufacturers
            sdaDataAdapter.Fill(GetDataTableLikeSort)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable(ByVal guidID As System.Guid) As clsDtManufacturers

    ' Rows whose ID equals guidID. The table is empty when there is none, and Nothing is never
    ' returned.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddWithValue("@ID", guidID)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataTable = New clsDtManufacturers
            sdaDataAdapter.Fill(GetDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidID As System.Guid) As clsDtManufacturers

    ' ID lookup with an ORDER BY added. The sort expression is still validated, so an invalid one
    ' throws even though the filter is by key.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID ORDER BY " & FormatOrderBy(strOrderBy)
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddWithValue("@ID", guidID)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataTableSort = New clsDtManufacturers
            sdaDataAdapter.Fill(GetDataTableSort)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet() As clsDsManufacturers

    ' Fills the dataset table named "Manufacturers". If the dataset has no table of that name,
    ' Fill adds one with columns inferred from the result. The whole table is returned, in no
    ' guaranteed order.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataSet = New clsDsManufacturers
            ' The table name passed here decides which table in the dataset receives the rows. It
            ' must match the name set in clsDtManufacturers' constructor for the rows to land in
            ' the typed table.
            sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsManufacturers

    ' Whole table, sorted by a FormatOrderBy-checked expression, filled into the dataset table
    ' named "Manufacturers".
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] ORDER BY " & FormatOrderBy(strOrderBy)
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataSetSort = New clsDsManufacturers
            sdaDataAdapter.Fill(GetDataSetSort, "Manufacturers")
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter with conditions joined by AND, returned in a dataset. With no parameters
    ' every row is loaded.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataSet = New clsDsManufacturers
            sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter plus sort, returned in a dataset. WHERE is appended before ORDER BY, and
    ' the sort is validated before the connection opens.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataSetSort = New clsDsManufacturers
            sdaDataAdapter.Fill(GetDataSetSort, "Manufacturers")
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter returned in a dataset. Only String values use LIKE, and wildcards must be in
    ' the values.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataSetLike = New clsDsManufacturers
            sdaDataAdapter.Fill(GetDataSetLike, "Manufacturers")
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter plus validated sort, returned in a dataset. The same rules as
    ' GetDataTableLikeSort apply.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataSetLikeSort = New clsDsManufacturers
            sdaDataAdapter.Fill(GetDataSetLikeSort, "Manufacturers")
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet(ByVal guidID As System.Guid) As clsDsManufacturers

    ' ID lookup returned in a dataset. The "Manufacturers" table is empty when there is no match.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddWithValue("@ID", guidID)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataSet = New clsDsManufacturers
            sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidID As System.Guid) As clsDsManufacturers

    ' ID lookup plus validated sort, returned in a dataset.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID ORDER BY " & FormatOrderBy(strOrderBy)
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddWithValue("@ID", guidID)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetDataSetSort = New clsDsManufacturers
            sdaDataAdapter.Fill(GetDataSetSort, "Manufacturers")
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

#End Region

#Region "GET RECORD(S)"
  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method is not transacted.</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecord(ByVal guidID As System.Guid) As clsDsManufacturers

    ' Same query and result as GetDataSet(guidID). Only the error text differs, naming GetRecord.
    Try
      Dim strSQL As String

      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"

      Using scConnection As New SqlConnection(g_strConnectionString)

        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddWithValue("@ID", guidID)

          Using sdaDataAdapter As New SqlDataAdapter(scCommand)

            GetRecord = New clsDsManufacturers
            sdaDataAdapter.Fill(GetRecord, "Manufacturers")

          End Using
        End Using
        scConnection.Close()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method is not transacted.</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter into a dataset, identical in effect to GetDataSet with parameters. With
    ' no parameters every row is returned.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)

        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)

          Using sdaDataAdapter As New SqlDataAdapter(scCommand)

            GetRecord = New clsDsManufacturers
            sdaDataAdapter.Fill(GetRecord, "Manufacturers")

          End Using
        End Using
        scConnection.Close()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter into a dataset: String values use LIKE, other values use "=".
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scConnection As New SqlConnection(g_strConnectionString)

        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)

          Using sdaDataAdapter As New SqlDataAdapter(scCommand)

            GetRecordLike = New clsDsManufacturers
            sdaDataAdapter.Fill(GetRecordLike, "Manufacturers")

          End Using
        End Using
        scConnection.Close()

      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

#End Region

#Region "GET (USING sqlConnection)"
  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrManufacturers

    ' The caller owns the connection. SqlDataAdapter.Fill opens a closed connection and closes it
    ' again afterwards, and leaves an open one open, so either state is accepted. If a transaction
    ' is active on the connection, use the overload that takes it, because SqlClient rejects a
    ' command without it. Only the first row, in no defined order, is returned, or Nothing if the
    ' table is empty.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scCommand As New SqlCommand(strSQL, scConnection)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          Using clsDataTable As New clsDtManufacturers
            sdaDataAdapter.Fill(clsDataTable)
            If clsDataTable.Rows.Count > 0 Then
              drOutput = clsDataTable.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrManufacturers

    ' Exact-match lookup on the caller's connection, returning the first matching row or Nothing.
    ' Fill manages a closed connection itself. Each call needs fresh SqlParameter objects.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          Using clsDataTable As New clsDtManufacturers
            sdaDataAdapter.Fill(clsDataTable)
            If clsDataTable.Rows.Count > 0 Then
              drOutput = clsDataTable.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrManufacturers

    ' Pattern lookup on the caller's connection, returning the first match or Nothing. String
    ' values use LIKE and everything else uses "=".
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          Using clsDataTable As New clsDtManufacturers
            sdaDataAdapter.Fill(clsDataTable)
            If clsDataTable.Rows.Count > 0 Then
              drOutput = clsDataTable.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDrManufacturers

    ' Key lookup on the caller's connection, returning Nothing when the ID is absent.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          Using clsDataTable As New clsDtManufacturers
            sdaDataAdapter.Fill(clsDataTable)
            If clsDataTable.Rows.Count > 0 Then
              drOutput = clsDataTable.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtManufacturers

    ' Whole table on the caller's connection. The connection is left in the state it was in before
    ' the call.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scCommand As New SqlCommand(strSQL, scConnection)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTable = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtManufacturers

    ' Whole table, sorted, on the caller's connection. The sort is validated before any command is
    ' created.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] ORDER BY " & FormatOrderBy(strOrderBy)
      Using scCommand As New SqlCommand(strSQL, scConnection)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableSort = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Exact-match filter on the caller's connection. Conditions are joined with AND, and no
    ' parameters means every row.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTable = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Exact-match filter plus validated sort on the caller's connection.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableSort = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Pattern filter on the caller's connection, with wildcards supplied in the String values.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableLike = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableLike)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Pattern filter plus validated sort on the caller's connection.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableLikeSort = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableLikeSort)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDtManufacturers

    ' Rows with this ID read on the caller's connection; the table is empty when there is none.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTable = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDtManufacturers

    ' ID lookup plus validated sort on the caller's connection.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID ORDER BY " & FormatOrderBy(strOrderBy)
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableSort = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsManufacturers

    ' Whole table into a dataset on the caller's connection. The rows go to the dataset table
    ' named "Manufacturers".
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scCommand As New SqlCommand(strSQL, scConnection)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSet = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsManufacturers

    ' Whole table, sorted, into a dataset on the caller's connection.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] ORDER BY " & FormatOrderBy(strOrderBy)
      Using scCommand As New SqlCommand(strSQL, scConnection)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetSort = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetSort, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter into a dataset on the caller's connection.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSet = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter plus validated sort into a dataset on the caller's connection.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetSort = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetSort, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter into a dataset on the caller's connection.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetLike = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetLike, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter plus validated sort into a dataset on the caller's connection.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetLikeSort = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetLikeSort, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDsManufacturers

    ' ID lookup into a dataset on the caller's connection.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSet = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDsManufacturers

    ' ID lookup plus validated sort into a dataset on the caller's connection.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID ORDER BY " & FormatOrderBy(strOrderBy)
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetSort = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetSort, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

#End Region

#Region "GET RECORD(S) (USING sqlConnection)"
  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidID As System.Guid) As clsDsManufacturers

    ' Same as GetDataSet(scConnection, guidID), with GetRecord in the error text.
    Try
      Dim strSQL As String

      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddWithValue("@ID", guidID)

        Using sdaDataAdapter As New SqlDataAdapter(scCommand)

          GetRecord = New clsDsManufacturers
          sdaDataAdapter.Fill(GetRecord, "Manufacturers")

        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter into a dataset on the caller's connection; equivalent to GetDataSet with
    ' parameters.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)

        Using sdaDataAdapter As New SqlDataAdapter(scCommand)

          GetRecord = New clsDsManufacturers
          sdaDataAdapter.Fill(GetRecord, "Manufacturers")

        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter into a dataset on the caller's connection. String values use LIKE.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)

        Using sdaDataAdapter As New SqlDataAdapter(scCommand)

          GetRecordLike = New clsDsManufacturers
          sdaDataAdapter.Fill(GetRecordLike, "Manufacturers")

        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

#End Region

#Region "GET (USING sqlConnection AND sqlTransaction)"
  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrManufacturers

    ' Reads inside the caller's transaction, so uncommitted changes made in it are visible.
    ' Nothing reads outside any transaction. The transaction must belong to scConnection. Returns
    ' the first row in no defined order, or Nothing.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          Using clsDataTable As New clsDtManufacturers
            sdaDataAdapter.Fill(clsDataTable)
            If clsDataTable.Rows.Count > 0 Then
              drOutput = clsDataTable.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrManufacturers

    ' Exact-match lookup inside the caller's transaction, returning the first matching row or
    ' Nothing.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          Using clsDataTable As New clsDtManufacturers
            sdaDataAdapter.Fill(clsDataTable)
            If clsDataTable.Rows.Count > 0 Then
              drOutput = clsDataTable.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrManufacturers

    ' Pattern lookup inside the caller's transaction, returning the first match or Nothing.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          Using clsDataTable As New clsDtManufacturers
            sdaDataAdapter.Fill(clsDataTable)
            If clsDataTable.Rows.Count > 0 Then
              drOutput = clsDataTable.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve a datarow from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid) As clsDrManufacturers

    ' Key lookup inside the caller's transaction. A row inserted earlier in the same transaction
    ' is found before commit.
    Dim drOutput As clsDrManufacturers = Nothing

    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          Using clsDataTable As New clsDtManufacturers
            sdaDataAdapter.Fill(clsDataTable)
            If clsDataTable.Rows.Count > 0 Then
              drOutput = clsDataTable.Rows(0)
            End If
          End Using
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataRow: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

    Return drOutput

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtManufacturers

    ' Whole table read inside the caller's transaction.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTable = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtManufacturers

    ' Whole table, sorted, read inside the caller's transaction.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] ORDER BY " & FormatOrderBy(strOrderBy)
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableSort = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Exact-match filter inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTable = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Exact-match filter plus validated sort inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableSort = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Pattern filter inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableLike = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableLike)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtManufacturers

    ' Pattern filter plus validated sort inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableLikeSort = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableLikeSort)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid) As clsDtManufacturers

    ' Rows with this ID read inside the caller's transaction.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTable = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTable)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid) As clsDtManufacturers

    ' ID lookup plus validated sort inside the caller's transaction.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID ORDER BY " & FormatOrderBy(strOrderBy)
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataTableSort = New clsDtManufacturers
          sdaDataAdapter.Fill(GetDataTableSort)
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataTable: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsManufacturers

    ' Whole table into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSet = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsManufacturers

    ' Whole table, sorted, into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] ORDER BY " & FormatOrderBy(strOrderBy)
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetSort = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetSort, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSet = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter plus validated sort into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetSort = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetSort, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetLike = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetLike, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function


  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="strOrderBy">The "ORDER BY" clause in valid SQL that will sort the returning data.</param>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter plus validated sort into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If
      strSQL &= " ORDER BY " & FormatOrderBy(strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSetLikeSort = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSetLikeSort, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Retrieve records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid) As clsDsManufacturers

    ' ID lookup into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        Using sdaDataAdapter As New SqlDataAdapter(scCommand)
          GetDataSet = New clsDsManufacturers
          sdaDataAdapter.Fill(GetDataSet, "Manufacturers")
        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetDataSet: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

#End Region

#Region "GET RECORD(S) (USING sqlConnection AND sqlTransaction)"
  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="guidID">ID.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid) As clsDsManufacturers

    ' Same as GetDataSet with a connection, transaction and ID, with GetRecord in the error text.
    Try
      Dim strSQL As String

      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers] WHERE [ID] = @ID"

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddWithValue("@ID", guidID)

        Using sdaDataAdapter As New SqlDataAdapter(scCommand)

          GetRecord = New clsDsManufacturers
          sdaDataAdapter.Fill(GetRecord, "Manufacturers")

        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Exact-match filter into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using sdaDataAdapter As New SqlDataAdapter(scCommand)

          GetRecord = New clsDsManufacturers
          sdaDataAdapter.Fill(GetRecord, "Manufacturers")

        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

  ''' <summary>
  ''' Get records from the Manufacturers table.
  ''' </summary>
  ''' <param name="scConnection">A sql connection.</param>
  ''' <param name="stTransaction">A sql transaction; can be nothing if not in a transaction.</param>
  ''' <param name="aspParams">Named parameters and their values in an array of SqlParameter.</param>
  ''' <returns></returns>
  ''' <remarks>This method will use the criterion passed in the parameters with "Like" instead of "=".
  ''' This method can be in or out of a transaction.</remarks>
  ''' <history>
  ''' 	[GetRecords]	02/06/2014	Created
  ''' </history>
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsManufacturers

    ' Pattern filter into a dataset inside the caller's transaction.
    Try
      Dim strSQL As String
      Dim spParameter As SqlParameter
      Dim colQueryBuilder As New List(Of String)
      strSQL = "SELECT [ID], [Name], [IsActive], [EnteredDate] FROM [Manufacturers]"
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        If TypeOf spParameter.Value Is String Then
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
        Else
          colQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
        End If
      Next
      If colQueryBuilder.Count > 0 Then
        strSQL &= " WHERE " & Join(colQueryBuilder.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using sdaDataAdapter As New SqlDataAdapter(scCommand)

          GetRecordLike = New clsDsManufacturers
          sdaDataAdapter.Fill(GetRecordLike, "Manufacturers")

        End Using
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.GetRecord: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Function

#End Region

#Region "DELETE"
  ''' <summary>
  ''' Delete a record from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Sub Delete(ByVal guidID As System.Guid)

    ' Deleting an ID that matches no row affects nothing and raises no error.
    Try
      Dim strSQL As String
      strSQL = "DELETE FROM [Manufacturers] WHERE [ID] = @ID"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddWithValue("@ID", guidID)
          scCommand.ExecuteNonQuery()
        End Using
        scConnection.Close()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Delete: Error deleting data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

  ''' <summary>
  ''' Delete a record from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidID As System.Guid)

    ' Delete on the caller's connection, which must be open for ExecuteNonQuery. Use the
    ' transaction overload when a transaction is active on that connection.
    Try
      Dim strSQL As String
      strSQL = "DELETE FROM [Manufacturers] WHERE [ID] = @ID"
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        scCommand.ExecuteNonQuery()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Delete: Error deleting data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

  ''' <summary>
  ''' Delete a record from the Manufacturers table.
  ''' </summary>
  ''' <param name="guidID">ID.</param>
  ''' <remarks>Does not use transactions.</remarks>
  ''' <history>
  ''' 	[clsDataAccess]	23/10/2013	Created
  ''' </history>
  Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidID As System.Guid)

    ' Delete inside the caller's transaction. A rollback by the caller restores the row.
    Try
      Dim strSQL As String
      strSQL = "DELETE FROM [Manufacturers] WHERE [ID] = @ID"
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddWithValue("@ID", guidID)
        scCommand.ExecuteNonQuery()
      End Using

    Catch objException As System.Threading.ThreadAbortException
      'DO NOTHING
      Throw
    Catch objException As System.Exception

      Throw New System.ApplicationException("clsDbManufacturers.Delete: Error deleting data from table ""Manufacturers"": " & objException.Message, objException)

    End Try

  End Sub

#End Region

#Region "NAMED QUERIES"
  ''' <summary>
  ''' Returns List of Manufacturers.
  ''' </summary>
  ''' <returns>List of Manufacturers as dtManufacturers.</returns>
  ''' <remarks>This method is not transacted.</remarks>
  ''' <history>
  ''' 	[clsDbManufacturers]	10/06/2014	Created
  ''' </history>
  Friend Shared Function GetManufacturers() As System.Data.DataTable
    ' Only ID and NAME are read, sorted by name, into an untyped DataTable. The column is created
    ' as "NAME" as written in the SELECT. DataTable column lookups ignore case when the name is
    ' unique, so "Name" also finds it. Rows with a NULL name sort first.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [NAME] FROM [Manufacturers] ORDER BY [NAME]"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using sdaDataAdapter As New SqlDataAdapter(scCommand)
            GetManufacturers = New DataTable("Manufacturers")
            sdaDataAdapter.Fill(GetManufacturers)
          End Using
        End Using
        scConnection.Close()
      End Using
    Catch objException As System.Exception
      Throw New System.ApplicationException("clsDbManufacturers.GetManufacturers: Error retrieving data from table ""Manufacturers"": " & objException.Message, objException)
    End Try
  End Function
#End Region

#Region "DataTable"

  ''' <summary>
  ''' Represents a strongly typed in-memory cache of data.
  ''' </summary>
  Friend Class clsDtManufacturers
    Inherits System.Data.TypedTableBase(Of clsDrManufacturers)
    ''' <summary>
    ''' These fields cache the table's columns for the typed accessors. InitClass sets them for a
    ''' new table, and InitVars sets them for clones and deserialized tables.
    ''' </summary>
    Private m_dcID As System.Data.DataColumn

    Private m_dcName As System.Data.DataColumn

    Private m_dcIsActive As System.Data.DataColumn

    Private m_dcEnteredDate As System.Data.DataColumn

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Public Sub New()
      MyBase.New()
      ' The name must match the table name the dataset overloads fill, "Manufacturers".
      Me.TableName = "Manufacturers"
      ' Column creation is bracketed by BeginInit and EndInit, so the table finishes initializing
      ' only after all columns exist.
      Me.BeginInit()
      Me.InitClass()
      Me.EndInit()
    End Sub

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend Sub New(ByVal table As System.Data.DataTable)
      MyBase.New()
      Me.TableName = table.TableName
      ' Settings are copied from the source table only where they differ from its DataSet's, so a
      ' table that inherits them keeps inheriting. The source table must belong to a DataSet,
      ' because table.DataSet is read without a check.
      If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
        Me.CaseSensitive = table.CaseSensitive
      End If
      If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
        Me.Locale = table.Locale
      End If
      If (table.Namespace <> table.DataSet.Namespace) Then
        Me.Namespace = table.Namespace
      End If
      Me.Prefix = table.Prefix
      Me.MinimumCapacity = table.MinimumCapacity
    End Sub

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
      ' The columns come from the serialized data, and InitVars points the cached fields at them
      ' by name.
      Me.InitVars()
    End Sub

    Public ReadOnly Property IDColumn() As System.Data.DataColumn
      Get
        Return Me.m_dcID
      End Get
    End Property

    Public ReadOnly Property NameColumn() As System.Data.DataColumn
      Get
        Return Me.m_dcName
      End Get
    End Property

    Public ReadOnly Property IsActiveColumn() As System.Data.DataColumn
      Get
        Return Me.m_dcIsActive
      End Get
    End Property

    Public ReadOnly Property EnteredDateColumn() As System.Data.DataColumn
      Get
        Return Me.m_dcEnteredDate
      End Get
    End Property

    Public ReadOnly Property Count() As Integer
      Get
        Return Me.Rows.Count
      End Get
    End Property

    ''' <summary>
    ''' The index follows Rows, so a value outside 0 to Count - 1 throws.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrManufacturers
      Get
        Return CType(Me.Rows(index), clsDrManufacturers)
      End Get
    End Property

    Public Event ManufacturersRowChanging As ManufacturersRowChangeEventHandler

    Public Event ManufacturersRowChanged As ManufacturersRowChangeEventHandler

    Public Event ManufacturersRowDeleting As ManufacturersRowChangeEventHandler

    Public Event ManufacturersRowDeleted As ManufacturersRowChangeEventHandler

    Public Overloads Sub AddManufacturersRow(ByVal row As clsDrManufacturers)
      Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Values are assigned by position through ItemArray, so they must follow the column order set
    ''' in InitClass: ID, Name, IsActive, EnteredDate. The parameters cannot be null; to leave a
    ''' column null, add the row and then call the matching SetXNull.
    ''' </summary>
    Public Overloads Function AddManufacturersRow(ByVal ID As System.Guid, ByVal Name As String, ByVal IsActive As Boolean, ByVal EnteredDate As System.DateTime) As clsDrManufacturers
      Dim rowManufacturersRow As clsDrManufacturers = CType(Me.NewRow, clsDrManufacturers)
      Dim columnValuesArray() As Object = New Object() {ID, Name, IsActive, EnteredDate}
      rowManufacturersRow.ItemArray = columnValuesArray
      Me.Rows.Add(rowManufacturersRow)
      Return rowManufacturersRow
    End Function

    Public Overrides Function Clone() As System.Data.DataTable
      ' MyBase.Clone builds the copy through CreateInstance and copies the columns. The cached
      ' fields would otherwise still point at this table's columns, so InitVars rebinds them to
      ' the copy's.
      Dim cln As clsDtManufacturers = CType(MyBase.Clone, clsDtManufacturers)
      cln.InitVars()
      Return cln
    End Function

    Protected Overrides Function CreateInstance() As System.Data.DataTable
      ' This must return clsDtManufacturers so the cast in Clone succeeds.
      Return New clsDtManufacturers
    End Function

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend Sub InitVars()
      ' Columns are looked up by name. A missing column leaves its field Nothing.
      Me.m_dcID = MyBase.Columns("ID")
      Me.m_dcName = MyBase.Columns("Name")
      Me.m_dcIsActive = MyBase.Columns("IsActive")
      Me.m_dcEnteredDate = MyBase.Columns("EnteredDate")
    End Sub

    Private Sub InitClass()
      ' The order of Columns.Add here defines ItemArray order. ID is the only column that refuses
      ' DBNull, so filling a row whose ID is NULL throws.
      Me.m_dcID = New System.Data.DataColumn("ID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
      Me.m_dcID.AllowDBNull = False
      MyBase.Columns.Add(Me.m_dcID)
      Me.m_dcName = New System.Data.DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.m_dcName.AllowDBNull = True
      MyBase.Columns.Add(Me.m_dcName)
      Me.m_dcIsActive = New System.Data.DataColumn("IsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.m_dcIsActive.AllowDBNull = True
      MyBase.Columns.Add(Me.m_dcIsActive)
      Me.m_dcEnteredDate = New System.Data.DataColumn("EnteredDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
      Me.m_dcEnteredDate.AllowDBNull = True
      MyBase.Columns.Add(Me.m_dcEnteredDate)
    End Sub

    Public Function NewManufacturersRow() As clsDrManufacturers
      Return CType(Me.NewRow, clsDrManufacturers)
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
      ' Every row this table creates is a clsDrManufacturers. The casts in Item,
      ' NewManufacturersRow and the GetDataRow methods depend on this.
      Return New clsDrManufacturers(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
      Return GetType(clsDrManufacturers)
    End Function

    Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowChanged(e)
      ' The base handler runs first, so DataTable.RowChanged fires before the typed event.
      ' ManufacturersRowChangedEvent is the backing field VB creates for the event, and testing it
      ' skips building event arguments when nothing is subscribed.
      If (Not (Me.ManufacturersRowChangedEvent) Is Nothing) Then
        RaiseEvent ManufacturersRowChanged(Me, New clsDtManufacturersRowChangeEventArgs(CType(e.Row, clsDrManufacturers), e.Action))
      End If
    End Sub

    Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowChanging(e)
      If (Not (Me.ManufacturersRowChangingEvent) Is Nothing) Then
        RaiseEvent ManufacturersRowChanging(Me, New clsDtManufacturersRowChangeEventArgs(CType(e.Row, clsDrManufacturers), e.Action))
      End If
    End Sub

    Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowDeleted(e)
      If (Not (Me.ManufacturersRowDeletedEvent) Is Nothing) Then
        RaiseEvent ManufacturersRowDeleted(Me, New clsDtManufacturersRowChangeEventArgs(CType(e.Row, clsDrManufacturers), e.Action))
      End If
    End Sub

    Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowDeleting(e)
      If (Not (Me.ManufacturersRowDeletingEvent) Is Nothing) Then
        RaiseEvent ManufacturersRowDeleting(Me, New clsDtManufacturersRowChangeEventArgs(CType(e.Row, clsDrManufacturers), e.Action))
      End If
    End Sub

    Public Sub RemoveManufacturersRow(ByVal row As clsDrManufacturers)
      Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' Handler signature shared by the four typed row events.
    ''' </summary>
    Public Delegate Sub ManufacturersRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtManufacturersRowChangeEventArgs)

  End Class

  ''' <summary>
  '''Represents strongly named DataRow class.
  ''' </summary>
  Friend Class clsDrManufacturers
    Inherits System.Data.DataRow

    Private m_dtManufacturers As clsDtManufacturers

    Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
      MyBase.New(rb)
      ' The owning table is cached once. Rows are built only through
      ' clsDtManufacturers.NewRowFromBuilder, and any other table type makes this cast throw.
      Me.m_dtManufacturers = CType(Me.Table, clsDtManufacturers)
    End Sub

    Public Property ID() As System.Guid
      Get
        ' There is no DBNull guard because the ID column refuses nulls.
        Return CType(Me(Me.m_dtManufacturers.IDColumn), System.Guid)
      End Get
      Set(ByVal value As System.Guid)
        Me(Me.m_dtManufacturers.IDColumn) = value
      End Set
    End Property

    Public Property Name() As String
      Get
        Try
          ' A DBNull value makes the cast throw InvalidCastException, which is turned into
          ' StrongTypingException. Test IsNameNull before reading.
          Return CType(Me(Me.m_dtManufacturers.NameColumn), String)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("The value for column 'Name' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As String)
        Me(Me.m_dtManufacturers.NameColumn) = value
      End Set
    End Property

    Public Function IsNameNull() As Boolean
      Return Me.IsNull(Me.m_dtManufacturers.NameColumn)
    End Function

    Public Sub SetNameNull()
      ' Name is typed as String, but storing DBNull here is the explicit way to make the column
      ' NULL.
      Me(Me.m_dtManufacturers.NameColumn) = System.Convert.DBNull
    End Sub

    Public Property IsActive() As Boolean
      Get
        Try
          ' IsActive can be NULL as well as True or False, and this getter cannot return the NULL
          ' case. Call IsIsActiveNull first.
          Return CType(Me(Me.m_dtManufacturers.IsActiveColumn), Boolean)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("The value for column 'IsActive' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Boolean)
        Me(Me.m_dtManufacturers.IsActiveColumn) = value
      End Set
    End Property

    Public Function IsIsActiveNull() As Boolean
      Return Me.IsNull(Me.m_dtManufacturers.IsActiveColumn)
    End Function

    Public Sub SetIsActiveNull()
      Me(Me.m_dtManufacturers.IsActiveColumn) = System.Convert.DBNull
    End Sub

    Public Property EnteredDate() As System.DateTime
      Get
        Try
          ' EnteredDate allows NULL. Reading it throws StrongTypingException unless
          ' IsEnteredDateNull is False.
          Return CType(Me(Me.m_dtManufacturers.EnteredDateColumn), System.DateTime)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("The value for column 'EnteredDate' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal value As System.DateTime)
        Me(Me.m_dtManufacturers.EnteredDateColumn) = value
      End Set
    End Property

    Public Function IsEnteredDateNull() As Boolean
      Return Me.IsNull(Me.m_dtManufacturers.EnteredDateColumn)
    End Function

    Public Sub SetEnteredDateNull()
      Me(Me.m_dtManufacturers.EnteredDateColumn) = System.Convert.DBNull
    End Sub

  End Class

  ''' <summary>
  ''' Row event argument class
  ''' </summary>
  Friend Class clsDtManufacturersRowChangeEventArgs
    Inherits System.EventArgs

    ''' <summary>
    ''' The row and action are fixed at construction and exposed read-only.
    ''' </summary>
    Private eventRow As clsDrManufacturers

    Private eventAction As System.Data.DataRowAction

    Public Sub New(ByVal row As clsDrManufacturers, ByVal action As System.Data.DataRowAction)
      MyBase.New()
      Me.eventRow = row
      Me.eventAction = action
    End Sub

    Public ReadOnly Property Row() As clsDrManufacturers
      Get
        Return Me.eventRow
      End Get
    End Property

    Public ReadOnly Property Action() As System.Data.DataRowAction
      Get
        Return Me.eventAction
      End Get
    End Property

  End Class
#End Region

End Class
