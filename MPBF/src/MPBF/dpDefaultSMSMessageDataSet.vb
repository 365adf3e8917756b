' Defines a typed DataSet holding one table, Templates, whose rows carry a template's ID, name,
' subject line, contact type ID, text and default flag. The outer class builds and names the
' table, caches a reference to it in tableTemplates, and refreshes that reference through InitVars
' after cloning, deserialization or removal of a table. The nested table class creates the six
' typed columns and re-raises the base row events as typed events. The nested row class reads and
' writes each column through the table's cached column references. Callers add rows either by
' filling a row from NewTemplatesRow or by passing all six values to AddTemplatesRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Needed together with the protected (info, context) constructor so the dataset can go through
''' runtime serialization.
''' </summary>
<System.Serializable()> _
Public Class dpDefaultSMSMessageDataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the Templates table. InitClassBase sets it, and InitVars re-reads it by
    ''' name, so it can become Nothing after the table is removed or after reading a schema that
    ''' lacks Templates.
    ''' </summary>
    Private tableTemplates As TemplatesDataTable

    ''' <summary>
    ''' Backs the SchemaSerializationMode override. It starts as IncludeSchema, so serialized output
    ''' carries the schema unless a caller switches to ExcludeSchema.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Content visibility makes a designer serialize the table's contents rather than the property
    ''' itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Templates() As TemplatesDataTable
        Get
            Return Me.tableTemplates
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema build so the table and its columns are added as one
    ''' initialization. The handlers are attached only after InitClass has added Templates.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        ' One handler serves both collections. SchemaChanged only acts on removals, so additions
        ' made later leave tableTemplates unchanged.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Stores the mode per instance. The deserializing constructor and ReadXmlSerializable read the
    ''' incoming mode through DetermineSchemaSerializationMode rather than this property.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Tables and Relations are hidden from designer serialization, so the typed Templates property
    ''' is the only one that carries the table.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' The attribute gives designers True as the default. The getter and setter only forward to the
    ''' base property.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' The base DataSet calls this when it needs the typed schema rebuilt. It runs InitClassBase
    ''' only, so the dataset-level extended properties that InitClass adds are not recreated here.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' After the base copy, InitVars points the clone's tableTemplates and column fields at the
    ''' clone's own Templates table, so the typed accessors match the copied schema.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dpDefaultSMSMessageDataSet = CType(MyBase.Clone(), dpDefaultSMSMessageDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False stops designers from writing out the table and relation collections; the
    ''' constructor rebuilds them through InitClass instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same rule for the typed Templates property.
    ''' </summary>
    Private Function ShouldSerializeTemplates() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' In IncludeSchema mode the instance is reset and the XML is read into a plain DataSet first.
    ''' Its Templates table is then rewrapped as a TemplatesDataTable so rows come back as
    ''' TemplatesRow. Dataset-level settings are copied before merging the data. Any other mode
    ''' keeps the current schema and reads only data into it.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Templates")) Is Nothing) Then
                ' The Friend constructor copies only table-level settings; columns and rows arrive
                ' through the Merge below.
                Me.Tables.Add(New TemplatesDataTable(ds.Tables("Templates")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' With MissingSchemaAction.Add, the merge adds the source's Templates columns to the
            ' empty typed table and copies its rows. Any other tables in the XML are added as
            ' plain DataTables.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' InitVars has to run after the merge, because only then do the columns it looks up by
            ' name exist.
            Me.InitVars()
        Else
            ' The existing schema stays in place. Extended properties are cleared before the data
            ' is read into it.
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes the current schema to an in-memory stream and parses it back as an XmlSchema object.
    ''' Position is reset to 0 so the reader starts at the beginning of what was written, not at its
    ''' end.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Default form that also rebinds the table's column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Re-reads the Templates table by name; CType turns a missing table into Nothing. Passing
    ''' False skips the table's own InitVars, which the binary deserialization path uses because the
    ''' table's deserializing constructor has already bound its columns.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTemplates = CType(Me.Tables("Templates"), TemplatesDataTable)
        If (initTable = True) Then
            If (Not (Me.tableTemplates) Is Nothing) Then
                Me.tableTemplates.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles Tables and Relations changes. On any removal, tableTemplates and the column fields
    ''' are re-read, so the typed property returns Nothing once Templates is gone.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Adds this dataset's schema to xs. It returns a complex type whose sequence holds a single
    ''' wildcard in the dataset's namespace, taken from InitClassBase on a fresh instance.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dpDefaultSMSMessageDataSet = New dpDefaultSMSMessageDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events on TemplatesDataTable.
    ''' </summary>
    Public Delegate Sub TemplatesRowChangeEventHandler(ByVal sender As Object, ByVal e As TemplatesRowChangeEvent)

    ''' <summary>
    ''' Passing False to the base constructor stops it from building the schema, so this constructor
    ''' rebuilds it. In binary form, tables and rows are already restored and only the cached fields
    ''' and handlers need setting up. Otherwise the schema text is read back, the mode decides how,
    ''' and the data follows.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
        Else
            ' The schema travels as an XML string stored under the key "XmlSchema".
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
            If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                Dim ds As System.Data.DataSet = New System.Data.DataSet()
                ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
                If (Not (ds.Tables("Templates")) Is Nothing) Then
                    ' Same rewrapping as in ReadXmlSerializable, so the rebuilt table is typed
                    ' before any rows are loaded.
                    Me.Tables.Add(New TemplatesDataTable(ds.Tables("Templates")))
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
                ' In this mode the stored schema is read straight into this instance without the
                ' typed rewrapping.
                Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            End If
            ' Loads the serialized rows. This runs after the schema exists, so the rows land in
            ' the columns built above.
            Me.GetSerializationData(info, context)
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End If
    End Sub

    ''' <summary>
    ''' Builds the schema, then attaches descriptive key/value metadata to the dataset. Nothing in
    ''' this file reads these values back.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "dpDefaultSMSMessageDataAdapter")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2032")
        Me.ExtendedProperties.Add("DataSetName", "TemplatesDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IdpDefaultSMSMessageDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "dpDefaultSMSMessage")
        Me.ExtendedProperties.Add("ObjectDescription", "dpDefaultSMSMessage")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "Templates")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    ''' <summary>
    ''' The DataSetName and Namespace set here name the XML the dataset writes.
    ''' GetTypedDataSetSchema and GetTypedTableSchema read this namespace back from a fresh
    ''' instance.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "dpDefaultSMSMessageDataSet"
        Me.Namespace = "http://www.tempuri.org/dpDefaultSMSMessage"
        Me.tableTemplates = New TemplatesDataTable()
        Me.Tables.Add(Me.tableTemplates)
    End Sub

    ''' <summary>
    ''' Typed table for template rows. It owns the six columns, creates TemplatesRow objects for
    ''' every new row, and re-raises the base row events with typed arguments.
    ''' </summary>
    <System.Serializable()> _
    Public Class TemplatesDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column references used by the column properties and by TemplatesRow. InitClass sets them
        ''' when the table builds its own columns, and InitVars sets them by name when the columns
        ''' come from elsewhere.
        ''' </summary>
        Private columnTemplateID As System.Data.DataColumn
        Private columnTemplateName As System.Data.DataColumn
        Private columnMessageSubjectLine As System.Data.DataColumn
        Private columnContactTypeID As System.Data.DataColumn
        Private columnTemplateText As System.Data.DataColumn
        Private columnDefaultTemplate As System.Data.DataColumn

        ''' <summary>
        ''' TableName is set before InitClass so the table is already named "Templates" when its
        ''' columns are added.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Templates"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings only, with no columns or rows. Case sensitivity, locale and
        ''' namespace are copied only when they differ from the source's dataset, so otherwise this
        ''' table keeps inheriting them from the dataset that will own it. The source table must
        ''' belong to a DataSet, because its DataSet is read directly.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Hidden from property browsers; it returns the same figure as Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default indexer, so table(0) returns the first row already typed. An index outside 0 to
        ''' Count-1 fails in the Rows collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As TemplatesRow
            Get
                Return CType(Me.Rows(index), TemplatesRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields the rows as Object. A For Each loop declared As TemplatesRow casts each one.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base clone copies the columns, and InitVars binds this copy's column fields to them
        ''' by name.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As TemplatesDataTable = CType(MyBase.Clone(), TemplatesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from this table's NewTemplatesRow and must not already be in the
        ''' table, or Rows.Add throws.
        ''' </summary>
        Public Overloads Sub AddTemplatesRow(ByVal row As TemplatesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row whose columns all start as DBNull. It joins the table only
        ''' through AddTemplatesRow.
        ''' </summary>
        Public Function NewTemplatesRow() As TemplatesRow
            Return CType(Me.NewRow(), TemplatesRow)
        End Function

        ''' <summary>
        ''' This override and GetRowType make the base table create TemplatesRow instances. That
        ''' keeps the casts in Item and the event overrides valid for rows this table creates.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New TemplatesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(TemplatesRow)
        End Function

        ''' <summary>
        ''' The four typed events fire from the On... overrides at the end of this class, after the
        ''' base class has run its own handlers.
        ''' </summary>
        Public Event TemplatesRowChanged As TemplatesRowChangeEventHandler

        Public Event TemplatesRowChanging As TemplatesRowChangeEventHandler

        Public Event TemplatesRowDeleted As TemplatesRowChangeEventHandler

        Public Event TemplatesRowDeleting As TemplatesRowChangeEventHandler

        ''' <summary>
        ''' Removes the row from the collection entirely instead of marking it Deleted, so it no
        ''' longer shows up among the table's pending changes.
        ''' </summary>
        Public Overloads Sub RemoveTemplatesRow(ByVal row As TemplatesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Adds the dataset schema to xs and describes the table as an optional, repeatable
        ''' inline-schema wildcard followed by a required diffgram element. Two fixed attributes
        ''' carry the dataset namespace and the table type name.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dpDefaultSMSMessageDataSet = New dpDefaultSMSMessageDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaAny expresses an unbounded maximum.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)

            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)

            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)

            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TemplatesDataTable"
            type.Attributes.Add(attribute2)

            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base constructor restores the columns and rows, and InitVars then binds the column
        ''' fields by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property TemplateIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnTemplateID
            End Get
        End Property

        Public ReadOnly Property TemplateNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnTemplateName
            End Get
        End Property

        Public ReadOnly Property MessageSubjectLineColumn() As System.Data.DataColumn
            Get
                Return Me.columnMessageSubjectLine
            End Get
        End Property

        Public ReadOnly Property ContactTypeIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnContactTypeID
            End Get
        End Property

        Public ReadOnly Property TemplateTextColumn() As System.Data.DataColumn
            Get
                Return Me.columnTemplateText
            End Get
        End Property

        Public ReadOnly Property DefaultTemplateColumn() As System.Data.DataColumn
            Get
                Return Me.columnDefaultTemplate
            End Get
        End Property

        ''' <summary>
        ''' Values are assigned positionally through ItemArray, so the argument order has to match
        ''' the column order in InitClass. For example, AddTemplatesRow(1, "Welcome", "Hi", 3,
        ''' "Hello", True) puts 3 in ContactTypeID, the fourth column. A TemplateName longer than
        ''' 100 characters is rejected when ItemArray is set, and the row is never added.
        ''' </summary>
        Public Overloads Function AddTemplatesRow(ByVal templateID As Integer, ByVal templateName As String, ByVal messageSubjectLine As String, ByVal contactTypeID As Integer, ByVal templateText As String, ByVal defaultTemplate As Boolean) As TemplatesRow
            Dim rowTemplatesRow As TemplatesRow = CType(Me.NewRow(), TemplatesRow)
            rowTemplatesRow.ItemArray = New Object() {templateID, templateName, messageSubjectLine, contactTypeID, templateText, defaultTemplate}
            Me.Rows.Add(rowTemplatesRow)
            Return rowTemplatesRow
        End Function

        ''' <summary>
        ''' Looks up each column by name. A missing name yields Nothing for that field, and the
        ''' matching row accessors are then handed Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnTemplateID = Columns("TemplateID")
            Me.columnTemplateName = Columns("TemplateName")
            Me.columnMessageSubjectLine = Columns("MessageSubjectLine")
            Me.columnContactTypeID = Columns("ContactTypeID")
            Me.columnTemplateText = Columns("TemplateText")
            Me.columnDefaultTemplate = Columns("DefaultTemplate")
        End Sub

        ''' <summary>
        ''' The order of the Columns.Add calls fixes the column positions that AddTemplatesRow
        ''' relies on. Every column defaults to DBNull. Only the MaxLength settings constrain values
        ''' at run time, while flags such as AllowDBNulls and IsKey are stored as strings and not
        ''' enforced here.
        ''' </summary>
        Public Sub InitClass()
            Me.columnTemplateID = New System.Data.DataColumn("TemplateID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnTemplateID.Caption = "Template ID"
            Me.columnTemplateID.DefaultValue = System.Convert.DBNull
            Me.columnTemplateID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnTemplateID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnTemplateID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnTemplateID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnTemplateID.ExtendedProperties.Add("IsKey", "false")
            Me.columnTemplateID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnTemplateID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnTemplateID.ExtendedProperties.Add("Description", "Template ID")
            Me.columnTemplateID.ExtendedProperties.Add("Length", "5")
            Me.columnTemplateID.ExtendedProperties.Add("Decimals", "0")
            Me.columnTemplateID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnTemplateID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnTemplateID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnTemplateID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnTemplateID.ExtendedProperties.Add("Deklarit.InternalName", "TemplateID")
            Me.Columns.Add(Me.columnTemplateID)
            Me.columnTemplateName = New System.Data.DataColumn("TemplateName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnTemplateName.Caption = "Template Name"
            ' Assigning a string longer than 100 characters to this column throws an
            ' ArgumentException.
            Me.columnTemplateName.MaxLength = 100
            Me.columnTemplateName.DefaultValue = System.Convert.DBNull
            Me.columnTemplateName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnTemplateName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnTemplateName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnTemplateName.ExtendedProperties.Add("IsKey", "false")
            Me.columnTemplateName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnTemplateName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnTemplateName.ExtendedProperties.Add("Description", "Template Name")
            Me.columnTemplateName.ExtendedProperties.Add("Length", "100")
            Me.columnTemplateName.ExtendedProperties.Add("Decimals", "0")
            Me.columnTemplateName.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnTemplateName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnTemplateName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnTemplateName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnTemplateName.ExtendedProperties.Add("Deklarit.InternalName", "TemplateName")
            Me.Columns.Add(Me.columnTemplateName)
            Me.columnMessageSubjectLine = New System.Data.DataColumn("MessageSubjectLine", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMessageSubjectLine.Caption = "Message Subject Line"
            ' Subject lines are capped at 200 characters in the same way.
            Me.columnMessageSubjectLine.MaxLength = 200
            Me.columnMessageSubjectLine.DefaultValue = System.Convert.DBNull
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("IsKey", "false")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Description", "Message Subject Line")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Length", "200")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Decimals", "0")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMessageSubjectLine.ExtendedProperties.Add("Deklarit.InternalName", "MessageSubjectLine")
            Me.Columns.Add(Me.columnMessageSubjectLine)
            Me.columnContactTypeID = New System.Data.DataColumn("ContactTypeID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnContactTypeID.Caption = "Contact Type ID"
            Me.columnContactTypeID.DefaultValue = System.Convert.DBNull
            ' IsKey is metadata only. No PrimaryKey is set on this table, so two rows with the
            ' same ContactTypeID are accepted.
            Me.columnContactTypeID.ExtendedProperties.Add("IsKey", "true")
            Me.columnContactTypeID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnContactTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnContactTypeID.ExtendedProperties.Add("Description", "Contact Type ID")
            Me.columnContactTypeID.ExtendedProperties.Add("Length", "5")
            Me.columnContactTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnContactTypeID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnContactTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnContactTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnContactTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnContactTypeID.ExtendedProperties.Add("Deklarit.InternalName", "ContactTypeID")
            Me.Columns.Add(Me.columnContactTypeID)
            ' No MaxLength is set, so template text of any length is accepted.
            Me.columnTemplateText = New System.Data.DataColumn("TemplateText", GetType(String), "", System.Data.MappingType.Element)
            Me.columnTemplateText.Caption = "Template Text"
            Me.columnTemplateText.DefaultValue = System.Convert.DBNull
            Me.columnTemplateText.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnTemplateText.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnTemplateText.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnTemplateText.ExtendedProperties.Add("IsKey", "false")
            Me.columnTemplateText.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnTemplateText.ExtendedProperties.Add("DeklaritType", "vchar")
            Me.columnTemplateText.ExtendedProperties.Add("Description", "Template Text")
            Me.columnTemplateText.ExtendedProperties.Add("Length", "5")
            Me.columnTemplateText.ExtendedProperties.Add("Decimals", "0")
            Me.columnTemplateText.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnTemplateText.ExtendedProperties.Add("IsInReader", "true")
            Me.columnTemplateText.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnTemplateText.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnTemplateText.ExtendedProperties.Add("Deklarit.InternalName", "TemplateText")
            Me.Columns.Add(Me.columnTemplateText)
            Me.columnDefaultTemplate = New System.Data.DataColumn("DefaultTemplate", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnDefaultTemplate.Caption = "Default Template"
            Me.columnDefaultTemplate.DefaultValue = System.Convert.DBNull
            Me.columnDefaultTemplate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnDefaultTemplate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnDefaultTemplate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnDefaultTemplate.ExtendedProperties.Add("IsKey", "false")
            Me.columnDefaultTemplate.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnDefaultTemplate.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnDefaultTemplate.ExtendedProperties.Add("Description", "Default Template")
            Me.columnDefaultTemplate.ExtendedProperties.Add("Length", "1")
            Me.columnDefaultTemplate.ExtendedProperties.Add("Decimals", "0")
            Me.columnDefaultTemplate.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnDefaultTemplate.ExtendedProperties.Add("IsInReader", "true")
            Me.columnDefaultTemplate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnDefaultTemplate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnDefaultTemplate.ExtendedProperties.Add("Deklarit.InternalName", "DefaultTemplate")
            Me.Columns.Add(Me.columnDefaultTemplate)
            ' Table-level metadata. OrderAttributes names ContactTypeID, but no ordering is
            ' applied to the rows here.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "dpDefaultSMSMessage")
            Me.ExtendedProperties.Add("Description", "Templates")
            Me.ExtendedProperties.Add("HasOrder", "true")
            Me.ExtendedProperties.Add("OrderAttributes", "ContactTypeID")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        ''' <summary>
        ''' The base handlers run first, and the typed event follows only when something has
        ''' subscribed. TemplatesRowChangedEvent is the backing field that VB creates for the event.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TemplatesRowChangedEvent) Is Nothing) Then
                RaiseEvent TemplatesRowChanged(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for the Changing notification, which the base class raises before the
        ''' change is committed.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TemplatesRowChangingEvent) Is Nothing) Then
                RaiseEvent TemplatesRowChanging(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TemplatesRowDeletedEvent) Is Nothing) Then
                RaiseEvent TemplatesRowDeleted(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The Deleting notification fires before the row is marked deleted, so handlers can still
        ''' read its current values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TemplatesRowDeletingEvent) Is Nothing) Then
                RaiseEvent TemplatesRowDeleting(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Typed row. Each property reads or writes one column through the owning table's cached column
    ''' field, and each column has an Is...Null test and a Set...Null setter.
    ''' </summary>
    Public Class TemplatesRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Captured once at construction, since a row's owning table does not change.
        ''' </summary>
        Private tableTemplates As TemplatesDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTemplates = CType(Me.Table, TemplatesDataTable)
        End Sub

        ''' <summary>
        ''' Casting DBNull to Integer throws InvalidCastException, which is rethrown as
        ''' StrongTypingException. A fresh row from NewTemplatesRow therefore throws here until
        ''' TemplateID is set, so call IsTemplateIDNull first.
        ''' </summary>
        Public Property TemplateID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTemplates.TemplateIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value TemplateID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTemplates.TemplateIDColumn) = value
            End Set
        End Property

        Public Function IsTemplateIDNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.TemplateIDColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull rather than a value, which is the only way to clear an Integer column
        ''' through this row.
        ''' </summary>
        Public Sub SetTemplateIDNull()
            Me(Me.tableTemplates.TemplateIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Casting DBNull to String also fails, so reading an unset name throws
        ''' StrongTypingException instead of returning Nothing.
        ''' </summary>
        Public Property TemplateName() As String
            Get
                Try
                    Return CType(Me(Me.tableTemplates.TemplateNameColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value TemplateName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Values longer than the column's 100-character MaxLength are rejected by the
                ' column on assignment.
                Me(Me.tableTemplates.TemplateNameColumn) = value
            End Set
        End Property

        Public Function IsTemplateNameNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.TemplateNameColumn)
        End Function

        Public Sub SetTemplateNameNull()
            Me(Me.tableTemplates.TemplateNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' MessageSubjectLine is the one column whose metadata allows nulls, so check
        ''' IsMessageSubjectLineNull before reading it.
        ''' </summary>
        Public Property MessageSubjectLine() As String
            Get
                Try
                    Return CType(Me(Me.tableTemplates.MessageSubjectLineColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value MessageSubjectLine because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTemplates.MessageSubjectLineColumn) = value
            End Set
        End Property

        Public Function IsMessageSubjectLineNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.MessageSubjectLineColumn)
        End Function

        Public Sub SetMessageSubjectLineNull()
            Me(Me.tableTemplates.MessageSubjectLineColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading an unset contact type throws StrongTypingException, for the same reason as
        ''' TemplateID.
        ''' </summary>
        Public Property ContactTypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTemplates.ContactTypeIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ContactTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTemplates.ContactTypeIDColumn) = value
            End Set
        End Property

        Public Function IsContactTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.ContactTypeIDColumn)
        End Function

        Public Sub SetContactTypeIDNull()
            Me(Me.tableTemplates.ContactTypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull rule as the other string columns; no length cap applies to this column.
        ''' </summary>
        Public Property TemplateText() As String
            Get
                Try
                    Return CType(Me(Me.tableTemplates.TemplateTextColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value TemplateText because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTemplates.TemplateTextColumn) = value
            End Set
        End Property

        Public Function IsTemplateTextNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.TemplateTextColumn)
        End Function

        Public Sub SetTemplateTextNull()
            Me(Me.tableTemplates.TemplateTextColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' An unset flag reads as an exception, not as False, so IsDefaultTemplateNull separates
        ''' "not set" from False.
        ''' </summary>
        Public Property DefaultTemplate() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTemplates.DefaultTemplateColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value DefaultTemplate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTemplates.DefaultTemplateColumn) = value
            End Set
        End Property

        Public Function IsDefaultTemplateNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.DefaultTemplateColumn)
        End Function

        Public Sub SetDefaultTemplateNull()
            Me(Me.tableTemplates.DefaultTemplateColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Event data passed to the four typed row events: the affected row and the DataRowAction the
    ''' base event reported, such as Add, Change or Delete.
    ''' </summary>
    Public Class TemplatesRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As TemplatesRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As TemplatesRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            ' The row and action are stored as given and only exposed through read-only
            ' properties.
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TemplatesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
