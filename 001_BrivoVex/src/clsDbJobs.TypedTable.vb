' Runs direct updates against the Jobs table and defines a typed DataTable/DataRow pair for its
' twenty columns. UpdateJob turns the names of the caller's SqlParameters into a SET list. On one
' open connection it then runs uspSetContextLogin with the operator's login and after that the
' UPDATE, so both commands share a session. clsDtJobs builds its column fields in InitClass for a
' new table and binds them again by name in InitVars after cloning or deserialization. Its rows
' are clsDrJobs objects created through NewRowFromBuilder; each row keeps its owning table so it
' can reach those columns, and DataTable row events are passed on as typed Jobs events.
Option Strict On
Option Explicit On
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbJobs

  ''' <summary>
  ''' Updates this instance of the <see cref="clsDbJobs"/> class against the values declared by
  ''' <paramref name="aspParams"/>.
  ''' </summary>
  ''' <param name="guidID">The unique identifier of the record to be updated.</param>
  ''' <param name="strOperator">The SQL login of the current operator.</param>
  ''' <param name="aspParams">
  ''' The <see cref="SqlParameter"/> values to be inserted into the update statement.
  ''' </param>
  ''' <exception cref="System.ApplicationException">
  ''' A parameter's <see cref="SqlParameter.ParameterName"/> property value is non-validate.
  ''' </exception>
  ''' <exception cref="System.Data.SqlClient.SqlException">A SQL operation returned an error</exception>
  ''' <exception cref="ApplicationException">The update operation failed.</exception>
  Friend Shared Sub UpdateJob(ByVal guidID As Guid, ByVal strOperator As String, _
                              ByVal ParamArray aspParams() As SqlParameter)

    ' strSqlUpdate receives the finished command text; colsUpdate collects one "[column] =
    ' @column" fragment per caller parameter, in the order the parameters were passed.
    Dim strSqlUpdate As String
    Dim colsUpdate As New List(Of String)

    ' Every exception raised in this block is caught at the end and wrapped, including the
    ' validation errors thrown just below and any SqlException, so callers only ever see the outer
    ' ApplicationException with the original as InnerException.
    Try
      'Build update statement:
      For Each spParam In aspParams
        ' The parameter name is the column name plus a leading '@'. What follows the '@' is pasted
        ' straight into the SQL text instead of being bound, so it must name a real column of
        ' Jobs.
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName _
                    )
        ElseIf Not spParam.ParameterName.Substring(1).All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "_"c) Then
          ' Reached when any character after the '@' is not a letter, digit or underscore. For
          ' example "@Paint Code" or "@Qty]" is rejected, so only plain identifier characters can
          ' reach the concatenated SQL text.
          Throw New ApplicationException( _
                      "Parameter name contains invalid characters. Parameter: " & spParam.ParameterName _
                    )
        Else
          ' Example: a parameter named "@Customer" adds the fragment "[Customer] = @Customer", so
          ' the column is set from the parameter of the same name.
          colsUpdate.Add( _
                     "[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & _
                      spParam.ParameterName _
                   )
        End If
      Next spParam

      ' Example with "@Customer" and "@Qty": "UPDATE [Jobs] SET [Customer] = @Customer, [Qty] =
      ' @Qty WHERE [ID] = @ID". With no parameters the SET list is empty, the server rejects the
      ' text, and the error comes back wrapped. The name @ID is taken by the key bound below.
      strSqlUpdate = "UPDATE [Jobs] SET " & _
                     String.Join(", ", colsUpdate.ToArray) & _
                     " WHERE [ID] = @ID"

      'Execute update:
      Using cnn As New SqlConnection(g_strConnectionString)
        ' One connection serves both commands, so the login context set by the stored procedure
        ' applies to the session in which the UPDATE then runs.
        cnn.Open()

        ' This must run before the UPDATE on the same open connection; if it runs afterwards or on
        ' another connection, the update runs without the operator's login set.
        Using cmd As New SqlCommand("uspSetContextLogin", cnn)
          cmd.CommandType = CommandType.StoredProcedure
          cmd.Parameters.Add(New SqlParameter("@Login", strOperator))
          cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlCommand(strSqlUpdate, cnn)
          ' The key is bound as uniqueidentifier, ahead of the caller's parameters. The WHERE
          ' clause matches exactly this value, so an unknown guidID changes no rows and raises no
          ' error.
          cmd.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
          ' The caller's own SqlParameter objects are attached here, so their values and types go
          ' to the server exactly as the caller set them.
          cmd.Parameters.AddRange(aspParams)
          cmd.ExecuteNonQuery()
        End Using

        cnn.Close()
      End Using

    Catch ex As Exception
      ' The context text is put before the inner message, and the original exception is kept as
      ' InnerException for diagnosis.
      Throw New ApplicationException( _
                  "clsDbJobs.Update: Error updating record in table ""Jobs"": " & ex.Message, _
                  ex _
                )
    End Try
  End Sub

  ''' <summary>Represents the strongly named DataTable class.</summary>
  Friend Class clsDtJobs
    Inherits TypedTableBase(Of clsDrJobs)

#Region " Private member variables and column objects. "

    ''' <summary>
    ''' Each column field is filled either by InitClass, which creates the column, or by InitVars,
    ''' which looks it up by name; the typed column properties and row accessors read these fields.
    ''' </summary>
    Private m_dcID As DataColumn
    Private m_dcPaintID As DataColumn
    Private m_dcPriority As DataColumn
    Private m_dcCustomer As DataColumn
    Private m_dcManufacturer As DataColumn
    Private m_dcColor As DataColumn
    Private m_dcPhoneNumber As DataColumn
    Private m_dcYear As DataColumn
    Private m_dcPaintCode As DataColumn
    Private m_dcQty As DataColumn
    Private m_dcUOM As DataColumn
    Private m_dcAdditionalInfo As DataColumn
    Private m_dcCreatedBy As DataColumn
    Private m_dcEnteredDate As DataColumn
    Private m_dcPickupTime As DataColumn
    Private m_dcIsFinished As DataColumn
    Private m_dcFinishedDate As DataColumn
    Private m_dcIsDeleted As DataColumn
    Private m_dcDeletedDate As DataColumn
    Private m_dcPaintMixer As DataColumn

#End Region

#Region " Constructors. "

    ''' <summary>
    ''' The new table is named "Jobs"; BeginInit/EndInit bracket the column setup so the schema is
    ''' finished in one initialisation pass.
    ''' </summary>
    Public Sub New()
      MyBase.New()
      Me.TableName = "Jobs"
      Me.BeginInit()
      InitClass()
      Me.EndInit()
    End Sub

    ''' <summary>
    ''' This copies only table-level settings from table, not its columns, so the column fields stay
    ''' Nothing until InitVars is called. Case sensitivity, locale and namespace are copied only
    ''' when they differ from the source's DataSet. table must belong to a DataSet, because
    ''' table.DataSet is read without a check.
    ''' </summary>
    Friend Sub New(ByVal table As DataTable)
      MyBase.New()
      Me.TableName = table.TableName
      If Not (table.CaseSensitive = table.DataSet.CaseSensitive) Then
        Me.CaseSensitive = table.CaseSensitive
      End If
      If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
        Me.Locale = table.Locale
      End If
      If table.Namespace <> table.DataSet.Namespace Then
        Me.Namespace = table.Namespace
      End If
      Me.Prefix = table.Prefix
      Me.MinimumCapacity = table.MinimumCapacity
    End Sub

    ''' <summary>
    ''' The base constructor rebuilds the columns from the serialized data, and InitVars then binds
    ''' the fields to those restored columns by name.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                      ByVal context As System.Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
      InitVars()
    End Sub

