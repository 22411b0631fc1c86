' Reads and writes rows of the tbRFIDTags SQL Server table and presents them through three nested
' types: a typed DataTable, its typed DataRow, and an event-args class for the table's typed row
' events. Shared Insert, Update and Delete methods send parameterised statements keyed on
' RecordID. The Get methods build one SELECT of the four columns. They may add a WHERE clause from
' caller SqlParameters, using equality or LIKE for string values, and an ORDER BY that
' CheckOrderBy vets first. The result is either the first row, a filled clsDttbRFIDTags or a
' filled clsDstbRFIDTags. Most operations come in three forms: one opens its own connection from
' mdlDeclaration.g_strConnectionString, one uses a caller's SqlConnection, and one also enlists a
' caller's SqlTransaction. The shared data methods rewrap every failure except a thread abort as
' ApplicationException.
Imports System.Data.SqlClient
''' <summary>
''' The class keeps no instance state, because every data method is Shared and builds its own
''' command. Concurrent calls therefore share only the connection string and whatever connection or
''' transaction a caller passes in.
''' </summary>
Friend NotInheritable Class clsDbtbRFIDTags
    'This class is used to access database table.
    'clsDttbRFIDTags Nested Class
    Friend Class clsDttbRFIDTags
        Inherits TypedTableBase(Of clsDrtbRFIDTags)

#Region "Member Variables"
        ''' <summary>
        ''' InitClass sets these column fields by creating the columns, and InitVars sets them by
        ''' looking up existing columns by name. The typed row properties index cells through these
        ''' fields, so each one must point at a column of this same table instance.
        ''' </summary>
        Private m_dcRecordID As DataColumn
        Private m_dcTagID As DataColumn
        Private m_dcDescription As DataColumn
        Private m_dcCreatedDate As DataColumn
#End Region

#Region "Public Properties"
        ''' <summary>
        ''' The column accessors let the row class index its cells by DataColumn object rather than
        ''' by name string. They stay Nothing until InitClass or InitVars has run on this instance.
        ''' </summary>
        Public ReadOnly Property RecordIDColumn() As DataColumn
            Get
                Return Me.m_dcRecordID
            End Get
        End Property
        Public ReadOnly Property TagIDColumn() As DataColumn
            Get
                Return Me.m_dcTagID
            End Get
        End Property
        Public ReadOnly Property DescriptionColumn() As DataColumn
            Get
                Return Me.m_dcDescription
            End Get
        End Property
        Public ReadOnly Property CreatedDateColumn() As DataColumn
            Get
                Return Me.m_dcCreatedDate
            End Get
        End Property
        ''' <summary>
        ''' Count is simply Rows.Count. Rows that have been deleted but not yet accepted are still
        ''' counted, because DataRowCollection keeps them until AcceptChanges.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' The DirectCast holds because NewRowFromBuilder creates every row of this table as a
        ''' clsDrtbRFIDTags. An index outside 0 to Count-1 raises the collection's
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrtbRFIDTags
            Get
                Return DirectCast(Me.Rows(index), clsDrtbRFIDTags)
            End Get
        End Property
#End Region

#Region "Public Events"
        ''' <summary>
        ''' These events mirror the base DataTable row events. The overrides below raise them after
        ''' the base events have run, with the row already cast to clsDrtbRFIDTags.
        ''' </summary>
        Public Event tbRFIDTagsRowChanging As tbRFIDTagsRowChangeEventHandler
        Public Event tbRFIDTagsRowChanged As tbRFIDTagsRowChangeEventHandler
        Public Event tbRFIDTagsRowDeleting As tbRFIDTagsRowChangeEventHandler
        Public Event tbRFIDTagsRowDeleted As tbRFIDTagsRowChangeEventHandler
#End Region

