' Writes one new row into the Jobs table through three Insert overloads that share the same
' twenty-column parameterized INSERT statement. The first overload generates the row's ID and
' manages its own connection from g_strConnectionString. The second also manages its own
' connection but takes the ID from the caller. The third generates the ID but runs on a connection
' the caller owns and must already have opened. Each overload writes an absent value (an empty
' Nullable or a Nothing string) as SQL NULL, and wraps any failure other than a thread abort in an
' ApplicationException that keeps the original as InnerException.
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbJobs

#Region " Insert functions "

    ''' <summary>
    ''' Inserts a job row with a freshly generated ID and returns that ID, so callers can refer to
    ''' the new row without reading it back. Every argument after the key may be left out at the SQL
    ''' level: passing Nothing or an empty Nullable stores NULL. For example, intPriority = Nothing
    ''' gives Priority NULL rather than 0.
    ''' </summary>
    Friend Shared Function Insert(ByVal guidPaintID As Nullable(Of Guid), _
                                  ByVal intPriority As Nullable(Of Integer), _
                                  ByVal strCustomer As String, _
                                  ByVal strManufacturer As String, _
                                  ByVal strColor As String, _
                                  ByVal strPhoneNumber As String, _
                                  ByVal strYear As String, _
                                  ByVal strPaintCode As String, _
                                  ByVal strQty As String, _
                                  ByVal strUOM As String, _
                                  ByVal strAdditionalInfo As String, _
                                  ByVal strCreatedBy As String, _
                                  ByVal dtEnteredDate As Nullable(Of DateTime), _
                                  ByVal dtPickupTime As Nullable(Of DateTime), _
                                  ByVal blnIsFinished As Nullable(Of Boolean), _
                                  ByVal dtFinishedDate As Nullable(Of DateTime), _
                                  ByVal blnIsDeleted As Nullable(Of Boolean), _
                                  ByVal dtDeletedDate As Nullable(Of DateTime), _
                                  ByVal strPaintMixer As String) As Guid

        ' The whole body sits in one Try, so failures while building the command, opening the
        ' connection or executing are all reported the same way by the handlers at the end.
        Try
            ' The column list and the VALUES list pair up by position: the Nth column receives the
            ' Nth placeholder. Adding or reordering a column therefore means editing both lists
            ' here, the matching Parameters.Add block below, and the same statement in the other
            ' two overloads.
            Dim strSQL As String = "INSERT INTO [Jobs] ([ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer])" & _
                                   " VALUES (@ID, @PaintID, @Priority, @Customer, @Manufacturer, @Color, @PhoneNumber, @Year, @PaintCode, @Qty, @UOM, @AdditionalInfo, @CreatedBy, @EnteredDate, @PickupTime, @IsFinished, @FinishedDate, @IsDeleted, @DeletedDate, @PaintMixer)"
            ' The ID is created on the client before any database work, so it is known without a
            ' round trip. If the insert later fails, the exception keeps the value from ever
            ' reaching the caller.
            Dim guidID As Guid = Guid.NewGuid

            ' Opens a new connection on each call. Using disposes it even when an exception
            ' escapes, which hands it back to the SqlClient pool, so no connection is left open on
            ' the error path.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' The connection must be open before ExecuteNonQuery runs. A failure to connect,
                ' such as an unreachable server or a bad connection string, is caught below and
                ' wrapped like any other error.
                scConnection.Open()

                ' Parameters are matched by name, so their order here need not follow the VALUES
                ' list. However, every @name in strSQL must be added, or the server rejects the
                ' statement.
                Using scCmd As New SqlCommand(strSQL, scConnection)
                    ' The generated key is always bound, so this overload never writes a NULL ID.
                    scCmd.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                    ' Nullable arguments are tested with HasValue rather than assigned straight to
                    ' Value. Boxing an empty Nullable yields Nothing, and SqlClient treats a
                    ' parameter whose Value is Nothing as not supplied, which fails the command;
                    ' DBNull.Value is what sends SQL NULL.
                    If Not guidPaintID.HasValue Then
                        scCmd.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' When HasValue is True, boxing the Nullable yields the underlying Guid
                        ' itself, so the parameter carries a plain uniqueidentifier.
                        scCmd.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = guidPaintID
                    End If
                    ' A supplied priority such as 3 is sent as the int 3. Zero and negative
                    ' numbers are passed through as well, because no range check is made here.
                    If Not intPriority.HasValue Then
                        scCmd.Parameters.Add("@Priority", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Priority", SqlDbType.Int).Value = intPriority
                    End If
                    ' String columns are tested with Is Nothing rather than String.IsNullOrEmpty,
                    ' so only Nothing becomes NULL. Any other string, including a zero-length or
                    ' whitespace-only one, is stored exactly as passed.
                    If strCustomer Is Nothing Then
                        scCmd.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No Size is set on the NVarChar parameters, so SqlClient infers it from
                        ' each string's length. Whether an over-long value is accepted depends on
                        ' the column definition, because nothing is trimmed here.
                        scCmd.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = strCustomer
                    End If
                    If strManufacturer Is Nothing Then
                        scCmd.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                    End If
                    If strColor Is Nothing Then
                        scCmd.Parameters.Add("@Color", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Color", SqlDbType.NVarChar).Value = strColor
                    End If
                    If strPhoneNumber Is Nothing Then
                        scCmd.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = strPhoneNumber
                    End If
                    ' Year is bound as text rather than as a number. A value such as "2015" is
                    ' passed through unparsed, so any check of its form happens outside this
                    ' method.
                    If strYear Is Nothing Then
                        scCmd.Parameters.Add("@Year", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Year", SqlDbType.NVarChar).Value = strYear
                    End If
                    If strPaintCode Is Nothing Then
                        scCmd.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = strPaintCode
                    End If
                    ' Qty and UOM are free text as well. A quantity like "1.5" is not converted,
                    ' so its numeric meaning is left to whatever reads the row.
                    If strQty Is Nothing Then
                        scCmd.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                    End If
                    If strUOM Is Nothing Then
                        scCmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = strUOM
                    End If
                    If strAdditionalInfo Is Nothing Then
                        scCmd.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = strAdditionalInfo
                    End If
                    ' CreatedBy stores whatever text the caller passes; no user name is looked up
                    ' here.
                    If strCreatedBy Is Nothing Then
                        scCmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = strCreatedBy
                    End If
                    ' Date parameters use SqlDbType.DateTime, so each value is sent with that SQL
                    ' type's range and precision, and no time zone conversion happens here. A
                    ' DateTime outside that range, such as DateTime.MinValue, makes the command
                    ' fail, and the failure is reported through the wrapping handler.
                    If Not dtEnteredDate.HasValue Then
                        scCmd.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
                    End If
                    If Not dtPickupTime.HasValue Then
                        scCmd.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = dtPickupTime
                    End If
                    ' The finished and deleted flags and their dates are independent arguments.
                    ' Nothing here ties IsFinished = True to a FinishedDate, or IsDeleted = True
                    ' to a DeletedDate, so callers must keep those pairs consistent.
                    If Not blnIsFinished.HasValue Then
                        scCmd.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = blnIsFinished
                    End If
                    If Not dtFinishedDate.HasValue Then
                        scCmd.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = dtFinishedDate
                    End If
                    If Not blnIsDeleted.HasValue Then
                        scCmd.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = blnIsDeleted
                    End If
                    If Not dtDeletedDate.HasValue Then
                        scCmd.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = dtDeletedDate
                    End If
                    ' PaintMixer is the last of the twenty placeholders; once it is bound, every
                    ' @name in strSQL has a value.
                    If strPaintMixer Is Nothing Then
                        scCmd.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = strPaintMixer
                    End If

                    ' Runs the INSERT. The affected-row count it returns is ignored, so the only
                    ' sign of success is that no exception is thrown.
                    scCmd.ExecuteNonQuery()

                End Using

                ' Closes the connection on the success path. On failure, the enclosing Using is
                ' what releases it.
                scConnection.Close()

            End Using

            ' This line is reached only after ExecuteNonQuery has returned normally, so the caller
            ' receives the ID of the row just written.
            Return guidID

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged with a bare Throw, which keeps its stack trace,
            ' so the handler below does not turn it into a database error.
            Throw

        Catch ex As Exception
            ' Any other failure becomes an ApplicationException whose message puts the method and
            ' table in front of the original text. For example, a timeout reads "clsDbJobs.Insert:
            ' Error inserting record to table "Jobs": Timeout expired...". The original exception
            ' stays available as InnerException for callers that need the SqlException details.
            Throw New System.ApplicationException("clsDbJobs.Insert: Error inserting record to table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Overload that accepts guidID as argument
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidID As Guid, _
                             ByVal guidPaintID As Nullable(Of Guid), _
                             ByVal intPriority As Nullable(Of Integer), _
                             ByVal strCustomer As String, _
                             ByVal strManufacturer As String, _
                             ByVal strColor As String, _
                             ByVal strPhoneNumber As String, _
                             ByVal strYear As String, _
                             ByVal strPaintCode As String, _
                             ByVal strQty As String, _
                             ByVal strUOM As String, _
                             ByVal strAdditionalInfo As String, _
                             ByVal strCreatedBy As String, _
                             ByVal dtEnteredDate As Nullable(Of DateTime), _
                             ByVal dtPickupTime As Nullable(Of DateTime), _
                             ByVal blnIsFinished As Nullable(Of Boolean), _
                             ByVal dtFinishedDate As Nullable(Of DateTime), _
                             ByVal blnIsDeleted As Nullable(Of Boolean), _
                             ByVal dtDeletedDate As Nullable(Of DateTime), _
                             ByVal strPaintMixer As String)

        ' Performs the same insert as the generating overload, but the key comes from guidID, so a
        ' caller can choose the ID before the row exists. There is no return value because the
        ' caller already holds the ID. The ID is not checked here; if the database rejects it, the
        ' error surfaces as the wrapped ApplicationException.
        Try
            ' This is the same statement as in the first overload, and all three copies must be
            ' changed together when the Jobs columns change.
            Dim strSQL As String = "INSERT INTO [Jobs] ([ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer])" & _
                                   " VALUES (@ID, @PaintID, @Priority, @Customer, @Manufacturer, @Color, @PhoneNumber, @Year, @PaintCode, @Qty, @UOM, @AdditionalInfo, @CreatedBy, @EnteredDate, @PickupTime, @IsFinished, @FinishedDate, @IsDeleted, @DeletedDate, @PaintMixer)"

            ' Uses its own connection for each call, opened and disposed exactly as in the
            ' generating overload.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCmd As New SqlCommand(strSQL, scConnection)
                    ' The caller's guidID is bound here instead of a generated one. It is the only
                    ' difference from the first overload's parameter list.
                    scCmd.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                    If Not guidPaintID.HasValue Then
                        scCmd.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = guidPaintID
                    End If
                    If Not intPriority.HasValue Then
                        scCmd.Parameters.Add("@Priority", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Priority", SqlDbType.Int).Value = intPriority
                    End If
                    If strCustomer Is Nothing Then
                        scCmd.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = strCustomer
                    End If
                    If strManufacturer Is Nothing Then
                        scCmd.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                    End If
                    If strColor Is Nothing Then
                        scCmd.Parameters.Add("@Color", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Color", SqlDbType.NVarChar).Value = strColor
                    End If
                    If strPhoneNumber Is Nothing Then
                        scCmd.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = strPhoneNumber
                    End If
                    If strYear Is Nothing Then
                        scCmd.Parameters.Add("@Year", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Year", SqlDbType.NVarChar).Value = strYear
                    End If
                    If strPaintCode Is Nothing Then
                        scCmd.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = strPaintCode
                    End If
                    If strQty Is Nothing Then
                        scCmd.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                    End If
                    If strUOM Is Nothing Then
                        scCmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = strUOM
                    End If
                    If strAdditionalInfo Is Nothing Then
                        scCmd.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = strAdditionalInfo
                    End If
                    If strCreatedBy Is Nothing Then
                        scCmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = strCreatedBy
                    End If
                    If Not dtEnteredDate.HasValue Then
                        scCmd.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
                    End If
                    If Not dtPickupTime.HasValue Then
                        scCmd.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = dtPickupTime
                    End If
                    If Not blnIsFinished.HasValue Then
                        scCmd.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = blnIsFinished
                    End If
                    If Not dtFinishedDate.HasValue Then
                        scCmd.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = dtFinishedDate
                    End If
                    If Not blnIsDeleted.HasValue Then
                        scCmd.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = blnIsDeleted
                    End If
                    If Not dtDeletedDate.HasValue Then
                        scCmd.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = dtDeletedDate
                    End If
                    If strPaintMixer Is Nothing Then
                        scCmd.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = strPaintMixer
                    End If

                    ' The row count is ignored. Completing without an exception is the only
                    ' success signal, and nothing is returned for the caller to check.
                    scCmd.ExecuteNonQuery()

                End Using

                ' Closes the connection on success; the Using releases it if an exception occurs.
                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, as in the other overloads.
            Throw

        Catch ex As Exception
            ' Because the wrapping matches the other overloads, callers can catch
            ' ApplicationException the same way whichever Insert they use.
            Throw New System.ApplicationException("clsDbJobs.Insert: Error inserting record to table ""Jobs"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Overload that accepts connection pointer as argument
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                                  ByVal guidPaintID As Nullable(Of Guid), _
                                  ByVal intPriority As Nullable(Of Integer), _
                                  ByVal strCustomer As String, _
                                  ByVal strManufacturer As String, _
                                  ByVal strColor As String, _
                                  ByVal strPhoneNumber As String, _
                                  ByVal strYear As String, _
                                  ByVal strPaintCode As String, _
                                  ByVal strQty As String, _
                                  ByVal strUOM As String, _
                                  ByVal strAdditionalInfo As String, _
                                  ByVal strCreatedBy As String, _
                                  ByVal dtEnteredDate As Nullable(Of DateTime), _
                                  ByVal dtPickupTime As Nullable(Of DateTime), _
                                  ByVal blnIsFinished As Nullable(Of Boolean), _
                                  ByVal dtFinishedDate As Nullable(Of DateTime), _
                                  ByVal blnIsDeleted As Nullable(Of Boolean), _
                                  ByVal dtDeletedDate As Nullable(Of DateTime), _
                                  ByVal strPaintMixer As String) As Guid

        ' Runs the insert on scConnection, which the caller owns. It must already be open, and
        ' this method never opens, closes or disposes it, so several inserts can share one
        ' connection. No Transaction is assigned to the command, so if the caller has begun a
        ' SqlTransaction on this connection, SqlClient refuses to execute and the error comes back
        ' wrapped in ApplicationException.
        Try
            ' This is the third copy of the statement; its columns and placeholders must stay
            ' identical to the other two.
            Dim strSQL As String = "INSERT INTO [Jobs] ([ID], [PaintID], [Priority], [Customer], [Manufacturer], [Color], [PhoneNumber], [Year], [PaintCode], [Qty], [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime], [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer])" & _
                                   " VALUES (@ID, @PaintID, @Priority, @Customer, @Manufacturer, @Color, @PhoneNumber, @Year, @PaintCode, @Qty, @UOM, @AdditionalInfo, @CreatedBy, @EnteredDate, @PickupTime, @IsFinished, @FinishedDate, @IsDeleted, @DeletedDate, @PaintMixer)"
            ' As in the first overload, the ID is generated before the command exists and is
            ' returned only if the insert completes.
            Dim guidID As Guid = Guid.NewGuid

            ' This Using disposes only the command. The connection stays open for the caller
            ' afterwards, including after a failed insert.
            Using scCmd As New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                If Not guidPaintID.HasValue Then
                    scCmd.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PaintID", SqlDbType.UniqueIdentifier).Value = guidPaintID
                End If
                If Not intPriority.HasValue Then
                    scCmd.Parameters.Add("@Priority", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@Priority", SqlDbType.Int).Value = intPriority
                End If
                If strCustomer Is Nothing Then
                    scCmd.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@Customer", SqlDbType.NVarChar).Value = strCustomer
                End If
                If strManufacturer Is Nothing Then
                    scCmd.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                End If
                If strColor Is Nothing Then
                    scCmd.Parameters.Add("@Color", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@Color", SqlDbType.NVarChar).Value = strColor
                End If
                If strPhoneNumber Is Nothing Then
                    scCmd.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PhoneNumber", SqlDbType.NVarChar).Value = strPhoneNumber
                End If
                If strYear Is Nothing Then
                    scCmd.Parameters.Add("@Year", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@Year", SqlDbType.NVarChar).Value = strYear
                End If
                If strPaintCode Is Nothing Then
                    scCmd.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PaintCode", SqlDbType.NVarChar).Value = strPaintCode
                End If
                If strQty Is Nothing Then
                    scCmd.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@Qty", SqlDbType.NVarChar).Value = strQty
                End If
                If strUOM Is Nothing Then
                    scCmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = strUOM
                End If
                If strAdditionalInfo Is Nothing Then
                    scCmd.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@AdditionalInfo", SqlDbType.NVarChar).Value = strAdditionalInfo
                End If
                If strCreatedBy Is Nothing Then
                    scCmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = strCreatedBy
                End If
                If Not dtEnteredDate.HasValue Then
                    scCmd.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@EnteredDate", SqlDbType.DateTime).Value = dtEnteredDate
                End If
                If Not dtPickupTime.HasValue Then
                    scCmd.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PickupTime", SqlDbType.DateTime).Value = dtPickupTime
                End If
                If Not blnIsFinished.HasValue Then
                    scCmd.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsFinished", SqlDbType.Bit).Value = blnIsFinished
                End If
                If Not dtFinishedDate.HasValue Then
                    scCmd.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@FinishedDate", SqlDbType.DateTime).Value = dtFinishedDate
                End If
                If Not blnIsDeleted.HasValue Then
                    scCmd.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsDeleted", SqlDbType.Bit).Value = blnIsDeleted
                End If
                If Not dtDeletedDate.HasValue Then
                    scCmd.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@DeletedDate", SqlDbType.DateTime).Value = dtDeletedDate
                End If
                If strPaintMixer Is Nothing Then
                    scCmd.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PaintMixer", SqlDbType.NVarChar).Value = strPaintMixer
                End If

                ' If scConnection is Nothing or not open, this call throws, and the error is
                ' wrapped below like any database failure.
                scCmd.ExecuteNonQuery()

            End Using

            ' Returns the generated ID while the caller still holds the open connection.
            Return guidID

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged, and the caller's connection is left untouched.
            Throw

        Catch ex As Exception
            ' The connection is not touched on this error path either, so after a failure the
            ' caller decides whether to keep using it or close it.
            Throw New System.ApplicationException("clsDbJobs.Insert: Error inserting record to table ""Jobs"": " & ex.Message, ex)

        End Try

    End Function

#End Region

End Class
