' A strongly typed DataSet that holds one table of five string columns, with its typed table, row
' and event-argument classes nested inside it. The outer class builds its schema in InitClass and
' keeps a field pointing at the table. InitVars refreshes that field after deserialization,
' cloning, XML reading and any table or relation removal, because every typed accessor reads
' through it. The nested table keeps the same kind of fields for its columns, creates VersionRow
' objects for every new row and raises typed events from the base row events. Both schema-provider
' methods add the set's schema to an XmlSchemaSet unless a byte-identical copy is already there.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("sys"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class sys
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the table named "Version" in Tables. InitVars reassigns it, so it is
    ''' Nothing whenever no table of that name is present.
    ''' </summary>
    Private tableVersion As VersionDataTable
    
    ''' <summary>
    ''' Backing field for the SchemaSerializationMode override. It starts as IncludeSchema, and
    ''' InitClass sets the same value again.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit/EndInit keep the set in initialization state while InitClass adds the table
        ' and sets its properties.
        Me.BeginInit
        Me.InitClass
        ' One handler instance serves both collections. It is attached only after InitClass, and
        ' SchemaChanged acts only on removals.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The final False is the base constructor's constructSchema argument, so the base builds
        ' no schema and this constructor does it instead.
        MyBase.New(info, context, false)
        ' In binary form the base has already restored the tables. Only the set-level field is
        ' rebound here: InitVars(False) skips the table's InitVars, because the table's own
        ' deserialization constructor already binds its columns.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema arrives as an XML string stored under the key "XmlSchema".
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is read into a scratch DataSet. The Version table is then
        ' re-created as the typed class, so later rows are built by its NewRowFromBuilder, and
        ' everything else is copied over by the Merge below.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Version")) Is Nothing) Then
                ' This constructor copies only name, case sensitivity, locale, namespace, prefix
                ' and capacity. The columns arrive through the Merge below, which matches the
                ' table by name and adds missing columns because of MissingSchemaAction.Add.
                MyBase.Tables.Add(New VersionDataTable(ds.Tables("Version")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges is False, and MissingSchemaAction.Add lets the merge add any tables,
            ' columns and relations that this set does not yet have.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Runs after the merge so the column fields of the typed table bind to the columns the
            ' merge just added.
            Me.InitVars
        Else
            ' Any other mode reads the schema straight into this set without the scratch copy.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only now, after the schema exists to receive it.
        Me.GetSerializationData(info, context)
        ' The removal handlers are attached last, once loading is finished.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached field, which can be Nothing if the table was removed or was absent from a
    ''' deserialized schema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Version() As VersionDataTable
        Get
            Return Me.tableVersion
        End Get
    End Property
    
    ''' <summary>
    ''' The mode is kept in this class's own field, which is why Clone copies it to the new instance
    ''' by hand.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base collection only to hide it from designer serialization. It returns the same
    ''' base collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Hidden from designer serialization in the same way as Tables. It returns the base relations
    ''' unchanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Repeats the schema build of the default constructor inside BeginInit/EndInit.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The copy's field is rebound to the copy's own tables, and the mode is copied because it
    ''' lives in a field rather than in base state.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As sys = CType(MyBase.Clone,sys)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Following the ShouldSerialize naming pattern, returning False keeps Tables from being
    ''' persisted as designer content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Returns False for the same reason as ShouldSerializeTables, keeping Relations out of
    ''' designer content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reads this set from XML. The schema mode detected in the reader chooses between rebuilding
    ''' through a scratch set and reading in place.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes every table and relation. Each removal fires SchemaChanged, which sets
            ' tableVersion to Nothing until the table is rebuilt below.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ' ReadXml fills the scratch set with both schema and data. As in the deserialization
            ' constructor, the Version table is then re-created as the typed class and the rest is
            ' merged.
            ds.ReadXml(reader)
            If (Not (ds.Tables("Version")) Is Nothing) Then
                MyBase.Tables.Add(New VersionDataTable(ds.Tables("Version")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Reads schema and data into this set as it stands, then rebinds the fields to
            ' whatever tables now exist.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Writes the schema into memory and parses it back, producing an XmlSchema object for the
    ''' schema-provider methods.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream; without this the reader would start at the end and parse nothing.
        stream.Position = CType(0,Long)
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Shorthand that rebinds the set-level field and then the table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup gives Nothing when the table is absent. A table of that name that is not a
        ' VersionDataTable makes the cast throw InvalidCastException.
        Me.tableVersion = CType(MyBase.Tables("Version"),VersionDataTable)
        ' False skips rebinding the columns, for the binary path, where the table's own
        ' constructor has already done it.
        If (initTable = true) Then
            If (Not (Me.tableVersion) Is Nothing) Then
                Me.tableVersion.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Defines the set from scratch: its name, namespace, enforced constraints and the single typed
    ''' table, which is stored in the field and added to Tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "sys"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/sys.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableVersion = New VersionDataTable
        MyBase.Tables.Add(Me.tableVersion)
    End Sub
    
    ''' <summary>
    ''' Private ShouldSerialize method found by name for the Version property. It keeps the table
    ''' out of designer-persisted content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeVersion() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Handles both Tables and Relations changes. Only removals matter: they can leave tableVersion
    ''' pointing at a table that is no longer in the set, and InitVars then resets it to the current
    ''' table of that name or to Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider named in this class's XmlSchemaProvider attribute. It returns a type whose
    ''' content is any element from the set's namespace, and it makes sure the set's full schema is
    ''' in xs.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As sys = New sys
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Deduplicates by content. The set's schema and each schema already in xs under the same
        ' target namespace are written to bytes and compared, and an exact match returns without
        ' adding anything.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' SetLength(0) empties s2 before each candidate is written, so bytes from an
                    ' earlier, longer schema cannot remain.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Equal length is checked first, so the byte comparison runs only for
                    ' candidates that could match.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Stops at the end of s1 or after the first byte that differs. With
                        ' 100-byte streams that first differ at the 40th byte, Position stops at
                        ' 40, not 100, and there is no match. If all bytes agree, Position reaches
                        ' 100 and the match is reported.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Closes both streams on every exit, including the early Return inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no schema has this namespace or none is byte-identical, so the set's schema
        ' is added.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Typed signature used by the four row events of VersionDataTable, carrying a
    ''' VersionRowChangeEvent.
    ''' </summary>
    Public Delegate Sub VersionRowChangeEventHandler(ByVal sender As Object, ByVal e As VersionRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class VersionDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields, set by InitClass for a table built from scratch and by InitVars for a
        ''' table whose columns came from a schema, merge, clone or deserialization.
        ''' </summary>
        Private columnServer_Version As Global.System.Data.DataColumn
        
        Private columnClient_Version As Global.System.Data.DataColumn
        
        Private columnDataDB_Version As Global.System.Data.DataColumn
        
        Private columnFileDB_Version As Global.System.Data.DataColumn
        
        Private columnDate_Version As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Version"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base restores the columns from the serialized data, and InitVars then binds the
            ' fields to them.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Server_VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServer_Version
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Client_VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClient_Version
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataDB_VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDB_Version
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FileDB_VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFileDB_Version
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Date_VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDate_Version
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every entry in Rows, which includes rows marked Deleted until changes are
        ''' accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at index to VersionRow. The cast holds because NewRowFromBuilder creates
        ''' every row, and an index outside the range of Rows fails there.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As VersionRow
            Get
                Return CType(Me.Rows(index),VersionRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four events are raised from the On* overrides below, each after the base method has
        ''' run.
        ''' </summary>
        Public Event VersionRowChanging As VersionRowChangeEventHandler
        
        Public Event VersionRowChanged As VersionRowChangeEventHandler
        
        Public Event VersionRowDeleting As VersionRowChangeEventHandler
        
        Public Event VersionRowDeleted As VersionRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddVersionRow(ByVal row As VersionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddVersionRow(ByVal Server_Version As String, ByVal Client_Version As String, ByVal DataDB_Version As String, ByVal FileDB_Version As String, ByVal Date_Version As String) As VersionRow
            ' Values are assigned by position, so their order must match the column order in
            ' InitClass: Server, Client, DataDB, FileDB, Date. A Nothing element takes the column
            ' default, which is DBNull here.
            Dim rowVersionRow As VersionRow = CType(Me.NewRow,VersionRow)
            Dim columnValuesArray() As Object = New Object() {Server_Version, Client_Version, DataDB_Version, FileDB_Version, Date_Version}
            rowVersionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowVersionRow)
            Return rowVersionRow
        End Function
        
        ''' <summary>
        ''' Lets the table be enumerated directly. The items are the rows, typed as Object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The copy is rebound to its own columns; otherwise its fields would stay Nothing or refer
        ''' to this table's columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As VersionDataTable = CType(MyBase.Clone,VersionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Gives the base class a typed instance when it makes new tables, for example during
        ''' Clone.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New VersionDataTable
        End Function
        
        ''' <summary>
        ''' Looks each column up by name, leaving a field Nothing when its column is missing, and
        ''' accessors that use that field will then fail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnServer_Version = MyBase.Columns("Server_Version")
            Me.columnClient_Version = MyBase.Columns("Client_Version")
            Me.columnDataDB_Version = MyBase.Columns("DataDB_Version")
            Me.columnFileDB_Version = MyBase.Columns("FileDB_Version")
            Me.columnDate_Version = MyBase.Columns("Date_Version")
        End Sub
        
        ''' <summary>
        ''' Five String columns with no expression, each written as an XML element. The order of the
        ''' Add calls sets the positions used by AddVersionRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnServer_Version = New Global.System.Data.DataColumn("Server_Version", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServer_Version)
            Me.columnClient_Version = New Global.System.Data.DataColumn("Client_Version", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClient_Version)
            Me.columnDataDB_Version = New Global.System.Data.DataColumn("DataDB_Version", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDB_Version)
            Me.columnFileDB_Version = New Global.System.Data.DataColumn("FileDB_Version", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFileDB_Version)
            Me.columnDate_Version = New Global.System.Data.DataColumn("Date_Version", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDate_Version)
        End Sub
        
        ''' <summary>
        ''' The new row is detached: it joins the table only through AddVersionRow or Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewVersionRow() As VersionRow
            Return CType(Me.NewRow,VersionRow)
        End Function
        
        ''' <summary>
        ''' Makes every row this table creates a VersionRow, which the casts in Item and the event
        ''' overrides depend on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New VersionRow(builder)
        End Function
        
        ''' <summary>
        ''' Reports VersionRow as the row type, matching NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(VersionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent VersionRowChanged(Me, New VersionRowChangeEvent(CType(e.Row,VersionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent VersionRowChanging(Me, New VersionRowChangeEvent(CType(e.Row,VersionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent VersionRowDeleted(Me, New VersionRowChangeEvent(CType(e.Row,VersionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent VersionRowDeleting(Me, New VersionRowChangeEvent(CType(e.Row,VersionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveVersionRow(ByVal row As VersionRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for the table alone. The type holds a sequence of any number of XML
        ''' Schema elements followed by exactly one diffgram element, both processed laxly, plus two
        ''' fixed attributes naming the set's namespace and this table type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As sys = New sys
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue marks the first wildcard as unbounded; the second keeps the default
            ' maximum of one.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "VersionDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The same byte-for-byte check as GetTypedDataSetSchema stops the set's schema being
            ' added to xs twice.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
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
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class VersionRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning table, cast once here so each accessor reaches its column object through a
        ''' field.
        ''' </summary>
        Private tableVersion As VersionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is set by the base constructor from the builder, and the builder comes from
            ' this table's NewRowFromBuilder.
            Me.tableVersion = CType(Me.Table,VersionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Server_Version() As String
            Get
                ' A DBNull value fails the String cast with InvalidCastException, which is
                ' rethrown as StrongTypingException. Check IsServer_VersionNull first when the
                ' column may be empty.
                Try 
                    Return CType(Me(Me.tableVersion.Server_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Server_Version' in table 'Version' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVersion.Server_VersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Client_Version() As String
            Get
                ' Same rule as Server_Version: DBNull raises StrongTypingException, so test
                ' IsClient_VersionNull before reading.
                Try 
                    Return CType(Me(Me.tableVersion.Client_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Client_Version' in table 'Version' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVersion.Client_VersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataDB_Version() As String
            Get
                ' DBNull raises StrongTypingException here; IsDataDB_VersionNull is the safe test
                ' before reading.
                Try 
                    Return CType(Me(Me.tableVersion.DataDB_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDB_Version' in table 'Version' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVersion.DataDB_VersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FileDB_Version() As String
            Get
                ' DBNull raises StrongTypingException here; IsFileDB_VersionNull tells whether a
                ' read will succeed.
                Try 
                    Return CType(Me(Me.tableVersion.FileDB_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FileDB_Version' in table 'Version' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVersion.FileDB_VersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Date_Version() As String
            Get
                ' The column holds text, not a date type. DBNull raises StrongTypingException, so
                ' test IsDate_VersionNull first.
                Try 
                    Return CType(Me(Me.tableVersion.Date_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date_Version' in table 'Version' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVersion.Date_VersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsServer_VersionNull() As Boolean
            ' True when the stored value is DBNull, which is also the state of a new row whose
            ' column was never set.
            Return Me.IsNull(Me.tableVersion.Server_VersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetServer_VersionNull()
            ' Stores DBNull, after which the Server_Version getter throws until a string is
            ' assigned.
            Me(Me.tableVersion.Server_VersionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClient_VersionNull() As Boolean
            ' True when Client_Version holds DBNull, which means its getter would throw.
            Return Me.IsNull(Me.tableVersion.Client_VersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClient_VersionNull()
            ' Stores DBNull, the only way to empty the column through the typed API.
            Me(Me.tableVersion.Client_VersionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataDB_VersionNull() As Boolean
            ' True when DataDB_Version holds DBNull, which means its getter would throw.
            Return Me.IsNull(Me.tableVersion.DataDB_VersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataDB_VersionNull()
            ' Stores DBNull in DataDB_Version.
            Me(Me.tableVersion.DataDB_VersionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFileDB_VersionNull() As Boolean
            ' True when FileDB_Version holds DBNull, which means its getter would throw.
            Return Me.IsNull(Me.tableVersion.FileDB_VersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFileDB_VersionNull()
            ' Stores DBNull in FileDB_Version.
            Me(Me.tableVersion.FileDB_VersionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDate_VersionNull() As Boolean
            ' True when Date_Version holds DBNull, which means its getter would throw.
            Return Me.IsNull(Me.tableVersion.Date_VersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDate_VersionNull()
            ' Stores DBNull in Date_Version.
            Me(Me.tableVersion.Date_VersionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class VersionRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Both fields are set once in the constructor and exposed read-only, carrying the typed
        ''' row and the DataRowAction of the base event.
        ''' </summary>
        Private eventRow As VersionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As VersionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As VersionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