#Region "Constructors and initialise functions"
        ''' <summary>
        ''' Builds an empty table named like the SQL table and holding the four columns. BeginInit
        ''' and EndInit bracket InitClass so that adding the columns counts as a single
        ''' initialisation.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "tbRFIDTags"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Copies naming and culture settings from an existing table. CaseSensitive, Locale and
        ''' Namespace are copied only where they differ from the owning DataSet, so values the table
        ''' would inherit stay inherited. The constructor reads table.DataSet, so the source table
        ''' must belong to a DataSet. It neither creates columns nor calls InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names via ToString, not by object reference.
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' Runs when a serialized table is restored. The base constructor rebuilds the columns from
        ''' the stream, and InitVars then points the private column fields at them.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub
        ''' <summary>
        ''' Rebinds the four fields by column name. A name missing from Columns leaves its field
        ''' Nothing, and any later typed property that uses that column fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcRecordID = MyBase.Columns("RecordID")
            Me.m_dcTagID = MyBase.Columns("TagID")
            Me.m_dcDescription = MyBase.Columns("Description")
            Me.m_dcCreatedDate = MyBase.Columns("CreatedDate")
        End Sub
        ''' <summary>
        ''' Defines the schema in the order RecordID, TagID, Description, CreatedDate. The ItemArray
        ''' assignment in AddtbRFIDTagsRow depends on this order. Only RecordID rejects DBNull; the
        ''' typed row offers Is...Null and Set...Null helpers for the other three columns.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcRecordID = New DataColumn("RecordID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            ' RecordID is the value that Update, Delete and the keyed Get methods match on, so the
            ' table refuses a null there once a row is added.
            Me.m_dcRecordID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcRecordID)
            ' MappingType.Element affects only the table's XML form, where each column is written
            ' as a child element of its row.
            Me.m_dcTagID = New DataColumn("TagID", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcTagID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcTagID)
            Me.m_dcDescription = New DataColumn("Description", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcDescription.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcDescription)
            Me.m_dcCreatedDate = New DataColumn("CreatedDate", GetType(Date), Nothing, System.Data.MappingType.Element)
            Me.m_dcCreatedDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCreatedDate)
        End Sub
#End Region

#Region "Public Funtions"
        ''' <summary>
        ''' Appends a row made by NewtbRFIDTagsRow. A row that already belongs to a table is refused
        ''' by the collection with an ArgumentException.
        ''' </summary>
        Public Sub AddtbRFIDTagsRow(ByVal row As clsDrtbRFIDTags)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Creates, fills and appends a row in one call and returns it. The values go through
        ''' ItemArray by position. For example, (g, "A1", "Gate 2", d) sets RecordID = g, TagID =
        ''' "A1", Description = "Gate 2" and CreatedDate = d. Adding the row fires the typed
        ''' RowChanging and RowChanged events with action Add.
        ''' </summary>
        Public Function AddtbRFIDTagsRow(ByVal RecordID As System.Guid, ByVal TagID As String, ByVal Description As String, ByVal CreatedDate As Date) As clsDrtbRFIDTags
            Dim rowtbRFIDTags As clsDrtbRFIDTags = DirectCast(Me.NewRow, clsDrtbRFIDTags)
            Dim aColumnValues() As Object = New Object() {RecordID, TagID, Description, CreatedDate}
            rowtbRFIDTags.ItemArray = aColumnValues
            Me.Rows.Add(rowtbRFIDTags)
            Return rowtbRFIDTags
        End Function
        ''' <summary>
        ''' Returns a detached row with this table's columns. It is not in Rows, and cannot be found
        ''' through Item, until it is passed to AddtbRFIDTagsRow.
        ''' </summary>
        Public Function NewtbRFIDTagsRow() As clsDrtbRFIDTags
            Return DirectCast(Me.NewRow, clsDrtbRFIDTags)
        End Function
        ''' <summary>
        ''' The DataTable calls this whenever it materialises a row, including during
        ''' SqlDataAdapter.Fill. That is what makes every row the Get methods return a
        ''' clsDrtbRFIDTags.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtbRFIDTags(builder)
        End Function
        ''' <summary>
        ''' Reports clsDrtbRFIDTags to the base DataTable as the row class this table holds.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtbRFIDTags)
        End Function
        ''' <summary>
        ''' Base handlers run first, then the typed event. VB's hidden event field is Nothing while
        ''' no handler is attached, so in that case no event-args object is built at all.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbRFIDTagsRowChangedEvent) Is Nothing) Then
                RaiseEvent tbRFIDTagsRowChanged(Me, New clsDttbRFIDTagsRowChangeEventArgs(DirectCast(e.Row, clsDrtbRFIDTags), e.Action))
            End If
        End Sub
        ''' <summary>
        ''' Fires before a change is committed. An exception thrown by a typed handler propagates to
        ''' the code making the change, so the change does not complete.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbRFIDTagsRowChangingEvent) Is Nothing) Then
                RaiseEvent tbRFIDTagsRowChanging(Me, New clsDttbRFIDTagsRowChangeEventArgs(DirectCast(e.Row, clsDrtbRFIDTags), e.Action))
            End If
        End Sub
        ''' <summary>
        ''' Fires after Delete has marked the row. A deleted row has no current version, so a
        ''' handler that reads the typed properties then fails. Handlers should use e.Action or read
        ''' the Original version instead.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbRFIDTagsRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbRFIDTagsRowDeleted(Me, New clsDttbRFIDTagsRowChangeEventArgs(DirectCast(e.Row, clsDrtbRFIDTags), e.Action))
            End If
        End Sub
        ''' <summary>
        ''' Fires before the row is marked deleted, while its values can still be read through the
        ''' typed properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbRFIDTagsRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbRFIDTagsRowDeleting(Me, New clsDttbRFIDTagsRowChangeEventArgs(DirectCast(e.Row, clsDrtbRFIDTags), e.Action))
            End If
        End Sub
#End Region

#Region "End Class"
        ''' <summary>
        ''' Rows.Remove detaches the row from the table entirely instead of leaving it marked
        ''' Deleted. Afterwards it is no longer counted or reachable through Item.
        ''' </summary>
        Public Sub RemovetbRFIDTagsRow(ByVal row As clsDrtbRFIDTags)
            Me.Rows.Remove(row)
        End Sub
        ''' <summary>
        ''' This delegate is the signature of all four typed events; e carries the typed row and the
        ''' DataRowAction.
        ''' </summary>
        Public Delegate Sub tbRFIDTagsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttbRFIDTagsRowChangeEventArgs)
#End Region

        ''' <summary>
        ''' The base Clone copies the schema, but not the data, into an instance obtained from
        ''' CreateInstance. InitVars then points that copy's column fields at its own columns by
        ''' name, so typed properties on the copy's rows resolve against the copy.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttbRFIDTags = DirectCast(MyBase.Clone(), clsDttbRFIDTags)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets base DataTable operations such as Clone and Copy produce a clsDttbRFIDTags instead
        ''' of a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttbRFIDTags()
        End Function

    End Class
    'clsDrtbRFIDTags Nested Class
    Friend Class clsDrtbRFIDTags
        Inherits DataRow

#Region "Member Variables"
        ''' <summary>
        ''' The owning typed table is cached once at construction. Each property then reaches its
        ''' DataColumn through it without casting Me.Table again.
        ''' </summary>
        Private m_dttbRFIDTags As clsDttbRFIDTags
#End Region

#Region "Constructors and Initialise Functions"
        ''' <summary>
        ''' The builder comes from clsDttbRFIDTags.NewRowFromBuilder, so Me.Table is that typed
        ''' table and the DirectCast succeeds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.m_dttbRFIDTags = DirectCast(Me.Table, clsDttbRFIDTags)
        End Sub
#End Region

