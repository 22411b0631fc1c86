' Writes one row into the Jobs table through a single parameterized INSERT that names twenty
' columns, in three overloads that differ only in who supplies the ID and whether the command
' joins a transaction. Each overload builds a SqlCommand on the caller's connection, binds all
' twenty parameters with missing inputs turned into DBNull.Value, runs ExecuteNonQuery and
' disposes the command. The connection is never opened or closed here, so the caller must open it
' beforehand and owns its lifetime. With the transactional overloads the caller must also commit
' or roll back. Any failure except a thread abort leaves as an ApplicationException wrapping the
' original exception.
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDbJobs

    ' Db Method 1: Insert record into table
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidID As Guid, ByVal guidPaintID As Nullable(Of Guid), _
                                       ByVal intPriority As Nullable(Of Int32), ByVal strCustomer As String, _
                                       ByVal strManufacturer As String, ByVal strColor As String, ByVal strPhoneNumber As String, _
                                       ByVal strYear As String, ByVal strPaintCode As String, ByVal strQty As String, ByVal strUOM As String, _
                                       ByVal strAdditionalInfo As String, ByVal strCreatedBy As String, ByVal dtEnteredDate As Nullable(Of Date), _
                                       ByVal dtPickupTime As Nullable(Of Date), ByVal blnIsFinished As Nullable(Of Boolean), _
                                       ByVal dtFinishedDate As Nullable(Of Date), ByVal blnIsDeleted As Nullable(Of Boolean), _
                                       ByVal dtDeletedDate As Nullable(Of Date), ByVal strPaintMixer As String)

        ' This overload takes the ID from the caller and passes no transaction, so the row is
        ' committed on its own. If the connection already has a pending local transaction,
        ' SqlClient refuses a command whose Transaction is unset, and one of the transactional
        ' overloads must be used instead.
        Try

            ' Columns and VALUES placeholders pair by position, and the same text appears in all
            ' three overloads. Adding or renaming a column means changing the list, the
            ' placeholders and the parameter block in each copy, or the overloads will write
            ' different shapes of row.
            Const strSQL As String = "INSERT INTO [Jobs] ([ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], " & _
                                             "[Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], " & _
                                             "[IsDeleted], [DeletedDate], [PaintMixer]) " & _
                                     "VALUES (@ID, @PaintID, @Priority, @Customer, @Manufacturer, @Color, @PhoneNumber, @Year, @PaintCode, @Qty, @UOM, " & _
                                             "@AdditionalInfo, @CreatedBy, @EnteredDate, @PickupTime, @IsFinished, @FinishedDate, @IsDeleted, @DeletedDate, " & _
                                             "@PaintMixer)"

            ' Define SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add arguments
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

                ' A parameter whose Value is Nothing counts as not supplied, and SQL Server
                ' rejects the query for a missing @PaintID. That is why an empty Nullable is
                ' mapped to DBNull.Value, which sends a real SQL NULL.
                If guidPaintID.HasValue = False Then
                    scCommand.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    ' Boxing a Nullable that has a value boxes the plain Guid, so the parameter
                    ' receives an ordinary Guid value.
                    scCommand.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = guidPaintID
                End If
                ' Priority has no range check here: any Int32, including zero or a negative
                ' number, is stored exactly as given.
                If intPriority.HasValue = False Then
                    scCommand.Parameters.Add("@Priority", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Priority", SqlDbType.Int).Value = intPriority
                End If
                ' Only Nothing becomes NULL. An empty string "" is stored as an empty NVarChar, so
                ' a caller that wants NULL for a blank customer must pass Nothing. No size is set,
                ' so SqlClient sizes the parameter from the string's length.
                If strCustomer Is Nothing Then
                    scCommand.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = strCustomer
                End If
                If strManufacturer Is Nothing Then
                    scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                End If
                If strColor Is Nothing Then
                    scCommand.Parameters.Add("@Color", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Color", SqlDbType.NVarChar).Value = strColor
                End If
                ' The phone number is bound as text, so leading zeros, spaces and punctuation
                ' reach the column exactly as typed, with no formatting or validation.
                If strPhoneNumber Is Nothing Then
                    scCommand.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = strPhoneNumber
                End If
                ' Year is text too: "2015" and "'15" are both accepted unchanged, and nothing here
                ' checks that the value is numeric.
                If strYear Is Nothing Then
                    scCommand.Parameters.Add("@Year", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Year", SqlDbType.NVarChar).Value = strYear
                End If
                If strPaintCode Is Nothing Then
                    scCommand.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = strPaintCode
                End If
                ' Qty and UOM are passed through as strings. For example "1.5" with "L" is stored
                ' as those two strings, and the quantity is never parsed as a number here.
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strUOM Is Nothing Then
                    scCommand.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = strUOM
                End If
                If strAdditionalInfo Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = strAdditionalInfo
                End If
                ' CreatedBy is whatever the caller passes. Nothing fills it in from the current
                ' user or session.
                If strCreatedBy Is Nothing Then
                    scCommand.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = strCreatedBy
                End If
                ' Bound as SqlDbType.DateTime, so the time is rounded to that type's precision of
                ' about a three-hundredth of a second. A Date earlier than that type's minimum
                ' makes ExecuteNonQuery fail, and the failure surfaces through the general catch.
                If dtEnteredDate.HasValue = False Then
                    scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
                End If
                If dtPickupTime.HasValue = False Then
                    scCommand.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = dtPickupTime
                End If
                ' Bit gives three states: True is stored as 1, False as 0, and an empty Nullable
                ' as NULL. IsFinished and FinishedDate are bound independently, so nothing here
                ' stops True being stored with a NULL FinishedDate.
                If blnIsFinished.HasValue = False Then
                    scCommand.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = blnIsFinished
                End If
                If dtFinishedDate.HasValue = False Then
                    scCommand.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = dtFinishedDate
                End If
                ' IsDeleted and DeletedDate follow the same pattern as the finished pair. Each is
                ' stored as passed, with no check that the two agree.
                If blnIsDeleted.HasValue = False Then
                    scCommand.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = blnIsDeleted
                End If
                If dtDeletedDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = dtDeletedDate
                End If
                ' This is the last of the twenty parameters. Its name must match @PaintMixer in
                ' the VALUES list, because SqlClient binds by name, not by the order of Add calls.
                If strPaintMixer Is Nothing Then
                    scCommand.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = strPaintMixer
                End If

                ' Execute query
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            ' This clause comes before the general Exception clause, so a thread abort propagates
            ' as itself instead of being wrapped. With the order reversed, the general clause
            ' would catch it first.
            Throw

        Catch ex As Exception

            ' The original exception becomes InnerException, so a caller that needs SqlException
            ' details such as the error number must look there. A Catch for SqlException directly
            ' around this call will never match, because only ApplicationException leaves this
            ' method.
            Throw New ApplicationException("clsDbJobs.Insert: Error inserting record to table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' This overload creates the ID itself, runs inside the caller's transaction and returns the
    ''' new ID, so the caller can use it for related rows before committing. stTransaction must
    ''' belong to scConnection, or SqlClient rejects the command.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                            ByVal guidPaintID As Nullable(Of Guid), ByVal intPriority As Nullable(Of Int32), _
                                            ByVal strCustomer As String, ByVal strManufacturer As String, ByVal strColor As String, _
                                            ByVal strPhoneNumber As String, ByVal strYear As String, ByVal strPaintCode As String, _
                                            ByVal strQty As String, ByVal strUOM As String, ByVal strAdditionalInfo As String, _
                                            ByVal strCreatedBy As String, ByVal dtEnteredDate As Nullable(Of Date), _
                                            ByVal dtPickupTime As Nullable(Of Date), ByVal blnIsFinished As Nullable(Of Boolean), _
                                            ByVal dtFinishedDate As Nullable(Of Date), ByVal blnIsDeleted As Nullable(Of Boolean), _
                                            ByVal dtDeletedDate As Nullable(Of Date), ByVal strPaintMixer As String) As Guid

        ' guidID is declared outside the Try so it is still in scope at the Return. Both catch
        ' clauses rethrow, so the Return is reached only after a successful insert and never hands
        ' back an unused or empty ID on failure.
        Dim guidID As Guid

        Try

            ' This is identical to the statement in the first overload. Only @ID's source differs,
            ' so the two copies must stay in step.
            Const strSQL As String = "INSERT INTO [Jobs] ([ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], " & _
                                             "[Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], " & _
                                             "[IsDeleted], [DeletedDate], [PaintMixer]) " & _
                                     "VALUES (@ID, @PaintID, @Priority, @Customer, @Manufacturer, @Color, @PhoneNumber, @Year, @PaintCode, @Qty, @UOM, " & _
                                             "@AdditionalInfo, @CreatedBy, @EnteredDate, @PickupTime, @IsFinished, @FinishedDate, @IsDeleted, @DeletedDate, " & _
                                             "@PaintMixer)"

            ' The ID is generated on the client before the command exists, so the value bound to
            ' @ID and the value returned are the same. Guid.NewGuid gives random values, not
            ' sequential ones, so consecutive inserts do not get ordered IDs.
            guidID = Guid.NewGuid()

            ' Define SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add arguments
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                ' Same null mapping as the first overload: an empty Nullable is sent as
                ' DBNull.Value so the parameter counts as supplied.
                If guidPaintID.HasValue = False Then
                    scCommand.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = guidPaintID
                End If
                If intPriority.HasValue = False Then
                    scCommand.Parameters.Add("@Priority", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Priority", SqlDbType.Int).Value = intPriority
                End If
                ' An empty string is stored as empty text, not NULL. Only Nothing produces NULL,
                ' as in every string parameter below.
                If strCustomer Is Nothing Then
                    scCommand.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = strCustomer
                End If
                If strManufacturer Is Nothing Then
                    scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                End If
                If strColor Is Nothing Then
                    scCommand.Parameters.Add("@Color", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Color", SqlDbType.NVarChar).Value = strColor
                End If
                ' Phone, year, paint code, quantity and unit are all plain NVarChar values, stored
                ' exactly as given with no parsing.
                If strPhoneNumber Is Nothing Then
                    scCommand.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = strPhoneNumber
                End If
                If strYear Is Nothing Then
                    scCommand.Parameters.Add("@Year", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Year", SqlDbType.NVarChar).Value = strYear
                End If
                If strPaintCode Is Nothing Then
                    scCommand.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = strPaintCode
                End If
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strUOM Is Nothing Then
                    scCommand.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = strUOM
                End If
                If strAdditionalInfo Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = strAdditionalInfo
                End If
                If strCreatedBy Is Nothing Then
                    scCommand.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = strCreatedBy
                End If
                ' The four date parameters use SqlDbType.DateTime, with the same precision and
                ' range limits as in the first overload.
                If dtEnteredDate.HasValue = False Then
                    scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
                End If
                If dtPickupTime.HasValue = False Then
                    scCommand.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = dtPickupTime
                End If
                ' The flag and date pairs are written exactly as passed. Keeping IsFinished
                ' consistent with FinishedDate, and IsDeleted with DeletedDate, is the caller's
                ' job.
                If blnIsFinished.HasValue = False Then
                    scCommand.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = blnIsFinished
                End If
                If dtFinishedDate.HasValue = False Then
                    scCommand.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = dtFinishedDate
                End If
                If blnIsDeleted.HasValue = False Then
                    scCommand.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = blnIsDeleted
                End If
                If dtDeletedDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = dtDeletedDate
                End If
                If strPaintMixer Is Nothing Then
                    scCommand.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = strPaintMixer
                End If

                ' Execute query
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            ' Rethrown unwrapped for the same reason as in the first overload. The transaction is
            ' left untouched, so the caller decides whether to roll back.
            Throw

        Catch ex As Exception

            ' The wrap does not roll back stTransaction. A caller that catches this must still
            ' commit or roll back the transaction it passed in.
            Throw New ApplicationException("clsDbJobs.Insert: Error inserting record to table ""Jobs"": " & ex.Message, ex)

        End Try

        ' This is reached only when ExecuteNonQuery returned normally. The row stays uncommitted
        ' until the caller commits stTransaction, and a rollback discards it even though this ID
        ' was already returned.
        Return guidID

    End Function

    ''' <summary>
    ''' This overload takes both the ID and the transaction from the caller, for callers that fix
    ''' the key beforehand, for example to reference it from other rows in the same transaction. If
    ''' stTransaction is Nothing and the connection has no pending transaction, the insert commits
    ''' on its own, like the first overload.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                       ByVal guidID As Guid, ByVal guidPaintID As Nullable(Of Guid), ByVal intPriority As Nullable(Of Int32), _
                                       ByVal strCustomer As String, ByVal strManufacturer As String, ByVal strColor As String, _
                                       ByVal strPhoneNumber As String, ByVal strYear As String, ByVal strPaintCode As String, _
                                       ByVal strQty As String, ByVal strUOM As String, ByVal strAdditionalInfo As String, _
                                       ByVal strCreatedBy As String, ByVal dtEnteredDate As Nullable(Of Date), _
                                       ByVal dtPickupTime As Nullable(Of Date), ByVal blnIsFinished As Nullable(Of Boolean), _
                                       ByVal dtFinishedDate As Nullable(Of Date), ByVal blnIsDeleted As Nullable(Of Boolean), _
                                       ByVal dtDeletedDate As Nullable(Of Date), ByVal strPaintMixer As String)

        ' Errors are handled exactly as in the other overloads: a thread abort passes through, and
        ' everything else is wrapped.
        Try

            ' This must stay identical to the two copies above. A column added to only one
            ' overload would make the three paths write different rows.
            Const strSQL As String = "INSERT INTO [Jobs] ([ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], " & _
                                             "[Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], " & _
                                             "[IsDeleted], [DeletedDate], [PaintMixer]) " & _
                                     "VALUES (@ID, @PaintID, @Priority, @Customer, @Manufacturer, @Color, @PhoneNumber, @Year, @PaintCode, @Qty, @UOM, " & _
                                             "@AdditionalInfo, @CreatedBy, @EnteredDate, @PickupTime, @IsFinished, @FinishedDate, @IsDeleted, @DeletedDate, " & _
                                             "@PaintMixer)"

            ' Define SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add arguments
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID

                ' The caller's guidID is bound as given. Reusing an ID already in the table
                ' succeeds or fails according to the table's own constraints, which surface
                ' through the general catch.
                If guidPaintID.HasValue = False Then
                    scCommand.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = guidPaintID
                End If
                If intPriority.HasValue = False Then
                    scCommand.Parameters.Add("@Priority", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Priority", SqlDbType.Int).Value = intPriority
                End If
                ' As elsewhere, Nothing becomes NULL and "" stays an empty string, so callers
                ' should normalise blanks before calling if NULL is wanted.
                If strCustomer Is Nothing Then
                    scCommand.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = strCustomer
                End If
                If strManufacturer Is Nothing Then
                    scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                End If
                If strColor Is Nothing Then
                    scCommand.Parameters.Add("@Color", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Color", SqlDbType.NVarChar).Value = strColor
                End If
                If strPhoneNumber Is Nothing Then
                    scCommand.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = strPhoneNumber
                End If
                If strYear Is Nothing Then
                    scCommand.Parameters.Add("@Year", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Year", SqlDbType.NVarChar).Value = strYear
                End If
                If strPaintCode Is Nothing Then
                    scCommand.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = strPaintCode
                End If
                If strQty Is Nothing Then
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strUOM Is Nothing Then
                    scCommand.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = strUOM
                End If
                If strAdditionalInfo Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = strAdditionalInfo
                End If
                If strCreatedBy Is Nothing Then
                    scCommand.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = strCreatedBy
                End If
                ' The nullable dates go out as SqlDbType.DateTime. An empty Nullable becomes NULL
                ' instead of a default date such as Date.MinValue, which that type could not hold.
                If dtEnteredDate.HasValue = False Then
                    scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
                End If
                If dtPickupTime.HasValue = False Then
                    scCommand.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = dtPickupTime
                End If
                ' Nullable Boolean maps to Bit as 1, 0 or NULL, the same three-way mapping as in
                ' the other overloads.
                If blnIsFinished.HasValue = False Then
                    scCommand.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = blnIsFinished
                End If
                If dtFinishedDate.HasValue = False Then
                    scCommand.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = dtFinishedDate
                End If
                If blnIsDeleted.HasValue = False Then
                    scCommand.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = blnIsDeleted
                End If
                If dtDeletedDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = dtDeletedDate
                End If
                ' The last parameter is bound here. The command now has all twenty placeholders
                ' filled, which ExecuteNonQuery needs to avoid a missing-parameter error.
                If strPaintMixer Is Nothing Then
                    scCommand.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = strPaintMixer
                End If

                ' Execute query
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            ' The abort propagates unchanged, and stTransaction stays open for the caller to
            ' resolve.
            Throw

        Catch ex As Exception

            ' The message carries the inner message after a fixed prefix. The full original
            ' exception, including any SqlException, is kept as InnerException for callers that
            ' inspect it.
            Throw New ApplicationException("clsDbJobs.Insert: Error inserting record to table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

End Class