#End Region

#Region " Properties. "

    ''' <summary>
    ''' Returns the cached column and no lookup is done; the result is Nothing if neither InitClass
    ''' nor InitVars has bound it.
    ''' </summary>
    Public ReadOnly Property IDColumn() As DataColumn
      Get
        Return m_dcID
      End Get
    End Property

    Public ReadOnly Property PaintIDColumn() As DataColumn
      Get
        Return m_dcPaintID
      End Get
    End Property

    Public ReadOnly Property PriorityColumn() As DataColumn
      Get
        Return m_dcPriority
      End Get
    End Property

    Public ReadOnly Property CustomerColumn() As DataColumn
      Get
        Return m_dcCustomer
      End Get
    End Property

    Public ReadOnly Property ManufacturerColumn() As DataColumn
      Get
        Return m_dcManufacturer
      End Get
    End Property

    Public ReadOnly Property ColorColumn() As DataColumn
      Get
        Return m_dcColor
      End Get
    End Property

    Public ReadOnly Property PhoneNumberColumn() As DataColumn
      Get
        Return m_dcPhoneNumber
      End Get
    End Property

    Public ReadOnly Property YearColumn() As DataColumn
      Get
        Return m_dcYear
      End Get
    End Property

    Public ReadOnly Property PaintCodeColumn() As DataColumn
      Get
        Return m_dcPaintCode
      End Get
    End Property

    Public ReadOnly Property QtyColumn() As DataColumn
      Get
        Return m_dcQty
      End Get
    End Property

    Public ReadOnly Property UOMColumn() As DataColumn
      Get
        Return m_dcUOM
      End Get
    End Property

    Public ReadOnly Property AdditionalInfoColumn() As DataColumn
      Get
        Return m_dcAdditionalInfo
      End Get
    End Property

    Public ReadOnly Property CreatedByColumn() As DataColumn
      Get
        Return m_dcCreatedBy
      End Get
    End Property

    Public ReadOnly Property EnteredDateColumn() As DataColumn
      Get
        Return m_dcEnteredDate
      End Get
    End Property

    Public ReadOnly Property PickupTimeColumn() As DataColumn
      Get
        Return m_dcPickupTime
      End Get
    End Property

    Public ReadOnly Property IsFinishedColumn() As DataColumn
      Get
        Return m_dcIsFinished
      End Get
    End Property

    Public ReadOnly Property FinishedDateColumn() As DataColumn
      Get
        Return m_dcFinishedDate
      End Get
    End Property

    Public ReadOnly Property IsDeletedColumn() As DataColumn
      Get
        Return m_dcIsDeleted
      End Get
    End Property

    Public ReadOnly Property DeletedDateColumn() As DataColumn
      Get
        Return m_dcDeletedDate
      End Get
    End Property

    Public ReadOnly Property PaintMixerColumn() As DataColumn
      Get
        Return m_dcPaintMixer
      End Get
    End Property

    ''' <summary>
    ''' Gets the number of rows for this table (non-deleted and deleted rows).
    ''' </summary>
    Public ReadOnly Property Count() As Integer
      Get
        ' Rows still holds rows marked Deleted until AcceptChanges removes them, so this count
        ' includes them.
        Return Rows.Count
      End Get
    End Property

    ''' <summary>
    ''' Gets the row at the specified zero-based index.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrJobs
      Get
        ' The cast holds because NewRowFromBuilder makes every row a clsDrJobs; an index outside 0
        ' to Count - 1 throws from the Rows collection.
        Return DirectCast(Rows(index), clsDrJobs)
      End Get
    End Property

#End Region

#Region " Public events. "

    ''' <summary>
    ''' Occurs before a row is changed.
    ''' Raised when a row is edited in any way.
    ''' </summary>
    Public Event JobsRowChanging As JobsRowChangeEventHandler
    ''' <summary>
    ''' Occurs after a row is changed.
    ''' </summary>
    Public Event JobsRowChanged As JobsRowChangeEventHandler
    ''' <summary>
    ''' Occurs before a row is deleted.
    ''' </summary>
    Public Event JobsRowDeleting As JobsRowChangeEventHandler
    ''' <summary>
    ''' Occurs after a row is deleted.
    ''' </summary>
    Public Event JobsRowDeleted As JobsRowChangeEventHandler

    ''' <summary>
    ''' Every typed event uses this handler, whose args carry the row already cast to clsDrJobs
    ''' along with the DataRowAction.
    ''' </summary>
    Public Delegate Sub JobsRowChangeEventHandler(ByVal sender As Object, _
                                                  ByVal e As clsDtJobsRowChangeEventArgs)