#Region "Public Properties"
        ''' <summary>
        ''' This getter has no Try wrapper. The column refuses DBNull only for rows already in the
        ''' table; a detached new row starts with DBNull, and DirectCast then throws a plain
        ''' InvalidCastException.
        ''' </summary>
        Public Property RecordID() As System.Guid
            Get
                Return DirectCast(Me(Me.m_dttbRFIDTags.RecordIDColumn), System.Guid)
            End Get
            Set(ByVal Value As System.Guid)
                Me(Me.m_dttbRFIDTags.RecordIDColumn) = Value
            End Set
        End Property
        ''' <summary>
        ''' CStr on DBNull throws InvalidCastException, which the getter rewraps as
        ''' StrongTypingException with the column name in the message. Call IsTagIDNull first
        ''' whenever the column may be empty.
        ''' </summary>
        Public Property TagID() As String
            Get
                Try
                    Return CStr(Me(Me.m_dttbRFIDTags.TagIDColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'TagID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dttbRFIDTags.TagIDColumn) = Value
            End Set
        End Property
        ''' <summary>
        ''' The null test is done by column object through DataRow.IsNull, so no cast is attempted
        ''' and it works for any row state that has a current version.
        ''' </summary>
        Public Function IsTagIDNull() As Boolean
            Return Me.IsNull(Me.m_dttbRFIDTags.TagIDColumn)
        End Function
        ''' <summary>
        ''' Storing System.Convert.DBNull is how a cell is cleared. The String property cannot
        ''' express "no value", because its getter throws on DBNull.
        ''' </summary>
        Public Sub SetTagIDNull()
            Me(Me.m_dttbRFIDTags.TagIDColumn) = System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' Behaves like TagID: the setter stores the string as given, and the getter raises
        ''' StrongTypingException when the cell holds DBNull.
        ''' </summary>
        Public Property Description() As String
            Get
                Try
                    Return CStr(Me(Me.m_dttbRFIDTags.DescriptionColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Description' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dttbRFIDTags.DescriptionColumn) = Value
            End Set
        End Property
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.m_dttbRFIDTags.DescriptionColumn)
        End Function
        ''' <summary>
        ''' After this call, Description reads throw until a string is assigned again, and
        ''' IsDescriptionNull returns True.
        ''' </summary>
        Public Sub SetDescriptionNull()
            Me(Me.m_dttbRFIDTags.DescriptionColumn) = System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' CDate on DBNull also throws InvalidCastException, which is rewrapped. Date has no null
        ''' value, so IsCreatedDateNull is the only way to tell an empty cell from a real date.
        ''' </summary>
        Public Property CreatedDate() As Date
            Get
                Try
                    Return CDate(Me(Me.m_dttbRFIDTags.CreatedDateColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dttbRFIDTags.CreatedDateColumn) = Value
            End Set
        End Property
        Public Function IsCreatedDateNull() As Boolean
            Return Me.IsNull(Me.m_dttbRFIDTags.CreatedDateColumn)
        End Function
        ''' <summary>
        ''' The only way to clear CreatedDate from code, since the Date-typed setter always stores
        ''' an actual date.
        ''' </summary>
        Public Sub SetCreatedDateNull()
            Me(Me.m_dttbRFIDTags.CreatedDateColumn) = System.Convert.DBNull
        End Sub
#End Region

    End Class
    'clsDttbRFIDTagsRowChangeEventArgs Nested Class
    Friend Class clsDttbRFIDTagsRowChangeEventArgs
        Inherits System.EventArgs

#Region "Member Variables"
        ''' <summary>
        ''' Both fields are set once in the constructor and exposed read-only. Row refers to the
        ''' live table row that raised the event.
        ''' </summary>
        Private eventRow As clsDrtbRFIDTags
        Private eventAction As DataRowAction
#End Region

#Region "Constructors and Initialise Functions"
        ''' <summary>
        ''' The table's On... overrides build this object with e.Row cast to the typed row and
        ''' e.Action passed through, for example Add, Change or Delete.
        ''' </summary>
        Public Sub New(ByVal row As clsDrtbRFIDTags, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
#End Region

#Region "Public Properties"
        Public ReadOnly Property Row() As clsDrtbRFIDTags
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
#End Region

    End Class

#Region "Friend Subs and Functions Insert, Update and Delete"

    ''' <summary>
    ''' Makes a new Guid on the client with Guid.NewGuid, inserts it together with the three values,
    ''' and returns it so the caller can address the row later. The method opens and closes its own
    ''' connection. A Nothing string, or a dtCreatedDate with no value, is stored as SQL NULL.
    ''' </summary>
    Friend Shared Function Insert(ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?) As Guid
        'Inserts a new record to database table.
        Dim strSQLInsert As String
        Dim guidRecordID As Guid
        Try
            'SQL Insert statement
            strSQLInsert = "INSERT INTO [tbRFIDTags] ([RecordID], [TagID], [Description], [CreatedDate]) " & _
                           "VALUES (@RecordID, @TagID, @Description, @CreatedDate)"

            ' The key is generated before the database is touched, so the Guid returned is exactly
            ' the one written. If the insert fails, the exception replaces the return value.
            guidRecordID = Guid.NewGuid
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLInsert, scConnection)
                    'PrimaryKey field
                    scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                    ' DBNull.Value is needed to send SQL NULL. SqlClient treats a parameter whose
                    ' Value is Nothing as not supplied, and the statement then fails.
                    If strTagID Is Nothing Then
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No size is given for NVarChar, so SqlClient sizes the parameter from the
                        ' string's length. The server checks the value against the column's own
                        ' width.
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                    End If
                    If strDescription Is Nothing Then
                        scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                    End If
                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' When dtCreatedDate has a value, the boxed nullable carries that Date.
                        ' Dates outside the SQL Server datetime range make the command fail.
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    ' The affected-row count is ignored. Any server error surfaces as a
                    ' SqlException, which the Catch below rewraps.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closing here returns the connection to the pool before the Using block disposes
                ' it; the Using disposal would also close it if an exception skipped this line.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught first and rethrown unchanged, so an aborting thread
            ' is not disguised as an ApplicationException by the general Catch.
            Throw
        Catch ex As Exception
            ' Every other failure, including connection errors, is wrapped with the method and
            ' table name in the message, and the original exception stays available as
            ' InnerException.
            Throw New ApplicationException("clsDbtbRFIDTags.Insert: Error inserting record to table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

        ' This point is reached only after ExecuteNonQuery returned, so the Guid given back refers
        ' to a row that was written.
        Return guidRecordID

    End Function
    ''' <summary>
    ''' Runs the same INSERT, but the caller supplies RecordID, for example to reuse a key already
    ''' known elsewhere. The caller must ensure the Guid is new, and nothing is returned.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidRecordID As Guid, ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?)
        'Inserts a new record to database table.
        Dim strSQLInsert As String
        Try
            'SQL Insert statement
            strSQLInsert = "INSERT INTO [tbRFIDTags] ([RecordID], [TagID], [Description], [CreatedDate]) " & _
                           "VALUES (@RecordID, @TagID, @Description, @CreatedDate)"

            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                ' Opening before the command is built lets a connection failure surface here,
                ' before any parameters are prepared.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLInsert, scConnection)
                    'PrimaryKey field
                    scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                    If strTagID Is Nothing Then
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                    End If
                    If strDescription Is Nothing Then
                        scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                    End If
                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    ' As in the other overloads, a server rejection of this RecordID or of any
                    ' value becomes the ApplicationException raised below.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Insert: Error inserting record to table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Uses the caller's connection and returns the new Guid. ExecuteNonQuery does not open a
    ''' connection, so scConnection must already be open. The method neither closes nor disposes it,
    ''' so several calls can share one connection.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?) As Guid
        'Inserts a new record to database table.
        Dim strSQLInsert As String
        Dim guidRecordID As Guid
        Try
            'SQL Insert statement
            strSQLInsert = "INSERT INTO [tbRFIDTags] ([RecordID], [TagID], [Description], [CreatedDate]) " & _
                           "VALUES (@RecordID, @TagID, @Description, @CreatedDate)"

            ' The Guid is still made on the client, so the caller learns the key without a second
            ' query.
            guidRecordID = Guid.NewGuid
            ' If a local transaction is pending on scConnection, SqlClient refuses a command that
            ' does not carry it. Use the transaction overload in that case.
            Using scCommand As New SqlCommand(strSQLInsert, scConnection)
                'PrimaryKey field
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                If strTagID Is Nothing Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If
                If strDescription Is Nothing Then
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                ' The statement commits on its own unless the connection has a transaction,
                ' because no transaction is attached to this command.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Insert: Error inserting record to table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

        Return guidRecordID

    End Function
    ''' <summary>
    ''' Caller-supplied key and caller-owned open connection combined. The connection is left open
    ''' and in the caller's hands afterwards.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid, ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?)
        'Inserts a new record to database table.
        Dim strSQLInsert As String
        Try
            'SQL Insert statement
            strSQLInsert = "INSERT INTO [tbRFIDTags] ([RecordID], [TagID], [Description], [CreatedDate]) " & _
                           "VALUES (@RecordID, @TagID, @Description, @CreatedDate)"

            ' The command is disposed by the Using block, but scConnection is not, since it
            ' belongs to the caller.
            Using scCommand As New SqlCommand(strSQLInsert, scConnection)
                'PrimaryKey field
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                If strTagID Is Nothing Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If
                If strDescription Is Nothing Then
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Insert: Error inserting record to table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Runs inside the caller's transaction, which must belong to scConnection. The row becomes
    ''' permanent only if the caller commits. After a rollback the returned Guid names a row that no
    ''' longer exists.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?) As Guid
        'Inserts a new record to database table.
        Dim strSQLInsert As String
        Dim guidRecordID As Guid
        Try
            'SQL Insert statement
            strSQLInsert = "INSERT INTO [tbRFIDTags] ([RecordID], [TagID], [Description], [CreatedDate]) " & _
                           "VALUES (@RecordID, @TagID, @Description, @CreatedDate)"

            guidRecordID = Guid.NewGuid
            ' Passing stTransaction to the SqlCommand constructor enlists the command. SqlClient
            ' requires this on a connection with a pending local transaction.
            Using scCommand As New SqlCommand(strSQLInsert, scConnection, stTransaction)
                'PrimaryKey field
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                If strTagID Is Nothing Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If
                If strDescription Is Nothing Then
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Insert: Error inserting record to table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

        Return guidRecordID

    End Function
    ''' <summary>
    ''' Caller-supplied key inside the caller's transaction. Until commit, the new row is visible to
    ''' the transaction's own commands, such as the transaction overloads of GetDataRow.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid, ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?)
        'Inserts a new record to database table.
        Dim strSQLInsert As String
        Try
            'SQL Insert statement
            strSQLInsert = "INSERT INTO [tbRFIDTags] ([RecordID], [TagID], [Description], [CreatedDate]) " & _
                           "VALUES (@RecordID, @TagID, @Description, @CreatedDate)"

            ' The same enlistment as the Guid-returning transaction insert. A transaction from a
            ' different connection makes SqlClient throw before the statement runs.
            Using scCommand As New SqlCommand(strSQLInsert, scConnection, stTransaction)
                'PrimaryKey field
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                If strTagID Is Nothing Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If
                If strDescription Is Nothing Then
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                ' Any failure here leaves the transaction for the caller to roll back or commit;
                ' this method does not end it.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Insert: Error inserting record to table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites all three non-key columns of the row whose RecordID matches. Passing Nothing for
    ''' a value therefore clears that column rather than leaving it unchanged. A Guid that matches
    ''' no row updates nothing and raises no error, since the affected count is not checked.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidRecordID As Guid, ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?)
        'Updates a record in database table.
        Dim strSQLUpdate As String
        Try
            'SQL Update statement
            strSQLUpdate = "UPDATE [tbRFIDTags] SET [TagID] = @TagID, [Description] = @Description, [CreatedDate] = @CreatedDate " & _
                           "WHERE [RecordID] = @RecordID"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                ' Parameters are added after the command exists, and their order does not matter
                ' because SQL Server binds them by name.
                Using scCommand As New SqlCommand(strSQLUpdate, scConnection)
                    'PrimaryKey field
                    scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                    If strTagID Is Nothing Then
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                    End If
                    If strDescription Is Nothing Then
                        scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                    End If
                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    ' Zero rows affected, for an unknown RecordID, looks the same to the caller as
                    ' a successful update.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Update: Error updating record in table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    Friend Shared Sub Update(ByVal guidRecordID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        'Updates a record in database table.
        Dim strSQLUpdate As String
        ' lstParams collects one 'column = placeholder' fragment per parameter, in argument order,
        ' and is later joined with commas.
        Dim lstParams As New List(Of String)
        Try
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                ' A name without the '@' prefix is refused before any SQL is built. The same name
                ' serves both as the placeholder and, once the '@' is removed, as the column.
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                ' CheckParameterName limits the name to identifier characters, because the text is
                ' written into the SQL as a column name and not sent as a value.
                CheckParameterName(spParam.ParameterName)
                ' TrimStart removes every leading '@', so '@TagID' maps to column [TagID] and
                ' '@@TagID' maps to the same column.
                lstParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            'SQL Update statement
            strSQLUpdate = "UPDATE [tbRFIDTags] SET " & String.Join(", ", lstParams.ToArray) & " " & _
                           "WHERE [RecordID] = @RecordID"

            ' The connection opens only after the SQL text has been built, so naming errors are
            ' reported without touching the database.
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLUpdate, scConnection)
                    'PrimaryKey field
                    scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                    ' The caller's SqlParameter objects are attached to this command as they are.
                    ' SqlClient lets a parameter belong to only one parameter collection, which
                    ' matters if a caller reuses parameter objects across calls.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Update: Error updating record in table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Full-row update over the caller's connection, which must already be open because
    ''' ExecuteNonQuery does not open it. Nothing values become NULL in the same way as in the
    ''' self-connecting form.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid, ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?)
        'Updates a record in database table.
        Dim strSQLUpdate As String
        Try
            'SQL Update statement
            strSQLUpdate = "UPDATE [tbRFIDTags] SET [TagID] = @TagID, [Description] = @Description, [CreatedDate] = @CreatedDate " & _
                           "WHERE [RecordID] = @RecordID"

            ' If scConnection has a pending local transaction, this command carries none and
            ' SqlClient refuses it. Use the transaction overload in that case.
            Using scCommand As New SqlCommand(strSQLUpdate, scConnection)
                'PrimaryKey field
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                If strTagID Is Nothing Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If
                If strDescription Is Nothing Then
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Update: Error updating record in table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        'Updates a record in database table.
        Dim strSQLUpdate As String
        Dim lstParams As New List(Of String)
        Try
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                ' Each fragment pairs a bracketed column with its placeholder, for example
                ' '[CreatedDate] = @CreatedDate'.
                lstParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            'SQL Update statement
            strSQLUpdate = "UPDATE [tbRFIDTags] SET " & String.Join(", ", lstParams.ToArray) & " " & _
                           "WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQLUpdate, scConnection)
                'PrimaryKey field
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                ' @RecordID is added first and the caller's parameters after it. A caller
                ' parameter also named @RecordID would clash with it.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Update: Error updating record in table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Full-row update enlisted in the caller's transaction. The new values become visible to other
    ''' connections only after the caller commits, and a rollback restores the old ones.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid, ByVal strTagID As String, ByVal strDescription As String, ByVal dtCreatedDate As Date?)
        'Updates a record in database table.
        Dim strSQLUpdate As String
        Try
            'SQL Update statement
            strSQLUpdate = "UPDATE [tbRFIDTags] SET [TagID] = @TagID, [Description] = @Description, [CreatedDate] = @CreatedDate " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLUpdate, scConnection, stTransaction)
                'PrimaryKey field
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                If strTagID Is Nothing Then
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TagID", SqlDbType.NVarChar).Value = strTagID
                End If
                If strDescription Is Nothing Then
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                ' The server applies the update within the transaction. The connection and
                ' transaction stay open for further work by the caller.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Update: Error updating record in table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Partial update inside the caller's transaction. It combines the per-parameter SET list with
    ''' enlistment, so several partial updates on one row can be committed or rolled back together.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        'Updates a record in database table.
        Dim strSQLUpdate As String
        Dim lstParams As New List(Of String)
        Try
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            'SQL Update statement
            strSQLUpdate = "UPDATE [tbRFIDTags] SET " & String.Join(", ", lstParams.ToArray) & " " & _
                           "WHERE [RecordID] = @RecordID"

            Using scCommand As New SqlCommand(strSQLUpdate, scConnection, stTransaction)
                'PrimaryKey field
                scCommand.Parameters.Add("@RecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                ' The parameters go in after @RecordID, and the statement is then run under
                ' stTransaction.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Update: Error updating record in table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the row whose RecordID matches. An unknown Guid deletes nothing and is not reported.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidRecordID As Guid)
        'Deletes a record from database table.
        Dim strSQLDelete As String
        Try
            'SQL Delete statement
            strSQLDelete = "DELETE FROM [tbRFIDTags] WHERE [RecordID] = @RecordID"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLDelete, scConnection)
                    'PrimaryKey field
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    ' AddWithValue infers the UniqueIdentifier type from the Guid argument, which
                    ' matches the typed Add used by Insert and Update.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Delete: Error deleting data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Delete over the caller's open connection, which is left open. If a transaction is pending on
    ''' that connection, use the overload that takes it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid)
        'Deletes a record from database table.
        Dim strSQLDelete As String
        Try
            'SQL Delete statement
            strSQLDelete = "DELETE FROM [tbRFIDTags] WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLDelete, scConnection)
                'PrimaryKey field
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Delete: Error deleting data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Delete inside the caller's transaction. The row disappears for other connections only on
    ''' commit, and a rollback restores it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid)
        'Deletes a record from database table.
        Dim strSQLDelete As String
        Try
            'SQL Delete statement
            strSQLDelete = "DELETE FROM [tbRFIDTags] WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLDelete, scConnection, stTransaction)
                'PrimaryKey field
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.Delete: Error deleting data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Friend Subs and Functions GetDataRow"

    ''' <summary>
    ''' Runs an unfiltered SELECT and returns the first row filled, or Nothing for an empty table.
    ''' Without ORDER BY, the server decides which row comes first.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The table exists only for this call. The row taken from it is what the
                        ' method returns.
                        Using dttbRFIDTags As New clsDttbRFIDTags
                            ' Fill creates each row through NewRowFromBuilder, so Rows(0) is
                            ' already a clsDrtbRFIDTags.
                            sdaAdapter.Fill(dttbRFIDTags)
                            ' The count check makes an empty result return Nothing instead of
                            ' failing on Rows(0).
                            If dttbRFIDTags.Rows.Count > 0 Then
                                drbRFIDTags = dttbRFIDTags.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                ' The same prefix rule as the partial updates: the '@' must be present because the
                ' name is also the placeholder in the SQL text.
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                ' Trim strips '@' from both ends of the name to get the bracketed column name.
                ' CheckParameterName has already limited the remaining characters.
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' WHERE is added only when there is at least one condition, so an empty ParamArray
            ' selects the whole table instead of producing 'WHERE' with nothing after it.
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & String.Join(" AND ", lstParams.ToArray)
            End If
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    ' Every parameter named in the WHERE text is attached here, so each
                    ' placeholder has a value when the statement runs.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dttbRFIDTags As New clsDttbRFIDTags
                            sdaAdapter.Fill(dttbRFIDTags)
                            If dttbRFIDTags.Rows.Count > 0 Then
                                drbRFIDTags = dttbRFIDTags.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                ' The test looks at the runtime type of Value. A Guid, a Date, or a DBNull value
                ' gets '=' even when it targets a text column.
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & String.Join(" AND ", lstParams.ToArray)
            End If
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dttbRFIDTags As New clsDttbRFIDTags
                            sdaAdapter.Fill(dttbRFIDTags)
                            If dttbRFIDTags.Rows.Count > 0 Then
                                drbRFIDTags = dttbRFIDTags.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed lookup that returns the first row with this RecordID, or Nothing when none exists. A
    ''' Nothing result therefore signals a missing record, with no exception.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidRecordID As Guid) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    ' The Guid is sent as a parameter and is never formatted into the SQL text.
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dttbRFIDTags As New clsDttbRFIDTags
                            sdaAdapter.Fill(dttbRFIDTags)
                            If dttbRFIDTags.Rows.Count > 0 Then
                                drbRFIDTags = dttbRFIDTags.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function

