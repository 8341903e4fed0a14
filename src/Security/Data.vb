' Holds one in-memory table of user rows, each with a 64-bit ID column and a string Username
' column, along with typed row and event-argument classes. Data builds that table in InitClass and
' caches it in tableSecurity_User. Whenever the table collection is rebuilt by deserialization,
' Clone, ReadXml or a removal, InitVars must run again so the cached table and its cached columns
' match what is really in Tables. Security_UserDataTable creates typed rows through
' NewRowFromBuilder and re-raises the base row events as typed events. The two shared
' schema-provider functions publish the dataset's XSD into an XmlSchemaSet and skip the add when a
' matching schema is already there.
Option Strict Off
Option Explicit On

Namespace Security
'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Data"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class Data
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the entry named "Security_User" in Tables. InitVars reassigns it, and it
    ''' becomes Nothing when no table of that name is present.
    ''' </summary>
    Private tableSecurity_User As Security_UserDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema. The serialization constructor and ReadXmlSerializable both branch
    ''' on the mode they detect in the incoming data.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' BeginInit and EndInit bracket InitClass so the table and its columns are set up as one
    ''' initialization. The handlers attached afterwards re-run InitVars when a table or relation is
    ''' later removed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' A single handler instance serves both collections, so removing a relation also re-binds
        ' the cached table.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Passing False to the base constructor stops it from building the schema itself; this
    ''' constructor does that work on each branch below.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' For binary serialization the base has already restored the tables. InitVars(False)
        ' therefore only re-binds the cached table, and the table's own serialization constructor
        ' binds its columns.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the XML form, the schema arrives as a string stored under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is loaded into a scratch DataSet first. The typed table
        ' is then rebuilt from it, the dataset-level settings are copied, and Merge with
        ' MissingSchemaAction.Add brings in the columns and any other tables.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the schema has no Security_User table, no typed table is added, and InitVars
            ' later leaves the cached field as Nothing.
            If (Not (ds.Tables("Security_User")) Is Nothing) Then
                ' The copy constructor copies only table-level settings and no columns. The
                ' columns are added by the Merge call below because MissingSchemaAction is Add.
                MyBase.Tables.Add(New Security_UserDataTable(ds.Tables("Security_User")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' The parameterless overload also re-binds the table's column fields, which are still
            ' Nothing after the copy constructor because it skips InitClass.
            Me.InitVars
        Else
            ' Without an included schema, the schema text is read straight into this dataset and
            ' no scratch copy is used.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists, so the values have columns to land in.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached field rather than looking the table up, so it shows Nothing after the
    ''' table has been removed or was missing from a loaded schema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Security_User() As Security_UserDataTable
        Get
            Return Me.tableSecurity_User
        End Get
    End Property
    
    ''' <summary>
    ''' The value is kept in a private field so that Clone can copy it to the new instance.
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
    ''' Shadows the base property only to hide it from designer serialization. It returns the same
    ''' base collection.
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
    ''' Rebuilds the table through the same InitClass used by the default constructor, inside a
    ''' BeginInit/EndInit pair.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' After the base copies the schema into a new Data instance, InitVars points the clone's
    ''' cached table and columns at the clone's own tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Data = CType(MyBase.Clone,Data)
        cln.InitVars
        ' The mode is copied explicitly so the clone serializes the same way as the original.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False tells designer serialization to skip the Tables collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Returning False likewise keeps the Relations collection out of designer serialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reads the XML used by IXmlSerializable. With an included schema it follows the same
    ''' scratch-DataSet, copy-settings and Merge sequence as the serialization constructor;
    ''' otherwise it reads directly and then re-binds.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the current tables and relations so the merge starts from an empty
            ' dataset.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The scratch DataSet reads both schema and data, so after the merge the rows come
            ' from it.
            ds.ReadXml(reader)
            If (Not (ds.Tables("Security_User")) Is Nothing) Then
                MyBase.Tables.Add(New Security_UserDataTable(ds.Tables("Security_User")))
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
            Me.ReadXml(reader)
            ' ReadXml can replace the tables, so the cached field and column fields are re-bound
            ' afterwards.
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Serializes this dataset's XSD into memory and parses it back as an XmlSchema object.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The write leaves the stream positioned at its end, so it is rewound; otherwise the
        ' reader would start at the end and find nothing.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Re-binds both the cached table and that table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' The CType fails with InvalidCastException if a table named "Security_User" exists but is not
    ''' a Security_UserDataTable. When no table of that name exists, the lookup yields Nothing and
    ''' so does the field. Passing False skips re-binding the columns.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableSecurity_User = CType(MyBase.Tables("Security_User"),Security_UserDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSecurity_User) Is Nothing) Then
                Me.tableSecurity_User.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the dataset identity and then creates the one table. The field is assigned before the
    ''' Add so it already refers to the table once it is in the collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "Data"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Data.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSecurity_User = New Security_UserDataTable()
        MyBase.Tables.Add(Me.tableSecurity_User)
    End Sub
    
    ''' <summary>
    ''' By the ShouldSerialize naming convention, returning False keeps designer serialization from
    ''' persisting the Security_User property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSecurity_User() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only removals matter, because they can leave the cached field pointing at a detached table.
    ''' For example, after Tables.Remove("Security_User"), InitVars sets the field to Nothing and
    ''' the Security_User property returns Nothing. Adds and other actions are ignored.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Named by the XmlSchemaProvider attribute on Data. It returns a complex type whose content is
    ''' any element in the dataset's namespace, and it registers the dataset's schema in xs unless
    ''' the comparison below finds an existing one.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As Data = New Data()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas already registered under the same target namespace are compared against the
        ' dataset's own schema.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' s2 is emptied and reused for each candidate schema, while s1 keeps the
                    ' dataset's schema for the whole loop.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Candidates of a different serialized length are rejected without a
                    ' byte-by-byte scan.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Advances both streams a byte at a time while the bytes read are equal.
                        ' The loop stops at the first unequal pair or when s1 reaches its end.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 is treated as a match, so the type is returned
                        ' without adding the schema again.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Runs on every exit, including the early Return inside the loop, so both streams
                ' are closed.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when xs had no schema for the namespace or the loop found no match.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature for the typed row events. The second argument carries the typed row and the
    ''' DataRowAction.
    ''' </summary>
    Public Delegate Sub Security_UserRowChangeEventHandler(ByVal sender As Object, ByVal e As Security_UserRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class Security_UserDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached column set by InitClass or InitVars. Every Security_UserRow property reads and
        ''' writes through it.
        ''' </summary>
        Private columnID As Global.System.Data.DataColumn
        
        Private columnUsername As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The table name is set before InitClass adds the ID and Username columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Security_User"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only table-level settings, with no columns or rows. CaseSensitive, Locale and
        ''' Namespace are copied only where the source differs from its own DataSet; otherwise this
        ''' table inherits them from the dataset it joins. The source table must belong to a
        ''' DataSet, or table.DataSet is Nothing when it is read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names rather than by reference.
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
        ''' The base restores the columns from the stream, and InitVars then binds the cached column
        ''' fields to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsername
            End Get
        End Property
        
        ''' <summary>
        ''' Equal to Rows.Count, so rows marked Deleted but not yet accepted are still counted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given index. An index out of range throws from the Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Security_UserRow
            Get
                Return CType(Me.Rows(index),Security_UserRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Each of these four events is raised only after the base handler for the same event has
        ''' run, and only when it has subscribers.
        ''' </summary>
        Public Event Security_UserRowChanging As Security_UserRowChangeEventHandler
        
        Public Event Security_UserRowChanged As Security_UserRowChangeEventHandler
        
        Public Event Security_UserRowDeleting As Security_UserRowChangeEventHandler
        
        Public Event Security_UserRowDeleted As Security_UserRowChangeEventHandler
        
        ''' <summary>
        ''' The row should come from NewSecurity_UserRow on this table, because a row built for
        ''' another table is rejected by Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSecurity_UserRow(ByVal row As Security_UserRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' ItemArray assigns values by column position, so {ID, Username} relies on the column
        ''' order created in InitClass. For example, calling it with 7 and "anna" gives a row whose
        ''' ID is 7 and whose Username is "anna", already added to the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSecurity_UserRow(ByVal ID As Long, ByVal Username As String) As Security_UserRow
            Dim rowSecurity_UserRow As Security_UserRow = CType(Me.NewRow,Security_UserRow)
            Dim columnValuesArray() As Object = New Object() {ID, Username}
            rowSecurity_UserRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSecurity_UserRow)
            Return rowSecurity_UserRow
        End Function
        
        ''' <summary>
        ''' Enumerates the base Rows collection, so each item is a DataRow that can be cast to
        ''' Security_UserRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Re-binds the clone's column fields to the clone's own columns, since the base copy does
        ''' not set them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Security_UserDataTable = CType(MyBase.Clone,Security_UserDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base calls this when it needs a fresh instance, which keeps copies of this table
        ''' typed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Security_UserDataTable()
        End Function
        
        ''' <summary>
        ''' Looks the columns up by name, so a schema missing either column leaves that field as
        ''' Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnUsername = MyBase.Columns("Username")
        End Sub
        
        ''' <summary>
        ''' The order of the two Adds fixes the column positions that AddSecurity_UserRow relies on:
        ''' ID comes first and Username second.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnUsername = New Global.System.Data.DataColumn("Username", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsername)
        End Sub
        
        ''' <summary>
        ''' Returns a detached row; it joins the table only when passed to AddSecurity_UserRow or
        ''' Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSecurity_UserRow() As Security_UserRow
            Return CType(Me.NewRow,Security_UserRow)
        End Function
        
        ''' <summary>
        ''' Because this returns a Security_UserRow, every NewRow call produces one, which keeps the
        ''' casts in Item, AddSecurity_UserRow and NewSecurity_UserRow valid.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Security_UserRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Security_UserRow)
        End Function
        
        ''' <summary>
        ''' Security_UserRowChangedEvent is the hidden backing field Visual Basic creates for the
        ''' event, so the check skips building the event argument when nobody is listening.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Security_UserRowChangedEvent) Is Nothing) Then
                RaiseEvent Security_UserRowChanged(Me, New Security_UserRowChangeEvent(CType(e.Row,Security_UserRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a change is committed, after the base handler has run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Security_UserRowChangingEvent) Is Nothing) Then
                RaiseEvent Security_UserRowChanging(Me, New Security_UserRowChangeEvent(CType(e.Row,Security_UserRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after a row has been deleted, following the base handler.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Security_UserRowDeletedEvent) Is Nothing) Then
                RaiseEvent Security_UserRowDeleted(Me, New Security_UserRowChangeEvent(CType(e.Row,Security_UserRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a row is deleted, following the base handler.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Security_UserRowDeletingEvent) Is Nothing) Then
                RaiseEvent Security_UserRowDeleting(Me, New Security_UserRowChangeEvent(CType(e.Row,Security_UserRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely instead of marking it Deleted,
        ''' so the change is not tracked for a later update.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSecurity_UserRow(ByVal row As Security_UserRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Describes the table's XML as any number of XML Schema elements, which may be absent,
        ''' followed by exactly one diffgram element, both processed laxly. Two fixed attributes
        ''' name the dataset namespace and the table type. The dataset's schema is then registered
        ''' in xs by the same comparison as GetTypedDataSetSchema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A throwaway Data instance supplies the namespace and the schema to register.
            Dim ds As Data = New Data()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue as MaxOccurs leaves the number of schema elements unbounded.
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
            attribute2.FixedValue = "Security_UserDataTable"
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
    Public Class Security_UserRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning table, cast once at construction, so each property can reach the cached
        ''' column fields without a lookup.
        ''' </summary>
        Private tableSecurity_User As Security_UserDataTable
        
        ''' <summary>
        ''' Rows are created only through the table's NewRow, which calls NewRowFromBuilder, so
        ''' Me.Table is always a Security_UserDataTable here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSecurity_User = CType(Me.Table,Security_UserDataTable)
        End Sub
        
        ''' <summary>
        ''' A DBNull value makes the cast to Long fail with InvalidCastException, which is rethrown
        ''' as a StrongTypingException naming the column. Callers should check IsIDNull before
        ''' reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSecurity_User.IDColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ID' nella tabella 'Security_User' è DBNull.", e)
                End Try
            End Get
            Set
                ' The DataRow indexer converts and validates the value against the column's Long
                ' type.
                Me(Me.tableSecurity_User.IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' As with ID, a DBNull value surfaces as a StrongTypingException, so callers should check
        ''' IsUsernameNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Username() As String
            Get
                Try 
                    Return CType(Me(Me.tableSecurity_User.UsernameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Username' nella tabella 'Security_User' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSecurity_User.UsernameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            ' The only way to test for a missing ID without catching an exception from the
            ' property.
            Return Me.IsNull(Me.tableSecurity_User.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            ' The typed ID property cannot accept DBNull, so it is stored through the indexer
            ' here.
            Me(Me.tableSecurity_User.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUsernameNull() As Boolean
            ' The way to test for a missing Username without catching an exception.
            Return Me.IsNull(Me.tableSecurity_User.UsernameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUsernameNull()
            ' Stores DBNull through the indexer, because the String property would store a value,
            ' not a null marker.
            Me(Me.tableSecurity_User.UsernameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Security_UserRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action are fixed at construction and exposed read-only through Row and Action.
        ''' </summary>
        Private eventRow As Security_UserRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' The table's On* overrides create one of these per raised event, passing the casted row
        ''' and the base event's action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As Security_UserRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As Security_UserRow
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
