' Holds e-mail message template records in a strongly typed DataSet with one Templates table of
' six columns, and keeps that typed shape intact through XML and binary serialization. The outer
' dataset owns one TemplatesDataTable. That table creates its rows as TemplatesRow through
' NewRowFromBuilder. Its typed column fields are bound by name through InitVars whenever the
' schema is rebuilt from XML, cloned, deserialized or a table is removed. Construction runs
' InitClass inside BeginInit/EndInit and only then subscribes SchemaChanged. Row events from the
' table are raised again with typed TemplatesRowChangeEvent arguments after the base DataTable has
' handled them.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.IO
Imports System.Text

Namespace MPBF

    ''' <summary>
    ''' Typed DataSet whose tableTemplates field is kept in step with the table named Templates in
    ''' Tables; each path here that replaces or removes tables (XML read, deserialization, Clone,
    ''' removal) ends by calling InitVars to restore that link.
    ''' </summary>
    <System.Serializable()> _
    Public Class dpDefaultEmailMessageDataSet
        Inherits DataSet

        ''' <summary>
        ''' Cached typed reference to the table named Templates; it becomes Nothing when InitVars
        ''' runs against a dataset that has no such table.
        ''' </summary>
        Private tableTemplates As TemplatesDataTable

        ''' <summary>
        ''' Backs the overridden SchemaSerializationMode; starting at IncludeSchema means the schema
        ''' travels with the data unless a caller switches to ExcludeSchema.
        ''' </summary>
        Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        ''' <summary>
        ''' Returns the cached field rather than looking the table up, so it reflects the last
        ''' InitClassBase or InitVars run; Content visibility lets designers persist the table's
        ''' contents rather than the reference.
        ''' </summary>
        <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
      Public ReadOnly Property Templates() As TemplatesDataTable
            Get
                Return Me.tableTemplates
            End Get
        End Property

        ''' <summary>
        ''' BeginInit/EndInit bracket the table setup; the handlers are attached only after
        ''' InitClass has added Templates, and SchemaChanged ignores additions anyway, so the
        ''' initial add triggers no InitVars call.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.BeginInit()
            Me.InitClass()
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Overridden so the chosen mode is stored per instance in _schemaSerializationMode and
        ''' read back by the serialization paths.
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
        ''' Shadowed only to attach Hidden designer visibility; it returns the same collection as
        ''' the base, so code holding a plain DataSet reference sees identical tables.
        ''' </summary>
        <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public Shadows ReadOnly Property Tables() As DataTableCollection
            Get
                Return MyBase.Tables
            End Get
        End Property

        ''' <summary>
        ''' Same as Tables: a pass-through to the base collection whose only effect is the Hidden
        ''' designer attribute.
        ''' </summary>
        <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public Shadows ReadOnly Property Relations() As DataRelationCollection
            Get
                Return MyBase.Relations
            End Get
        End Property

        ''' <summary>
        ''' Passes straight through to the base; the DefaultValue attribute tells designers that
        ''' True need not be persisted.
        ''' </summary>
        <System.ComponentModel.DefaultValue(True)> _
        Public Shadows Property EnforceConstraints() As Boolean
            Get
                Return MyBase.EnforceConstraints
            End Get
            Set(ByVal value As Boolean)
                MyBase.EnforceConstraints = value
            End Set
        End Property

        ''' <summary>
        ''' Runs InitClassBase but not InitClass, so the dataset name, namespace and an empty
        ''' Templates table are rebuilt while none of the ExtendedProperties entries from InitClass
        ''' are added.
        ''' </summary>
        Protected Overrides Sub InitializeDerivedDataSet()
            Me.BeginInit()
            Me.InitClassBase()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base Clone copies the schema into a new instance of this type; InitVars then binds
        ''' tableTemplates and its column fields to the clone's own table so they do not point at
        ''' objects from the source or from construction.
        ''' </summary>
        Public Overrides Function Clone() As DataSet
            Dim cln As dpDefaultEmailMessageDataSet = CType(MyBase.Clone(), dpDefaultEmailMessageDataSet)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returning False here and in the two functions below stops designer code serialization
        ''' from writing out tables, relations and the Templates property; the schema comes from
        ''' InitClass instead.
        ''' </summary>
        Protected Overrides Function ShouldSerializeTables() As Boolean
            Return False
        End Function

        Protected Overrides Function ShouldSerializeRelations() As Boolean
            Return False
        End Function

        Private Function ShouldSerializeTemplates() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' When the incoming XML carries its own schema, it is read first into an untyped DataSet
        ''' and then poured into this reset instance, so the table stays a TemplatesDataTable.
        ''' Otherwise the reader is applied directly to this instance, whose schema already exists
        ''' from construction.
        ''' </summary>
        Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
            If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                ' Reset empties tables and relations, so the Templates table added by the
                ' constructor is gone before its replacement is added below.
                Me.Reset()
                Dim ds As DataSet = New DataSet()
                ds.ReadXml(reader)
                If (Not (ds.Tables("Templates")) Is Nothing) Then
                    ' The copy constructor carries only table-level settings and no columns; the
                    ' columns and rows arrive through the Merge below.
                    Me.Tables.Add(New TemplatesDataTable(ds.Tables("Templates")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' preserveChanges False lets incoming values overwrite, and
                ' MissingSchemaAction.Add creates the columns the empty typed table lacks; for
                ' example a Templates table read with six columns gains all six here, after which
                ' InitVars can find them by name.
                Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
                ' Must follow Merge: before it the columns do not exist yet, so every column field
                ' would be bound to Nothing.
                Me.InitVars()
            Else
                ' In this branch existing tables and rows are kept; only the ExtendedProperties
                ' are cleared before the read.
                Me.ExtendedProperties.Clear()
                Me.ReadXml(reader)
                Me.InitVars()
            End If
        End Sub

        ''' <summary>
        ''' The schema is written into memory and parsed back as an XmlSchema object; rewinding to
        ''' position 0 matters because the writer leaves the stream at its end, where the reader
        ''' would find nothing.
        ''' </summary>
        Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
            Dim stream As MemoryStream = New MemoryStream()
            Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
            stream.Position = 0
            Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
        End Function

        ''' <summary>
        ''' The parameterless overload binds both the table field and the table's column fields.
        ''' </summary>
        Friend Sub InitVars()
            Me.InitVars(True)
        End Sub

        ''' <summary>
        ''' Looks Templates up by name; if it is absent the field becomes Nothing and column binding
        ''' is skipped, while a table of that name that is not a TemplatesDataTable makes CType
        ''' throw InvalidCastException. Passing False refreshes only the table reference.
        ''' </summary>
        Friend Sub InitVars(ByVal initTable As Boolean)
            Me.tableTemplates = CType(Me.Tables("Templates"), TemplatesDataTable)
            If (initTable = True) Then
                If (Not (Me.tableTemplates) Is Nothing) Then
                    Me.tableTemplates.InitVars()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Only removals matter: once the Templates table is removed, InitVars sets tableTemplates
        ''' to Nothing instead of keeping a reference to a detached table. Additions and refreshes
        ''' are ignored.
        ''' </summary>
        Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
            If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
                Me.InitVars()
            End If
        End Sub

        ''' <summary>
        ''' Builds a throwaway instance only to obtain its schema, adds that schema to the caller's
        ''' set, and returns a complex type whose single wildcard particle accepts elements from
        ''' this dataset's namespace.
        ''' </summary>
        Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim ds As dpDefaultEmailMessageDataSet = New dpDefaultEmailMessageDataSet()
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            ' GetSchemaSerializable writes the schema with the name and namespace that
            ' InitClassBase gave the throwaway instance.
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
        ''' Deserialization constructor; passing False as the last base argument keeps the base from
        ''' building the schema, so this constructor builds it from the serialized information.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context, False)
            ' With binary serialization the base has already restored tables and data, so only the
            ' table reference is refreshed and the handlers attached before returning early.
            If (Me.IsBinarySerialized(info, context) = True) Then
                Me.InitVars(False)
                Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
                AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
                AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
                Return
            End If
            ' Other payloads carry the schema as an XML string under the key XmlSchema; with
            ' IncludeSchema it is rebuilt through the same untyped-read, typed-table and Merge
            ' sequence used in ReadXmlSerializable.
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
            If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                Dim ds As DataSet = New DataSet()
                ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
                If (Not (ds.Tables("Templates")) Is Nothing) Then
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
                ' With the schema excluded, the string is read straight into this instance.
                Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            End If
            ' Loads the serialized rows only after the schema exists, since data cannot land in
            ' columns that have not been created.
            Me.GetSerializationData(info, context)
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End Sub

        ''' <summary>
        ''' ExtendedProperties is a Hashtable-based PropertyCollection, so Add throws
        ''' ArgumentException on a repeated key; InitClass must therefore run once per instance, as
        ''' the public constructor does. These entries are descriptive strings that nothing in this
        ''' code reads back.
        ''' </summary>
        Private Sub InitClass()
            Me.InitClassBase()
            ExtendedProperties.Add("DataAdapterName", "dpDefaultEmailMessageDataAdapter")
            ExtendedProperties.Add("Deklarit.PermissionBaseId", "2031")
            ExtendedProperties.Add("DataSetName", "TemplatesDataSet")
            ExtendedProperties.Add("DataAdapterInterfaceName", "IdpDefaultEmailMessageDataAdapter")
            ExtendedProperties.Add("ObjectName", "dpDefaultEmailMessage")
            ExtendedProperties.Add("ObjectDescription", "dpDefaultEmailMessage")
            ExtendedProperties.Add("ObjectType", "DataProvider")
            ExtendedProperties.Add("ObjectPath", "\DataProviders")
            ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
            ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
            ExtendedProperties.Add("CachePriority", "Medium")
            ExtendedProperties.Add("DefaultBusinessComponent", "Templates")
            ExtendedProperties.Add("Deklarit.BCForNewOption", "")
            ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
            ExtendedProperties.Add("Deklarit.LowCardinality", "False")
        End Sub

        ''' <summary>
        ''' Adding a second table named Templates to the same dataset raises DuplicateNameException,
        ''' so this also must run only once per build.
        ''' </summary>
        Private Sub InitClassBase()
            Me.DataSetName = "dpDefaultEmailMessageDataSet"
            Me.Namespace = "http://www.tempuri.org/dpDefaultEmailMessage"
            Me.tableTemplates = New TemplatesDataTable()
            Me.Tables.Add(Me.tableTemplates)
        End Sub

        ''' <summary>
        ''' Typed table of six columns. Its column fields are set either by InitClass when the table
        ''' is built from scratch or by InitVars when the columns already exist, and every typed
        ''' accessor depends on one of those having run.
        ''' </summary>
        <System.Serializable()> _
        Public Class TemplatesDataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable

            ''' <summary>
            ''' Typed handles to the six columns, used by the TemplatesRow accessors instead of
            ''' lookups by name.
            ''' </summary>
            Private columnTemplateID As DataColumn

            Private columnTemplateName As DataColumn

            Private columnMessageSubjectLine As DataColumn

            Private columnContactTypeID As DataColumn

            Private columnTemplateText As DataColumn

            Private columnDefaultTemplate As DataColumn

            ''' <summary>
            ''' TableName is set before InitClass so the columns are created on a table that already
            ''' carries its final name.
            ''' </summary>
            Public Sub New()
                MyBase.New()
                Me.TableName = "Templates"
                Me.BeginInit()
                Me.InitClass()
                Me.EndInit()
            End Sub

            ''' <summary>
            ''' Copies only settings of the table itself, and no columns. CaseSensitive, Locale and
            ''' Namespace are copied only when they differ from the source's dataset, so otherwise
            ''' the new table inherits them from whichever dataset it joins. The source must belong
            ''' to a DataSet, since table.DataSet is dereferenced.
            ''' </summary>
            Friend Sub New(ByVal table As DataTable)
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
            ''' Browsable False hides it from property grids; the value is just Rows.Count.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> _
      Public ReadOnly Property Count() As Integer
                Get
                    Return Me.Rows.Count
                End Get
            End Property

            ''' <summary>
            ''' The cast succeeds for every row this table creates, since NewRowFromBuilder returns
            ''' TemplatesRow; an index outside 0 to Count-1 makes the Rows collection throw.
            ''' </summary>
            Public Default ReadOnly Property Item(ByVal index As Integer) As TemplatesRow
                Get
                    Return CType(Me.Rows(index), TemplatesRow)
                End Get
            End Property

            ''' <summary>
            ''' Each of these four events is raised after the matching base handler, and only when
            ''' at least one handler is attached.
            ''' </summary>
            Public Event TemplatesRowChanged As TemplatesRowChangeEventHandler

            Public Event TemplatesRowChanging As TemplatesRowChangeEventHandler

            Public Event TemplatesRowDeleted As TemplatesRowChangeEventHandler

            Public Event TemplatesRowDeleting As TemplatesRowChangeEventHandler

            ''' <summary>
            ''' Enumerates the underlying DataRowCollection; items come back typed as Object and can
            ''' be cast to TemplatesRow.
            ''' </summary>
            Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                Return Me.Rows.GetEnumerator
            End Function

            ''' <summary>
            ''' Binds the column fields to the clone's own columns after the base copies the schema.
            ''' </summary>
            Public Overrides Function Clone() As DataTable
                Dim cln As TemplatesDataTable = CType(MyBase.Clone(), TemplatesDataTable)
                cln.InitVars()
                Return cln
            End Function

            ''' <summary>
            ''' The row should be one created by this table and not yet added; a row that already
            ''' belongs to a table makes Rows.Add throw.
            ''' </summary>
            Public Sub AddTemplatesRow(ByVal row As TemplatesRow)
                Me.Rows.Add(row)
            End Sub

            ''' <summary>
            ''' The new row is detached and holds DBNull in each column, from the column defaults,
            ''' until it is filled and passed to AddTemplatesRow.
            ''' </summary>
            Public Function NewTemplatesRow() As TemplatesRow
                Return CType(Me.NewRow, TemplatesRow)
            End Function

            ''' <summary>
            ''' Called by the base NewRow; returning TemplatesRow here is what lets the casts in
            ''' Item and NewTemplatesRow succeed.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New TemplatesRow(builder)
            End Function

            Protected Overrides Function GetRowType() As System.Type
                Return GetType(TemplatesRow)
            End Function

            ''' <summary>
            ''' Rows.Remove drops the row from the collection outright, unlike Delete, which only
            ''' marks it Deleted, so no deleted row remains for later change tracking.
            ''' </summary>
            Public Sub RemoveTemplatesRow(ByVal row As TemplatesRow)
                Me.Rows.Remove(row)
            End Sub

            ''' <summary>
            ''' Returns the wrapper type used when this table is exposed as a typed schema: any
            ''' number (MinOccurs 0, MaxOccurs Decimal.MaxValue) of elements from the XML Schema
            ''' namespace for an inline schema, followed by at least one element from the diffgram
            ''' namespace, both processed laxly. Two fixed attributes record the dataset namespace
            ''' and the table type name.
            ''' </summary>
            Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
                Dim ds As dpDefaultEmailMessageDataSet = New dpDefaultEmailMessageDataSet()
                xs.Add(ds.GetSchemaSerializable)
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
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
            ''' Deserialization constructor; the base restores the columns, then InitVars binds the
            ''' typed fields to them by name.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
                Me.InitVars()
            End Sub

            ''' <summary>
            ''' This and the five column properties below return the field bound by InitClass or
            ''' InitVars; it is Nothing if neither has run or the column was missing when InitVars
            ''' looked it up.
            ''' </summary>
            Public ReadOnly Property TemplateIDColumn() As DataColumn
                Get
                    Return Me.columnTemplateID
                End Get
            End Property

            Public ReadOnly Property TemplateNameColumn() As DataColumn
                Get
                    Return Me.columnTemplateName
                End Get
            End Property

            Public ReadOnly Property MessageSubjectLineColumn() As DataColumn
                Get
                    Return Me.columnMessageSubjectLine
                End Get
            End Property

            Public ReadOnly Property ContactTypeIDColumn() As DataColumn
                Get
                    Return Me.columnContactTypeID
                End Get
            End Property

            Public ReadOnly Property TemplateTextColumn() As DataColumn
                Get
                    Return Me.columnTemplateText
                End Get
            End Property

            Public ReadOnly Property DefaultTemplateColumn() As DataColumn
                Get
                    Return Me.columnDefaultTemplate
                End Get
            End Property

            ''' <summary>
            ''' Values are assigned through ItemArray by position, so their order must match the
            ''' column order created in InitClass. For example AddTemplatesRow(1, "Welcome",
            ''' "Hello", 3, "Body", True) puts 1 in TemplateID and 3 in ContactTypeID; swapping the
            ''' two integers would store them in each other's column with no error.
            ''' </summary>
            Public Function AddTemplatesRow(ByVal templateID As Integer, ByVal templateName As System.String, ByVal messageSubjectLine As System.String, ByVal contactTypeID As Integer, ByVal templateText As System.String, ByVal defaultTemplate As Boolean) As TemplatesRow
                Dim rowTemplatesRow As TemplatesRow = CType(Me.NewRow, TemplatesRow)
                rowTemplatesRow.ItemArray = New Object() {templateID, templateName, messageSubjectLine, contactTypeID, templateText, defaultTemplate}
                Me.Rows.Add(rowTemplatesRow)
                Return rowTemplatesRow
            End Function

            ''' <summary>
            ''' The column indexer by name returns Nothing for a missing column rather than
            ''' throwing, so a renamed column only shows up later, when a row accessor uses the
            ''' Nothing field.
            ''' </summary>
            Friend Sub InitVars()
                Me.columnTemplateID = MyBase.Columns("TemplateID")
                Me.columnTemplateName = MyBase.Columns("TemplateName")
                Me.columnMessageSubjectLine = MyBase.Columns("MessageSubjectLine")
                Me.columnContactTypeID = MyBase.Columns("ContactTypeID")
                Me.columnTemplateText = MyBase.Columns("TemplateText")
                Me.columnDefaultTemplate = MyBase.Columns("DefaultTemplate")
            End Sub

            ''' <summary>
            ''' Nothing here prevents a second call, which would add columns whose names already
            ''' exist and raise DuplicateNameException. Each column gets DBNull as its default, so
            ''' new rows begin empty. The ExtendedProperties entries such as ReadOnly, AllowDBNulls
            ''' and IsKey are plain strings: they leave DataColumn.ReadOnly and AllowDBNull at their
            ''' defaults and create no key constraint.
            ''' </summary>
            Public Sub InitClass()
                Me.columnTemplateID = New DataColumn("TemplateID", GetType(System.Int32), "", System.Data.MappingType.Element)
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
                MyBase.Columns.Add(Me.columnTemplateID)
                Me.columnTemplateName = New DataColumn("TemplateName", GetType(System.String), "", System.Data.MappingType.Element)
                Me.columnTemplateName.Caption = "Template Name"
                ' MaxLength is enforced by the column, so storing a TemplateName longer than 100
                ' characters throws ArgumentException.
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
                MyBase.Columns.Add(Me.columnTemplateName)
                Me.columnMessageSubjectLine = New DataColumn("MessageSubjectLine", GetType(System.String), "", System.Data.MappingType.Element)
                Me.columnMessageSubjectLine.Caption = "Message Subject Line"
                ' The subject line is capped the same way, at 200 characters.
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
                MyBase.Columns.Add(Me.columnMessageSubjectLine)
                Me.columnContactTypeID = New DataColumn("ContactTypeID", GetType(System.Int32), "", System.Data.MappingType.Element)
                Me.columnContactTypeID.Caption = "Contact Type ID"
                Me.columnContactTypeID.DefaultValue = System.Convert.DBNull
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
                MyBase.Columns.Add(Me.columnContactTypeID)
                ' No MaxLength is set on TemplateText, so the column itself accepts text of any
                ' length.
                Me.columnTemplateText = New DataColumn("TemplateText", GetType(System.String), "", System.Data.MappingType.Element)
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
                MyBase.Columns.Add(Me.columnTemplateText)
                Me.columnDefaultTemplate = New DataColumn("DefaultTemplate", GetType(System.Boolean), "", System.Data.MappingType.Element)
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
                MyBase.Columns.Add(Me.columnDefaultTemplate)
                ' Table-level metadata strings; OrderAttributes names ContactTypeID, but nothing
                ' in this table sorts rows by it.
                Me.ExtendedProperties.Add("ParentLvl", "")
                Me.ExtendedProperties.Add("LevelName", "dpDefaultEmailMessage")
                Me.ExtendedProperties.Add("Description", "Templates")
                Me.ExtendedProperties.Add("HasOrder", "true")
                Me.ExtendedProperties.Add("OrderAttributes", "ContactTypeID")
                Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
            End Sub

            ''' <summary>
            ''' The base handler runs first, then the typed event; the row cast holds because every
            ''' row in this table is a TemplatesRow.
            ''' </summary>
            Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
                MyBase.OnRowChanged(e)
                If (Not (Me.TemplatesRowChangedEvent) Is Nothing) Then
                    RaiseEvent TemplatesRowChanged(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
                End If
            End Sub

            ''' <summary>
            ''' Raised before the base commits the change, with the same typed wrapping as
            ''' OnRowChanged.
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
            ''' Fires while the row is still readable; by OnRowDeleted the row is in the Deleted
            ''' state and its current values can no longer be read.
            ''' </summary>
            Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
                MyBase.OnRowDeleting(e)
                If (Not (Me.TemplatesRowDeletingEvent) Is Nothing) Then
                    RaiseEvent TemplatesRowDeleting(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
                End If
            End Sub

        End Class


        ''' <summary>
        ''' Typed row exposing each column as a property with matching IsXNull and SetXNull pairs;
        ''' the accessors go through the table's column fields, so they depend on InitClass or
        ''' InitVars having bound them.
        ''' </summary>
        Public Class TemplatesRow
            Inherits DataRow

            Private tableTemplates As TemplatesDataTable

            ''' <summary>
            ''' Caches the owning table as TemplatesDataTable; the builder comes from the base
            ''' NewRow through NewRowFromBuilder.
            ''' </summary>
            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
                Me.tableTemplates = CType(Me.Table, TemplatesDataTable)
            End Sub

            ''' <summary>
            ''' Reading DBNull makes CType throw InvalidCastException, which is rethrown as
            ''' StrongTypingException, so call IsTemplateIDNull first; because every column defaults
            ''' to DBNull, a fresh row throws here until a value is set.
            ''' </summary>
            Public Property TemplateID() As Integer
                Get
                    Try
                        Return CType(Me(Me.tableTemplates.TemplateIDColumn), Integer)
                    Catch e As InvalidCastException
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
            ''' Writes DBNull, after which the getter throws until a value is assigned again.
            ''' </summary>
            Public Sub SetTemplateIDNull()
                Me(Me.tableTemplates.TemplateIDColumn) = System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Same pattern for strings: CType of DBNull to String throws, so an unset name raises
            ''' StrongTypingException instead of returning Nothing or an empty string.
            ''' </summary>
            Public Property TemplateName() As String
                Get
                    Try
                        Return CType(Me(Me.tableTemplates.TemplateNameColumn), String)
                    Catch e As InvalidCastException
                        Throw New System.Data.StrongTypingException("Cannot get value TemplateName because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    ' A value longer than the column's MaxLength of 100 makes this assignment
                    ' throw ArgumentException.
                    Me(Me.tableTemplates.TemplateNameColumn) = value
                End Set
            End Property

            Public Function IsTemplateNameNull() As Boolean
                Return Me.IsNull(Me.tableTemplates.TemplateNameColumn)
            End Function

            Public Sub SetTemplateNameNull()
                Me(Me.tableTemplates.TemplateNameColumn) = System.Convert.DBNull
            End Sub

            Public Property MessageSubjectLine() As String
                Get
                    Try
                        Return CType(Me(Me.tableTemplates.MessageSubjectLineColumn), String)
                    Catch e As InvalidCastException
                        Throw New System.Data.StrongTypingException("Cannot get value MessageSubjectLine because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    ' A subject line over the 200-character MaxLength makes this assignment throw
                    ' ArgumentException.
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
            ''' Same null handling as TemplateID: an unset ContactTypeID raises
            ''' StrongTypingException rather than returning 0.
            ''' </summary>
            Public Property ContactTypeID() As Integer
                Get
                    Try
                        Return CType(Me(Me.tableTemplates.ContactTypeIDColumn), Integer)
                    Catch e As InvalidCastException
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

            Public Property TemplateText() As String
                Get
                    Try
                        Return CType(Me(Me.tableTemplates.TemplateTextColumn), String)
                    Catch e As InvalidCastException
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
            ''' An unset DefaultTemplate raises StrongTypingException rather than returning False,
            ''' so IsDefaultTemplateNull tells "not set" apart from False.
            ''' </summary>
            Public Property DefaultTemplate() As Boolean
                Get
                    Try
                        Return CType(Me(Me.tableTemplates.DefaultTemplateColumn), Boolean)
                    Catch e As InvalidCastException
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
        ''' Argument passed to the four typed row events; it holds the row and the DataRowAction
        ''' reported by the base event, both fixed at construction.
        ''' </summary>
        Public Class TemplatesRowChangeEvent
            Inherits EventArgs

            Private eventRow As TemplatesRow

            Private eventAction As DataRowAction

            Public Sub New(ByVal row As TemplatesRow, ByVal action As DataRowAction)
                MyBase.New()
                Me.eventRow = row
                Me.eventAction = action
            End Sub

            Public ReadOnly Property Row() As TemplatesRow
                Get
                    Return Me.eventRow
                End Get
            End Property

            Public ReadOnly Property Action() As DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property

        End Class

    End Class

End Namespace