#End Region

#Region "Friend Subs and Functions GetDataTable"

    ''' <summary>
    ''' Returns every row in a new clsDttbRFIDTags owned by the caller. An empty table gives a table
    ''' with no rows; the method never returns Nothing on success.
    ''' </summary>
    Friend Shared Function GetDataTable() As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The table is created outside any Using block, unlike in the GetDataRow
                        ' methods, because it is the value handed back to the caller.
                        dttbRFIDTags = New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' strOrderBy is written into the SQL after ORDER BY, so CheckOrderBy vets it first. Its
    ''' ArgumentException is raised inside the Try and reaches the caller wrapped as
    ''' ApplicationException. An empty strOrderBy passes the check but leaves 'ORDER BY ' with
    ''' nothing after it, which the server rejects.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "ORDER BY " & strOrderBy
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dttbRFIDTags = New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Returns all rows that pass the equality filter built from the parameters; with none, it
    ''' returns the whole table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                ' Microsoft.VisualBasic.Join takes the array first and the separator second, the
                ' reverse of String.Join, with the same result: 'a AND b'.
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dttbRFIDTags = New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            ' The sort text is checked before the WHERE is built, so a bad sort fails before any
            ' parameter is examined.
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            ' ORDER BY is appended last because SQL requires it after WHERE. It also follows
            ' directly when no filter was added.
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dttbRFIDTags = New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                ' A parameter created with a String value but SqlDbType left at its default still
                ' counts as a string here, because only Value is tested.
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dttbRFIDTags = New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            ' The sort follows the optional WHERE, so the statement is valid whether or not any
            ' parameter was given.
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dttbRFIDTags = New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed query that returns a table rather than a single row: it holds the matches for the
    ''' Guid, and is empty when the Guid is unknown.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal guidRecordID As Guid) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dttbRFIDTags = New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' The ORDER BY applies only to rows that share this one RecordID, so it changes the result
    ''' only when several rows carry the same key.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidRecordID As Guid) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID " & _
                           "ORDER BY " & strOrderBy
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dttbRFIDTags = New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function

