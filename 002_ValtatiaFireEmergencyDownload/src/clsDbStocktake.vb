Imports System.Runtime.Serialization
Imports System.Data.SqlClient

''' <summary>
''' Shared-only data access for the [Stocktake] table. Each operation comes in up to three forms:
''' one opens and closes its own connection from g_strConnectionString, one runs on a caller's
''' connection, and one also joins a caller's SqlTransaction. Every SELECT names the same seven
''' columns, in the order clsDtStocktake defines them. Every failure except a thread abort is
''' rethrown as an ApplicationException that keeps the original as InnerException.
''' </summary>
Friend NotInheritable Class clsDbStocktake

#Region "Insert"

    '''<summary>
    '''The method inserts a record to the specified table using the connection string of the project.
    '''</summary>
    Friend Shared Function Insert(ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime)) As Guid

        ' Opens a connection of its own, so this insert cannot take part in a SqlTransaction the
        ' caller holds. For that, use the overloads that take a connection and a transaction.
        Try
            ' Create the SQL insert command
            Dim strSQL As String
            strSQL = "INSERT INTO [Stocktake] " & _
                "([RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate]) VALUES " & _
                "(@RecordNo, @BinID, @ItemID, @ItemDesc, @Qty, @StockroomID, @CreatedDate)"

            ' Create the primary key
            Dim guidRecordNo As Guid = Guid.NewGuid()

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The key is created here with Guid.NewGuid rather than by the server, so the
                    ' method can return it without reading the row back.
                    scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                    ' A parameter whose Value is Nothing counts as not supplied, and the INSERT
                    ' would then fail. Each Nothing string is therefore sent as DBNull so that the
                    ' column is stored as NULL. An empty string is not Nothing and is stored as an
                    ' empty string.
                    If strBinID Is Nothing Then
                        scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                    End If
                    If strItemID Is Nothing Then
                        scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                    End If
                    If strItemDesc Is Nothing Then
                        scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                    End If
                    If strQty Is Nothing Then
                        scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                    End If
                    If strStockroomID Is Nothing Then
                        scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                    End If
                    ' A value outside the SQL datetime range, such as DateTime.MinValue, fails at
                    ' execution and arrives as an ApplicationException. Values inside the range
                    ' are rounded to the type's 1/300-second steps.
                    If dtCreatedDate Is Nothing Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    ' Execute the insert statement
                    scCommand.ExecuteNonQuery()
                End Using

                ' Close the connection
                scConnection.Close()
            End Using

            ' Reached only after ExecuteNonQuery has succeeded. On any failure the caller gets an
            ' exception and no key.
            Return guidRecordNo

        Catch ex As Threading.ThreadAbortException
            ' The abort is rethrown unchanged so callers see the ThreadAbortException itself
            ' rather than an ApplicationException. The runtime raises it again at the end of the
            ' catch in any case.
            Throw
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception stays
            ' available as InnerException.
            Throw New ApplicationException("clsDbStocktake.Insert: Error inserting record to table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method inserts a record to the specified table using the connection string of the project.
    '''</summary>
    Friend Shared Sub Insert(ByVal guidRecordNo As Guid, ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime))

        ' Same as the Function above, except that the caller supplies the key. Nothing here checks
        ' it against existing rows before the INSERT runs.
        Try
            ' Create the SQL insert command
            Dim strSQL As String
            strSQL = "INSERT INTO [Stocktake] " & _
                "([RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate]) VALUES " & _
                "(@RecordNo, @BinID, @ItemID, @ItemDesc, @Qty, @StockroomID, @CreatedDate)"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' guidRecordNo is a non-nullable Guid, so unlike the string columns below it
                    ' needs no DBNull branch.
                    scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                    If strBinID Is Nothing Then
                        scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                    End If
                    If strItemID Is Nothing Then
                        scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                    End If
                    If strItemDesc Is Nothing Then
                        scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                    End If
                    If strQty Is Nothing Then
                        scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                    End If
                    If strStockroomID Is Nothing Then
                        scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                    End If
                    If dtCreatedDate Is Nothing Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    ' Execute the insert statement
                    scCommand.ExecuteNonQuery()
                End Using

                ' Close the connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Insert: Error inserting record to table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method inserts a record to the specified table using the supplied connection object.
    '''</summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime)) As Guid

        ' The caller's connection must already be open. Nothing here opens or closes it, and
        ' ExecuteNonQuery throws InvalidOperationException on a closed connection. If a
        ' SqlTransaction is pending on that connection, use the overload that takes it, because a
        ' command run without it fails.
        Try
            ' Create the SQL insert command
            Dim strSQL As String
            strSQL = "INSERT INTO [Stocktake] " & _
                "([RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate]) VALUES " & _
                "(@RecordNo, @BinID, @ItemID, @ItemDesc, @Qty, @StockroomID, @CreatedDate)"

            ' Create the primary key
            Dim guidRecordNo As Guid = Guid.NewGuid()

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                If strBinID Is Nothing Then
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                End If
                If strItemID Is Nothing Then
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                End If
                If strItemDesc Is Nothing Then
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                End If
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strStockroomID Is Nothing Then
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' Execute the insert statement
                scCommand.ExecuteNonQuery()
            End Using

            ' The connection is left open for the caller to reuse or close.
            Return guidRecordNo

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Insert: Error inserting record to table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method inserts a record to the specified table using the supplied connection object.
    '''</summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid, ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime))

        ' Caller-supplied key on the caller's open connection. The connection is neither opened
        ' nor closed here.
        Try
            ' Create the SQL insert command
            Dim strSQL As String
            strSQL = "INSERT INTO [Stocktake] " & _
                "([RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate]) VALUES " & _
                "(@RecordNo, @BinID, @ItemID, @ItemDesc, @Qty, @StockroomID, @CreatedDate)"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' The same null-to-DBNull mapping as in the overloads that open their own
                ' connection.
                scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                If strBinID Is Nothing Then
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                End If
                If strItemID Is Nothing Then
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                End If
                If strItemDesc Is Nothing Then
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                End If
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strStockroomID Is Nothing Then
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' Execute the insert statement
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Insert: Error inserting record to table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method inserts a record to the specified table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime)) As Guid

        ' stTransaction must be the transaction currently open on scConnection. The row persists
        ' only if the caller commits, so until then the returned key refers to an uncommitted row.
        Try
            ' Create the SQL insert command
            Dim strSQL As String
            strSQL = "INSERT INTO [Stocktake] " & _
                "([RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate]) VALUES " & _
                "(@RecordNo, @BinID, @ItemID, @ItemDesc, @Qty, @StockroomID, @CreatedDate)"

            ' Create the primary key
            Dim guidRecordNo As Guid = Guid.NewGuid()

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' The key is generated before the INSERT and belongs to the transaction's work
                ' until the caller commits.
                scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                If strBinID Is Nothing Then
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                End If
                If strItemID Is Nothing Then
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                End If
                If strItemDesc Is Nothing Then
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                End If
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strStockroomID Is Nothing Then
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' Execute the insert statement
                scCommand.ExecuteNonQuery()
            End Using

            ' The key is returned before any commit. After a rollback, no row carries it.
            Return guidRecordNo

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Insert: Error inserting record to table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method inserts a record to the specified table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid, ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime))

        ' Caller-supplied key, written inside stTransaction. The row becomes permanent only when
        ' the caller commits.
        Try
            ' Create the SQL insert command
            Dim strSQL As String
            strSQL = "INSERT INTO [Stocktake] " & _
                "([RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate]) VALUES " & _
                "(@RecordNo, @BinID, @ItemID, @ItemDesc, @Qty, @StockroomID, @CreatedDate)"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                If strBinID Is Nothing Then
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                End If
                If strItemID Is Nothing Then
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                End If
                If strItemDesc Is Nothing Then
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                End If
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strStockroomID Is Nothing Then
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' Execute the insert statement
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Insert: Error inserting record to table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Update"

    '''<summary>
    '''The method updates the matching record in the table using the connection string of the project.
    '''</summary>
    Friend Shared Sub Update(ByVal guidRecordNo As Guid, ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime))

        ' Overwrites all six data columns of the row whose RecordNo matches. A Nothing argument
        ' sets its column to NULL rather than leaving it unchanged; for a partial update use the
        ' ParamArray overload. An unmatched key is not an error: the affected-row count from
        ' ExecuteNonQuery is ignored, so nothing is updated and nothing is reported.
        Try
            ' Create the SQL update command
            Dim strSQL As String
            strSQL = "UPDATE [Stocktake] " & _
                "SET [BinID] = @BinID, [ItemID] = @ItemID, [ItemDesc] = @ItemDesc, [Qty] = @Qty, [StockroomID] = @StockroomID, [CreatedDate] = @CreatedDate " & _
                "WHERE [RecordNo] = @RecordNo"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' @RecordNo is used only in the WHERE clause, so the key column itself is
                    ' never changed.
                    scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                    If strBinID Is Nothing Then
                        scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                    End If
                    If strItemID Is Nothing Then
                        scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                    End If
                    If strItemDesc Is Nothing Then
                        scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                    End If
                    If strQty Is Nothing Then
                        scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                    End If
                    If strStockroomID Is Nothing Then
                        scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                    End If
                    ' The same null mapping and datetime range as in Insert apply to CreatedDate.
                    If dtCreatedDate Is Nothing Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    ' Execute the update statement
                    scCommand.ExecuteNonQuery()
                End Using

                ' Close the connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Update: Error updating record in table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method updates the matching record in the table using the connection string of the project.
    '''</summary>
    Friend Shared Sub Update(ByVal guidRecordNo As Guid, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        ' Builds the SET list from the parameter names, so each name must be '@' followed by a
        ' real column name. Example: @Qty = "7" and @BinID = "A1" give "UPDATE [Stocktake] SET
        ' [Qty] = @Qty, [BinID] = @BinID WHERE [RecordNo] = @RecordNo". Columns not passed keep
        ' their stored values. With no parameters the SET list is empty and the statement does not
        ' parse; the resulting SqlException comes back wrapped in an ApplicationException.
        Try
            ' Extract the parameter names for the update SQL command
            Dim lstParams As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                ' The parameter name serves as both the column name and the parameter reference in
                ' the SQL, so it must start with '@'. The check runs before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' TrimStart removes only leading '@' characters, so "@Qty" becomes "[Qty] = @Qty".
                ' Only names of existing columns work; any other name fails at execution with an
                ' invalid-column SqlException.
                lstParams.Add("[" + spParam.ParameterName.TrimStart(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next spParam

            ' Create the SQL update command
            strSQL = "UPDATE [Stocktake] " & _
                "SET " + String.Join(", ", lstParams.ToArray()) + " " & _
                "WHERE [RecordNo] = @RecordNo"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' @RecordNo is bound here for the WHERE clause, so aspParams should not carry
                    ' it as well.
                    scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                    ' AddRange attaches the caller's SqlParameter objects to this command. A
                    ' SqlParameter can belong to only one SqlParameterCollection, so each call
                    ' needs new parameter objects; passing the same ones again throws
                    ' ArgumentException. A parameter whose Value is Nothing counts as not
                    ' supplied, so set DBNull.Value to store NULL.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Execute the update statement
                    scCommand.ExecuteNonQuery()
                End Using

                ' Close the connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Update: Error updating record in table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method updates the matching record in the table using the supplied connection object.
    '''</summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid, ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime))

        ' Full overwrite on the caller's open connection, with the same NULL-for-Nothing rule. An
        ' unmatched key updates nothing and raises no error.
        Try
            ' Create the SQL update command
            Dim strSQL As String
            strSQL = "UPDATE [Stocktake] " & _
                "SET [BinID] = @BinID, [ItemID] = @ItemID, [ItemDesc] = @ItemDesc, [Qty] = @Qty, [StockroomID] = @StockroomID, [CreatedDate] = @CreatedDate " & _
                "WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                If strBinID Is Nothing Then
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                End If
                If strItemID Is Nothing Then
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                End If
                If strItemDesc Is Nothing Then
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                End If
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strStockroomID Is Nothing Then
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' Execute the update statement
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Update: Error updating record in table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method updates the matching record in the table using the supplied connection object.
    '''</summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        ' Partial update on the caller's open connection. The SET list, the '@' rule and the
        ' empty-list failure are the same as in the self-connecting ParamArray overload.
        Try
            ' Extract the parameter names for the update SQL command
            Dim lstParams As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' Example: "@ItemDesc" becomes "[ItemDesc] = @ItemDesc" in the SET list.
                lstParams.Add("[" + spParam.ParameterName.TrimStart(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next spParam

            ' Create the SQL update command
            strSQL = "UPDATE [Stocktake] " & _
                "SET " + String.Join(", ", lstParams.ToArray()) + " " & _
                "WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                ' The caller's SqlParameter objects now belong to this command's collection and
                ' cannot be added to another command.
                scCommand.Parameters.AddRange(aspParams)

                ' Execute the update statement
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Update: Error updating record in table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method updates the matching record in the table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid, ByVal strBinID As String, ByVal strItemID As String, ByVal strItemDesc As String, ByVal strQty As String, ByVal strStockroomID As String, ByVal dtCreatedDate As Nullable(Of DateTime))

        ' Full overwrite inside stTransaction. The change is visible to other connections only
        ' once the caller commits.
        Try
            ' Create the SQL update command
            Dim strSQL As String
            strSQL = "UPDATE [Stocktake] " & _
                "SET [BinID] = @BinID, [ItemID] = @ItemID, [ItemDesc] = @ItemDesc, [Qty] = @Qty, [StockroomID] = @StockroomID, [CreatedDate] = @CreatedDate " & _
                "WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                If strBinID Is Nothing Then
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinID", SqlDbType.NVarChar).Value = strBinID
                End If
                If strItemID Is Nothing Then
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar).Value = strItemID
                End If
                If strItemDesc Is Nothing Then
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = strItemDesc
                End If
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strStockroomID Is Nothing Then
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StockroomID", SqlDbType.NVarChar).Value = strStockroomID
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' Execute the update statement
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Update: Error updating record in table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method updates the matching record in the table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        ' Partial update inside stTransaction. It builds the same SET list and needs new
        ' SqlParameter objects on every call.
        Try
            ' Extract the parameter names for the update SQL command
            Dim lstParams As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.TrimStart(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next spParam

            ' Create the SQL update command
            strSQL = "UPDATE [Stocktake] " & _
                "SET " + String.Join(", ", lstParams.ToArray()) + " " & _
                "WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@RecordNo", SqlDbType.UniqueIdentifier).Value = guidRecordNo
                ' Parameters whose Value is Nothing count as not supplied; use DBNull.Value to
                ' write NULL.
                scCommand.Parameters.AddRange(aspParams)

                ' Execute the update statement
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Update: Error updating record in table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Select Methods"

    '''<summary>
    '''The method returns the first data record in the table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataRow() As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' With no WHERE and no ORDER BY this reads the whole table and keeps only the first row,
        ' and SQL Server does not guarantee which row that is. Returns Nothing when the table is
        ' empty.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Using dtRecords As New clsDtStocktake()
                            ' Fill matches result columns to clsDtStocktake's columns by name, so
                            ' the typed row properties work on the filled rows.
                            daAdapter.Fill(dtRecords)

                            ' Check if any records were returned
                            If dtRecords.Rows.Count > 0 Then

                                ' The cast holds because clsDtStocktake creates its rows as
                                ' clsDrStocktake.
                                drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        ' Nothing when no row was found, so callers must check before use.
        Return drRow
    End Function

    '''<summary>
    '''The method returns the first data record from the table that matches the supplied WHERE clause parameters using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' The WHERE clause is built from the parameter names and joined with AND. Example: @BinID
        ' = "A1" and @ItemID = "123" give "... FROM [Stocktake] WHERE [BinID] = @BinID AND
        ' [ItemID] = @ItemID". With no parameters there is no WHERE, and the first row of the
        ' whole table is returned.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' Trim removes '@' from both ends, so "@ItemID" maps to the column [ItemID]. A
                ' parameter holding DBNull still gets '=', which under SQL Server's default null
                ' comparison matches no row.
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            ' The WHERE clause is added only when at least one parameter was given.
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' AddRange ties these SqlParameter objects to this command, so each call needs
                    ' new ones.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Using dtRecords As New clsDtStocktake
                            daAdapter.Fill(dtRecords)

                            ' Check if any records were returned
                            If dtRecords.Rows.Count > 0 Then

                                drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        ' Nothing when no row matched the parameters.
        Return drRow
    End Function

    '''<summary>
    '''The method returns the first data record from the table that matches the supplied WHERE clause string parameter using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' Works like GetDataRow(ParamArray), except that a parameter holding a String is compared
        ' with LIKE, so the caller supplies any wildcards. Example: @ItemDesc = "%bolt%" matches
        ' descriptions that contain "bolt". A value without % or _ behaves like equality.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' The test is on the runtime type of Value, not on SqlDbType. A Guid or DateTime
                ' value keeps '=', and so does a DBNull or Nothing value, because neither is a
                ' String.
                If TypeOf spParam.Value Is String Then
                    ' Example: @BinID = "A%" gives "[BinID] LIKE @BinID" and matches every bin
                    ' starting with A.
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            ' The LIKE and '=' terms are combined with AND, so a row must satisfy all of them.
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Using dtRecords As New clsDtStocktake()
                            daAdapter.Fill(dtRecords)

                            ' Check if any records were returned
                            If dtRecords.Rows.Count > 0 Then

                                drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns the matching record from the table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal guidRecordNo As Guid) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' Looks up one record by key and returns Nothing when no row has that RecordNo.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' AddWithValue infers uniqueidentifier from the Guid.
                    scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Using dtRecords As New clsDtStocktake
                            daAdapter.Fill(dtRecords)

                            ' Check if any records were returned
                            If dtRecords.Rows.Count > 0 Then

                                drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns all data records in the table in the form of a typed data table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataTable() As clsDtStocktake

        ' Returns every row, unsorted. An empty table yields an empty clsDtStocktake, never
        ' Nothing.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Return the data
                        Dim dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Close the connection
                        scConnection.Close()

                        ' Returning from inside the Using blocks still closes the connection and
                        ' disposes the command and adapter. Fill has already copied the rows into
                        ' dtRecords, so the table stays usable.
                        Return dtRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns all data records in the table in the form of a typed data table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtStocktake

        ' strOrderBy is appended as SQL text, not as a parameter. It must therefore be a complete
        ' T-SQL ORDER BY list, for example "[BinID] ASC, [ItemID] ASC". An empty string leaves a
        ' bare ORDER BY and the query fails to parse.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            ' The sort applies to the whole table, because there is no WHERE clause.
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] ORDER BY " + strOrderBy

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Return the data
                        Dim dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Close the connection
                        scConnection.Close()

                        Return dtRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' Same AND-joined equality filter as GetDataRow(ParamArray), but every matching row is
        ' returned. With no parameters the whole table is returned.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            ' With an empty aspParams the statement stays a plain SELECT of all rows.
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The parameter objects become bound to this command and cannot be reused in
                    ' another call.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Close the connection
                        scConnection.Close()

                        Return dtRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' Equality filter followed by a caller-written ORDER BY. strOrderBy is raw SQL text and
        ' must not be empty.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            ' ORDER BY follows the WHERE clause; with no parameters the whole table is sorted.
            strSQL += " ORDER BY " + strOrderBy

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Close the connection
                        scConnection.Close()

                        Return dtRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' String values use LIKE with caller-supplied wildcards, and all other values use '='.
        ' Every matching row is returned.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Close the connection
                        scConnection.Close()

                        Return dtRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' LIKE filter as in GetDataTableLike, then sorted by the raw SQL text in strOrderBy.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            ' An empty strOrderBy leaves a bare ORDER BY, and the query fails to parse.
            strSQL += " ORDER BY " + strOrderBy

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Close the connection
                        scConnection.Close()

                        Return dtRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal guidRecordNo As Guid) As clsDtStocktake

        ' Returns a table holding the rows with this RecordNo, or an empty table when there are
        ' none.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Close the connection
                        scConnection.Close()

                        Return dtRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data table using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidRecordNo As Guid) As clsDtStocktake

        ' The ORDER BY only orders rows that share this RecordNo.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo ORDER BY " + strOrderBy

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Close the connection
                        scConnection.Close()

                        Return dtRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataSet() As clsDsStocktake

        ' Returns a clsDsStocktake holding every row, unsorted.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Return the data
                        Dim dsRecords As New clsDsStocktake()
                        ' The source table name decides which table receives the rows: a table
                        ' named "Stocktake" in the set gets them; otherwise Fill adds one under
                        ' that name.
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns all data records in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsStocktake

        ' Whole table, sorted by the raw SQL text in strOrderBy.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] ORDER BY " + strOrderBy

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Return the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Equality filter built from the parameter names, with the result returned in a
        ' clsDsStocktake instead of a bare table.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Equality filter, then the caller's ORDER BY text appended after the WHERE clause.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' String values compared with LIKE, other values with '='. The result goes into the set's
        ' "Stocktake" table.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' LIKE filter plus the caller's ORDER BY text. Parameter objects cannot be reused in
        ' another call.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal guidRecordNo As Guid) As clsDsStocktake

        ' Key lookup returned as a data set. The "Stocktake" table is empty when no row has this
        ' RecordNo.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidRecordNo As Guid) As clsDsStocktake

        ' Key lookup with the caller's ORDER BY text, which only orders rows sharing this
        ' RecordNo.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo ORDER BY " + strOrderBy

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetRecord(ByVal guidRecordNo As Guid) As clsDsStocktake

        ' Same query and result type as GetDataSet(Guid). Only the method name in the error
        ' message differs.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Same as GetDataSet(ParamArray): an AND-joined equality filter whose result is returned
        ' as a clsDsStocktake.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the connection string of the project.
    '''</summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Same as GetDataSetLike: string values use LIKE and need caller-supplied wildcards.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the data adapter
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Retrieve the data
                        Dim dsRecords As New clsDsStocktake()
                        daAdapter.Fill(dsRecords, "Stocktake")

                        ' Close the connection
                        scConnection.Close()

                        Return dsRecords
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the first data record in the table using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' Runs on the caller's connection. Fill opens a closed connection and closes it again
        ' afterwards, but it leaves an already open connection open. Nothing here closes it. If a
        ' SqlTransaction is pending on the connection, use the transaction overload, because a
        ' command run without it on such a connection throws InvalidOperationException.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Using dtRecords As New clsDtStocktake()
                        daAdapter.Fill(dtRecords)

                        ' Check if any records were returned
                        If dtRecords.Rows.Count > 0 Then

                            ' Only the first row is kept, and without ORDER BY which row comes
                            ' first is up to the server.
                            drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns the first data record from the table that matches the supplied WHERE clause parameters using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' Equality filter on the caller's connection. The first matching row is returned, or
        ' Nothing.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Using dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Check if any records were returned
                        If dtRecords.Rows.Count > 0 Then

                            drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns the first data record from the table that matches the supplied WHERE clause string parameter using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' LIKE filter on the caller's connection. The first matching row is returned, or Nothing.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Using dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Check if any records were returned
                        If dtRecords.Rows.Count > 0 Then

                            drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns the matching record from the table using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' Key lookup on the caller's connection; returns Nothing when no row has this RecordNo.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Using dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Check if any records were returned
                        If dtRecords.Rows.Count > 0 Then

                            drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns all data records in the table in the form of a typed data table using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDtStocktake

        ' All rows on the caller's connection. Fill opens and closes it if it was closed; an open
        ' connection is left open.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    ' Not Nothing even when no rows were read.
                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns all data records in the table in the form of a typed data table using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDtStocktake

        ' All rows sorted by the raw ORDER BY text, on the caller's connection.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records from the table that match the supplied WHERE clause string parameter using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' Equality filter on the caller's connection; with no parameters every row is returned.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data table using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' Equality filter plus the caller's ORDER BY text, on the caller's connection.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records from the table that match the supplied WHERE clause string parameter using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' LIKE filter for string values and '=' for the rest, on the caller's connection.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data table using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' LIKE filter plus the caller's ORDER BY text, on the caller's connection.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data table using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid) As clsDtStocktake

        ' Key lookup into a table on the caller's connection; the table is empty when no row
        ' matches.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data table using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid) As clsDtStocktake

        ' Key lookup with the caller's ORDER BY text, on the caller's connection.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDsStocktake

        ' All rows into a clsDsStocktake, on the caller's connection.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns all data records in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDsStocktake

        ' All rows sorted by the raw ORDER BY text into a clsDsStocktake, on the caller's
        ' connection.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Equality filter into a clsDsStocktake, on the caller's connection.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Equality filter and ORDER BY text into a clsDsStocktake, on the caller's connection.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' LIKE filter into a clsDsStocktake, on the caller's connection.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' LIKE filter and ORDER BY text into a clsDsStocktake, on the caller's connection.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid) As clsDsStocktake

        ' Key lookup into a clsDsStocktake, on the caller's connection.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid) As clsDsStocktake

        ' Key lookup with ORDER BY text into a clsDsStocktake, on the caller's connection.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid) As clsDsStocktake

        ' Same as GetDataSet(scConnection, guidRecordNo) apart from the error message.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Same as GetDataSet(scConnection, ParamArray) apart from the error message.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection object.
    '''</summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Same as GetDataSetLike(scConnection, ParamArray) apart from the error message.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the first data record in the table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' The read runs inside stTransaction, so it sees inserts and updates that transaction has
        ' made but not yet committed. Only the first row is kept, or Nothing when the table is
        ' empty.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Using dtRecords As New clsDtStocktake()
                        daAdapter.Fill(dtRecords)

                        ' Check if any records were returned
                        If dtRecords.Rows.Count > 0 Then

                            drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns the first data record from the table that matches the supplied WHERE clause parameters using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' Equality filter inside stTransaction. The first matching row is returned, or Nothing.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Using dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Check if any records were returned
                        If dtRecords.Rows.Count > 0 Then

                            drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns the first data record from the table that matches the supplied WHERE clause string parameter using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' LIKE filter inside stTransaction. The first matching row is returned, or Nothing.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Using dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Check if any records were returned
                        If dtRecords.Rows.Count > 0 Then

                            drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns the matching record from the table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid) As clsDrStocktake

        Dim drRow As clsDrStocktake = Nothing

        ' Key lookup inside stTransaction, so a row inserted there but not yet committed is found.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Using dtRecords As New clsDtStocktake
                        daAdapter.Fill(dtRecords)

                        ' Check if any records were returned
                        If dtRecords.Rows.Count > 0 Then

                            drRow = CType(dtRecords.Rows(0), clsDrStocktake)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataRow: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function

    '''<summary>
    '''The method returns all data records in the table in the form of a typed data table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtStocktake

        ' All rows, read inside stTransaction.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns all data records in the table in the form of a typed data table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtStocktake

        ' All rows sorted by the raw ORDER BY text, read inside stTransaction.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records from the table that match the supplied WHERE clause string parameter using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' Equality filter inside stTransaction; with no parameters every row is returned.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record from the table that match the supplied WHERE clause string parameter using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' Equality filter plus ORDER BY text, inside stTransaction.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records from the table that match the supplied WHERE clause string parameter using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' LIKE filter for string values, inside stTransaction.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record from the table that match the supplied WHERE clause string parameter using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtStocktake

        ' LIKE filter plus ORDER BY text, inside stTransaction.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid) As clsDtStocktake

        ' Key lookup into a table, inside stTransaction.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid) As clsDtStocktake

        ' Key lookup with ORDER BY text, inside stTransaction.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dtRecords As New clsDtStocktake()
                    daAdapter.Fill(dtRecords)

                    Return dtRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataTable: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records in the table in the form of a typed data set using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsStocktake

        ' All rows into a clsDsStocktake, inside stTransaction.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns all data records in the table in the form of a typed data set using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsStocktake

        ' All rows sorted by the ORDER BY text into a clsDsStocktake, inside stTransaction.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records from the table that match the supplied WHERE clause using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Equality filter into a clsDsStocktake, inside stTransaction.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data set using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Equality filter and ORDER BY text into a clsDsStocktake, inside stTransaction.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns all data records from the table that match the supplied WHERE clause using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' LIKE filter into a clsDsStocktake, inside stTransaction.
        Try
            ' Extract the parameter names for the SQL select command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method sorts and returns the matching record in the table in the form of a typed data set using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' LIKE filter and ORDER BY text into a clsDsStocktake, inside stTransaction.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")
            strSQL += " ORDER BY " + strOrderBy

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid) As clsDsStocktake

        ' Key lookup into a clsDsStocktake, inside stTransaction.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetDataSet: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid) As clsDsStocktake

        ' Same as GetDataSet(scConnection, stTransaction, guidRecordNo) apart from the error
        ' message.
        Try
            ' Create the SQL select command
            Dim strSQL As String
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Same as GetDataSet(scConnection, stTransaction, ParamArray) apart from the error
        ' message.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

    '''<summary>
    '''The method returns the matching record in the table in the form of a typed data set using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsStocktake

        ' Same as GetDataSetLike(scConnection, stTransaction, ParamArray) apart from the error
        ' message.
        Try
            ' Extract the parameter names for the SQL command
            Dim lstParams As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter
            strSQL = "SELECT [RecordNo], [BinID], [ItemID], [ItemDesc], [Qty], [StockroomID], [CreatedDate] FROM [Stocktake]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] LIKE " + spParam.ParameterName)
                Else
                    lstParams.Add("[" + spParam.ParameterName.Trim(CType("@", Char)) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then strSQL += " WHERE " + Join(lstParams.ToArray(), " AND ")

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the data adapter
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Retrieve the data
                    Dim dsRecords As New clsDsStocktake()
                    daAdapter.Fill(dsRecords, "Stocktake")

                    Return dsRecords
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.GetRecord: Error retrieving data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes the rows whose RecordNo matches, using a connection of its own. An unknown key
    ''' deletes nothing and raises no error, because the affected-row count is ignored.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidRecordNo As Guid)

        Try
            ' Create the SQL delete command
            Dim strSQL As String
            strSQL = "DELETE FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Connect to the database
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open the connection
                scConnection.Open()

                ' Create the command object
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' AddWithValue infers uniqueidentifier from the Guid.
                    scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                    ' Execute the delete statement
                    scCommand.ExecuteNonQuery()
                End Using

                ' Close the connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Delete: Error deleting data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method deletes the matching records in the table using the supplied connection object.
    '''</summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRecordNo As Guid)

        ' Delete on the caller's connection, which must already be open because ExecuteNonQuery
        ' does not open it.
        Try
            ' Create the SQL delete command
            Dim strSQL As String
            strSQL = "DELETE FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Execute the delete statement
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Delete: Error deleting data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''The method deletes the matching records in the table using the supplied connection and transaction object.
    '''</summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidRecordNo As Guid)

        ' Delete inside stTransaction. The row reappears if the caller rolls back.
        Try
            ' Create the SQL delete command
            Dim strSQL As String
            strSQL = "DELETE FROM [Stocktake] WHERE [RecordNo] = @RecordNo"

            ' Create the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@RecordNo", guidRecordNo)

                ' Execute the delete statement
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbStocktake.Delete: Error deleting data from table ""Stocktake"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Lists one day's counts for export. Only the date part of dtDateTime is used: the range runs
    ''' from 00:00:00 of that day up to, but not including, the next midnight. BinID and ItemID are ordered ascending, in that
    ''' order. There is no Try block, so database errors reach the caller as SqlException rather
    ''' than ApplicationException.
    ''' </summary>
    Friend Shared Function GetStock(ByVal dtDateTime As DateTime) As DataSet

        Dim dsStock As New DataSet

        Dim strSQL As String
        ' The aliases and the constant columns 'EA' and 'Y' fix the names and values each exported
        ' row carries, and Qty is returned under the name [Count]. The day is written into the SQL
        ' as text with Format, not passed as a parameter.
        strSQL = "SELECT RecordNo, StockroomID, BinID as [Bin Identification], ItemID as [Item Identification], ItemDesc as [Item Description], 'EA' as [Unit Of Measure], 'Y' as [Active Indicator], Qty as [Count]   " & _
                  "FROM Stocktake " & _
                  " WHERE (CreatedDate >= CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd") & " 00:00:00', 102) AND CreatedDate < CONVERT(DATETIME, '" & Format(dtDateTime.AddDays(1), "yyyy-MM-dd") & " 00:00:00', 102)) " & _
                  "ORDER BY BinID ASC,  ItemID ASC"


        ' The query sees only committed rows or rows visible under the connection's isolation
        ' level, because it runs on a new connection and not inside any caller transaction.
        Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
            Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
            scConnection.Open()
            Dim adp As New SqlClient.SqlDataAdapter(scCommand)
            ' The rows go into a table named "sStock" inside dsStock, not "Stocktake".
            adp.Fill(dsStock, "sStock")

            scConnection.Close()
        End Using

        Return dsStock

    End Function

    ''' <summary>
    ''' Returns the RecordNo of the row for this item in this bin on the calendar day of
    ''' dtCreatedDate. strBarcode is compared with the ItemID column. If no row matches, guidID is
    ''' never assigned and the default Guid is returned. If several rows match, the loop keeps the
    ''' last one read, and which one that is depends on the order the server returns rows in.
    ''' </summary>
    Friend Shared Function GetID(ByVal strBarcode As String, ByVal strBinID As String, ByVal dtCreatedDate As DateTime) As Guid

        Dim strSQL As String
        ' Both filters must match, as well as the date range of that day.
        strSQL = "SELECT RecordNo " & _
                  "FROM Stocktake " & _
                  "WHERE ItemID = @ItemID and BinID=@BinID  " & _
                  "AND CreatedDate >= CONVERT(DATETIME, '" & Format(dtCreatedDate, "yyyy-MM-dd") & " 00:00:00', 102) AND CreatedDate < CONVERT(DATETIME, '" & Format(dtCreatedDate.AddDays(1), "yyyy-MM-dd") & " 00:00:00', 102)"

        Dim guidID As Guid
        Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
            Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
            scConnection.Open()

            With scCommand
                ' These two values are not mapped to DBNull. A Nothing argument leaves its
                ' parameter unsupplied and the query fails with a SqlException. There is no Try
                ' here, so that exception reaches the caller unwrapped.
                .Parameters.Add(New SqlClient.SqlParameter("@ItemID", strBarcode))
                .Parameters.Add(New SqlClient.SqlParameter("@BinID", strBinID))
            End With

            Dim Reader As Data.SqlClient.SqlDataReader = scCommand.ExecuteReader()
            ' Every matching row overwrites guidID, so the value after the loop comes from the
            ' last row read.
            While Reader.Read()
                ' RecordNo is read as a Guid, the same type the typed row uses.
                guidID = CType(Reader(0), Guid)
            End While
            Reader.Close()

            scConnection.Close()
        End Using

        ' The default Guid when no row matched.
        Return guidID

    End Function

