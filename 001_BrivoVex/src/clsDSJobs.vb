' Wraps one typed Jobs table in a DataSet and keeps the dtJobs field pointing at whatever table
' named Jobs the set currently holds. The public constructor builds the schema through InitClass.
' The serialization constructor and ReadXmlSerializable rebuild it from incoming schema or XML,
' copy the set-level settings, merge the data and then call InitVars. SchemaChanged watches the
' Tables and Relations collections so that removing a table re-runs InitVars.
' GetSchemaSerializable and GetTypedDataSetSchema expose the schema to XML serializers, adding it
' to a schema set only when no byte-identical schema is already there.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml

Friend Class clsDsJobs
    Inherits DataSet

    ''' <summary>
    ''' Cached Jobs table; InitVars re-reads it from the Tables collection, so it is Nothing
    ''' whenever no table of that name exists.
    ''' </summary>
    Private dtJobs As clsDbJobs.clsDtJobs

    ''' <summary>
    ''' Backing value for SchemaSerializationMode, kept locally, which is why Clone has to copy it
    ''' by hand.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached only after InitClass, so the initial Add of the Jobs table is
        ' never seen by SchemaChanged.
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged

        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' The third argument False leaves schema construction to this constructor instead of the
        ' base class.
        MyBase.New(info, context, False)
        ' With binary serialization the base constructor has already restored the tables, so only
        ' the cached field is refreshed, and InitVars(False) skips the table's own InitVars.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As CollectionChangeEventHandler = AddressOf Me.SchemaChanged

            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' In IncludeSchema mode the schema is read into a plain DataSet first, so the Jobs table
        ' can be wrapped in the typed table class before anything is merged; otherwise the schema
        ' is read directly into this set.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Jobs")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbJobs.clsDtJobs(ds.Tables("Jobs")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets Merge bring in any tables or columns from ds that this
            ' set lacks, after the typed Jobs table is already in place.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data from the serialization info into the schema just built.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged

        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub


    <System.ComponentModel.Browsable(False), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Jobs() As clsDbJobs.clsDtJobs
        Get
            Return Me.dtJobs
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(True), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overloads Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Tables and Relations are shadowed only to hide them from designer serialization; both return
    ''' the base collections unchanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Overrides Function Clone() As DataSet
        Dim cln As clsDsJobs = CType(MyBase.Clone, clsDsJobs)
        ' InitVars re-reads dtJobs from the clone's own Tables collection.
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties this set first, so the tables read from the reader replace the current
            ' ones instead of adding to them.
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Jobs")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbJobs.clsDtJobs(ds.Tables("Jobs")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Without an embedded schema the XML is read into the existing typed table, and
            ' InitVars then refreshes the cached references.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' Writes this set's schema to memory, rewinds, and parses it back; the writer's Nothing
        ' encoding means UTF-8, and the reader's Nothing means no validation handler.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Sub InitVars(ByVal initTable As Boolean)
        ' If a table named Jobs exists but is not the typed class, this cast throws; if none
        ' exists, dtJobs becomes Nothing and the table call is skipped.
        Me.dtJobs = CType(MyBase.Tables("Jobs"), clsDbJobs.clsDtJobs)
        If (initTable = True) Then
            If (Not (Me.dtJobs) Is Nothing) Then
                Me.dtJobs.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitClass()
        Me.DataSetName = "Jobs"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Jobs.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        ' The typed table is created and added here, so a freshly constructed set holds exactly
        ' this one table.
        Me.dtJobs = New clsDbJobs.clsDtJobs()
        MyBase.Tables.Add(Me.dtJobs)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function ShouldSerializeJobs() As Boolean
        ' Keeps the Jobs property out of designer serialization, matching ShouldSerializeTables.
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: a removed Jobs table would leave dtJobs stale, so InitVars
        ' re-reads it.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' Builds a schema type whose content is an xs:any in this set's namespace, and makes sure
        ' the set's full schema is present in xs.
        Dim ds As clsDsJobs = New clsDsJobs()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' When xs already has schemas for the target namespace, each is written out and compared
        ' byte for byte with this set's schema, and a match means nothing is added.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext()
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    ' SetLength(0) reuses s2 for each candidate schema.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are compared first, then both streams advance while bytes match, so
                    ' ending at s1.Length means every byte was equal. Example: two 500-byte
                    ' schemas that differ at index 120 stop with s1.Position at 121, and the next
                    ' schema is tried.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' Both streams are closed on every exit, including the early Return of a match.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when no identical schema exists, so this set's schema is added to xs before the
        ' type is returned.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Handler shape for row change events, using the argument class defined with the typed row.
    ''' </summary>
    Public Delegate Sub JobsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbJobs.clsDtJobsRowChangeEventArgs)

End Class