#End Region

#Region "Friend Subs and Functions GetDataSet"

    ''' <summary>
    ''' Fills a new clsDstbRFIDTags. Fill puts the rows into the dataset table named tbRFIDTags,
    ''' creating a table with that name if the dataset has none.
    ''' </summary>
    Friend Shared Function GetDataSet() As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        ' The table name passed to Fill is what places the rows in the dataset's
                        ' tbRFIDTags table and not in a default-named one.
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Dataset form of the sorted full read. Rows arrive in the order the vetted ORDER BY gives.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "ORDER BY " & strOrderBy
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Dataset form of the equality filter. Each parameter adds one AND-joined condition, and no
    ''' parameters read the whole table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Dataset form of filter plus sort. The sort is checked before any SQL is assembled.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Dataset form of the LIKE filter. String values are patterns that carry their own wildcards.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Dataset holding the rows for one RecordID. Its tbRFIDTags table is empty when the Guid is
    ''' unknown.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal guidRecordID As Guid) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed dataset read with a vetted sort applied to the matching rows.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidRecordID As Guid) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID " & _
                           "ORDER BY " & strOrderBy
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function

#End Region

#Region "Friend Subs and Functions GetRow"

    ''' <summary>
    ''' Runs the same keyed SELECT as GetDataSet with a Guid and returns the dataset. A match is
    ''' found by checking the rows of its tbRFIDTags table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidRecordID As Guid) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Dataset built from the equality filter. Several matches all land in the tbRFIDTags table,
    ''' not just the first.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Dataset built from the LIKE filter, with a String value treated as a pattern and any other
    ''' value compared with '='.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scConnection As SqlConnection = New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dstbRFIDTags = New clsDstbRFIDTags
                        sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function

#End Region

#Region "Friend Subs and Functions With SqlConnection"

#Region "GetDataRow SqlConnection"

    ''' <summary>
    ''' First row from the caller's connection. SqlDataAdapter.Fill opens a closed connection and
    ''' closes it again afterwards, while an open connection is used and left open, so this read
    ''' works either way.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttbRFIDTags As New clsDttbRFIDTags
                        ' The Fill happens on scConnection. If a transaction is pending there,
                        ' SqlClient refuses this command, which has none.
                        sdaAdapter.Fill(dttbRFIDTags)
                        If dttbRFIDTags.Rows.Count > 0 Then
                            drbRFIDTags = dttbRFIDTags.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    ''' <summary>
    ''' Equality-filtered first row over the caller's connection. Nothing is returned when no row
    ''' matches.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & String.Join(" AND ", lstParams.ToArray)
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttbRFIDTags As New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                        If dttbRFIDTags.Rows.Count > 0 Then
                            drbRFIDTags = dttbRFIDTags.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE-filtered first row over the caller's connection. Which row is first among several
    ''' matches is up to the server, since no ORDER BY is added.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & String.Join(" AND ", lstParams.ToArray)
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttbRFIDTags As New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                        If dttbRFIDTags.Rows.Count > 0 Then
                            drbRFIDTags = dttbRFIDTags.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed row lookup on the caller's connection. It returns Nothing for an unknown Guid and
    ''' leaves the connection as it found it.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttbRFIDTags As New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                        If dttbRFIDTags.Rows.Count > 0 Then
                            drbRFIDTags = dttbRFIDTags.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function

