' Holds two one-column string tables in a DataSet subclass, and supplies typed row classes, event
' argument classes and delegates for each table. In each table the single column is a non-null
' key, guarded by a unique constraint flagged as primary key. When the constructors, Clone or
' ReadXmlSerializable rebuild the table collection, they then call InitVars so the cached table
' and column fields point at the objects actually held in Tables. The SchemaChanged handler does
' the same after a removal. The static schema-provider methods build an XML complex type and add
' the set's schema to an XmlSchemaSet, skipping the add when a schema already there serializes to
' the same bytes. Each typed table raises its own events after the base DataTable events, wrapping
' the row in a typed argument.
Option Strict Off
Option Explicit On

Namespace Common.Controls.NameBox
'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("NameBoxData"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class NameBoxData
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the table named "Title". InitVars must refresh it whenever Tables is
    ''' rebuilt, or the Title property would hand out a table that is no longer in the collection.
    ''' </summary>
    Private tableTitle As TitleDataTable
    
    ''' <summary>
    ''' Cached reference to the "TitleStrange" table, kept in step with Tables by InitVars in the
    ''' same way as tableTitle.
    ''' </summary>
    Private tableTitleStrange As TitleStrangeDataTable
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode. InitClass sets it again and Clone
    ''' copies it, because it lives only in this class's field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds an empty set with both tables. InitClass runs between BeginInit and EndInit so that
    ''' adding the tables and their constraints counts as one initialization step.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' The same handler is wired to both the table and the relation collections, and only after
        ' InitClass has added the tables. From then on, any later removal from either collection
        ' reruns InitVars.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Restores an instance from serialization info in one of two ways. Binary input has its tables
    ''' rebuilt by the base constructor. XML input carries its schema as a string and is rebuilt
    ''' here, before the row data is loaded.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' On the binary path each typed table's own deserialization constructor has already bound
        ' its column field, so InitVars(False) only rebinds the two table fields and skips the
        ' per-table rebind.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema text is read from the entry keyed "XmlSchema". It must exist before
        ' GetSerializationData below loads rows into it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With an included schema, the schema goes into a scratch DataSet first. Each known table
        ' found there is wrapped in a new typed table and added here. The set-level settings are
        ' then copied, and Merge supplies the columns, constraints and any further tables.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' A table is created only if the schema names it. If the schema lacks "Title", no
            ' typed table is added and InitVars later leaves tableTitle as Nothing.
            If (Not (ds.Tables("Title")) Is Nothing) Then
                MyBase.Tables.Add(New TitleDataTable(ds.Tables("Title")))
            End If
            If (Not (ds.Tables("TitleStrange")) Is Nothing) Then
                MyBase.Tables.Add(New TitleStrangeDataTable(ds.Tables("TitleStrange")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' The typed tables added above start without columns. Merge with
            ' MissingSchemaAction.Add gives them the scratch set's columns and constraints.
            ' Passing False means incoming values are not treated as changes to preserve.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' The parameterless InitVars passes True, so after the merge the column fields inside
            ' each table are rebound as well.
            Me.InitVars
        Else
            ' When the schema is not included in that form, the schema text is read directly into
            ' this set instead of through a scratch copy.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Rows are read only after the schema step above, so the data lands in tables that already
        ' have their columns.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the table additions made during restoration do not reach
        ' SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached field rather than looking the table up, so it is only as current as the
    ''' last InitVars call. It can be Nothing when the restored schema had no such table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Title() As TitleDataTable
        Get
            Return Me.tableTitle
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TitleStrange() As TitleStrangeDataTable
        Get
            Return Me.tableTitleStrange
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden so the mode is read and written through this class's own field. That field is
    ''' what Clone copies.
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
    ''' Shadowed only to change designer serialization visibility to Hidden. It returns the base
    ''' collection unchanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Rebuilds the fixed tables as the public constructor does, wrapped in BeginInit and EndInit,
    ''' but attaches no SchemaChanged handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Base Clone makes an instance of this type with the schema copied. InitVars then points the
    ''' clone's fields at its own tables, and the serialization mode is copied by hand because it
    ''' lives only in this class's field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As NameBoxData = CType(MyBase.Clone,NameBoxData)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps the designer from persisting Tables. The typed Title and TitleStrange
    ''' properties carry Content visibility instead, and their own ShouldSerialize methods also
    ''' return False.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reads this set from XML through the XmlSerializer path. With an included schema, the whole
    ''' document (schema and data) is read into a scratch DataSet and rebuilt as in the
    ''' deserialization constructor. Otherwise the XML is read directly into the existing typed
    ''' tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties Tables first. Without it, the typed tables added next would share
            ' names with the ones InitClass created, and DataTableCollection.Add rejects a
            ' duplicate name.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Title")) Is Nothing) Then
                MyBase.Tables.Add(New TitleDataTable(ds.Tables("Title")))
            End If
            If (Not (ds.Tables("TitleStrange")) Is Nothing) Then
                MyBase.Tables.Add(New TitleStrangeDataTable(ds.Tables("TitleStrange")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Here ds was filled with ReadXml, so Merge brings over rows as well as columns and
            ' constraints.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Reads into the tables that already exist, then rebinds the fields in case the read
            ' changed the collection.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Turns the set's current schema into an XmlSchema object by writing it to memory and parsing
    ''' it back. The schema-provider methods use this schema for their comparison and add.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required: after writing, the stream sits at its end, and the reader would
        ' find no content.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Rebinds both table fields and each table's column field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks each table up by name and casts it to its typed class. A missing table leaves the
    ''' field Nothing. A table of that name that is not the typed class makes the cast throw.
    ''' Passing False skips the column rebind for tables that have already bound their own columns.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTitle = CType(MyBase.Tables("Title"),TitleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTitle) Is Nothing) Then
                Me.tableTitle.InitVars
            End If
        End If
        Me.tableTitleStrange = CType(MyBase.Tables("TitleStrange"),TitleStrangeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTitleStrange) Is Nothing) Then
                Me.tableTitleStrange.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the set-level name, prefix, namespace, constraint enforcement and mode, then creates
    ''' and adds the two tables. Each field is assigned before its Add, so the properties work as
    ''' soon as the table is in the collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "NameBoxData"
        Me.Prefix = ""
        ' GetTypedDataSetSchema and both GetTypedTableSchema methods read this Namespace value
        ' from a fresh instance, so changing it changes the schemas they produce.
        Me.Namespace = "http://tempuri.org/Data.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTitle = New TitleDataTable()
        MyBase.Tables.Add(Me.tableTitle)
        Me.tableTitleStrange = New TitleStrangeDataTable()
        MyBase.Tables.Add(Me.tableTitleStrange)
    End Sub
    
    ''' <summary>
    ''' Returning False stops the designer from emitting code for the Title property, following the
    ''' ShouldSerialize-plus-property-name pattern the designer finds by name.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTitle() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTitleStrange() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only a Remove action triggers a rebind; additions and refreshes are ignored. For example,
    ''' removing the "Title" table makes InitVars set tableTitle to Nothing, so the Title property
    ''' stops returning the removed table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider named in the class's XmlSchemaProvider attribute. It builds a complex type
    ''' whose content is one wildcard element in the set's namespace. It then makes sure the set's
    ''' full schema is in xs, using a temporary instance to get both the namespace and the schema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As NameBoxData = New NameBoxData()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' The dedupe check runs only when xs already holds schemas for the same target namespace.
        ' s1 holds this set's schema bytes, and each existing schema is written to s2 and
        ' compared. Finding a match returns without adding anything.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' Truncating s2 before each write stops a shorter schema from keeping the tail
                    ' bytes of the previous candidate, which would skew both the length test and
                    ' the byte scan.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas of unequal length are skipped without a scan. For example, if s1 is
                    ' 500 bytes, a 480-byte candidate is passed over.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop body is empty; all the work is in the condition, where each
                        ' ReadByte advances both streams by one. If bytes differ at index 37, both
                        ' positions end at 38, so s1.Position does not equal 500 and the candidate
                        ' is not treated as a match.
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
        ' Reached when the namespace was absent or no candidate matched. The schema is added, and
        ' the same type object is returned in either case.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Handler type for the four row events of TitleDataTable. Its argument carries the typed row
    ''' and the DataRowAction.
    ''' </summary>
    Public Delegate Sub TitleRowChangeEventHandler(ByVal sender As Object, ByVal e As TitleRowChangeEvent)
    
    Public Delegate Sub TitleStrangeRowChangeEventHandler(ByVal sender As Object, ByVal e As TitleStrangeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TitleDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached reference to this table's only column. InitClass sets it, and InitVars rebinds it
        ''' by name after cloning or deserialization.
        ''' </summary>
        Private columnTitle As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' TableName is set before InitClass, so the table is already named when its column and
        ''' constraint are added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Title"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from a table read out of a schema; its columns arrive later
        ''' through Merge. CaseSensitive, Locale and Namespace are copied only where they differ
        ''' from the source table's DataSet, so otherwise they follow the set this table joins. The
        ''' source table must belong to a DataSet, because table.DataSet is dereferenced.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString text, so two culture objects with the same
            ' name count as equal.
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
        ''' The base constructor restores the columns from serialization info. InitVars then binds
        ''' columnTitle by name, which is why the set's binary path can skip the per-table rebind.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given position. The cast works because NewRowFromBuilder makes
        ''' every row a TitleRow. An out-of-range index throws from Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TitleRow
            Get
                Return CType(Me.Rows(index),TitleRow)
            End Get
        End Property
        
        Public Event TitleRowChanging As TitleRowChangeEventHandler
        
        Public Event TitleRowChanged As TitleRowChangeEventHandler
        
        Public Event TitleRowDeleting As TitleRowChangeEventHandler
        
        Public Event TitleRowDeleted As TitleRowChangeEventHandler
        
        ''' <summary>
        ''' The row should come from NewTitleRow on this table. The unique, non-null key still
        ''' applies when it is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTitleRow(ByVal row As TitleRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast holds. The one-element ItemArray
        ''' fills the single column by position. For example, calling AddTitleRow("A") twice makes
        ''' the second Rows.Add fail the unique constraint. A Nothing title is rejected by
        ''' AllowDBNull = False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTitleRow(ByVal Title As String) As TitleRow
            Dim rowTitleRow As TitleRow = CType(Me.NewRow,TitleRow)
            Dim columnValuesArray() As Object = New Object() {Title}
            rowTitleRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTitleRow)
            Return rowTitleRow
        End Function
        
        ''' <summary>
        ''' Rows.Find searches on the primary key that InitClass set up through the unique
        ''' constraint, and returns Nothing when no row matches. Matching follows the table's
        ''' CaseSensitive setting; when it is False, looking up "abc" finds a row stored as "ABC".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByTitle(ByVal Title As String) As TitleRow
            Return CType(Me.Rows.Find(New Object() {Title}),TitleRow)
        End Function
        
        ''' <summary>
        ''' Enumerates Rows directly, so For Each over the table yields TitleRow objects. Each one
        ''' can be cast without a check.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' InitVars points the clone's columnTitle at the column named "Title" in the clone itself.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TitleDataTable = CType(MyBase.Clone,TitleDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets the base DataTable create this typed class, not a plain DataTable, when it needs a
        ''' new instance of the same table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TitleDataTable()
        End Function
        
        ''' <summary>
        ''' Looks the column up by name. If no column named "Title" exists, the field becomes
        ''' Nothing, and TitleRow's property would fail when it reads it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTitle = MyBase.Columns("Title")
        End Sub
        
        ''' <summary>
        ''' Creates the string column, mapped as an XML element, and puts a unique constraint on it
        ''' with the primary-key flag set. That constraint makes FindByTitle work. The constraint
        ''' name "Constraint1" is also used in TitleStrangeDataTable, which is allowed because
        ''' constraint names are scoped to their table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnTitle = New Global.System.Data.DataColumn("Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitle)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnTitle}, true))
            Me.columnTitle.AllowDBNull = false
            Me.columnTitle.Unique = true
        End Sub
        
        ''' <summary>
        ''' Returns a detached row. It joins the table, and is checked against the key rules, only
        ''' when passed to AddTitleRow or Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTitleRow() As TitleRow
            Return CType(Me.NewRow,TitleRow)
        End Function
        
        ''' <summary>
        ''' Every row this table creates is a TitleRow. The casts in Item, AddTitleRow and the event
        ''' overrides depend on this.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TitleRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TitleRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, so the ordinary RowChanged event fires before the typed
        ''' one. The typed argument is built only when the event's backing delegate field has
        ''' subscribers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TitleRowChangedEvent) Is Nothing) Then
                RaiseEvent TitleRowChanged(Me, New TitleRowChangeEvent(CType(e.Row,TitleRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for the changing phase; it runs before the change is committed, after the
        ''' base RowChanging.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TitleRowChangingEvent) Is Nothing) Then
                RaiseEvent TitleRowChanging(Me, New TitleRowChangeEvent(CType(e.Row,TitleRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after a row has been deleted. The typed argument wraps the row that was passed
        ''' in.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TitleRowDeletedEvent) Is Nothing) Then
                RaiseEvent TitleRowDeleted(Me, New TitleRowChangeEvent(CType(e.Row,TitleRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a deletion proceeds, after the base RowDeleting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TitleRowDeletingEvent) Is Nothing) Then
                RaiseEvent TitleRowDeleting(Me, New TitleRowChangeEvent(CType(e.Row,TitleRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely, unlike Delete, which only
        ''' marks it as deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTitleRow(ByVal row As TitleRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for this table used on its own. The content sequence has two wildcards:
        ''' first, any number (zero to unbounded, with Decimal.MaxValue standing for unbounded) of
        ''' lax elements from the XML Schema namespace; second, one lax element from the diffgram
        ''' namespace. Fixed attributes record the set's namespace and the table type name. The
        ''' set's schema is then added to xs with the same byte-comparison dedupe as
        ''' GetTypedDataSetSchema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As NameBoxData = New NameBoxData()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' The fixed "namespace" attribute takes its value from a fresh NameBoxData, so it
            ' always equals the namespace set by InitClass.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TitleDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The schema added to xs is the whole set's schema, covering both tables, not just
            ' this table.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TitleStrangeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached reference to this table's only column. It is kept current in the same way as
        ''' columnTitle in TitleDataTable.
        ''' </summary>
        Private columnTitleStrange As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TitleStrange"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from a schema-read table, the same way TitleDataTable's
        ''' matching constructor does. The columns come later through Merge, and table.DataSet must
        ''' not be Nothing.
        ''' </summary>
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
        
        ''' <summary>
        ''' The base constructor restores the columns; InitVars then binds columnTitleStrange by
        ''' name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TitleStrangeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitleStrange
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TitleStrangeRow
            Get
                Return CType(Me.Rows(index),TitleStrangeRow)
            End Get
        End Property
        
        Public Event TitleStrangeRowChanging As TitleStrangeRowChangeEventHandler
        
        Public Event TitleStrangeRowChanged As TitleStrangeRowChangeEventHandler
        
        Public Event TitleStrangeRowDeleting As TitleStrangeRowChangeEventHandler
        
        Public Event TitleStrangeRowDeleted As TitleStrangeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTitleStrangeRow(ByVal row As TitleStrangeRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Adds a row holding the single value. A repeated or Nothing value breaks the unique,
        ''' non-null key, so Rows.Add rejects the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTitleStrangeRow(ByVal TitleStrange As String) As TitleStrangeRow
            Dim rowTitleStrangeRow As TitleStrangeRow = CType(Me.NewRow,TitleStrangeRow)
            Dim columnValuesArray() As Object = New Object() {TitleStrange}
            rowTitleStrangeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTitleStrangeRow)
            Return rowTitleStrangeRow
        End Function
        
        ''' <summary>
        ''' Looks the row up through the primary key. It returns Nothing when no row matches, and
        ''' matching follows CaseSensitive.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByTitleStrange(ByVal TitleStrange As String) As TitleStrangeRow
            Return CType(Me.Rows.Find(New Object() {TitleStrange}),TitleStrangeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' InitVars points the clone's column field at the clone's own column named "TitleStrange".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TitleStrangeDataTable = CType(MyBase.Clone,TitleStrangeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TitleStrangeDataTable()
        End Function
        
        ''' <summary>
        ''' If no column named "TitleStrange" exists, the field becomes Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTitleStrange = MyBase.Columns("TitleStrange")
        End Sub
        
        ''' <summary>
        ''' Creates the single string column and its primary-key unique constraint, then marks the
        ''' column non-null and unique, as TitleDataTable does for its column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnTitleStrange = New Global.System.Data.DataColumn("TitleStrange", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitleStrange)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnTitleStrange}, true))
            Me.columnTitleStrange.AllowDBNull = false
            Me.columnTitleStrange.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTitleStrangeRow() As TitleStrangeRow
            Return CType(Me.NewRow,TitleStrangeRow)
        End Function
        
        ''' <summary>
        ''' Every row created here is a TitleStrangeRow, which the casts in Item, the Add method and
        ''' the event overrides depend on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TitleStrangeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TitleStrangeRow)
        End Function
        
        ''' <summary>
        ''' The base event fires first; the typed argument is allocated only when there are
        ''' subscribers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TitleStrangeRowChangedEvent) Is Nothing) Then
                RaiseEvent TitleStrangeRowChanged(Me, New TitleStrangeRowChangeEvent(CType(e.Row,TitleStrangeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TitleStrangeRowChangingEvent) Is Nothing) Then
                RaiseEvent TitleStrangeRowChanging(Me, New TitleStrangeRowChangeEvent(CType(e.Row,TitleStrangeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TitleStrangeRowDeletedEvent) Is Nothing) Then
                RaiseEvent TitleStrangeRowDeleted(Me, New TitleStrangeRowChangeEvent(CType(e.Row,TitleStrangeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TitleStrangeRowDeletingEvent) Is Nothing) Then
                RaiseEvent TitleStrangeRowDeleting(Me, New TitleStrangeRowChangeEvent(CType(e.Row,TitleStrangeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row outright instead of marking it deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTitleStrangeRow(ByVal row As TitleStrangeRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Builds the same two-wildcard content type as TitleDataTable's provider, differing only
        ''' in the fixed table type name. It adds the set's full schema to xs unless a schema that
        ''' compares equal byte by byte is already there.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As NameBoxData = New NameBoxData()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TitleStrangeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
    Public Class TitleRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed owner, cast once in the constructor, so the property needs no cast to reach its
        ''' column.
        ''' </summary>
        Private tableTitle As TitleDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTitle = CType(Me.Table,TitleDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Title() As String
            Get
                ' Reads through the owning table's cached column. On a new row whose value was
                ' never set, the stored DBNull cannot be converted to String, so the getter
                ' throws.
                Return CType(Me(Me.tableTitle.TitleColumn),String)
            End Get
            Set
                Me(Me.tableTitle.TitleColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TitleStrangeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed owner, cast once in the constructor so the property can reach TitleStrangeColumn
        ''' directly.
        ''' </summary>
        Private tableTitleStrange As TitleStrangeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTitleStrange = CType(Me.Table,TitleStrangeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TitleStrange() As String
            Get
                ' Throws if the stored value is DBNull, for example on a new row whose value was
                ' never set.
                Return CType(Me(Me.tableTitleStrange.TitleStrangeColumn),String)
            End Get
            Set
                Me(Me.tableTitleStrange.TitleStrangeColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TitleRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row that was changed, exactly as the table passed it when raising the event.
        ''' </summary>
        Private eventRow As TitleRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Captures the row and action at raise time. Neither can be changed afterwards, because
        ''' both properties are read-only.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TitleRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TitleRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TitleStrangeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row that was changed, exactly as the table passed it when raising the event.
        ''' </summary>
        Private eventRow As TitleStrangeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Captures the row and action at raise time, and exposes them through read-only properties
        ''' only.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TitleStrangeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TitleStrangeRow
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
End Namespace