#End Region

#Region " Public Methods. "

    ''' <summary>
    ''' Adds a <see cref="clsDrJobs"/> row to the <see cref="clsDtJobs"/>
    ''' object.
    ''' </summary>
    ''' <param name="row"></param>
    Public Sub AddJobsRow(ByVal row As clsDrJobs)
      ' The row must be detached, for example from NewJobsRow; adding a row that already belongs
      ' to a table makes Rows.Add throw.
      Rows.Add(row)
    End Sub

    ''' <summary>
    ''' The arguments follow the column order set up by InitClass, because ItemArray assigns by
    ''' position. The value-typed arguments cannot carry DBNull, so nullable Guid, Integer, Boolean
    ''' and DateTime columns always receive a concrete value through this overload.
    ''' </summary>
    Public Function AddJobsRow(ByVal ID As Guid, ByVal PaintID As Guid, ByVal Priority As Integer, _
                               ByVal Customer As String, ByVal Manufacturer As String, _
                               ByVal Color As String, ByVal PhoneNumber As String, _
                               ByVal Year As String, ByVal PaintCode As String, _
                               ByVal Qty As String, ByVal UOM As String, _
                               ByVal AdditionalInfo As String, ByVal CreatedBy As String, _
                               ByVal EnteredDate As DateTime, ByVal PickupTime As DateTime, _
                               ByVal IsFinished As Boolean, ByVal FinishedDate As DateTime, _
                               ByVal IsDeleted As Boolean, ByVal DeletedDate As DateTime, _
                               ByVal PaintMixer As String) As clsDrJobs
      Dim rowJobs As clsDrJobs = DirectCast(NewRow(), clsDrJobs)
      ' The array positions must match column ordinals exactly: 0 is ID, 1 is PaintID, and so on
      ' up to 19, PaintMixer. Reordering either list here or in InitClass silently stores values
      ' in the wrong columns.
      Dim aobjValues() As Object = New Object() {ID, PaintID, Priority, Customer, Manufacturer, _
                                                 Color, PhoneNumber, Year, PaintCode, Qty, UOM, _
                                                 AdditionalInfo, CreatedBy, EnteredDate, PickupTime, _
                                                 IsFinished, FinishedDate, IsDeleted, DeletedDate, _
                                                 PaintMixer}
      ' Values are set while the row is still detached, so the row enters the table complete and
      ' the add raises one change event instead of one per column.
      rowJobs.ItemArray = aobjValues
      Rows.Add(rowJobs)
      Return rowJobs
    End Function

    ''' <summary>
    ''' The base Clone builds the copy through CreateInstance, so the CType succeeds; InitVars then
    ''' points the copy's column fields at the copy's own columns instead of leaving them unbound.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
      Dim cln As clsDtJobs = CType(MyBase.Clone, clsDtJobs)
      cln.InitVars()
      Return cln
    End Function

    ''' <summary>
    ''' The base class calls this when it needs an empty table of the same type, for example during
    ''' Clone.
    ''' </summary>
    Protected Overrides Function CreateInstance() As DataTable
      Return New clsDtJobs()
    End Function

    ''' <summary>
    ''' Binds each field by column name. A missing name gives Nothing from the Columns indexer, so a
    ''' renamed column leaves its field and the matching row accessors broken without an error here.
    ''' </summary>
    Friend Sub InitVars()
      m_dcID = Columns("ID")
      m_dcPaintID = Columns("PaintID")
      m_dcPriority = Columns("Priority")
      m_dcCustomer = Columns("Customer")
      m_dcManufacturer = Columns("Manufacturer")
      m_dcColor = Columns("Color")
      m_dcPhoneNumber = Columns("PhoneNumber")
      m_dcYear = Columns("Year")
      m_dcPaintCode = Columns("PaintCode")
      m_dcQty = Columns("Qty")
      m_dcUOM = Columns("UOM")
      m_dcAdditionalInfo = Columns("AdditionalInfo")
      m_dcCreatedBy = Columns("CreatedBy")
      m_dcEnteredDate = Columns("EnteredDate")
      m_dcPickupTime = Columns("PickupTime")
      m_dcIsFinished = Columns("IsFinished")
      m_dcFinishedDate = Columns("FinishedDate")
      m_dcIsDeleted = Columns("IsDeleted")
      m_dcDeletedDate = Columns("DeletedDate")
      m_dcPaintMixer = Columns("PaintMixer")
    End Sub

    ''' <summary>
    ''' The order of the Columns.Add calls sets the column ordinals that AddJobsRow depends on. ID
    ''' is the only column that rejects DBNull; every other column may be left null. No expression
    ''' is set, and MappingType.Element makes each column serialize as an XML child element.
    ''' </summary>
    Private Sub InitClass()
      m_dcID = New DataColumn( _
                     "ID", _
                     GetType(Guid), _
                     Nothing, _
                     MappingType.Element)
      ' A row with no ID cannot be added, so every row in the table carries the key that UpdateJob
      ' matches on.
      m_dcID.AllowDBNull = False
      Columns.Add(m_dcID)

      m_dcPaintID = New DataColumn( _
                     "PaintID", _
                     GetType(Guid), _
                     Nothing, _
                     MappingType.Element)
      m_dcPaintID.AllowDBNull = True
      Columns.Add(m_dcPaintID)

      m_dcPriority = New DataColumn( _
                     "Priority", _
                     GetType(Int32), _
                     Nothing, _
                     MappingType.Element)
      m_dcPriority.AllowDBNull = True
      Columns.Add(m_dcPriority)

      m_dcCustomer = New DataColumn( _
                     "Customer", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcCustomer.AllowDBNull = True
      Columns.Add(m_dcCustomer)

      m_dcManufacturer = New DataColumn( _
                     "Manufacturer", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcManufacturer.AllowDBNull = True
      Columns.Add(m_dcManufacturer)

      m_dcColor = New DataColumn( _
                     "Color", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcColor.AllowDBNull = True
      Columns.Add(m_dcColor)

      m_dcPhoneNumber = New DataColumn( _
                     "PhoneNumber", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcPhoneNumber.AllowDBNull = True
      Columns.Add(m_dcPhoneNumber)

      ' Year is kept as String, not as a number, so no numeric check happens when it is stored.
      m_dcYear = New DataColumn( _
                     "Year", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcYear.AllowDBNull = True
      Columns.Add(m_dcYear)

      m_dcPaintCode = New DataColumn( _
                     "PaintCode", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcPaintCode.AllowDBNull = True
      Columns.Add(m_dcPaintCode)

      ' Qty and UOM are Strings as well, so quantities are stored as text, exactly as given.
      m_dcQty = New DataColumn( _
                     "Qty", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcQty.AllowDBNull = True
      Columns.Add(m_dcQty)

      m_dcUOM = New DataColumn( _
                     "UOM", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcUOM.AllowDBNull = True
      Columns.Add(m_dcUOM)

      m_dcAdditionalInfo = New DataColumn( _
                     "AdditionalInfo", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcAdditionalInfo.AllowDBNull = True
      Columns.Add(m_dcAdditionalInfo)

      m_dcCreatedBy = New DataColumn( _
                     "CreatedBy", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcCreatedBy.AllowDBNull = True
      Columns.Add(m_dcCreatedBy)

      m_dcEnteredDate = New DataColumn( _
                     "EnteredDate", _
                     GetType(DateTime), _
                     Nothing, _
                     MappingType.Element)
      m_dcEnteredDate.AllowDBNull = True
      Columns.Add(m_dcEnteredDate)

      m_dcPickupTime = New DataColumn( _
                     "PickupTime", _
                     GetType(DateTime), _
                     Nothing, _
                     MappingType.Element)
      m_dcPickupTime.AllowDBNull = True
      Columns.Add(m_dcPickupTime)

      m_dcIsFinished = New DataColumn( _
                     "IsFinished", _
                     GetType(Boolean), _
                     Nothing, _
                     MappingType.Element)
      m_dcIsFinished.AllowDBNull = True
      Columns.Add(m_dcIsFinished)

      m_dcFinishedDate = New DataColumn( _
                     "FinishedDate", _
                     GetType(DateTime), _
                     Nothing, _
                     MappingType.Element)
      m_dcFinishedDate.AllowDBNull = True
      Columns.Add(m_dcFinishedDate)

      m_dcIsDeleted = New DataColumn( _
                     "IsDeleted", _
                     GetType(Boolean), _
                     Nothing, _
                     MappingType.Element)
      m_dcIsDeleted.AllowDBNull = True
      Columns.Add(m_dcIsDeleted)

      m_dcDeletedDate = New DataColumn( _
                     "DeletedDate", _
                     GetType(DateTime), _
                     Nothing, _
                     MappingType.Element)
      m_dcDeletedDate.AllowDBNull = True
      Columns.Add(m_dcDeletedDate)

      m_dcPaintMixer = New DataColumn( _
                     "PaintMixer", _
                     GetType(String), _
                     Nothing, _
                     MappingType.Element)
      m_dcPaintMixer.AllowDBNull = True
      Columns.Add(m_dcPaintMixer)

    End Sub

    ''' <summary>
    ''' The row returned is detached and belongs to no collection until it is passed to AddJobsRow.
    ''' </summary>
    Public Function NewJobsRow() As clsDrJobs
      Return DirectCast(NewRow(), clsDrJobs)
    End Function

    ''' <summary>
    ''' NewRow and data loading create every row through this override, which is what makes the
    ''' DirectCast to clsDrJobs elsewhere valid.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
      Return New clsDrJobs(builder)
    End Function

    ''' <summary>
    ''' Tells the base class the concrete row type so that row arrays it builds are typed as
    ''' clsDrJobs.
    ''' </summary>
    Protected Overrides Function GetRowType() As System.Type
      Return GetType(clsDrJobs)
    End Function

    ''' <summary>
    ''' The base untyped RowChanged event fires first. The typed event is raised only when a handler
    ''' is attached, read through JobsRowChangedEvent, the field VB creates behind the event, so no
    ''' args object is built otherwise.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
      MyBase.OnRowChanged(e)
      If Not (JobsRowChangedEvent Is Nothing) Then
        RaiseEvent JobsRowChanged(Me, New clsDtJobsRowChangeEventArgs(DirectCast(e.Row, clsDrJobs), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Same pattern for the before-change notification, which fires ahead of the change being
    ''' committed to the row.
    ''' </summary>
    Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
      MyBase.OnRowChanging(e)
      If Not (JobsRowChangingEvent Is Nothing) Then
        RaiseEvent JobsRowChanging(Me, New clsDtJobsRowChangeEventArgs(DirectCast(e.Row, clsDrJobs), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Raised after a row is marked Deleted.
    ''' </summary>
    Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
      MyBase.OnRowDeleted(e)
      If Not (JobsRowDeletedEvent Is Nothing) Then
        RaiseEvent JobsRowDeleted(Me, New clsDtJobsRowChangeEventArgs(DirectCast(e.Row, clsDrJobs), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Raised before a delete takes effect, while the row values can still be read.
    ''' </summary>
    Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
      MyBase.OnRowDeleting(e)
      If Not (JobsRowDeletingEvent Is Nothing) Then
        RaiseEvent JobsRowDeleting(Me, New clsDtJobsRowChangeEventArgs(DirectCast(e.Row, clsDrJobs), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Rows.Remove takes the row out of the table at once rather than marking it Deleted, so no
    ''' deleted row stays behind for AcceptChanges or for Count.
    ''' </summary>
    Public Sub RemoveJobsRow(ByVal row As clsDrJobs)
      Rows.Remove(row)
    End Sub

#End Region

  End Class

  ''' <summary>Represents strongly named <see cref="System.Data.DataRow"/> class.</summary>
  Partial Friend Class clsDrJobs
    Inherits DataRow

    ''' <summary>
    ''' The owning table is cached once in the constructor so every accessor can reach the typed
    ''' column fields without casting Table again.
    ''' </summary>
    Private m_dtJobs As clsDtJobs

#Region " Constructor. "

    ''' <summary>Initializes a new instance of the <see cref="clsDrJobs"/> class with
    ''' the given <see cref="DataRowBuilder"/>.  Instances of <see cref="clsDrJobs"/> dataobjects
    ''' are normally created by calling the <see cref="clsDtJobs.NewJobsRow()"/>
    ''' method from a <see cref="clsDtJobs"/> object.
    ''' </summary>
    ''' <param name="rb"></param>
    Friend Sub New(ByVal rb As DataRowBuilder)
      MyBase.New(rb)

      ' The cast succeeds because rows are only built through clsDtJobs.NewRowFromBuilder; the
      ' table's column fields must already be bound for the accessors below to work.
      m_dtJobs = CType(Table, clsDtJobs)
    End Sub

#End Region

#Region " Property procedures. "

    Public Property ID() As Guid
      Get
        ' Unlike the other getters this one is not wrapped: ID rejects DBNull in a row that is in
        ' the table, but on a new detached row whose ID was never set the cast throws
        ' InvalidCastException directly.
        Return CType( _
               Me(m_dtJobs.IDColumn), _
               Guid _
             )
      End Get
      Set(ByVal value As Guid)
        Me(m_dtJobs.IDColumn) = value
      End Set
    End Property

    Public Property PaintID() As Guid
      Get
        Try
          ' A DBNull stored in this column makes the cast throw InvalidCastException, which is
          ' wrapped as StrongTypingException; callers check IsPaintIDNull first to avoid it.
          Return CType(Me(m_dtJobs.PaintIDColumn), Guid)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'PaintID' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal Value As Guid)
        Me(Me.m_dtJobs.PaintIDColumn) = Value
      End Set
    End Property

    Public Function IsPaintIDNull() As Boolean
      Return Me.IsNull(Me.m_dtJobs.PaintIDColumn)
    End Function

    Public Sub SetPaintIDNull()
      ' Storing DBNull is the only way to clear this column, because a Guid value can never be
      ' Nothing.
      Me(Me.m_dtJobs.PaintIDColumn) = System.Convert.DBNull
    End Sub

    Public Property Priority() As Integer
      Get
        Try
          ' Same pattern as PaintID: DBNull makes the cast fail and a StrongTypingException is
          ' thrown, so check IsPriorityNull before reading.
          Return CType(Me(Me.m_dtJobs.PriorityColumn), Integer)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'Priority' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal Value As Integer)
        Me(Me.m_dtJobs.PriorityColumn) = Value
      End Set
    End Property

    Public Function IsPriorityNull() As Boolean
      Return Me.IsNull(Me.m_dtJobs.PriorityColumn)
    End Function

    Public Sub SetPriorityNull()
      Me(Me.m_dtJobs.PriorityColumn) = System.Convert.DBNull
    End Sub

    Public Property Customer() As String
      Get
        Try
          ' The string getters follow the same pattern, so reading a DBNull Customer throws
          ' StrongTypingException; IsCustomerNull tells whether the value is present.
          Return CType(Me(Me.m_dtJobs.CustomerColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'Customer' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal Value As String)
        ' Assigning a string stores it directly; call SetCustomerNull to store DBNull instead.
        Me(Me.m_dtJobs.CustomerColumn) = Value
      End Set
    End Property

    Public Function IsCustomerNull() As Boolean
      Return Me.IsNull(Me.m_dtJobs.CustomerColumn)
    End Function

    Public Sub SetCustomerNull()
      Me(Me.m_dtJobs.CustomerColumn) = System.Convert.DBNull
    End Sub

    Public Property Manufacturer() As String
      Get
        Try
          Return CType(Me(Me.m_dtJobs.ManufacturerColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'Manufacturer' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.m_dtJobs.ManufacturerColumn) = Value
      End Set
    End Property

    Public Function IsManufacturerNull() As Boolean
      Return Me.IsNull(Me.m_dtJobs.ManufacturerColumn)
    End Function

    Public Sub SetManufacturerNull()
      Me(Me.m_dtJobs.ManufacturerColumn) = System.Convert.DBNull
    End Sub

    Public Property Color() As String
      Get
        Try
          Return CType(Me(Me.m_dtJobs.ColorColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'Color' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.m_dtJobs.ColorColumn) = Value
      End Set
    End Property

    Public Function IsColorNull() As Boolean
      Return Me.IsNull(Me.m_dtJobs.ColorColumn)
    End Function

    Public Sub SetColorNull()
      Me(Me.m_dtJobs.ColorColumn) = System.Convert.DBNull
    End Sub

    Public Property PhoneNumber() As String
      Get
        Try
          Return CType(Me(Me.m_dtJobs.PhoneNumberColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'PhoneNumber' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.m_dtJobs.PhoneNumberColumn) = Value
      End Set
    End Property

    Public Function IsPhoneNumberNull() As Boolean
      Return Me.IsNull(Me.m_dtJobs.PhoneNumberColumn)
    End Function

    Public Sub SetPhoneNumberNull()
      Me(Me.m_dtJobs.PhoneNumberColumn) = System.Convert.DBNull
    End Sub

    Public Property Year() As String
      Get
        Try
          ' Year is read back as the same string that was stored, with no parsing, and follows the
          ' same DBNull rule.
          Return CType(Me(Me.m_dtJobs.YearColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'Year' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.m_dtJobs.YearColumn) = Value
      End Set
    End Property

    Public Function IsYearNull() As Boolean
      Return Me.IsNull(Me.m_dtJobs.YearColumn)
    End Function

    Public Sub SetYearNull()
      Me(Me.m_dtJobs.YearColumn) = System.Convert.DBNull
    End Sub

    Public Property PaintCode() As String
      Get
        Try
          Return CType(Me(Me.m_dtJobs.PaintCodeColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("The value for column 'PaintCode' in table 'dtDataTable' is DBNull.", e)
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.m_dtJobs.PaintCodeColumn) = Value
      End Set
    End Property

#End Region

  End Class

End Class