#End Region

#Region "GetDataTable SqlConnection"

    ''' <summary>
    ''' Full table over the caller's connection. The returned table is independent of the
    ''' connection, which may be closed afterwards.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Sorted full read over the caller's connection. strOrderBy comes first in the argument list
    ''' here, unlike the self-connecting form, where it is the only argument.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Equality-filtered table over the caller's connection. An empty ParamArray returns every row.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Filtered and sorted table over the caller's connection, with the sort checked before the
    ''' filter is built.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE-filtered table over the caller's connection. Each String parameter is a pattern, and
    ''' each non-String parameter is an exact match.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE filter plus sort over the caller's connection. ORDER BY is appended after any WHERE.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed table over the caller's connection, empty when no row has the Guid.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed, sorted table over the caller's connection. The sort text is vetted by CheckOrderBy
    ''' before use.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID " & _
                           "ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function

#End Region

#Region "GetDataSet SqlConnection"

    ''' <summary>
    ''' Whole table into a new dataset over the caller's connection. The rows go into the dataset
    ''' table named tbRFIDTags.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Sorted full read into a dataset over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Equality-filtered dataset over the caller's connection. The parameters are attached to the
    ''' command after the WHERE text is built from their names.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Filtered, sorted dataset over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE-filtered dataset over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE filter plus sort into a dataset over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed dataset over the caller's connection. Its tbRFIDTags table is empty for an unknown
    ''' Guid.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed, sorted dataset over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID " & _
                           "ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function

