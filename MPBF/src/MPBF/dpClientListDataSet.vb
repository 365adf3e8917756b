' Defines a typed DataSet that holds one table of client records, named "Client", with twelve
' typed columns, along with the typed row, event-argument and delegate types used to reach that
' table. A new instance builds its schema through InitClass and InitClassBase. The XML and
' serialization paths instead rebuild the schema from a plain DataSet, merge it in, and then call
' InitVars, which looks the table and its columns up again by name. Those cached table and column
' fields are shared state: every typed row accessor reads its column through them. Any path that
' replaces tables or columns therefore has to finish with InitVars. Row changes on the table are
' raised a second time as typed events that carry a ClientRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet around the single Client table. The tableClient field is the only cached handle,
''' and InitVars and the SchemaChanged handler keep it in step with the Tables collection.
''' </summary>
<System.Serializable()> _
Public Class dpClientListDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the Client table. It becomes Nothing when that table is removed, because
    ''' SchemaChanged reruns InitVars and the lookup by name then finds nothing.
    ''' </summary>
    Private tableClient As ClientDataTable

    ''' <summary>
    ''' Content visibility makes designer serialization write out what the table contains, rather
    ''' than replacing the table object itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Client() As ClientDataTable
        Get
            Return Me.tableClient
        End Get
    End Property

    ''' <summary>
    ''' The order matters. InitClass builds the table and its metadata between BeginInit and
    ''' EndInit, and the schema handlers are attached only after the Client table has been added, so
    ''' they see only later changes.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        BeginInit()
        InitClass()
        ' One delegate serves both collections; SchemaChanged acts only on removals.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        EndInit()
    End Sub

    ''' <summary>
    ''' Keeps the mode in a private field that defaults to IncludeSchema, so serialized output
    ''' carries the schema unless a caller sets ExcludeSchema.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization. It returns the base
    ''' collection, so Me.Tables and MyBase.Tables are the same object everywhere in this class.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Hidden from designer serialization like Tables and backed by the base collection; nothing in
    ''' this class creates relations.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Re-declared so the designer sees a default of True and omits the value when it is unchanged.
    ''' Reads and writes go straight to the base property.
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
    ''' Override the base class calls when it needs this type's schema. It runs only InitClassBase,
    ''' so the instance gets the Client table but none of the dataset-level extended properties that
    ''' InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone copies the structure but not this class's cached field. InitVars points
    ''' tableClient, and that table's column fields, at the clone's own table, so accessors on the
    ''' clone read the clone's columns.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpClientListDataSet = CType(MyBase.Clone, dpClientListDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here, and for Relations and Client below, keeps the designer from persisting
    ''' these members; the schema always comes from InitClass.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Private ShouldSerialize method matched to the Client property by its name; False stops the
    ''' designer from writing the table out.
    ''' </summary>
    Private Function ShouldSerializeClient() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads the dataset through XML serialization. When the XML carries an inline schema, it is
    ''' loaded into a plain DataSet first. The Client table's settings and the dataset-level
    ''' properties are then copied over, and Merge brings in the columns and rows. Without an inline
    ''' schema, the XML is read straight into the existing typed schema.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops every current table, including the Client table from InitClass, so the
            ' schema is rebuilt entirely from the incoming XML. That removal fires SchemaChanged,
            ' which leaves tableClient as Nothing until the InitVars call below.
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            ' If the XML has no Client table, nothing is wrapped, Merge adds whatever tables the
            ' XML does hold as plain DataTables, and tableClient ends up Nothing.
            If (Not (ds.Tables("Client")) Is Nothing) Then
                ' The wrapper copies only table-level settings, not columns. Adding an empty
                ' ClientDataTable first makes Merge fill that typed table instead of adding a
                ' plain DataTable under the same name.
                Me.Tables.Add(New ClientDataTable(ds.Tables("Client")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' Dataset-level settings are taken from the source so the rebuilt dataset matches what
            ' was serialized.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets incoming values overwrite existing ones.
            ' MissingSchemaAction.Add creates every column the empty Client wrapper lacks, and it
            ' adds any other tables in the XML as plain DataTables.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must come after Merge: the column fields can only be found once Merge has created
            ' the columns, so calling it earlier would leave them Nothing.
            Me.InitVars()
        Else
            ' Extended properties already on the instance are discarded before reading into the
            ' existing schema.
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            ' Rebinds the cached fields in case the read changed the table.
            Me.InitVars()
        End If

    End Sub

    ''' <summary>
    ''' Produces the schema by writing this dataset's XSD into memory and parsing it back.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' The writer leaves the stream positioned at its end, so it is rewound; a read from the
        ' end would find no content.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    Friend Sub InitVars(ByVal initTable As Boolean)
        ' The name lookup returns Nothing when no Client table exists, and the cast passes Nothing
        ' through, so after a removal tableClient is Nothing.
        Me.tableClient = CType(Me.Tables("Client"), ClientDataTable)

        ' Passing False skips the table's own InitVars. This suits a table that has already bound
        ' its columns itself, as on the binary deserialization path.
        If (initTable = True) Then
            If (Not (Me.tableClient) Is Nothing) Then
                Me.tableClient.InitVars()
            End If
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter here. In the code shown, each place that adds the Client table also
        ' sets tableClient or calls InitVars. A removal, including the one Reset causes, must
        ' clear or rebind the field.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Static schema provider. It adds this dataset's full schema to the caller's schema set and
    ''' returns a complex type whose only content is an any element in the dataset's namespace, so
    ''' the element can hold the dataset XML without restating its structure. A throwaway instance
    ''' is created just to obtain the schema and the namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dpClientListDataSet = New dpClientListDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable())
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Deserialization constructor. Passing False stops the base constructor from building the
    ''' schema itself. This constructor then follows one of two routes, depending on whether the
    ''' payload is binary or XML.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' Binary payloads already hold fully built tables, so only the dataset field is rebound.
        ' InitVars(False) leaves the table's column fields to the table's own deserialization
        ' constructor, which binds them. GetSerializationData is skipped because there is no
        ' separate XML data to load.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' On the XML route the schema is stored as a string under the XmlSchema key; GetValue
        ' throws if that key is missing.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' Mirrors ReadXmlSerializable but reads only the schema. The wrapper and Merge therefore
        ' create columns with no rows, and the rows arrive later through GetSerializationData.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            ' Same step as in ReadXmlSerializable: an empty typed table goes in first, so Merge
            ' fills it instead of adding a plain DataTable named Client.
            If (Not (ds.Tables("Client")) Is Nothing) Then
                Me.Tables.Add(New ClientDataTable(ds.Tables("Client")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' The source holds a schema and no rows, so this Merge contributes columns only.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' When the schema is not included, the schema string is read straight into this
            ' instance.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized row data into the schema built above, so it has to come after the
        ' schema is in place.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' MyBase.Tables and Me.Tables are the same collection. The handlers are attached last, so
        ' building the schema above does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Full setup for a new instance: InitClassBase builds the table, then dataset-level metadata
    ''' is attached as string extended properties. Nothing in this file reads these keys back.
    ''' Adding a key that already exists throws, so this must run only once per instance.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "dpClientListDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2013")
        Me.ExtendedProperties.Add("DataSetName", "dpClientListDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IdpClientListDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "dpClientList")
        Me.ExtendedProperties.Add("ObjectDescription", "dpClientList")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "Client")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    ''' <summary>
    ''' Shared by the public constructor and InitializeDerivedDataSet. It names the dataset, sets
    ''' its XML namespace, creates the Client table, caches it in tableClient and adds it to Tables.
    ''' The namespace set here is the one that GetTypedDataSetSchema and GetTypedTableSchema
    ''' publish.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "dpClientListDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientList"
        ' The parameterless table constructor runs the table's own InitClass, so all twelve
        ' columns exist before the table joins the dataset.
        Me.tableClient = New ClientDataTable()
        Me.Tables.Add(Me.tableClient)

    End Sub

    ''' <summary>
    ''' Typed table for client records. Its twelve column fields are set either by InitClass, when
    ''' the table creates its own columns, or by InitVars, when the columns were created elsewhere
    ''' (Merge, Clone, deserialization) and have to be found by name. ClientRow accessors read these
    ''' fields.
    ''' </summary>
    <System.Serializable()> _
    Public Class ClientDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column handles. Each stays Nothing until InitClass or InitVars runs, and every
        ''' ClientRow property depends on them.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnClientLastFirstName As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnClientEntryTypeID As DataColumn
        Private columnPreferredPaymentTypeGUID As DataColumn
        Private columnClientPractitionerID As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn
        Private columnRedFlag As DataColumn
        Private columnRedFlagNote As DataColumn


        ''' <summary>
        ''' The table is named before InitClass, so its columns are added to a table already called
        ''' Client, the name the dataset's InitVars looks up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Client"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies the settings of a table read from XML without copying its columns or rows, which
        ''' arrive later through the dataset's Merge. CaseSensitive, Locale and Namespace are copied
        ''' only when they differ from the owning dataset's values, so a value the table merely
        ''' inherits stays inherited. The source table must belong to a DataSet, because every
        ''' comparison reads table.DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name. For example, a table in en-GB inside an en-US
            ' dataset gets its own Locale, while matching names leave it inheriting the dataset's
            ' Locale.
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
        ''' Hidden from property grids. It equals Rows.Count, for example 0 for an empty table.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default indexer: table(0) is the first row, cast to ClientRow. An index outside 0 to
        ''' Count-1 throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ClientRow
            Get
                Return CType(Me.Rows(index), ClientRow)
            End Get
        End Property

        ''' <summary>
        ''' Shadows the base enumerator so that For Each walks Rows directly. Items come back typed
        ''' as Object; rows this table builds are ClientRow instances because NewRowFromBuilder
        ''' creates them.
        ''' </summary>
        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars points the copy's column fields at the copy's own columns, found by name,
        ''' rather than at this table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ClientDataTable = CType(MyBase.Clone, ClientDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Adds a row, typically one from NewClientRow. Rows.Add rejects a row that belongs to
        ''' another table or has already been added.
        ''' </summary>
        Public Sub AddClientRow(ByVal row As ClientRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast succeeds. The row stays detached
        ''' until it is added, and it already carries two new GUIDs from the ClientRow constructor.
        ''' </summary>
        Public Function NewClientRow() As ClientRow
            Return CType(Me.NewRow, ClientRow)
        End Function

        ''' <summary>
        ''' Makes every row this table creates a ClientRow; the typed indexer, the events and the
        ''' casts in the OnRow overrides rely on that.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class which row type to use, for example when it creates arrays of rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out entirely. Unlike Delete, it leaves no row in the Deleted
        ''' state behind to record the removal.
        ''' </summary>
        Public Sub RemoveClientRow(ByVal row As ClientRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Schema provider for the table on its own. It adds the dataset schema to the set and
        ''' returns a type made of any number of inline XML Schema elements followed by one required
        ''' diffgram element, both validated laxly. The two fixed attributes record the dataset
        ''' namespace and the ClientDataTable type name, so a reader can map the XML back to this
        ''' class.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dpClientListDataSet = New dpClientListDataSet()
            xs.Add(ds.GetSchemaSerializable())
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 together with MaxOccurs Decimal.MaxValue means zero or more inline
            ' schema elements.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 together with the default MaxOccurs of 1 means exactly one diffgram
            ' element.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ClientDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' Deserialization constructor for the table alone: the base restores the columns and rows,
        ''' then InitVars binds the column fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' The column accessors below return the cached handles set by InitClass or InitVars, and
        ''' they return Nothing until one of those has run.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Public ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeIDColumn() As DataColumn
            Get
                Return Me.columnClientEntryTypeID
            End Get
        End Property

        Public ReadOnly Property PreferredPaymentTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnPreferredPaymentTypeGUID
            End Get
        End Property

        Public ReadOnly Property ClientPractitionerIDColumn() As DataColumn
            Get
                Return Me.columnClientPractitionerID
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        Public ReadOnly Property RedFlagColumn() As DataColumn
            Get
                Return Me.columnRedFlag
            End Get
        End Property

        Public ReadOnly Property RedFlagNoteColumn() As DataColumn
            Get
                Return Me.columnRedFlagNote
            End Get
        End Property

        ''' <summary>
        ''' Typed events, raised from the OnRow overrides below after the base table's own untyped
        ''' row events.
        ''' </summary>
        Public Event ClientRowChanged As ClientRowChangeEventHandler
        Public Event ClientRowChanging As ClientRowChangeEventHandler
        Public Event ClientRowDeleted As ClientRowChangeEventHandler
        Public Event ClientRowDeleting As ClientRowChangeEventHandler

        ''' <summary>
        ''' Builds a row and adds it in one call. Because clientEntryTypeID, clientPractitionerID
        ''' and redFlag are value-type parameters, this overload cannot leave those columns DBNull;
        ''' to leave them empty, use NewClientRow together with the Set...Null methods.
        ''' </summary>
        Public Function AddClientRow(ByVal clientGUID As System.Guid, _
                    ByVal clientFirstLastName As String, _
                    ByVal clientLastFirstName As String, _
                    ByVal firstName As String, _
                    ByVal lastName As String, _
                    ByVal clientEntryTypeID As Integer, _
                    ByVal preferredPaymentTypeGUID As System.Guid, _
                    ByVal clientPractitionerID As Integer, _
                    ByVal friendlyClientID As String, _
                    ByVal preferredName As String, _
                    ByVal redFlag As Boolean, _
                    ByVal redFlagNote As String) As ClientRow
            ' NewRow runs the ClientRow constructor, which has already filled both GUID columns
            ' before the values below replace them.
            Dim rowClientRow As ClientRow = CType(Me.NewRow, ClientRow)
            Dim columnValuesArray() As Object = New Object() {clientGUID, _
                    clientFirstLastName, _
                    clientLastFirstName, _
                    firstName, _
                    lastName, _
                    clientEntryTypeID, _
                    preferredPaymentTypeGUID, _
                    clientPractitionerID, _
                    friendlyClientID, _
                    preferredName, _
                    redFlag, _
                    redFlagNote}
            ' ItemArray assigns by position, so the argument order must match the column order
            ' built in InitClass; for example, the seventh value lands in
            ' PreferredPaymentTypeGUID. Passing Guid.Empty stores Guid.Empty. A string longer than
            ' its column's MaxLength, such as a 51-character firstName, makes this assignment
            ' throw before the row is added.
            rowClientRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowClientRow)
            Return rowClientRow
        End Function

        ''' <summary>
        ''' Looks the columns up by name rather than creating them. A name that is absent leaves its
        ''' field Nothing, so renaming a column in InitClass requires the same change here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnClientEntryTypeID = MyBase.Columns("ClientEntryTypeID")
            Me.columnPreferredPaymentTypeGUID = MyBase.Columns("PreferredPaymentTypeGUID")
            Me.columnClientPractitionerID = MyBase.Columns("ClientPractitionerID")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
            Me.columnRedFlag = MyBase.Columns("RedFlag")
            Me.columnRedFlagNote = MyBase.Columns("RedFlagNote")
        End Sub

        ''' <summary>
        ''' Builds the twelve columns in the order AddClientRow's ItemArray assumes, each with its
        ''' type, caption, default value and a set of string extended properties. Only DataType,
        ''' MaxLength and DefaultValue change how the table behaves. The extended properties are
        ''' metadata this file never reads, so flags such as IsKey or AllowDBNulls create no primary
        ''' key and no null check. It must run once, since adding a column name that already exists
        ''' throws.
        ''' </summary>
        Public Sub InitClass()
            Me.columnClientGUID = New System.Data.DataColumn("ClientGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            ' Guid.Empty is only the declared default; the ClientRow constructor overwrites it
            ' with a new GUID on every row this table creates.
            Me.columnClientGUID.DefaultValue = Guid.Empty
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnClientGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnClientGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnClientGUID.ExtendedProperties.Add("Description", "Client GUID")
            Me.columnClientGUID.ExtendedProperties.Add("Length", "32")
            Me.columnClientGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnClientGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnClientGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.InternalName", "ClientGUID")
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientFirstLastName = New System.Data.DataColumn("ClientFirstLastName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            ' The column enforces MaxLength: a 151-character value is rejected when it is
            ' assigned.
            Me.columnClientFirstLastName.MaxLength = 150
            ' Unlike the other columns, which default to DBNull or a GUID, this one starts as an
            ' empty string, so a new row does not report it as null.
            Me.columnClientFirstLastName.DefaultValue = ""
            Me.columnClientFirstLastName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientFirstLastName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientFirstLastName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientFirstLastName.ExtendedProperties.Add("IsKey", "false")
            Me.columnClientFirstLastName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnClientFirstLastName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnClientFirstLastName.ExtendedProperties.Add("Description", "Client First Last Name")
            Me.columnClientFirstLastName.ExtendedProperties.Add("Length", "150")
            Me.columnClientFirstLastName.ExtendedProperties.Add("Decimals", "0")
            Me.columnClientFirstLastName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnClientFirstLastName.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnClientFirstLastName.ExtendedProperties.Add("RightTrim", "true")
            Me.columnClientFirstLastName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnClientFirstLastName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnClientFirstLastName.ExtendedProperties.Add("Deklarit.InternalName", "ClientFirstLastName")
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnClientLastFirstName = New System.Data.DataColumn("ClientLastFirstName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnClientLastFirstName.Caption = "Client Last First Name"
            Me.columnClientLastFirstName.MaxLength = 150
            Me.columnClientLastFirstName.DefaultValue = System.Convert.DBNull
            Me.columnClientLastFirstName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientLastFirstName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientLastFirstName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientLastFirstName.ExtendedProperties.Add("IsKey", "false")
            Me.columnClientLastFirstName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnClientLastFirstName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnClientLastFirstName.ExtendedProperties.Add("Description", "Client Last First Name")
            Me.columnClientLastFirstName.ExtendedProperties.Add("Length", "150")
            Me.columnClientLastFirstName.ExtendedProperties.Add("Decimals", "0")
            Me.columnClientLastFirstName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnClientLastFirstName.ExtendedProperties.Add("RightTrim", "true")
            Me.columnClientLastFirstName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnClientLastFirstName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnClientLastFirstName.ExtendedProperties.Add("Deklarit.InternalName", "ClientLastFirstName")
            MyBase.Columns.Add(Me.columnClientLastFirstName)
            Me.columnFirstName = New System.Data.DataColumn("FirstName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnFirstName.Caption = "First Name"
            ' Fifty characters at most; FirstName is also the first of the order attributes listed
            ' at the end of this method.
            Me.columnFirstName.MaxLength = 50
            Me.columnFirstName.DefaultValue = System.Convert.DBNull
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnFirstName.ExtendedProperties.Add("IsKey", "true")
            Me.columnFirstName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnFirstName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnFirstName.ExtendedProperties.Add("Description", "First Name")
            Me.columnFirstName.ExtendedProperties.Add("Length", "50")
            Me.columnFirstName.ExtendedProperties.Add("Decimals", "0")
            Me.columnFirstName.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnFirstName.ExtendedProperties.Add("RightTrim", "true")
            Me.columnFirstName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.InternalName", "FirstName")
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New System.Data.DataColumn("LastName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnLastName.Caption = "Last Name"
            Me.columnLastName.MaxLength = 50
            Me.columnLastName.DefaultValue = System.Convert.DBNull
            Me.columnLastName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnLastName.ExtendedProperties.Add("IsKey", "true")
            Me.columnLastName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnLastName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnLastName.ExtendedProperties.Add("Description", "Last Name")
            Me.columnLastName.ExtendedProperties.Add("Length", "50")
            Me.columnLastName.ExtendedProperties.Add("Decimals", "0")
            Me.columnLastName.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnLastName.ExtendedProperties.Add("RightTrim", "true")
            Me.columnLastName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.InternalName", "LastName")
            MyBase.Columns.Add(Me.columnLastName)
            ' Integer column with a DBNull default. A new row reads as null here, and the typed
            ' getter throws until a value is set.
            Me.columnClientEntryTypeID = New System.Data.DataColumn("ClientEntryTypeID", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnClientEntryTypeID.Caption = "Client Entry Type ID"
            Me.columnClientEntryTypeID.DefaultValue = System.Convert.DBNull
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("IsKey", "false")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Description", "Client Entry Type ID")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Length", "5")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnClientEntryTypeID.ExtendedProperties.Add("Deklarit.InternalName", "ClientEntryTypeID")
            MyBase.Columns.Add(Me.columnClientEntryTypeID)
            Me.columnPreferredPaymentTypeGUID = New System.Data.DataColumn("PreferredPaymentTypeGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnPreferredPaymentTypeGUID.Caption = "Payment Type GUID"
            ' The declared default is DBNull, but new rows get a fresh GUID from the ClientRow
            ' constructor. IsPreferredPaymentTypeGUIDNull is therefore False on a new row until
            ' SetPreferredPaymentTypeGUIDNull is called.
            Me.columnPreferredPaymentTypeGUID.DefaultValue = System.Convert.DBNull
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("SuperType", "PaymentTypeGUID")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("SubtypeGroup", "PreferredPaymentTypeID")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Description", "Payment Type GUID")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Length", "32")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPreferredPaymentTypeGUID.ExtendedProperties.Add("Deklarit.InternalName", "PreferredPaymentTypeGUID")
            MyBase.Columns.Add(Me.columnPreferredPaymentTypeGUID)
            Me.columnClientPractitionerID = New System.Data.DataColumn("ClientPractitionerID", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnClientPractitionerID.Caption = "User ID"
            Me.columnClientPractitionerID.DefaultValue = System.Convert.DBNull
            Me.columnClientPractitionerID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientPractitionerID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientPractitionerID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientPractitionerID.ExtendedProperties.Add("IsKey", "false")
            Me.columnClientPractitionerID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnClientPractitionerID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnClientPractitionerID.ExtendedProperties.Add("Description", "User ID")
            Me.columnClientPractitionerID.ExtendedProperties.Add("Length", "9")
            Me.columnClientPractitionerID.ExtendedProperties.Add("Decimals", "0")
            Me.columnClientPractitionerID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnClientPractitionerID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnClientPractitionerID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnClientPractitionerID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnClientPractitionerID.ExtendedProperties.Add("Deklarit.InternalName", "ClientPractitionerID")
            MyBase.Columns.Add(Me.columnClientPractitionerID)
            Me.columnFriendlyClientID = New System.Data.DataColumn("FriendlyClientID", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly ID"
            Me.columnFriendlyClientID.MaxLength = 20
            Me.columnFriendlyClientID.DefaultValue = System.Convert.DBNull
            Me.columnFriendlyClientID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnFriendlyClientID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnFriendlyClientID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnFriendlyClientID.ExtendedProperties.Add("IsKey", "false")
            Me.columnFriendlyClientID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnFriendlyClientID.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnFriendlyClientID.ExtendedProperties.Add("Description", "Friendly ID")
            Me.columnFriendlyClientID.ExtendedProperties.Add("Length", "20")
            Me.columnFriendlyClientID.ExtendedProperties.Add("Decimals", "0")
            Me.columnFriendlyClientID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnFriendlyClientID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnFriendlyClientID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnFriendlyClientID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnFriendlyClientID.ExtendedProperties.Add("Deklarit.InternalName", "FriendlyClientID")
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New System.Data.DataColumn("PreferredName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnPreferredName.Caption = "Known As Name"
            Me.columnPreferredName.MaxLength = 50
            Me.columnPreferredName.DefaultValue = System.Convert.DBNull
            Me.columnPreferredName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnPreferredName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnPreferredName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnPreferredName.ExtendedProperties.Add("IsKey", "false")
            Me.columnPreferredName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnPreferredName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnPreferredName.ExtendedProperties.Add("Description", "Known As Name")
            Me.columnPreferredName.ExtendedProperties.Add("Length", "50")
            Me.columnPreferredName.ExtendedProperties.Add("Decimals", "0")
            Me.columnPreferredName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnPreferredName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPreferredName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPreferredName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPreferredName.ExtendedProperties.Add("Deklarit.InternalName", "PreferredName")
            MyBase.Columns.Add(Me.columnPreferredName)
            ' Boolean column with a DBNull default, so a new row holds neither True nor False here
            ' until a value is set.
            Me.columnRedFlag = New System.Data.DataColumn("RedFlag", GetType(System.Boolean), "", System.Data.MappingType.Element)
            Me.columnRedFlag.Caption = "Red Flag"
            Me.columnRedFlag.DefaultValue = System.Convert.DBNull
            Me.columnRedFlag.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnRedFlag.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnRedFlag.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnRedFlag.ExtendedProperties.Add("IsKey", "false")
            Me.columnRedFlag.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnRedFlag.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnRedFlag.ExtendedProperties.Add("Description", "Red Flag")
            Me.columnRedFlag.ExtendedProperties.Add("Length", "1")
            Me.columnRedFlag.ExtendedProperties.Add("Decimals", "0")
            Me.columnRedFlag.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnRedFlag.ExtendedProperties.Add("IsInReader", "true")
            Me.columnRedFlag.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnRedFlag.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnRedFlag.ExtendedProperties.Add("Deklarit.InternalName", "RedFlag")
            MyBase.Columns.Add(Me.columnRedFlag)
            ' No MaxLength is set on this column, so the table accepts a note of any length.
            Me.columnRedFlagNote = New System.Data.DataColumn("RedFlagNote", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnRedFlagNote.Caption = "Red Flag Note"
            Me.columnRedFlagNote.DefaultValue = System.Convert.DBNull
            Me.columnRedFlagNote.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnRedFlagNote.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnRedFlagNote.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnRedFlagNote.ExtendedProperties.Add("IsKey", "false")
            Me.columnRedFlagNote.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnRedFlagNote.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnRedFlagNote.ExtendedProperties.Add("Description", "Red Flag Note")
            Me.columnRedFlagNote.ExtendedProperties.Add("Length", "600")
            Me.columnRedFlagNote.ExtendedProperties.Add("Decimals", "0")
            Me.columnRedFlagNote.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnRedFlagNote.ExtendedProperties.Add("IsInReader", "true")
            Me.columnRedFlagNote.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnRedFlagNote.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnRedFlagNote.ExtendedProperties.Add("Deklarit.InternalName", "RedFlagNote")
            MyBase.Columns.Add(Me.columnRedFlagNote)
            ' Table-level metadata. OrderAttributes names a sort order, but the table itself keeps
            ' rows in insertion order; sorting is left to the caller, for example through a
            ' DataView.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "dpClientList")
            Me.ExtendedProperties.Add("Description", "Client")
            Me.ExtendedProperties.Add("HasOrder", "true")
            Me.ExtendedProperties.Add("OrderAttributes", "FirstName, LastName")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        ''' <summary>
        ''' Each override calls the base first, which raises the untyped event, then raises the
        ''' typed event with the same row cast to ClientRow and the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientRowChanged(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is committed, so a handler that throws here stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientRowChanging(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientRowDeleted(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked deleted, while its values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientRowDeleting(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

    End Class


    ''' <summary>
    ''' Typed row. Every accessor goes through the owning table's cached column handles, so that
    ''' ClientDataTable must have run InitClass or InitVars before any property is read or written.
    ''' </summary>
    Public Class ClientRow
        Inherits DataRow

        ''' <summary>
        ''' The owning table, cast once at construction; a row stays with the table that built it.
        ''' </summary>
        Private tableClient As ClientDataTable

        ''' <summary>
        ''' Reached through the table's NewRowFromBuilder. Both GUID columns get fresh values here,
        ''' replacing the column defaults of Guid.Empty and DBNull. A later assignment, for example
        ''' through ItemArray, replaces them again.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClient = CType(Me.Table, ClientDataTable)
            ClientGUID = Guid.NewGuid
            PreferredPaymentTypeGUID = Guid.NewGuid

        End Sub

        ''' <summary>
        ''' Getter pattern shared by every property below: the stored value is cast to the property
        ''' type, a DBNull value fails that cast with InvalidCastException, and that exception is
        ''' rethrown as StrongTypingException with the original as the inner exception. Call the
        ''' matching Is...Null method first when a value may be missing. The setter stores the value
        ''' as given; the column enforces its type and MaxLength.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableClient.ClientGUIDColumn), Guid)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Guid)
                Me(Me.tableClient.ClientGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True only when the stored value is DBNull; a new row holds a GUID here because the
        ''' constructor assigns one.
        ''' </summary>
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientGUIDColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull directly, after which the getter throws until a GUID is assigned again.
        ''' </summary>
        Public Sub SetClientGUIDNull()
            Me(Me.tableClient.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientFirstLastName() As String
            Get
                Try
                    ' On a new row this returns an empty string from the column default rather
                    ' than throwing.
                    Return CType(Me(Me.tableClient.ClientFirstLastNameColumn), String)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableClient.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientLastFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.ClientLastFirstNameColumn), String)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.ClientLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientLastFirstNameColumn)
        End Function

        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableClient.ClientLastFirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property FirstName() As String
            Get
                Try
                    ' On a new row the column default is DBNull, so this getter throws until a
                    ' first name is set; values over 50 characters are refused on set.
                    Return CType(Me(Me.tableClient.FirstNameColumn), String)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableClient.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.LastNameColumn), String)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableClient.LastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientEntryTypeID() As Integer
            Get
                Try
                    ' Value-type property: when the column holds DBNull there is nothing to
                    ' return, so the getter throws. Test with IsClientEntryTypeIDNull and clear
                    ' with SetClientEntryTypeIDNull.
                    Return CType(Me(Me.tableClient.ClientEntryTypeIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientEntryTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClient.ClientEntryTypeIDColumn) = value
            End Set
        End Property

        Public Function IsClientEntryTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientEntryTypeIDColumn)
        End Function

        Public Sub SetClientEntryTypeIDNull()
            Me(Me.tableClient.ClientEntryTypeIDColumn) = System.Convert.DBNull
        End Sub

        Public Property PreferredPaymentTypeGUID() As System.Guid
            Get
                Try
                    ' Holds a fresh GUID from construction, so this read succeeds on a new row
                    ' even though the column default is DBNull.
                    Return CType(Me(Me.tableClient.PreferredPaymentTypeGUIDColumn), Guid)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredPaymentTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Guid)
                Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPreferredPaymentTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredPaymentTypeGUIDColumn)
        End Function

        Public Sub SetPreferredPaymentTypeGUIDNull()
            Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientPractitionerID() As Integer
            Get
                Try
                    ' Like ClientEntryTypeID, this throws when the column holds DBNull, which is
                    ' the state of a new row until a value is assigned.
                    Return CType(Me(Me.tableClient.ClientPractitionerIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientPractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClient.ClientPractitionerIDColumn) = value
            End Set
        End Property

        Public Function IsClientPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientPractitionerIDColumn)
        End Function

        Public Sub SetClientPractitionerIDNull()
            Me(Me.tableClient.ClientPractitionerIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FriendlyClientID() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.FriendlyClientIDColumn), String)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableClient.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        Public Property PreferredName() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.PreferredNameColumn), String)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableClient.PreferredNameColumn) = System.Convert.DBNull
        End Sub

        Public Property RedFlag() As Boolean
            Get
                Try
                    ' A new row holds DBNull here, neither True nor False, so this throws until
                    ' RedFlag is assigned.
                    Return CType(Me(Me.tableClient.RedFlagColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value RedFlag because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableClient.RedFlagColumn) = value
            End Set
        End Property

        Public Function IsRedFlagNull() As Boolean
            Return Me.IsNull(Me.tableClient.RedFlagColumn)
        End Function

        Public Sub SetRedFlagNull()
            Me(Me.tableClient.RedFlagColumn) = System.Convert.DBNull
        End Sub

        Public Property RedFlagNote() As String
            Get
                Try
                    ' The table sets no length limit on this column, so any string assigned here
                    ' is kept whole.
                    Return CType(Me(Me.tableClient.RedFlagNoteColumn), String)
                Catch e As System.InvalidCastException
                    Throw New StrongTypingException("Cannot get value RedFlagNote because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.RedFlagNoteColumn) = value
            End Set
        End Property

        Public Function IsRedFlagNoteNull() As Boolean
            Return Me.IsNull(Me.tableClient.RedFlagNoteColumn)
        End Function

        Public Sub SetRedFlagNoteNull()
            Me(Me.tableClient.RedFlagNoteColumn) = System.Convert.DBNull
        End Sub

    End Class


    ''' <summary>
    ''' Event payload that pairs the row with the DataRowAction reported by the base event, for
    ''' example Add on insert or Change on an edit; both values are set once, in the constructor.
    ''' </summary>
    Public Class ClientRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As ClientRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ClientRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientRow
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

    ''' <summary>
    ''' Handler signature shared by the four typed row events on ClientDataTable.
    ''' </summary>
    Public Delegate Sub ClientRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientRowChangeEvent)

End Class
End Namespace