#End Region

#Region "Subclasses"

    ''' <summary>
    ''' Typed DataTable for [Stocktake]. Its seven columns mirror the SELECT list in name, type and
    ''' order: Fill maps them by name, and AddStocktakeRow relies on the order.
    ''' </summary>
    Friend Class clsDtStocktake
        Inherits TypedTableBase(Of clsDrStocktake)

        Private m_dcRecordNo As System.Data.DataColumn
        Private m_dcBinID As System.Data.DataColumn
        Private m_dcItemID As System.Data.DataColumn
        Private m_dcItemDesc As System.Data.DataColumn
        Private m_dcQty As System.Data.DataColumn
        Private m_dcStockroomID As System.Data.DataColumn
        Private m_dcCreatedDate As System.Data.DataColumn

        ''' <summary>
        ''' BeginInit and EndInit bracket InitClass so that the column set is completed as a whole.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Stocktake"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from another table, which must belong to a DataSet because
        ''' its values are compared with table.DataSet's. Each setting is copied only where the
        ''' table differs from its set; Prefix and MinimumCapacity are always copied.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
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

        ''' <summary>
        ''' The base constructor restores the columns from the serialized data, and InitVars then
        ''' reconnects the typed column fields, which would otherwise stay Nothing.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property RecordNoColumn() As System.Data.DataColumn
            Get
                Return m_dcRecordNo
            End Get
        End Property

        Public ReadOnly Property BinIDColumn() As System.Data.DataColumn
            Get
                Return m_dcBinID
            End Get
        End Property

        Public ReadOnly Property ItemIDColumn() As System.Data.DataColumn
            Get
                Return m_dcItemID
            End Get
        End Property

        Public ReadOnly Property ItemDescColumn() As System.Data.DataColumn
            Get
                Return m_dcItemDesc
            End Get
        End Property

        Public ReadOnly Property QtyColumn() As System.Data.DataColumn
            Get
                Return m_dcQty
            End Get
        End Property

        Public ReadOnly Property StockroomIDColumn() As System.Data.DataColumn
            Get
                Return m_dcStockroomID
            End Get
        End Property

        Public ReadOnly Property CreatedDateColumn() As System.Data.DataColumn
            Get
                Return m_dcCreatedDate
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast relies on NewRowFromBuilder producing clsDrStocktake rows. An index outside 0
        ''' to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrStocktake
            Get
                Return CType(Me.Rows(index), clsDrStocktake)
            End Get
        End Property

        ''' <summary>
        ''' The four events below repeat the base DataTable row events with the row already cast to
        ''' clsDrStocktake.
        ''' </summary>
        Public Delegate Sub StocktakeRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbStocktake.clsDtStocktakeRowChangeEventArgs)

        Public Event StocktakeRowChanging As StocktakeRowChangeEventHandler

        Public Event StocktakeRowChanged As StocktakeRowChangeEventHandler

        Public Event StocktakeRowDeleting As StocktakeRowChangeEventHandler

        Public Event StocktakeRowDeleted As StocktakeRowChangeEventHandler

        ''' <summary>
        ''' The row must come from this table, for example from NewStocktakeRow, and must not
        ''' already be in a table.
        ''' </summary>
        Public Overloads Sub AddStocktakeRow(ByVal row As clsDrStocktake)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' ItemArray fills columns by position, so the values must follow the order set in
        ''' InitClass: RecordNo, BinID, ItemID, ItemDesc, Qty, StockroomID, CreatedDate. CreatedDate
        ''' is a non-nullable Date here, so a row with a NULL date needs NewStocktakeRow followed by
        ''' SetCreatedDateNull.
        ''' </summary>
        Public Overloads Function AddStocktakeRow(ByVal RecordNo As System.Guid, ByVal BinID As String, ByVal ItemID As String, ByVal ItemDesc As String, ByVal Qty As String, ByVal StockroomID As String, ByVal CreatedDate As System.DateTime) As clsDrStocktake
            Dim rowStocktakeRow As clsDrStocktake
            rowStocktakeRow = CType(Me.NewRow, clsDrStocktake)
            rowStocktakeRow.ItemArray = New Object() {RecordNo, BinID, ItemID, ItemDesc, Qty, StockroomID, CreatedDate}
            Me.Rows.Add(rowStocktakeRow)
            Return rowStocktakeRow
        End Function

        ''' <summary>
        ''' The base Clone copies the columns but not the typed column fields, so InitVars binds
        ''' those fields to the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim dtClone As clsDtStocktake = CType(MyBase.Clone, clsDtStocktake)
            dtClone.InitVars()
            Return dtClone
        End Function

        ''' <summary>
        ''' Lets the base Clone and Copy create a clsDtStocktake, which the cast in Clone depends
        ''' on.
        ''' </summary>
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New clsDtStocktake
        End Function

        ''' <summary>
        ''' Finds columns by name. A missing column leaves its field Nothing without an error, and
        ''' the typed row properties then fail on use.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcRecordNo = MyBase.Columns("RecordNo")
            Me.m_dcBinID = MyBase.Columns("BinID")
            Me.m_dcItemID = MyBase.Columns("ItemID")
            Me.m_dcItemDesc = MyBase.Columns("ItemDesc")
            Me.m_dcQty = MyBase.Columns("Qty")
            Me.m_dcStockroomID = MyBase.Columns("StockroomID")
            Me.m_dcCreatedDate = MyBase.Columns("CreatedDate")
        End Sub

        ''' <summary>
        ''' Only RecordNo disallows nulls, which matches the Insert and Update code sending DBNull
        ''' for the other six columns.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcRecordNo = New System.Data.DataColumn("RecordNo", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcRecordNo.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcRecordNo)
            Me.m_dcBinID = New System.Data.DataColumn("BinID", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinID)
            Me.m_dcItemID = New System.Data.DataColumn("ItemID", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcItemID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcItemID)
            Me.m_dcItemDesc = New System.Data.DataColumn("ItemDesc", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcItemDesc.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcItemDesc)
            Me.m_dcQty = New System.Data.DataColumn("Qty", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcQty.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcQty)
            Me.m_dcStockroomID = New System.Data.DataColumn("StockroomID", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcStockroomID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcStockroomID)
            Me.m_dcCreatedDate = New System.Data.DataColumn("CreatedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcCreatedDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCreatedDate)
        End Sub

        ''' <summary>
        ''' The new row is detached until it is added with AddStocktakeRow.
        ''' </summary>
        Public Function NewStocktakeRow() As clsDrStocktake
            Return CType(Me.NewRow, clsDrStocktake)
        End Function

        ''' <summary>
        ''' Every row the table creates comes from here, whether it is made by NewRow or loaded by
        ''' Fill. This is why all the CType(..., clsDrStocktake) casts in this file succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New clsDrStocktake(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row class its rows are.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrStocktake)
        End Function

        ''' <summary>
        ''' Base handlers run first, then the typed event, with the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent StocktakeRowChanged(Me, New clsDbStocktake.clsDtStocktakeRowChangeEventArgs(CType(e.Row, clsDrStocktake), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is applied, after the base handlers.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent StocktakeRowChanging(Me, New clsDbStocktake.clsDtStocktakeRowChangeEventArgs(CType(e.Row, clsDrStocktake), e.Action))
        End Sub

        ''' <summary>
        ''' After deletion the row's field values are no longer readable through the current
        ''' version.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent StocktakeRowDeleted(Me, New clsDbStocktake.clsDtStocktakeRowChangeEventArgs(CType(e.Row, clsDrStocktake), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked deleted, so its values are still readable here.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent StocktakeRowDeleting(Me, New clsDbStocktake.clsDtStocktakeRowChangeEventArgs(CType(e.Row, clsDrStocktake), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove drops the row from the table without marking it as deleted, so a later
        ''' database update would not see it as a deletion.
        ''' </summary>
        Public Sub RemoveStocktakeRow(ByVal row As clsDrStocktake)
            Me.Rows.Remove(row)
        End Sub

    End Class

    ''' <summary>
    ''' Typed row. Each String or Date getter throws StrongTypingException when its field is DBNull,
    ''' so check the matching IsXNull method first; the SetXNull methods are the way to store NULL.
    ''' </summary>
    Friend Class clsDrStocktake
        Inherits DataRow

        Private m_dtStocktake As clsDtStocktake

        ''' <summary>
        ''' Rows are created only through clsDtStocktake.NewRowFromBuilder, so the Table cast below
        ''' holds.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.m_dtStocktake = CType(Me.Table, clsDtStocktake)
        End Sub

        Public Property RecordNo() As System.Guid
            Get
                ' No null handling here, because the RecordNo column disallows DBNull.
                Return CType(MyBase.Item(Me.m_dtStocktake.RecordNoColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                MyBase.Item(Me.m_dtStocktake.RecordNoColumn) = value
            End Set
        End Property

        Public Property BinID() As String
            Get
                Try
                    ' CType on DBNull raises InvalidCastException, which is turned into
                    ' StrongTypingException below.
                    Return CType(MyBase.Item(Me.m_dtStocktake.BinIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'BinID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                MyBase.Item(Me.m_dtStocktake.BinIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The same pattern is repeated for each nullable column: test with IsXNull before reading.
        ''' </summary>
        Public Function IsBinIDNull() As Boolean
            Return Me.IsNull(Me.m_dtStocktake.BinIDColumn)
        End Function

        ''' <summary>
        ''' System.Convert.DBNull is DBNull.Value; assigning it marks the field as NULL.
        ''' </summary>
        Public Sub SetBinIDNull()
            MyBase.Item(Me.m_dtStocktake.BinIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemID() As String
            Get
                Try
                    Return CType(MyBase.Item(Me.m_dtStocktake.ItemIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ItemID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                MyBase.Item(Me.m_dtStocktake.ItemIDColumn) = value
            End Set
        End Property

        Public Function IsItemIDNull() As Boolean
            Return Me.IsNull(Me.m_dtStocktake.ItemIDColumn)
        End Function

        Public Sub SetItemIDNull()
            MyBase.Item(Me.m_dtStocktake.ItemIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemDesc() As String
            Get
                Try
                    Return CType(MyBase.Item(Me.m_dtStocktake.ItemDescColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ItemDesc' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                MyBase.Item(Me.m_dtStocktake.ItemDescColumn) = value
            End Set
        End Property

        Public Function IsItemDescNull() As Boolean
            Return Me.IsNull(Me.m_dtStocktake.ItemDescColumn)
        End Function

        Public Sub SetItemDescNull()
            MyBase.Item(Me.m_dtStocktake.ItemDescColumn) = System.Convert.DBNull
        End Sub

        Public Property Qty() As String
            Get
                Try
                    Return CType(MyBase.Item(Me.m_dtStocktake.QtyColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Qty' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                MyBase.Item(Me.m_dtStocktake.QtyColumn) = value
            End Set
        End Property

        Public Function IsQtyNull() As Boolean
            Return Me.IsNull(Me.m_dtStocktake.QtyColumn)
        End Function

        Public Sub SetQtyNull()
            MyBase.Item(Me.m_dtStocktake.QtyColumn) = System.Convert.DBNull
        End Sub

        Public Property StockroomID() As String
            Get
                Try
                    Return CType(MyBase.Item(Me.m_dtStocktake.StockroomIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'StockroomID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                MyBase.Item(Me.m_dtStocktake.StockroomIDColumn) = value
            End Set
        End Property

        Public Function IsStockroomIDNull() As Boolean
            Return Me.IsNull(Me.m_dtStocktake.StockroomIDColumn)
        End Function

        Public Sub SetStockroomIDNull()
            MyBase.Item(Me.m_dtStocktake.StockroomIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Typed as Date, so assigning Nothing stores DateTime.MinValue rather than NULL; use
        ''' SetCreatedDateNull to clear the field.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    Return CType(MyBase.Item(Me.m_dtStocktake.CreatedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                MyBase.Item(Me.m_dtStocktake.CreatedDateColumn) = value
            End Set
        End Property

        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtStocktake.CreatedDateColumn)
        End Function

        Public Sub SetCreatedDateNull()
            MyBase.Item(Me.m_dtStocktake.CreatedDateColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Event data for the typed row events: the affected row and the DataRowAction reported by the
    ''' base table.
    ''' </summary>
    Friend Class clsDtStocktakeRowChangeEventArgs
        Inherits System.EventArgs

        Private eventRow As clsDrStocktake
        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' Row and action are fixed at construction and exposed read-only.
        ''' </summary>
        Public Sub New(ByVal row As clsDrStocktake, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrStocktake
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