#End Region

#Region "GetRow SqlConnection"

    ''' <summary>
    ''' Same keyed SELECT as GetDataSet with a connection and Guid, filling a new dataset. The
    ''' caller keeps ownership of the connection.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidRecordID As Guid) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Equality-filtered dataset on the caller's connection. The name prefix and character checks
    ''' run before the command is built.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE-filtered dataset on the caller's connection, with patterns supplied in the String
    ''' values.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function

#End Region

#End Region

#Region "Friend Subs and Functions With SqlTransaction"

#Region "GetDataRow SqlTransaction"

    ''' <summary>
    ''' First row read under the caller's transaction. Rows the transaction has inserted or changed
    ''' but not yet committed are visible here, and stTransaction must belong to scConnection.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The scratch table is disposed at the end of the block, after its first row
                    ' has been taken for the return value.
                    Using dttbRFIDTags As New clsDttbRFIDTags
                        sdaAdapter.Fill(dttbRFIDTags)
                        If dttbRFIDTags.Rows.Count > 0 Then
                            drbRFIDTags = dttbRFIDTags.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    ''' <summary>
    ''' Equality-filtered first row inside the caller's transaction. It sees that transaction's own
    ''' uncommitted changes.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & String.Join(" AND ", lstParams.ToArray)
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttbRFIDTags As New clsDttbRFIDTags

                        sdaAdapter.Fill(dttbRFIDTags)
                        If dttbRFIDTags.Rows.Count > 0 Then
                            drbRFIDTags = dttbRFIDTags.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE-filtered first row inside the caller's transaction. A String value is used as a
    ''' pattern, and any other value must match exactly.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & String.Join(" AND ", lstParams.ToArray)
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttbRFIDTags As New clsDttbRFIDTags

                        sdaAdapter.Fill(dttbRFIDTags)
                        If dttbRFIDTags.Rows.Count > 0 Then
                            drbRFIDTags = dttbRFIDTags.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed row inside the caller's transaction. A row inserted earlier in the same transaction is
    ''' found before commit.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDrtbRFIDTags
        Dim drbRFIDTags As clsDrtbRFIDTags = Nothing
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttbRFIDTags As New clsDttbRFIDTags

                        sdaAdapter.Fill(dttbRFIDTags)
                        If dttbRFIDTags.Rows.Count > 0 Then
                            drbRFIDTags = dttbRFIDTags.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataRow: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return drbRFIDTags

    End Function

#End Region

#Region "GetDataTable SqlTransaction"

    ''' <summary>
    ''' Full table read under the caller's transaction. Whether other transactions' uncommitted rows
    ''' are seen depends on the transaction's isolation level.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Sorted full read under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Equality-filtered table under the caller's transaction. An empty ParamArray reads every row.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Filtered, sorted table under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE-filtered table under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE filter plus sort under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed table under the caller's transaction. It is empty when the Guid is unknown or its row
    ''' was deleted earlier in that transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed, sorted table under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDttbRFIDTags
        Dim dttbRFIDTags As clsDttbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID " & _
                           "ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dttbRFIDTags = New clsDttbRFIDTags
                    sdaAdapter.Fill(dttbRFIDTags)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataTable: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dttbRFIDTags

    End Function

#End Region

#Region "GetDataSet SqlTransaction"

    ''' <summary>
    ''' Whole table into a new dataset under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Sorted full dataset under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Equality-filtered dataset under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Filtered, sorted dataset under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE-filtered dataset under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE filter plus sort into a dataset under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            CheckOrderBy(strOrderBy)
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            strSQLSelect += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Keyed dataset under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetDataSet: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function

#End Region

#Region "GetRow SqlTransaction"

    ''' <summary>
    ''' Keyed SELECT into a dataset under the caller's transaction. Its result is the same as
    ''' GetDataSet with a connection, transaction and Guid.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRecordID As Guid) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags] " & _
                           "WHERE [RecordID] = @RecordID"
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@RecordID", guidRecordID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' Equality-filtered dataset under the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function
    ''' <summary>
    ''' LIKE-filtered dataset under the caller's transaction, with String values used as patterns.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstbRFIDTags
        Dim dstbRFIDTags As clsDstbRFIDTags
        Dim strSQLSelect As String
        Dim lstParams As New List(Of String)
        Try
            'SQL Select statement
            strSQLSelect = "SELECT [RecordID], [TagID], [Description], [CreatedDate] " & _
                           "FROM [tbRFIDTags]"
            'Loop on parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                CheckParameterName(spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQLSelect += " WHERE " & Microsoft.VisualBasic.Join(lstParams.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dstbRFIDTags = New clsDstbRFIDTags
                    sdaAdapter.Fill(dstbRFIDTags, "tbRFIDTags")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtbRFIDTags.GetRecord: Error retrieving data from table ""tbRFIDTags"": " & ex.Message, ex)
        End Try
        Return dstbRFIDTags

    End Function

