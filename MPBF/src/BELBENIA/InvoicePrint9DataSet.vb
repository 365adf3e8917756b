' Defines a typed DataSet holding one table, Address, whose eleven columns carry client, address,
' address-type, postcode and state values, each exposed through typed properties on AddressRow.
' The outer dataset builds its schema in the constructor through InitClass and InitClassBase. It
' keeps its cached tableAddress field current through InitVars after cloning, XML reads, both
' deserialization paths and table removal. AddressDataTable defines the columns and their
' metadata, creates every row as an AddressRow through its row-builder override, and re-raises the
' base row events as typed events carrying AddressRowChangeEvent. AddressRow reads and writes each
' value through the column references cached on its table, so those references must be bound
' before any row property is used.
Option Strict Off
Option Explicit On

Namespace MPBF

''' <summary>
''' Together with the protected (info, context) constructor further down, this attribute lets the
''' whole typed dataset, including its Address table, go through binary serialization and come back
''' with its typed fields rebound.
''' </summary>
<System.Serializable()> _
Public Class InvoicePrint9DataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Cached typed reference to the entry named "Address" in Tables. InitClassBase sets it, and
    ''' InitVars refreshes it after any operation that may replace the table object. It becomes
    ''' Nothing when no table of that name is present, for example after the table is removed.
    ''' </summary>
    Private tableAddress As AddressDataTable

    ''' <summary>
    ''' Backing value for the overridden SchemaSerializationMode property. It starts as
    ''' IncludeSchema, so serialized output carries the schema together with the data unless a
    ''' caller switches it to ExcludeSchema.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Content visibility tells the designer to persist what the table holds rather than the
    ''' reference. The getter returns the cached field, so it reflects the last InitVars call rather
    ''' than doing a fresh lookup by name.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Address() As AddressDataTable
        Get
            Return Me.tableAddress
        End Get
    End Property

    ''' <summary>
    ''' The order here matters. InitClass adds the Address table before the CollectionChanged
    ''' handlers are attached, so building the schema never triggers SchemaChanged. The handlers
    ''' come afterwards so that later removals of tables or relations re-run InitVars. BeginInit and
    ''' EndInit bracket the whole set-up.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        BeginInit()
        InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        ' The same handler serves both collections. It acts only on removals, and additions are
        ' followed by explicit InitVars calls in the read and deserialization paths.
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
        EndInit()
    End Sub

    ''' <summary>
    ''' Overridden so that the mode is kept in the local field rather than in the base class, which
    ''' gives every new instance IncludeSchema as its starting value.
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
    ''' Shadows the base Tables only to hide it from designer serialization. It returns the very
    ''' same collection, so adds and removals through it still raise the events SchemaChanged
    ''' listens to.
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
    ''' DefaultValue(True) tells the designer that a true value need not be persisted. Both
    ''' accessors pass straight through to the base property.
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
    ''' Rebuilds only the name, namespace and Address table through InitClassBase, under BeginInit
    ''' and EndInit. Unlike the public constructor, it does not add the dataset-level extended
    ''' properties that InitClass writes.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        BeginInit()
        InitClassBase()
        EndInit()
    End Sub

    ''' <summary>
    ''' After the base Clone produces the copy, InitVars points the copy's cached tableAddress, and
    ''' that table's column fields, at the copy's own Tables entries. Without that step the typed
    ''' properties on the copy would not refer to its own table and columns.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As InvoicePrint9DataSet = DirectCast(MyBase.Clone(), InvoicePrint9DataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps designer code serialization from writing out the tables, since the
    ''' constructor already recreates them through InitClass.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same reasoning as for tables: the relations collection is not persisted by the designer.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Keeps the designer from persisting the Address property separately from the schema the
    ''' constructor builds.
    ''' </summary>
    Private Function ShouldSerializeAddress() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Two paths, chosen by the schema mode found in the incoming XML. With an inline schema, the
    ''' stream is loaded into a plain DataSet, its Address table is rebuilt as the typed table, the
    ''' dataset settings are copied and the data is merged in. Without one, the stream is read
    ''' straight into the existing typed schema. Both paths end in InitVars, so the cached fields
    ''' match whatever tables now exist.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops the Address table the constructor created. Adding a second table named
            ' "Address" to the collection would otherwise fail with a duplicate-name error.
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not ds.Tables("Address") Is Nothing) Then
                ' This constructor copies only table-level settings such as prefix and capacity.
                ' The columns and rows arrive through the Merge call below.
                Me.Tables.Add(New AddressDataTable(ds.Tables("Address")))
            End If
            ' The dataset-level settings are copied before merging so that the typed dataset
            ' compares and sorts strings with the same case sensitivity and locale as the source,
            ' and enforces constraints the same way.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False takes the incoming values as they are. MissingSchemaAction.Add
            ' creates the stream's columns inside the still-empty typed Address table and brings
            ' in any other tables the stream holds.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Required here because Merge, not InitClass, created the columns, so the typed
            ' table's column fields are still unbound until this call.
            Me.InitVars()
        Else
            ' On the excluded-schema path the collection is emptied first, and ReadXml then loads
            ' the stream into the schema this instance already has.
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Serializes the schema into memory and parses it back into an XmlSchema object. Both the
    ''' static schema helpers below rely on it.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream to its start. Writing left the position at the end, so XmlSchema.Read
        ' would otherwise find no content to parse.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Convenience overload that refreshes both the table reference and the table's own column
    ''' fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' With initTable False only the dataset's table reference is refreshed. The binary
    ''' deserialization path uses that form, because the table's own deserialization constructor has
    ''' already bound its columns.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' DirectCast gives Nothing when no table is named "Address". It throws
        ' InvalidCastException if a table of that name exists but is a plain DataTable rather than
        ' an AddressDataTable.
        Me.tableAddress = DirectCast(MyBase.Tables("Address"), AddressDataTable)
        If (initTable = True) Then
            If (Not Me.tableAddress Is Nothing) Then
                Me.tableAddress.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to Remove actions, so that tableAddress never keeps pointing at a table that has
    ''' left the collection. In that case InitVars resets it to Nothing, or to whichever Address
    ''' table remains.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Adds the full dataset schema to the caller's schema set. It then returns a complex type
    ''' whose sequence holds a single wildcard element limited to this dataset's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance is built only so its schema and namespace can be read from it.
        Dim ds As InvoicePrint9DataSet = New InvoicePrint9DataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        ' The namespace comes from InitClassBase, so the wildcard matches exactly the elements
        ' that GetSchemaSerializable describes.
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Passing False as the last base argument stops the base from building the schema itself. This
    ''' constructor then follows one of two paths: a binary payload, where the base has already
    ''' restored tables and rows, or an XML payload, where the schema is rebuilt from a stored
    ''' string and the data is then loaded.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' Only the dataset's table reference needs rebinding here, because the
            ' AddressDataTable deserialization constructor already called its own InitVars.
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
        Else
            ' The schema text travels in the serialization info under the key "XmlSchema". It is
            ' read before the mode check because both branches below parse it.
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
            If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                Dim ds As System.Data.DataSet = New System.Data.DataSet()
                ' Only the schema is read into the scratch DataSet. The rows come later from
                ' GetSerializationData, once the typed tables are in place.
                ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
                If (Not ds.Tables("Address") Is Nothing) Then
                    Me.Tables.Add(New AddressDataTable(ds.Tables("Address")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' As in ReadXmlSerializable, the merge adds the columns described by the schema to
                ' the empty typed table and brings in any other tables, after which InitVars binds
                ' the column fields.
                Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
                Me.InitVars()
            Else
                ' In excluded-schema mode the schema text is read straight into this instance.
                Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            End If
            ' Loads the serialized rows. It has to run after the schema steps above, or the data
            ' would have no matching tables and columns to land in.
            Me.GetSerializationData(info, context)
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            ' The handlers are attached last, so the tables added while restoring do not go
            ' through SchemaChanged.
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End If
    End Sub

    ''' <summary>
    ''' Builds the schema through InitClassBase and then records descriptive strings on the
    ''' dataset's ExtendedProperties. Because these entries are added with Add, running this a
    ''' second time on the same instance would fail on the duplicate keys. Nothing in this file
    ''' reads these values back.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "InvoicePrint9DataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2136")
        Me.ExtendedProperties.Add("DataSetName", "InvoicePrint9DataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IInvoicePrint9DataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "InvoicePrint9")
        Me.ExtendedProperties.Add("ObjectDescription", "InvoicePrint9")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.BELBENIA.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "Address")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    ''' <summary>
    ''' Sets the dataset name and XML namespace that the schema helpers and serialization rely on,
    ''' then creates the typed Address table. It also stores that table in the cached field before
    ''' adding it to Tables, so the field is valid from construction on.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "InvoicePrint9DataSet"
        Me.Namespace = "http://www.tempuri.org/InvoicePrint9"
        Me.tableAddress = New AddressDataTable()
        Me.Tables.Add(Me.tableAddress)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events on AddressDataTable. The handler receives the table
    ''' as sender and an AddressRowChangeEvent holding the typed row and its action.
    ''' </summary>
    Public Delegate Sub AddressRowChangeEventHandler(ByVal sender As Object, ByVal e As AddressRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.Serializable()> _
    Public Class AddressDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The columns are cached in fields so that AddressRow properties avoid a lookup by name on
        ''' every access. InitClass sets these fields when a table is built fresh, and InitVars sets
        ''' them again after cloning, merging or deserialization.
        ''' </summary>
        Private columnClientGUID As System.Data.DataColumn

        Private columnAddressGUID As System.Data.DataColumn

        Private columnAddressLine1 As System.Data.DataColumn

        Private columnAddressLine2 As System.Data.DataColumn

        Private columnAddressTypeGUID As System.Data.DataColumn

        Private columnAddressType As System.Data.DataColumn

        Private columnPostcodeGUID As System.Data.DataColumn

        Private columnSuburb As System.Data.DataColumn

        Private columnPostcode As System.Data.DataColumn

        Private columnStateID As System.Data.DataColumn

        Private columnStateRegion As System.Data.DataColumn

        ''' <summary>
        ''' The table name is set before InitClass so that the table already carries the name
        ''' "Address" when the dataset finds it by that name. BeginInit and EndInit wrap the column
        ''' set-up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Address"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Builds an empty typed table from the settings of a loosely typed one, taking over no
        ''' columns and no rows. Case sensitivity, locale and namespace are copied only when the
        ''' source table overrides its dataset's value; otherwise they stay inherited. The source
        ''' table must belong to a DataSet, since each comparison reads table.DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names rather than by reference, so two
            ' separate CultureInfo objects for the same culture count as equal and no override is
            ' set.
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

        '''<summary>
        '''Gets the number of rows in this table.
        '''</summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in the collection, including rows marked Deleted that have not
                ' yet been accepted.
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is zero-based and goes straight to Rows, so an index out of range throws
        ''' there. The cast always holds because NewRowFromBuilder creates every row in this table
        ''' as an AddressRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AddressRow
            Get
                Return DirectCast(Me.Rows(index), AddressRow)
            End Get
        End Property

        ''' <summary>
        ''' Hands back the base row enumerator, so items come out typed as Object and a caller needs
        ''' to cast them to AddressRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Same pattern as the dataset's Clone: the copy's column fields are rebound to the copy's
        ''' own columns before it is returned.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As AddressDataTable = DirectCast(MyBase.Clone(), AddressDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Each of these four typed events is raised by the matching OnRow override below, after
        ''' the base event has already fired.
        ''' </summary>
        Public Event AddressRowChanged As AddressRowChangeEventHandler

        Public Event AddressRowChanging As AddressRowChangeEventHandler

        Public Event AddressRowDeleted As AddressRowChangeEventHandler

        Public Event AddressRowDeleting As AddressRowChangeEventHandler

        ''' <summary>
        ''' Expects a row created by NewAddressRow on this table. Adding a row that already belongs
        ''' to a table throws.
        ''' </summary>
        Public Overloads Sub AddAddressRow(ByVal row As AddressRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is a detached AddressRow that
        ''' already holds fresh GUIDs in ClientGUID and AddressGUID. It joins the table only once it
        ''' is passed to AddAddressRow.
        ''' </summary>
        Public Overloads Function NewAddressRow() As AddressRow
            Return DirectCast(Me.NewRow(), AddressRow)
        End Function

        ''' <summary>
        ''' Hook the base calls for every row it creates, whether through NewRow, loading, merging
        ''' or deserialization, which keeps every row in this table an AddressRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New AddressRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base which row type to use when it needs arrays of rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AddressRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once rather than marking it Deleted,
        ''' so no pending deletion is left on the table afterwards.
        ''' </summary>
        Public Sub RemoveAddressRow(ByVal row As AddressRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes a serialized table as an optional, repeatable wildcard in the XML Schema
        ''' namespace for an inline schema, followed by one required wildcard in the diffgram
        ''' namespace. Two fixed attributes identify the dataset namespace and the table type name.
        ''' The full dataset schema is also added to the caller's set.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As InvoicePrint9DataSet = New InvoicePrint9DataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 makes the inline schema optional, and a MaxOccurs of Decimal.MaxValue
            ' leaves the number of occurrences effectively unbounded.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 makes the diffgram element mandatory, while Lax processing validates its
            ' content only where a matching schema is known.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "AddressDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base constructor restores columns and rows, and InitVars then binds the typed column
        ''' fields to those restored columns.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        '''<summary>
        '''Gets the DataColumn object for the ClientGUID column.
        '''</summary>
        Public ReadOnly Property ClientGUIDColumn() As System.Data.DataColumn
            Get
                ' Holds Nothing until InitClass or InitVars has run, and every AddressRow property
                ' goes through these column accessors.
                Return Me.columnClientGUID
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the AddressGUID column.
        '''</summary>
        Public ReadOnly Property AddressGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAddressGUID
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the AddressLine1 column.
        '''</summary>
        Public ReadOnly Property AddressLine1Column() As System.Data.DataColumn
            Get
                Return Me.columnAddressLine1
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the AddressLine2 column.
        '''</summary>
        Public ReadOnly Property AddressLine2Column() As System.Data.DataColumn
            Get
                Return Me.columnAddressLine2
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the AddressTypeGUID column.
        '''</summary>
        Public ReadOnly Property AddressTypeGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAddressTypeGUID
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the AddressType column.
        '''</summary>
        Public ReadOnly Property AddressTypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnAddressType
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the PostcodeGUID column.
        '''</summary>
        Public ReadOnly Property PostcodeGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnPostcodeGUID
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the Suburb column.
        '''</summary>
        Public ReadOnly Property SuburbColumn() As System.Data.DataColumn
            Get
                Return Me.columnSuburb
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the Postcode column.
        '''</summary>
        Public ReadOnly Property PostcodeColumn() As System.Data.DataColumn
            Get
                Return Me.columnPostcode
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the StateID column.
        '''</summary>
        Public ReadOnly Property StateIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnStateID
            End Get
        End Property

        '''<summary>
        '''Gets the DataColumn object for the StateRegion column.
        '''</summary>
        Public ReadOnly Property StateRegionColumn() As System.Data.DataColumn
            Get
                Return Me.columnStateRegion
            End Get
        End Property

        ''' <summary>
        ''' The array order must match the order in which InitClass added the columns. For example,
        ''' the tenth entry, stateID, lands in the StateID column at index 9. All eleven values
        ''' overwrite whatever NewRow set, including the GUIDs it generated. Because stateID is an
        ''' Integer, passing Nothing gives 0, so this overload cannot store a null state ID.
        ''' </summary>
        Public Overloads Function AddAddressRow(ByVal clientGUID As System.Guid, ByVal addressGUID As System.Guid, ByVal addressLine1 As String, ByVal addressLine2 As String, ByVal addressTypeGUID As System.Guid, ByVal addressType As String, ByVal postcodeGUID As System.Guid, ByVal suburb As String, ByVal postcode As String, ByVal stateID As Integer, ByVal stateRegion As String) As AddressRow
            Dim rowAddressRow As AddressRow = DirectCast(Me.NewRow(), AddressRow)
            rowAddressRow.ItemArray = New Object() {clientGUID, addressGUID, addressLine1, addressLine2, addressTypeGUID, addressType, postcodeGUID, suburb, postcode, stateID, stateRegion}
            Me.Rows.Add(rowAddressRow)
            Return rowAddressRow
        End Function

        ''' <summary>
        ''' Looks each column up by name in the current Columns collection. A column missing there
        ''' leaves its field Nothing, so any row property that uses it cannot reach a value.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAddressGUID = MyBase.Columns("AddressGUID")
            Me.columnAddressLine1 = MyBase.Columns("AddressLine1")
            Me.columnAddressLine2 = MyBase.Columns("AddressLine2")
            Me.columnAddressTypeGUID = MyBase.Columns("AddressTypeGUID")
            Me.columnAddressType = MyBase.Columns("AddressType")
            Me.columnPostcodeGUID = MyBase.Columns("PostcodeGUID")
            Me.columnSuburb = MyBase.Columns("Suburb")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnStateID = MyBase.Columns("StateID")
            Me.columnStateRegion = MyBase.Columns("StateRegion")
        End Sub

        ''' <summary>
        ''' Every column follows the same recipe: a name, a CLR type, an empty expression and
        ''' Element mapping, then a caption, a default and metadata strings, and finally
        ''' Columns.Add. The order of the Add calls fixes the column positions that AddAddressRow's
        ''' ItemArray depends on. Only MaxLength and the type are enforced by the DataTable; the
        ''' extended-property strings are stored but not checked here.
        ''' </summary>
        Public Sub InitClass()
            Me.columnClientGUID = New System.Data.DataColumn("ClientGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            ' Guid.Empty is the column default, but the AddressRow constructor replaces it with a
            ' new GUID on every row it builds, so this default is rarely what a row ends up
            ' holding.
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsKey", "true")
            Me.columnClientGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnClientGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnClientGUID.ExtendedProperties.Add("Description", "Client GUID")
            Me.columnClientGUID.ExtendedProperties.Add("Length", "32")
            Me.columnClientGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnClientGUID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnClientGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.InternalName", "ClientGUID")
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnAddressGUID = New System.Data.DataColumn("AddressGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnAddressGUID.Caption = "Address GUID"
            Me.columnAddressGUID.DefaultValue = System.Guid.Empty
            Me.columnAddressGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAddressGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAddressGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAddressGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnAddressGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAddressGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnAddressGUID.ExtendedProperties.Add("Description", "Address GUID")
            Me.columnAddressGUID.ExtendedProperties.Add("Length", "32")
            Me.columnAddressGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAddressGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAddressGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnAddressGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressGUID.ExtendedProperties.Add("Deklarit.InternalName", "AddressGUID")
            MyBase.Columns.Add(Me.columnAddressGUID)
            Me.columnAddressLine1 = New System.Data.DataColumn("AddressLine1", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAddressLine1.Caption = "Address Line1"
            ' Enforced by the column: assigning a string longer than 200 characters to
            ' AddressLine1 throws an ArgumentException.
            Me.columnAddressLine1.MaxLength = 200
            ' A DBNull default means a new row starts with AddressLine1 null, so its getter throws
            ' StrongTypingException until a value is set. Callers can check IsAddressLine1Null
            ' first.
            Me.columnAddressLine1.DefaultValue = System.Convert.DBNull
            Me.columnAddressLine1.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressLine1.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAddressLine1.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAddressLine1.ExtendedProperties.Add("Description", "Address Line1")
            Me.columnAddressLine1.ExtendedProperties.Add("Length", "200")
            Me.columnAddressLine1.ExtendedProperties.Add("Decimals", "0")
            Me.columnAddressLine1.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAddressLine1.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.InternalName", "AddressLine1")
            MyBase.Columns.Add(Me.columnAddressLine1)
            Me.columnAddressLine2 = New System.Data.DataColumn("AddressLine2", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAddressLine2.Caption = "Address Line2"
            Me.columnAddressLine2.MaxLength = 200
            Me.columnAddressLine2.DefaultValue = System.Convert.DBNull
            Me.columnAddressLine2.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressLine2.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAddressLine2.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAddressLine2.ExtendedProperties.Add("Description", "Address Line2")
            Me.columnAddressLine2.ExtendedProperties.Add("Length", "200")
            Me.columnAddressLine2.ExtendedProperties.Add("Decimals", "0")
            Me.columnAddressLine2.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAddressLine2.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.InternalName", "AddressLine2")
            MyBase.Columns.Add(Me.columnAddressLine2)
            Me.columnAddressTypeGUID = New System.Data.DataColumn("AddressTypeGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnAddressTypeGUID.Caption = "Address Type GUID"
            ' Unlike the other GUID columns, this one defaults to DBNull, so reading
            ' AddressTypeGUID on a fresh row throws until a value is assigned.
            Me.columnAddressTypeGUID.DefaultValue = System.Convert.DBNull
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Description", "Address Type GUID")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Length", "32")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressTypeGUID.ExtendedProperties.Add("Deklarit.InternalName", "AddressTypeGUID")
            MyBase.Columns.Add(Me.columnAddressTypeGUID)
            Me.columnAddressType = New System.Data.DataColumn("AddressType", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAddressType.Caption = "Address Type"
            ' AddressType accepts at most 50 characters, and the longer string is rejected rather
            ' than cut short.
            Me.columnAddressType.MaxLength = 50
            Me.columnAddressType.DefaultValue = System.Convert.DBNull
            Me.columnAddressType.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressType.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAddressType.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAddressType.ExtendedProperties.Add("Description", "Address Type")
            Me.columnAddressType.ExtendedProperties.Add("Length", "50")
            Me.columnAddressType.ExtendedProperties.Add("Decimals", "0")
            Me.columnAddressType.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAddressType.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressType.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressType.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressType.ExtendedProperties.Add("Deklarit.InternalName", "AddressType")
            MyBase.Columns.Add(Me.columnAddressType)
            Me.columnPostcodeGUID = New System.Data.DataColumn("PostcodeGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnPostcodeGUID.Caption = "Postcode GUID"
            ' PostcodeGUID keeps Guid.Empty as its starting value, since the row constructor fills
            ' only ClientGUID and AddressGUID.
            Me.columnPostcodeGUID.DefaultValue = System.Guid.Empty
            Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnPostcodeGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnPostcodeGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnPostcodeGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnPostcodeGUID.ExtendedProperties.Add("Description", "Postcode GUID")
            Me.columnPostcodeGUID.ExtendedProperties.Add("Length", "32")
            Me.columnPostcodeGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnPostcodeGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnPostcodeGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnPostcodeGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.InternalName", "PostcodeGUID")
            MyBase.Columns.Add(Me.columnPostcodeGUID)
            Me.columnSuburb = New System.Data.DataColumn("Suburb", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnSuburb.Caption = "Suburb"
            Me.columnSuburb.MaxLength = 50
            Me.columnSuburb.DefaultValue = System.Convert.DBNull
            Me.columnSuburb.ExtendedProperties.Add("IsKey", "false")
            Me.columnSuburb.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnSuburb.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnSuburb.ExtendedProperties.Add("Description", "Suburb")
            Me.columnSuburb.ExtendedProperties.Add("Length", "50")
            Me.columnSuburb.ExtendedProperties.Add("Decimals", "0")
            Me.columnSuburb.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnSuburb.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSuburb.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSuburb.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSuburb.ExtendedProperties.Add("Deklarit.InternalName", "Suburb")
            MyBase.Columns.Add(Me.columnSuburb)
            Me.columnPostcode = New System.Data.DataColumn("Postcode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnPostcode.Caption = "Postcode"
            ' Postcode allows at most 10 characters, so an 11-character value is rejected when
            ' assigned.
            Me.columnPostcode.MaxLength = 10
            Me.columnPostcode.DefaultValue = System.Convert.DBNull
            Me.columnPostcode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnPostcode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnPostcode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnPostcode.ExtendedProperties.Add("IsKey", "false")
            Me.columnPostcode.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnPostcode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnPostcode.ExtendedProperties.Add("Description", "Postcode")
            Me.columnPostcode.ExtendedProperties.Add("Length", "10")
            Me.columnPostcode.ExtendedProperties.Add("Decimals", "0")
            Me.columnPostcode.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnPostcode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPostcode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPostcode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPostcode.ExtendedProperties.Add("Deklarit.InternalName", "Postcode")
            MyBase.Columns.Add(Me.columnPostcode)
            ' StateID is typed Int32 with a null default, so its getter throws on a new row until
            ' either a number or a value through AddAddressRow is set.
            Me.columnStateID = New System.Data.DataColumn("StateID", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnStateID.Caption = "State ID"
            Me.columnStateID.DefaultValue = System.Convert.DBNull
            Me.columnStateID.ExtendedProperties.Add("IsKey", "false")
            Me.columnStateID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnStateID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnStateID.ExtendedProperties.Add("Description", "State ID")
            Me.columnStateID.ExtendedProperties.Add("Length", "5")
            Me.columnStateID.ExtendedProperties.Add("Decimals", "0")
            Me.columnStateID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnStateID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnStateID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnStateID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnStateID.ExtendedProperties.Add("Deklarit.InternalName", "StateID")
            MyBase.Columns.Add(Me.columnStateID)
            Me.columnStateRegion = New System.Data.DataColumn("StateRegion", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnStateRegion.Caption = "State Region"
            ' StateRegion accepts at most 100 characters.
            Me.columnStateRegion.MaxLength = 100
            Me.columnStateRegion.DefaultValue = System.Convert.DBNull
            Me.columnStateRegion.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnStateRegion.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnStateRegion.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnStateRegion.ExtendedProperties.Add("IsKey", "false")
            Me.columnStateRegion.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnStateRegion.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnStateRegion.ExtendedProperties.Add("Description", "State Region")
            Me.columnStateRegion.ExtendedProperties.Add("Length", "100")
            Me.columnStateRegion.ExtendedProperties.Add("Decimals", "0")
            Me.columnStateRegion.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnStateRegion.ExtendedProperties.Add("IsInReader", "true")
            Me.columnStateRegion.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnStateRegion.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnStateRegion.ExtendedProperties.Add("Deklarit.InternalName", "StateRegion")
            MyBase.Columns.Add(Me.columnStateRegion)
            ' These are table-level descriptive strings. OrderAttributes names ClientGUID, but
            ' nothing in this table sorts rows by it.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "InvoicePrint9")
            Me.ExtendedProperties.Add("Description", "Address")
            Me.ExtendedProperties.Add("HasOrder", "true")
            Me.ExtendedProperties.Add("OrderAttributes", "ClientGUID")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        ''' <summary>
        ''' The base event fires first, so plain RowChanged subscribers see the change before typed
        ''' ones. Checking the hidden AddressRowChangedEvent field that VB creates for the event
        ''' skips building the argument object when nobody has subscribed. The cast holds because
        ''' every row here is an AddressRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not Me.AddressRowChangedEvent Is Nothing) Then
                RaiseEvent AddressRowChanged(Me, New AddressRowChangeEvent(DirectCast(e.Row, AddressRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for the changing notification, which fires before a proposed value is
        ''' committed. A handler that throws here therefore stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not Me.AddressRowChangingEvent Is Nothing) Then
                RaiseEvent AddressRowChanging(Me, New AddressRowChangeEvent(DirectCast(e.Row, AddressRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised after the base RowDeleted event, with the row already in the Deleted state.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not Me.AddressRowDeletedEvent Is Nothing) Then
                RaiseEvent AddressRowDeleted(Me, New AddressRowChangeEvent(DirectCast(e.Row, AddressRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before the deletion takes effect, so handlers can still read the row's current
        ''' values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not Me.AddressRowDeletingEvent Is Nothing) Then
                RaiseEvent AddressRowDeleting(Me, New AddressRowChangeEvent(DirectCast(e.Row, AddressRow), e.Action))
            End If
        End Sub

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class AddressRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' The owning table, cast once in the constructor so every property can reach the cached
        ''' column objects without casting Table again.
        ''' </summary>
        Private tableAddress As AddressDataTable

        ''' <summary>
        ''' The builder is supplied by the table's NewRowFromBuilder. Each new row gets fresh GUIDs
        ''' in ClientGUID and AddressGUID instead of the Guid.Empty defaults. This also runs for
        ''' rows the base creates while loading or merging, and the loaded values then replace these
        ''' GUIDs.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAddress = DirectCast(Me.Table, AddressDataTable)
            Me.ClientGUID = System.Guid.NewGuid()
            Me.AddressGUID = System.Guid.NewGuid()
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' The indexer returns DBNull for a null value. Converting that to Guid fails,
                    ' and the InvalidCastException is rethrown as StrongTypingException, so
                    ' IsClientGUIDNull is the way to test first.
                    Return CType(Me(Me.tableAddress.ClientGUIDColumn), Global.System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Guid is a value type, so this setter cannot store null; SetClientGUIDNull does
                ' that instead.
                Me(Me.tableAddress.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            ' Tests the stored value for DBNull without converting it, which is why it is safe to
            ' call before the typed getter.
            Return Me.IsNull(Me.tableAddress.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            ' Stores DBNull directly; the typed getter then throws until a value is set again.
            Me(Me.tableAddress.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressGUID() As System.Guid
            Get
                Try
                    ' Same DBNull-to-StrongTypingException conversion as ClientGUID. A row built
                    ' by NewRow already holds a generated value here.
                    Return CType(Me(Me.tableAddress.AddressGUIDColumn), Global.System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AddressGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.AddressGUIDColumn) = value
            End Set
        End Property

        Public Function IsAddressGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressGUIDColumn)
        End Function

        Public Sub SetAddressGUIDNull()
            Me(Me.tableAddress.AddressGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressLine1() As String
            Get
                Try
                    ' Under VB conversion rules CType from DBNull to String throws
                    ' InvalidCastException rather than returning Nothing, so a null AddressLine1
                    ' surfaces as StrongTypingException.
                    Return CType(Me(Me.tableAddress.AddressLine1Column), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' The assigned text is checked against the column's 200-character MaxLength.
                Me(Me.tableAddress.AddressLine1Column) = value
            End Set
        End Property

        Public Function IsAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine1Column)
        End Function

        Public Sub SetAddressLine1Null()
            Me(Me.tableAddress.AddressLine1Column) = System.Convert.DBNull
        End Sub

        Public Property AddressLine2() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.AddressLine2Column), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.AddressLine2Column) = value
            End Set
        End Property

        Public Function IsAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine2Column)
        End Function

        Public Sub SetAddressLine2Null()
            Me(Me.tableAddress.AddressLine2Column) = System.Convert.DBNull
        End Sub

        Public Property AddressTypeGUID() As System.Guid
            Get
                Try
                    ' On a fresh row this getter throws, because the column default is DBNull
                    ' rather than Guid.Empty.
                    Return CType(Me(Me.tableAddress.AddressTypeGUIDColumn), Global.System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AddressTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.AddressTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressTypeGUIDColumn)
        End Function

        Public Sub SetAddressTypeGUIDNull()
            Me(Me.tableAddress.AddressTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressType() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.AddressTypeColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AddressType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.AddressTypeColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressTypeColumn)
        End Function

        Public Sub SetAddressTypeNull()
            Me(Me.tableAddress.AddressTypeColumn) = System.Convert.DBNull
        End Sub

        Public Property PostcodeGUID() As System.Guid
            Get
                Try
                    ' Returns Guid.Empty on a fresh row, because that is the column default and
                    ' the row constructor leaves this column alone.
                    Return CType(Me(Me.tableAddress.PostcodeGUIDColumn), Global.System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value PostcodeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.PostcodeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPostcodeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PostcodeGUIDColumn)
        End Function

        Public Sub SetPostcodeGUIDNull()
            Me(Me.tableAddress.PostcodeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property Suburb() As String
            Get
                Try
                    ' Same string conversion rule as AddressLine1; a null Suburb raises
                    ' StrongTypingException.
                    Return CType(Me(Me.tableAddress.SuburbColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value Suburb because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.SuburbColumn) = value
            End Set
        End Property

        Public Function IsSuburbNull() As Boolean
            Return Me.IsNull(Me.tableAddress.SuburbColumn)
        End Function

        Public Sub SetSuburbNull()
            Me(Me.tableAddress.SuburbColumn) = System.Convert.DBNull
        End Sub

        Public Property Postcode() As String
            Get
                Try
                    ' Same pattern; values over 10 characters are rejected by the column when set.
                    Return CType(Me(Me.tableAddress.PostcodeColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value Postcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.PostcodeColumn) = value
            End Set
        End Property

        Public Function IsPostcodeNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PostcodeColumn)
        End Function

        Public Sub SetPostcodeNull()
            Me(Me.tableAddress.PostcodeColumn) = System.Convert.DBNull
        End Sub

        Public Property StateID() As Integer
            Get
                Try
                    ' DBNull cannot convert to Integer, so a null StateID raises
                    ' StrongTypingException rather than returning 0.
                    Return CType(Me(Me.tableAddress.StateIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value StateID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                ' An Integer cannot be Nothing, so SetStateIDNull is the only way to clear this
                ' column through the typed row.
                Me(Me.tableAddress.StateIDColumn) = value
            End Set
        End Property

        Public Function IsStateIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.StateIDColumn)
        End Function

        Public Sub SetStateIDNull()
            Me(Me.tableAddress.StateIDColumn) = System.Convert.DBNull
        End Sub

        Public Property StateRegion() As String
            Get
                Try
                    ' Same string conversion rule as the other text columns; the column caps
                    ' values at 100 characters.
                    Return CType(Me(Me.tableAddress.StateRegionColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value StateRegion because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.StateRegionColumn) = value
            End Set
        End Property

        Public Function IsStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableAddress.StateRegionColumn)
        End Function

        Public Sub SetStateRegionNull()
            Me(Me.tableAddress.StateRegionColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class AddressRowChangeEvent
        Inherits System.EventArgs

        ''' <summary>
        ''' The row the event concerns, already cast to AddressRow by the raising table.
        ''' </summary>
        Private eventRow As AddressRow

        ''' <summary>
        ''' The DataRowAction reported by the base event, such as Add, Change or Delete.
        ''' </summary>
        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' Both values are fixed at construction, and the read-only properties below expose them
        ''' unchanged.
        ''' </summary>
        Public Sub New(ByVal row As AddressRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AddressRow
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
