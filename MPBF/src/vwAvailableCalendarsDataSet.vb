'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("vwAvailableCalendarsDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class vwAvailableCalendarsDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' The one typed table of this dataset. InitClass creates and adds it. InitVars looks it up
    ''' again by name in the Tables collection, so once the table is removed this field and the
    ''' vwAvailableCalendars property both become Nothing.
    ''' </summary>
    Private tablevwAvailableCalendars As vwAvailableCalendarsDataTable
    
    ''' <summary>
    ''' Backing store for the SchemaSerializationMode override. It starts as IncludeSchema,
    ''' InitClass sets the same value again, and Clone copies it to the new instance. The
    ''' serialization paths below take the mode from the incoming data, not from this field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        ' The schema is built between BeginInit and EndInit. The schema-change handler is attached
        ' only after InitClass has added the table, so that first Add never reaches SchemaChanged.
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' One handler serves both collections. SchemaChanged reacts only to removals, and it
        ' re-binds the cached table field so the field does not keep a table that has left the
        ' dataset.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' False tells the base constructor not to build the schema itself, because the steps below
        ' decide how to restore it. When IsBinarySerialized reports binary data, only the table
        ' field is re-read and the handlers are attached before returning. InitVars(false) skips
        ' the per-table column refresh.
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The XML path needs the schema text that was stored under the "XmlSchema" key of the
        ' serialization info.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema the schema is read into a scratch DataSet, and the typed table is
        ' made from the scratch table's settings. The dataset-level settings are copied across.
        ' Merge with MissingSchemaAction.Add then brings the scratch table's columns, and any
        ' other tables or relations, into this instance. InitVars afterwards binds the typed
        ' fields to the merged columns.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("vwAvailableCalendars")) Is Nothing) Then
                ' The copying constructor takes only the table's name and settings, not its
                ' columns; the columns arrive through the Merge below. When the schema has no
                ' table of this name, no typed table is added and the typed property stays
                ' Nothing.
                MyBase.Tables.Add(New vwAvailableCalendarsDataTable(ds.Tables("vwAvailableCalendars")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' At this point the scratch DataSet holds only schema, so this Merge adds structure,
            ' not rows.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Otherwise the stored schema text is read directly into this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only now, after either branch has put the schema in place, so the
        ' values have columns to land in.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last, after the schema and data have been restored.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property vwAvailableCalendars() As vwAvailableCalendarsDataTable
        Get
            ' Returns the cached field rather than doing a lookup. It is Nothing until InitClass
            ' or InitVars has run, and again after the table is removed.
            Return Me.tablevwAvailableCalendars
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            ' This only stores the value; no schema is rebuilt when it changes.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Shadowed only to hide the collection from designer serialization. It returns the
            ' base collection itself, so changes made through it affect this dataset and can
            ' trigger SchemaChanged.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Like Tables, this is the base collection, hidden from designer serialization.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' The base class calls this override to build the typed schema on an instance created
        ' outside the public constructor. It repeats the constructor's build but attaches no
        ' schema-change handler.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone is cast back to this type. InitVars then points the clone's table and
        ' column fields at the clone's own objects, and the serialization mode is copied
        ' explicitly.
        Dim cln As vwAvailableCalendarsDataSet = CType(MyBase.Clone,vwAvailableCalendarsDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps designer serialization from writing the Tables collection;
        ' InitClass recreates the table instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Returning False keeps designer serialization from writing the Relations collection.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' The mode is read from the incoming XML. With IncludeSchema, Reset first clears this
        ' instance. The scratch DataSet and Merge steps then follow the serialization constructor,
        ' except that ds.ReadXml loads data along with the schema, so this Merge brings rows as
        ' well.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("vwAvailableCalendars")) Is Nothing) Then
                MyBase.Tables.Add(New vwAvailableCalendarsDataTable(ds.Tables("vwAvailableCalendars")))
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
            ' Otherwise the XML is read into this instance's existing schema, and InitVars then
            ' re-binds the table and column fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes this dataset's schema into memory and parses it back as an XmlSchema object. The
        ' stream must be rewound to position 0 first, or the reader would start at the end and
        ' find nothing.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' The parameterless form refreshes both the table field and that table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup is by name, so it yields Nothing once the table is gone. The cast throws if a
        ' table of that name exists but is not the typed table class.
        Me.tablevwAvailableCalendars = CType(MyBase.Tables("vwAvailableCalendars"),vwAvailableCalendarsDataTable)
        If (initTable = true) Then
            ' The column refresh is skipped when the table is missing, and also when initTable is
            ' False, as in the binary branch of the serialization constructor.
            If (Not (Me.tablevwAvailableCalendars) Is Nothing) Then
                Me.tablevwAvailableCalendars.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        ' Sets the dataset identity used in XML and schema output, then creates the typed table
        ' and adds it. EnforceConstraints True makes the columns' null rules apply as rows are
        ' added and edited.
        Me.DataSetName = "vwAvailableCalendarsDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/vwAvailableCalendars"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablevwAvailableCalendars = New vwAvailableCalendarsDataTable()
        MyBase.Tables.Add(Me.tablevwAvailableCalendars)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializevwAvailableCalendars() As Boolean
        ' Designer serialization finds this method by name through the ShouldSerialize convention;
        ' returning False keeps it from writing the typed table property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter here. InitVars looks the table up by name again, so the cached
        ' field becomes Nothing instead of keeping the removed table. Additions are ignored.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' The class attribute names this method as the schema provider for XML serialization. It
        ' creates a throwaway instance to get the namespace and schema. The dataset element is
        ' described as a sequence holding one element of any kind from that namespace.
        Dim ds As vwAvailableCalendarsDataSet = New vwAvailableCalendarsDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' The dataset schema is added to the set unless a schema already registered for the same
        ' target namespace writes out to the same bytes. When such a match is found, the type is
        ' returned without adding a duplicate.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' s2 is truncated for each candidate so that an earlier, longer schema leaves
                    ' no bytes behind. Only candidates of equal length go on to the byte
                    ' comparison.
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Both streams advance together. Take two 1200-byte schemas that first
                        ' differ at byte 37: the loop stops with s1.Position at 37, short of 1200,
                        ' so this candidate does not count as a match.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Both buffers are closed whether the loop matched, found nothing or threw.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the set has nothing for this namespace, or when no stored schema matched.
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub vwAvailableCalendarsRowChangeEventHandler(ByVal sender As Object, ByVal e As vwAvailableCalendarsRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class vwAvailableCalendarsDataTable
        Inherits Global.System.Data.TypedTableBase(Of vwAvailableCalendarsRow)
        
        ''' <summary>
        ''' The column fields are bound by InitClass on a fresh table and re-bound by name in
        ''' InitVars after deserialization or cloning. The typed row properties read through them,
        ''' so they must be current before any row is accessed.
        ''' </summary>
        Private columnTitle As Global.System.Data.DataColumn
        
        Private columnUserFirstname As Global.System.Data.DataColumn
        
        Private columnUserLastName As Global.System.Data.DataColumn
        
        Private columnShowCalendar As Global.System.Data.DataColumn
        
        Private columnCalendarReadOnly As Global.System.Data.DataColumn
        
        Private columnCalendarVisibilityPractitionerID As Global.System.Data.DataColumn
        
        Private columnCalendarVisibilityUserID As Global.System.Data.DataColumn
        
        Private columnCalendarPractitionerFullName As Global.System.Data.DataColumn
        
        Private columnCalendarBackColour As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' The table name is set before InitClass, so the columns are added to a table already
            ' named as the dataset and schema expect. BeginInit and EndInit bracket the column
            ' setup.
            MyBase.New
            Me.TableName = "vwAvailableCalendars"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            ' Copies an untyped table's settings but not its columns. The dataset uses it to turn
            ' a table read from a schema into the typed table, and the caller's Merge supplies the
            ' columns. The source table must belong to a DataSet, because each setting is compared
            ' with its dataset's value.
            MyBase.New
            Me.TableName = table.TableName
            ' A setting is copied only where the table overrides its dataset. For example, a
            ' case-sensitive table in a case-insensitive dataset carries True across. When the two
            ' match, nothing is set, and the new table follows whatever dataset it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their name strings, so two culture objects with the same
            ' name count as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the table from the serialized data, and InitVars then
            ' binds the column fields to its columns by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UserFirstnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserFirstname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UserLastNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserLastName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShowCalendarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShowCalendar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CalendarReadOnlyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalendarReadOnly
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CalendarVisibilityPractitionerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalendarVisibilityPractitionerID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CalendarVisibilityUserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalendarVisibilityUserID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CalendarPractitionerFullNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalendarPractitionerFullName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CalendarBackColourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalendarBackColour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Gives the same value as Rows.Count, and is hidden from the property browser.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As vwAvailableCalendarsRow
            Get
                ' The cast holds because NewRowFromBuilder makes every row of this table a
                ' vwAvailableCalendarsRow. An index outside 0 to Count minus 1 throws from the
                ' Rows collection.
                Return CType(Me.Rows(index),vwAvailableCalendarsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events mirror the base row events. They are raised from the OnRow
        ''' overrides below, after the base event, with the row already cast to the typed class.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event vwAvailableCalendarsRowChanging As vwAvailableCalendarsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event vwAvailableCalendarsRowChanged As vwAvailableCalendarsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event vwAvailableCalendarsRowDeleting As vwAvailableCalendarsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event vwAvailableCalendarsRowDeleted As vwAvailableCalendarsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddvwAvailableCalendarsRow(ByVal row As vwAvailableCalendarsRow)
            ' Adds a row that this table created, usually through NewvwAvailableCalendarsRow. The
            ' base collection rejects a row that already belongs to a table.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddvwAvailableCalendarsRow(ByVal Title As String, ByVal UserFirstname As String, ByVal UserLastName As String, ByVal ShowCalendar As Boolean, ByVal CalendarReadOnly As Boolean, ByVal CalendarVisibilityPractitionerID As Integer, ByVal CalendarVisibilityUserID As Integer, ByVal CalendarPractitionerFullName As String, ByVal CalendarBackColour As Integer) As vwAvailableCalendarsRow
            ' The row is built with NewRow, so it starts with the column defaults; every column is
            ' then overwritten in one step through ItemArray.
            Dim rowvwAvailableCalendarsRow As vwAvailableCalendarsRow = CType(Me.NewRow,vwAvailableCalendarsRow)
            ' The array order must match the column order set in InitClass. For example, the
            ' fourth value goes to ShowCalendar and the ninth to CalendarBackColour. Reordering
            ' the columns there without changing this line puts values in the wrong columns or
            ' fails the type check.
            Dim columnValuesArray() As Object = New Object() {Title, UserFirstname, UserLastName, ShowCalendar, CalendarReadOnly, CalendarVisibilityPractitionerID, CalendarVisibilityUserID, CalendarPractitionerFullName, CalendarBackColour}
            rowvwAvailableCalendarsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowvwAvailableCalendarsRow)
            Return rowvwAvailableCalendarsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' Re-binds the clone's column fields to the clone's own columns, so the clone's typed
            ' rows read its columns and not the original table's.
            Dim cln As vwAvailableCalendarsDataTable = CType(MyBase.Clone,vwAvailableCalendarsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class uses this when it needs a fresh instance of this table type, so
            ' copies stay typed.
            Return New vwAvailableCalendarsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Each field is bound by column name. A name that is not present leaves that field
            ' Nothing, and the matching typed row property cannot then be read.
            Me.columnTitle = MyBase.Columns("Title")
            Me.columnUserFirstname = MyBase.Columns("UserFirstname")
            Me.columnUserLastName = MyBase.Columns("UserLastName")
            Me.columnShowCalendar = MyBase.Columns("ShowCalendar")
            Me.columnCalendarReadOnly = MyBase.Columns("CalendarReadOnly")
            Me.columnCalendarVisibilityPractitionerID = MyBase.Columns("CalendarVisibilityPractitionerID")
            Me.columnCalendarVisibilityUserID = MyBase.Columns("CalendarVisibilityUserID")
            Me.columnCalendarPractitionerFullName = MyBase.Columns("CalendarPractitionerFullName")
            Me.columnCalendarBackColour = MyBase.Columns("CalendarBackColour")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Columns are added in a fixed order, which the ItemArray in
            ' AddvwAvailableCalendarsRow depends on, and each one maps to an XML element. Four
            ' columns hold strings, two hold Booleans and three hold Integers.
            Me.columnTitle = New Global.System.Data.DataColumn("Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitle)
            Me.columnUserFirstname = New Global.System.Data.DataColumn("UserFirstname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserFirstname)
            Me.columnUserLastName = New Global.System.Data.DataColumn("UserLastName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserLastName)
            Me.columnShowCalendar = New Global.System.Data.DataColumn("ShowCalendar", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShowCalendar)
            Me.columnCalendarReadOnly = New Global.System.Data.DataColumn("CalendarReadOnly", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendarReadOnly)
            Me.columnCalendarVisibilityPractitionerID = New Global.System.Data.DataColumn("CalendarVisibilityPractitionerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendarVisibilityPractitionerID)
            Me.columnCalendarVisibilityUserID = New Global.System.Data.DataColumn("CalendarVisibilityUserID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendarVisibilityUserID)
            Me.columnCalendarPractitionerFullName = New Global.System.Data.DataColumn("CalendarPractitionerFullName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendarPractitionerFullName)
            Me.columnCalendarBackColour = New Global.System.Data.DataColumn("CalendarBackColour", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendarBackColour)
            ' Every column refuses DBNull. The string columns default to an empty string and the
            ' integer columns to 0.
            ' A user without a title has none: the reader's LEFT JOIN on Titles gives NULL.
            Me.columnTitle.AllowDBNull = true
            ' Title is the only column that accepts DBNull. Its empty-string default applies only
            ' to new rows that get no value for it.
            Me.columnTitle.DefaultValue = CType("",String)
            ' The other string columns refuse DBNull and default to an empty string, so a new row
            ' passes the null check even when they are never set.
            Me.columnUserFirstname.AllowDBNull = false
            Me.columnUserFirstname.DefaultValue = CType("",String)
            Me.columnUserLastName.AllowDBNull = false
            Me.columnUserLastName.DefaultValue = CType("",String)
            ' ShowCalendar and CalendarReadOnly refuse DBNull yet have no default. A row taken
            ' from NewvwAvailableCalendarsRow must therefore have both set before it is added, or
            ' the add fails.
            Me.columnShowCalendar.AllowDBNull = false
            Me.columnCalendarReadOnly.AllowDBNull = false
            ' The three Integer columns refuse DBNull and default to 0.
            Me.columnCalendarVisibilityPractitionerID.AllowDBNull = false
            Me.columnCalendarVisibilityPractitionerID.DefaultValue = CType(0,Integer)
            Me.columnCalendarVisibilityUserID.AllowDBNull = false
            Me.columnCalendarVisibilityUserID.DefaultValue = CType(0,Integer)
            Me.columnCalendarPractitionerFullName.AllowDBNull = false
            Me.columnCalendarPractitionerFullName.DefaultValue = CType("",String)
            Me.columnCalendarBackColour.AllowDBNull = false
            Me.columnCalendarBackColour.DefaultValue = CType(0,Integer)
            ' Set explicitly to empty, so the table does not inherit the dataset's namespace in
            ' XML.
            Me.Namespace = ""
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewvwAvailableCalendarsRow() As vwAvailableCalendarsRow
            ' Creates a detached row holding the column defaults. It joins the table only through
            ' AddvwAvailableCalendarsRow or Rows.Add.
            Return CType(Me.NewRow,vwAvailableCalendarsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base class calls this for every new row, including rows loaded from data, and
            ' that is what makes the casts to vwAvailableCalendarsRow elsewhere valid.
            Return New vwAvailableCalendarsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class which row class this table holds.
            Return GetType(vwAvailableCalendarsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handlers run first. The typed event is raised only when something has
            ' subscribed, with e.Row cast to the typed row and the action passed through
            ' unchanged.
            MyBase.OnRowChanged(e)
            If (Not (Me.vwAvailableCalendarsRowChangedEvent) Is Nothing) Then
                RaiseEvent vwAvailableCalendarsRowChanged(Me, New vwAvailableCalendarsRowChangeEvent(CType(e.Row,vwAvailableCalendarsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised while the row is changing, with the same typed arguments as RowChanged.
            MyBase.OnRowChanging(e)
            If (Not (Me.vwAvailableCalendarsRowChangingEvent) Is Nothing) Then
                RaiseEvent vwAvailableCalendarsRowChanging(Me, New vwAvailableCalendarsRowChangeEvent(CType(e.Row,vwAvailableCalendarsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised after the deletion; the typed argument still carries the row.
            MyBase.OnRowDeleted(e)
            If (Not (Me.vwAvailableCalendarsRowDeletedEvent) Is Nothing) Then
                RaiseEvent vwAvailableCalendarsRowDeleted(Me, New vwAvailableCalendarsRowChangeEvent(CType(e.Row,vwAvailableCalendarsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before the deletion takes effect.
            MyBase.OnRowDeleting(e)
            If (Not (Me.vwAvailableCalendarsRowDeletingEvent) Is Nothing) Then
                RaiseEvent vwAvailableCalendarsRowDeleting(Me, New vwAvailableCalendarsRowChangeEvent(CType(e.Row,vwAvailableCalendarsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovevwAvailableCalendarsRow(ByVal row As vwAvailableCalendarsRow)
            ' Removes the row from the collection outright rather than marking it deleted, so no
            ' Deleted state remains for a later update to act on.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' The class attribute names this method as the schema provider for serializing the
            ' table alone. The type is a sequence of any number of lax elements from the XML
            ' Schema namespace, for an inline schema, followed by a lax element from the diffgram
            ' namespace. Two attributes fix the dataset namespace and the table class name.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A throwaway dataset supplies the namespace and the schema to register.
            Dim ds As vwAvailableCalendarsDataSet = New vwAvailableCalendarsDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' A MaxOccurs of Decimal.MaxValue is written as unbounded.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1, together with the default MaxOccurs of 1, requires exactly one diffgram
            ' element.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' These fixed attribute values tie the element to this dataset's namespace and to the
            ' table class.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "vwAvailableCalendarsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The registration rule is the same as in GetTypedDataSetSchema: the dataset schema is
            ' added unless an identical one is already present for its target namespace.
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
                            
                            ' The streams are compared byte by byte in lock-step, as in the
                            ' dataset-level provider, and reaching the end of s1 counts as a
                            ' match.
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
    Public Class vwAvailableCalendarsRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, cached once at construction so each property can reach its
        ''' column object without a cast.
        ''' </summary>
        Private tablevwAvailableCalendars As vwAvailableCalendarsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Rows come only from the builder that the table's NewRowFromBuilder passes in, so
            ' Me.Table is already the typed table here.
            MyBase.New(rb)
            Me.tablevwAvailableCalendars = CType(Me.Table,vwAvailableCalendarsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Title() As String
            Get
                ' Each getter indexes the row by the table's column object and converts the stored
                ' Object to the property's type. Each setter stores the value through the same
                ' indexer, where the column's type is checked.
                Return CType(Me(Me.tablevwAvailableCalendars.TitleColumn),String)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UserFirstname() As String
            Get
                Return CType(Me(Me.tablevwAvailableCalendars.UserFirstnameColumn),String)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.UserFirstnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UserLastName() As String
            Get
                Return CType(Me(Me.tablevwAvailableCalendars.UserLastNameColumn),String)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.UserLastNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ShowCalendar() As Boolean
            Get
                Return CType(Me(Me.tablevwAvailableCalendars.ShowCalendarColumn),Boolean)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.ShowCalendarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalendarReadOnly() As Boolean
            Get
                Return CType(Me(Me.tablevwAvailableCalendars.CalendarReadOnlyColumn),Boolean)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.CalendarReadOnlyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalendarVisibilityPractitionerID() As Integer
            Get
                Return CType(Me(Me.tablevwAvailableCalendars.CalendarVisibilityPractitionerIDColumn),Integer)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.CalendarVisibilityPractitionerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalendarVisibilityUserID() As Integer
            Get
                Return CType(Me(Me.tablevwAvailableCalendars.CalendarVisibilityUserIDColumn),Integer)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.CalendarVisibilityUserIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalendarPractitionerFullName() As String
            Get
                Return CType(Me(Me.tablevwAvailableCalendars.CalendarPractitionerFullNameColumn),String)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.CalendarPractitionerFullNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalendarBackColour() As Integer
            Get
                ' Stored as a plain Integer; this class gives it no range or meaning.
                Return CType(Me(Me.tablevwAvailableCalendars.CalendarBackColourColumn),Integer)
            End Get
            Set
                Me(Me.tablevwAvailableCalendars.CalendarBackColourColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class vwAvailableCalendarsRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row and action are captured when the table raises the event, and they are read-only
        ''' afterwards.
        ''' </summary>
        Private eventRow As vwAvailableCalendarsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As vwAvailableCalendarsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As vwAvailableCalendarsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