#End Region

#End Region

#Region "Private Subs"

    ''' <summary>
    ''' Vets a caller's sort text before it is written after ORDER BY, since a column name cannot be
    ''' sent as a SQL parameter. Nothing or an empty string returns at once without an error. The
    ''' check has two passes: a character whitelist over the whole text, then a shape test for each
    ''' comma-separated item. For example, '[TagID] DESC, CreatedDate' passes, while 'CreatedDate-1'
    ''' fails on the hyphen.
    ''' </summary>
    Private Shared Sub CheckOrderBy(ByVal strOrderBy As String)
        'Only column names, brackets, commas and sort keywords may be used in a sort clause
        If String.IsNullOrEmpty(strOrderBy) Then Return
        ' Char.IsLetterOrDigit accepts letters and digits of any script. The only punctuation
        ' allowed is space, underscore, comma, square brackets, and the dot that separates the
        ' parts of a qualified name.
        For Each chChar As Char In strOrderBy
            If Not (Char.IsLetterOrDigit(chChar) OrElse " _,[].".IndexOf(chChar) >= 0) Then
                Throw New ArgumentException("Invalid sort clause: " & strOrderBy)
            End If
        Next
        ' Each comma-separated item is one column reference, optionally followed by ASC or DESC.
        For Each strItem As String In strOrderBy.Split(","c)
            ' RemoveEmptyEntries discards extra spaces, so ' CreatedDate  DESC' yields the same
            ' two tokens as 'CreatedDate DESC'.
            Dim aTokens() As String = strItem.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' An item must be a single name, optionally followed by ASC or DESC in any letter
            ' case. An empty item, as in 'TagID,' or ',TagID', has zero tokens and fails. 'TagID
            ' desc' passes, 'TagID DOWN' fails on the keyword, and 'Tag ID' fails because 'ID' is
            ' not a sort keyword.
            If aTokens.Length = 0 OrElse aTokens.Length > 2 OrElse _
                (aTokens.Length = 2 AndAlso Not (String.Equals(aTokens(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                                                 String.Equals(aTokens(1), "DESC", StringComparison.OrdinalIgnoreCase))) Then
                Throw New ArgumentException("Invalid sort clause: " & strOrderBy)
            End If
            ' Brackets may only enclose a whole name part, so nothing can follow a closing bracket.
            For Each strPart As String In aTokens(0).Split("."c)
                Dim strName As String = strPart
                ' Outer brackets are removed only from a part longer than two characters that both
                ' starts with '[' and ends with ']'. So '[TagID]' becomes 'TagID', '[]' stays as
                ' it is, and 't.[TagID]' is checked part by part as 't' and 'TagID'.
                If strName.Length > 2 AndAlso strName.StartsWith("[") AndAlso strName.EndsWith("]") Then
                    strName = strName.Substring(1, strName.Length - 2)
                End If
                ' Any bracket left after that step means the brackets do not wrap a whole part.
                ' '[]', 'Tag]ID', '[Tag' and '[a]b]' (inner text 'a]b') are all refused, so a
                ' closing bracket can never end a name early.
                If strName.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
                    Throw New ArgumentException("Invalid sort clause: " & strOrderBy)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Validates a parameter name that the filter and partial-update methods write into SQL as a
    ''' column name. It restricts characters only; an unknown column is left for the server to
    ''' reject. The ApplicationException it throws is caught by the caller's Try and wrapped again.
    ''' </summary>
    Private Shared Sub CheckParameterName(ByVal strParameterName As String)
        'Parameter names are used as column names and must be plain identifiers
        For Each chChar As Char In strParameterName
            ' Letters, digits, underscore and the @, # and $ signs pass, so '@TagID' and
            ' '@Created_Date' are accepted, while '@Tag ID' or '@Tag-ID' throw. Because '@' may
            ' appear anywhere, '@@TagID' also passes, and its leading signs are then all trimmed
            ' to give [TagID].
            If Not (Char.IsLetterOrDigit(chChar) OrElse "_@#$".IndexOf(chChar) >= 0) Then
                Throw New ApplicationException("Invalid parameter name. Parameter: " & strParameterName)
            End If
        Next
    End Sub

#End Region

End Class
