''' <summary>
''' A typed DataSet that holds one table named "PaintOptions", of type
''' clsDbPaintOptions.clsDtPaintOptions, and keeps a direct reference to it in dtPaintOptions. The
''' default constructor builds the schema through InitClass. The serialization constructor and
''' ReadXmlSerializable rebuild the table either from an embedded schema or from the stream, then
''' call InitVars to point the field at whatever table now carries that name. SchemaChanged re-runs
''' InitVars when a table or relation is removed, so the field is looked up again after removals.
''' GetTypedDataSetSchema publishes the schema into an XmlSchemaSet, skipping it when a
''' byte-identical schema already exists for the same target namespace.
''' </summary>
Friend Class clsDsPaintOptions
    Inherits System.Data.DataSet
    
    ''' <summary>
    ''' Set by InitClass and InitVars; it is Nothing whenever no table named "PaintOptions" is
    ''' present.
    ''' </summary>
    Private dtPaintOptions As clsDbPaintOptions.clsDtPaintOptions
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode; InitClass sets it to IncludeSchema
    ''' again.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' Handlers are attached after InitClass has added the table, and SchemaChanged reacts only
        ' to removals, so the initial add triggers no refresh.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing false keeps the base from building the schema itself; the branches below do that
        ' work.
        MyBase.New(info, context, false)
        ' On the binary path the base has already restored the tables, so InitVars(false) only
        ' re-points the field without initializing the table's own members.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' On the XML path the schema arrives as a string stored under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)),String)
        ' With IncludeSchema the schema is parsed into a plain DataSet first, so the PaintOptions
        ' table can be wrapped in the typed table class before the rest is merged in.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("PaintOptions")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbPaintOptions.clsDtPaintOptions(ds.Tables("PaintOptions")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add brings in any other tables from the schema that the typed
            ' class does not declare.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' In the other mode the schema is read straight into this instance, and the typed
            ' table is not wrapped here.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data after the schema is in place; the tables must exist first.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PaintOptions() As clsDbPaintOptions.clsDtPaintOptions
        Get
            Return Me.dtPaintOptions
        End Get
    End Property
    
    <System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization; it returns the base
    ''' collection unchanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        ' InitVars runs on the clone so its field refers to the clone's own PaintOptions table;
        ' the serialization mode is copied explicitly.
        Dim cln As clsDsPaintOptions = CType(MyBase.Clone,clsDsPaintOptions)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning false for tables and relations stops the designer from serializing them as
    ''' content.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        ' Reset clears the current contents before the XML is loaded, so the read replaces the
        ' data instead of adding to it.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("PaintOptions")) Is Nothing) Then
                MyBase.Tables.Add(New clsDbPaintOptions.clsDtPaintOptions(ds.Tables("PaintOptions")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' The schema is written to memory and parsed back into an XmlSchema object; the stream is
        ' rewound first, or the reader would start at the end and find nothing.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType throws if a table named "PaintOptions" exists but is not the typed class; if there
        ' is no such table, the field becomes Nothing.
        Me.dtPaintOptions = CType(MyBase.Tables("PaintOptions"),clsDbPaintOptions.clsDtPaintOptions)
        ' The table's own InitVars is skipped when initTable is False, as on the binary
        ' deserialization path.
        If (initTable = true) Then
            If (Not (Me.dtPaintOptions) Is Nothing) Then
                Me.dtPaintOptions.InitVars
            End If
        End If
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub InitClass()
        ' Fixes the dataset name and namespace that GetTypedDataSetSchema later uses as its target
        ' namespace, and adds a fresh empty typed table.
        Me.DataSetName = "PaintOptions"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/PaintOptions.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.dtPaintOptions = New clsDbPaintOptions.clsDtPaintOptions()
        MyBase.Tables.Add(Me.dtPaintOptions)
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Function ShouldSerializePaintOptions() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Add and Refresh actions are ignored; only a removal can leave the cached field stale.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance supplies the namespace and schema. The returned type is a sequence
        ' holding a single xs:any element in that namespace.
        Dim ds As clsDsPaintOptions = New clsDsPaintOptions()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Each schema already registered under the same target namespace is serialized and
        ' compared with this one byte for byte; a match means the schema is already present.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try 
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                    ' s2 is emptied and reused for each candidate schema, while s1 keeps this
                    ' dataset's schema.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Comparing lengths first skips the byte loop. For example, with both streams
                    ' 120 bytes long, the loop stops at the first differing byte, leaving Position
                    ' below 120; only a full match reaches 120 and returns early.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no identical schema was found, including when the namespace was absent from
        ' the set.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature for handlers of row-change events carrying clsDtPaintOptionsRowChangeEventArgs.
    ''' </summary>
    Public Delegate Sub PaintOptionsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDbPaintOptions.clsDtPaintOptionsRowChangeEventArgs)
    
End Class
