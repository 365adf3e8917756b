' Holds client contact records in memory as a strongly typed ADO.NET DataSet that contains one
' "Contacts" table. The outer DataSet builds and owns a ContactsDataTable, whose columns are
' defined once in its InitClass; each ContactsRow reads and writes its cells through the column
' fields that the table caches. Schema and data can be rebuilt from XML or from serialization
' info. Those paths replace the table object, so InitVars must run afterwards to rebind the cached
' table and column fields. Row changes reach subscribers as typed ContactsRowChangeEvent arguments
' through the table's four row events.
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Schema


Namespace MPBF
''' <summary>
''' The dataset keeps one private reference to its Contacts table. Every path that creates or
''' replaces that table (the constructors, Clone, ReadXmlSerializable and schema removal) must end
''' by pointing tableContacts at whatever table named "Contacts" is now in Tables.
''' </summary>
<Serializable()> _
 Public Class dpClientContactsDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the table named "Contacts" in MyBase.Tables. It is set by InitClassBase
    ''' and rebound by InitVars, and it becomes Nothing when no such table exists.
    ''' </summary>
    Private tableContacts As ContactsDataTable
    ''' <summary>
    ''' Starts as IncludeSchema, so serialized output carries the schema and the deserializing side
    ''' rebuilds the table from it.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than the
    ''' property itself. This property returns the cached field and does no lookup, so after a
    ''' schema change it is only correct once InitVars has run.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Contacts() As ContactsDataTable
        Get
            Return Me.tableContacts
        End Get
    End Property

    ''' <summary>
    ''' Builds the full schema plus its extended properties between BeginInit and EndInit. The
    ''' schema-change handler is attached only after InitClass, so the initial table Add is never
    ''' observed; the handler acts only on removals.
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
    ''' Stores the mode locally. The serialization paths below compare the mode read from the
    ''' incoming data against IncludeSchema, not against this field.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the designer so that the typed Contacts property is what gets persisted. It
    ''' returns the same collection as the base property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Hidden from the designer like Tables. The dataset defines no relations, so this collection
    ''' starts empty.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Passes straight through to the base property. The attribute only tells the designer that
    ''' True is the value not worth persisting.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds only the bare schema, meaning the name, namespace and Contacts table, without the
    ''' dataset-level extended properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()

        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()

    End Sub

    ''' <summary>
    ''' The base clone copies the schema into a new instance of this type. That instance's private
    ''' table field must then be rebound to its own Contacts table rather than the source's, which
    ''' is what InitVars does.
    ''' </summary>
    Public Overrides Function Clone() As DataSet

        Dim cln As dpClientContactsDataSet = CType(MyBase.Clone, dpClientContactsDataSet)
        cln.InitVars()
        Return cln

    End Function

    ''' <summary>
    ''' Returning False keeps the designer from writing out the tables collection. The typed
    ''' Contacts property covers it.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean

        Return False

    End Function

    ''' <summary>
    ''' Relations are not persisted by the designer either; with no relations defined there is
    ''' nothing to write.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean

        Return False

    End Function

    ''' <summary>
    ''' Matched by name to the Contacts property by designer serialization conventions, and it
    ''' always declines.
    ''' </summary>
    Private Function ShouldSerializeContacts() As Boolean

        Return False

    End Function

    ''' <summary>
    ''' Called when the dataset is read back from XML. With an included schema it discards all
    ''' current state and rebuilds from the incoming document; otherwise it keeps the existing
    ''' schema and loads data into it.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(reader As XmlReader)

        ' The mode comes from the incoming XML, not from this instance's SchemaSerializationMode
        ' field.
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then

            Me.Reset()
            ' Reads into an untyped DataSet first, so the document's own schema and rows can be
            ' inspected before anything is copied in.
            Dim ds As New DataSet()
            ds.ReadXml(reader)

            ' Adds an empty typed table that carries only the source table's table-level settings.
            ' Its columns and rows arrive with the Merge below. If the document has no "Contacts"
            ' table, none is added and Contacts later returns Nothing.
            If (Not (ds.Tables("Contacts")) Is Nothing) Then Me.Tables.Add(New ContactsDataTable(ds.Tables("Contacts")))

            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' Dataset-level settings are copied before Merge, so the merged rows are checked under
            ' the incoming constraint setting.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets Merge create every column of the incoming table inside
            ' the empty typed table and then copy the rows. False means no pending changes are
            ' preserved.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Rebinds tableContacts and all twelve column fields to the objects that Merge just
            ' created.
            Me.InitVars()

        Else

            ' Only the extended properties are cleared in this branch; the existing typed table
            ' and its columns stay and receive the data.
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            Me.InitVars()

        End If

    End Sub

    ''' <summary>
    ''' Produces the dataset's schema as an XmlSchema object by writing it as XSD text to memory and
    ''' parsing it back.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema

        Dim stream As New System.IO.MemoryStream()
        WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' Rewinds the stream so that the reader starts at the beginning of the schema just
        ' written. Without this it would see an empty stream.
        stream.Position = 0

        Return XmlSchema.Read(New XmlTextReader(stream), Nothing)

    End Function

    ''' <summary>
    ''' Convenience overload that always rebinds the table's column fields as well.
    ''' </summary>
    Friend Sub InitVars()

        Call Me.InitVars(True)

    End Sub

    ''' <summary>
    ''' Looks the table up by the name "Contacts". The initTable flag controls whether the table's
    ''' own column fields are rebound too. The binary-deserialization path passes False because the
    ''' table's own deserialization constructor already ran its InitVars.
    ''' </summary>
    Friend Sub InitVars(initTable As Boolean)

        Me.tableContacts = CType(MyBase.Tables("Contacts"), ContactsDataTable)
        If (initTable = True) Then

            ' Skipped when no Contacts table exists, so a dataset without one ends with
            ' tableContacts as Nothing rather than failing.
            If (Not (Me.tableContacts) Is Nothing) Then Me.tableContacts.InitVars()

        End If

    End Sub

    ''' <summary>
    ''' Handles both Tables and Relations collection changes. Only removals matter, because a
    ''' removed Contacts table would otherwise leave tableContacts pointing at a detached table.
    ''' </summary>
    Private Sub SchemaChanged(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)

        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then Me.InitVars()

    End Sub

    ''' <summary>
    ''' Registers the dataset's full schema in the caller's schema set. It returns a complex type
    ''' whose content is a single any-element restricted to the dataset's namespace, so the
    ''' serialized dataset stands as one opaque element.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(xs As XmlSchemaSet) As XmlSchemaComplexType

        ' A throwaway instance is built only to obtain its schema and namespace.
        Dim ds As New dpClientContactsDataSet()
        Dim type As New XmlSchemaComplexType()
        Dim sequence As New XmlSchemaSequence()

        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As New XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type

    End Function

    ''' <summary>
    ''' Deserialization constructor. The False argument tells the base not to build the schema
    ''' itself, so this constructor either relies on binary data or reconstructs the schema from the
    ''' "XmlSchema" string.
    ''' </summary>
    Protected Sub New(info As SerializationInfo, context As StreamingContext)

        MyBase.New(info, context, False)
        ' In binary form the base constructor has already restored the tables and rows, so only
        ' the cached fields and the schema-change handlers need setting up.
        If (Me.IsBinarySerialized(info, context) = True) Then

            Me.InitVars(False)
            Dim schemaChangedHandler1 As New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)

            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return

        End If

        ' The schema travels as XSD text under the "XmlSchema" key, and it is needed by both
        ' branches below.
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))

        ' Mirrors ReadXmlSerializable. An included schema is rebuilt through an untyped DataSet
        ' and merged in; otherwise the XSD is read directly into this instance.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then

            Dim ds As New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))

            ' As in ReadXmlSerializable, this adds an empty typed table with only table-level
            ' settings, and Merge then supplies the columns.
            If (Not (ds.Tables("Contacts")) Is Nothing) Then Me.Tables.Add(New ContactsDataTable(ds.Tables("Contacts")))

            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Only the schema is merged here, because the untyped DataSet was loaded from XSD
            ' alone and has no rows.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()

        Else

            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))

        End If

        ' Loads the serialized rows into the schema that now exists, so it must come after the
        ' schema branch.
        Me.GetSerializationData(info, context)

        ' Handlers are attached last, so the table additions and merges made during construction
        ' never reach SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged

        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler

    End Sub

    ''' <summary>
    ''' Builds the schema and then attaches dataset-level metadata as string extended properties.
    ''' These are descriptive only; nothing in this file reads them back.
    ''' </summary>
    Private Sub InitClass()

        Call Me.InitClassBase()

        Me.ExtendedProperties.Add("DataAdapterName", "dpClientContactsDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2038")
        Me.ExtendedProperties.Add("DataSetName", "dpClientContactsDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IdpClientContactsDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "dpClientContacts")
        Me.ExtendedProperties.Add("ObjectDescription", "dpClientContacts")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "Contacts")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")

    End Sub

    ''' <summary>
    ''' Sets the dataset name and namespace, creates the single typed table and adds it. This is the
    ''' minimal schema shared by the public constructor and InitializeDerivedDataSet.
    ''' </summary>
    Private Sub InitClassBase()

        Me.DataSetName = "dpClientContactsDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientContacts"

        ' The field is assigned directly here rather than through InitVars, because the table's
        ' columns are already built by its own constructor.
        Me.tableContacts = New ContactsDataTable()
        MyBase.Tables.Add(Me.tableContacts)

    End Sub

    ''' <summary>
    ''' Typed table for contact records. It caches one DataColumn field per column for fast typed
    ''' access from ContactsRow and exposes its rows by index and by enumeration.
    ''' </summary>
    <System.Serializable()> Public Class ContactsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' These twelve fields are filled either by InitClass, when the table builds its own
        ''' columns, or by InitVars, when the columns came from elsewhere (clone, merge,
        ''' deserialization). Row accessors go through them, so they must always be bound.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnContactGUID As DataColumn
        Private columnContactTypeID As DataColumn
        Private columnContactDate As DataColumn
        Private columnContactTime As DataColumn
        Private columnMessageDetail As DataColumn
        Private columnLetterID As DataColumn
        Private columnSMSMsgID As DataColumn
        Private columnSMSSessionID As DataColumn
        Private columnSMSResult As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' The name must be "Contacts" before the table is added, because the dataset's InitVars
        ''' finds the table by that exact name.
        ''' </summary>
        Public Sub New()

            MyBase.New()
            Me.TableName = "Contacts"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()

        End Sub

        ''' <summary>
        ''' Copies only table-level settings from an untyped table, leaving the columns to a later
        ''' Merge. CaseSensitive, Locale and Namespace are copied only when they differ from the
        ''' source's dataset, so matching values keep being inherited from whichever dataset owns
        ''' this table. For example, if the source table is case-sensitive while its dataset is not,
        ''' CaseSensitive is set explicitly to True. The source must belong to a DataSet, because
        ''' table.DataSet is dereferenced.
        ''' </summary>
        Friend Sub New(table As DataTable)

            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then Me.CaseSensitive = table.CaseSensitive
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then Me.Locale = table.Locale
            If (table.Namespace <> table.DataSet.Namespace) Then Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression

        End Sub

        ''' <summary>
        ''' Hidden from property browsers. It counts every row in the collection, including rows
        ''' whose state is Deleted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position. That works because NewRowFromBuilder makes every
        ''' row in this table a ContactsRow; an out-of-range index throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As ContactsRow
            Get
                Return CType(Me.Rows(index), ContactsRow)
            End Get
        End Property

        ''' <summary>
        ''' Lets the table be used directly in For Each loops; items come out typed as Object and
        ''' are ContactsRow instances.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

            Return Me.Rows.GetEnumerator()

        End Function

        ''' <summary>
        ''' Raised after the base handlers run, with the row already cast to ContactsRow. See
        ''' OnRowChanged and the related overrides.
        ''' </summary>
        Public Event ContactsRowChanged As ContactsRowChangeEventHandler
        Public Event ContactsRowChanging As ContactsRowChangeEventHandler
        Public Event ContactsRowDeleted As ContactsRowChangeEventHandler
        Public Event ContactsRowDeleting As ContactsRowChangeEventHandler

        ''' <summary>
        ''' Creates, fills and adds a row in one call. The parameters follow the column order in
        ''' InitClass, and every value is assigned, so the new GUID the row constructor generates is
        ''' replaced by the contactGUID argument.
        ''' </summary>
        Public Function AddContactsRow(clientGUID As Guid, contactGUID As Guid, contactTypeID As Integer, contactDate As Date, contactTime As Date, messageDetail As String, letterID As Integer, _
                sMSMsgID As String, sMSSessionID As String, sMSResult As SMSResultCode, friendlyClientID As String, preferredName As String) As ContactsRow

            Dim rowContactsRow As ContactsRow = CType(Me.NewRow, ContactsRow)
            ' ItemArray assigns by position, so this array must stay in exactly the column order
            ' used in InitClass: ClientGUID first through PreferredName twelfth. Reordering either
            ' side puts values in the wrong columns or fails type conversion.
            rowContactsRow.ItemArray = New Object() {clientGUID, contactGUID, contactTypeID, contactDate, contactTime, messageDetail, letterID, sMSMsgID, sMSSessionID, sMSResult, friendlyClientID, preferredName}
            ' Adding runs constraint and MaxLength checks, so an oversize string, such as a
            ' SMSMsgID longer than 50 characters, throws here and the row is not added.
            Me.Rows.Add(rowContactsRow)
            Return rowContactsRow

        End Function

        ''' <summary>
        ''' The base clone copies the column definitions into a new table of this type. InitVars
        ''' then points that copy's fields at its own columns instead of leaving them unbound.
        ''' </summary>
        Public Overrides Function Clone() As DataTable

            Dim cln As ContactsDataTable = CType(MyBase.Clone, ContactsDataTable)
            cln.InitVars()
            Return cln

        End Function

        ''' <summary>
        ''' Finds each column by its name. A name that is missing yields Nothing for that field, and
        ''' any row accessor using it would then fail.
        ''' </summary>
        Friend Sub InitVars()

            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnContactGUID = MyBase.Columns("ContactGUID")
            Me.columnContactTypeID = MyBase.Columns("ContactTypeID")
            Me.columnContactDate = MyBase.Columns("ContactDate")
            Me.columnContactTime = MyBase.Columns("ContactTime")
            Me.columnMessageDetail = MyBase.Columns("MessageDetail")
            Me.columnLetterID = MyBase.Columns("LetterID")
            Me.columnSMSMsgID = MyBase.Columns("SMSMsgID")
            Me.columnSMSSessionID = MyBase.Columns("SMSSessionID")
            Me.columnSMSResult = MyBase.Columns("SMSResult")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")

        End Sub

        ''' <summary>
        ''' Defines the twelve columns in the order that AddContactsRow relies on. The extended
        ''' properties are descriptive strings only and do not change column behaviour; for example,
        ''' "AllowDBNulls" "false" leaves DataColumn.AllowDBNull at its default, so the column still
        ''' accepts DBNull.
        ''' </summary>
        Public Sub InitClass()

            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(Guid), "", System.Data.MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            ' The two GUID columns default to Guid.Empty rather than DBNull, so a row never starts
            ' with them null. ContactGUID is in any case replaced by a fresh GUID in the
            ' ContactsRow constructor.
            Me.columnClientGUID.DefaultValue = Guid.Empty
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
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
            Me.Columns.Add(Me.columnClientGUID)
            Me.columnContactGUID = New DataColumn("ContactGUID", GetType(Guid), "", System.Data.MappingType.Element)
            Me.columnContactGUID.Caption = "Contact GUID"
            Me.columnContactGUID.DefaultValue = Guid.Empty
            Me.columnContactGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnContactGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnContactGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnContactGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnContactGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnContactGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnContactGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnContactGUID.ExtendedProperties.Add("Description", "Contact GUID")
            Me.columnContactGUID.ExtendedProperties.Add("Length", "32")
            Me.columnContactGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnContactGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnContactGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnContactGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnContactGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnContactGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnContactGUID.ExtendedProperties.Add("Deklarit.InternalName", "ContactGUID")
            Me.Columns.Add(Me.columnContactGUID)
            Me.columnContactTypeID = New DataColumn("ContactTypeID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnContactTypeID.Caption = "Contact Type ID"
            ' From here on every column defaults to DBNull, and reading one of those typed
            ' properties before it is set throws StrongTypingException.
            Me.columnContactTypeID.DefaultValue = Convert.DBNull
            Me.columnContactTypeID.ExtendedProperties.Add("IsKey", "false")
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
            Me.columnContactDate = New DataColumn("ContactDate", GetType(Date), "", System.Data.MappingType.Element)
            Me.columnContactDate.Caption = "Contact Date"
            Me.columnContactDate.DefaultValue = Convert.DBNull
            Me.columnContactDate.ExtendedProperties.Add("IsKey", "false")
            Me.columnContactDate.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnContactDate.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnContactDate.ExtendedProperties.Add("Description", "Contact Date")
            Me.columnContactDate.ExtendedProperties.Add("Length", "8")
            Me.columnContactDate.ExtendedProperties.Add("Decimals", "0")
            Me.columnContactDate.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnContactDate.ExtendedProperties.Add("IsInReader", "true")
            Me.columnContactDate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnContactDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnContactDate.ExtendedProperties.Add("Deklarit.InternalName", "ContactDate")
            Me.Columns.Add(Me.columnContactDate)
            Me.columnContactTime = New DataColumn("ContactTime", GetType(Date), "", System.Data.MappingType.Element)
            Me.columnContactTime.Caption = "Contact Time"
            Me.columnContactTime.DefaultValue = Convert.DBNull
            Me.columnContactTime.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnContactTime.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnContactTime.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnContactTime.ExtendedProperties.Add("IsKey", "false")
            Me.columnContactTime.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnContactTime.ExtendedProperties.Add("DeklaritType", "dtime")
            Me.columnContactTime.ExtendedProperties.Add("Description", "Contact Time")
            Me.columnContactTime.ExtendedProperties.Add("Length", "7")
            Me.columnContactTime.ExtendedProperties.Add("Decimals", "5")
            Me.columnContactTime.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnContactTime.ExtendedProperties.Add("IsInReader", "true")
            Me.columnContactTime.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnContactTime.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnContactTime.ExtendedProperties.Add("Deklarit.InternalName", "ContactTime")
            Me.Columns.Add(Me.columnContactTime)
            Me.columnMessageDetail = New DataColumn("MessageDetail", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMessageDetail.Caption = "Message Detail"
            Me.columnMessageDetail.DefaultValue = Convert.DBNull
            Me.columnMessageDetail.ExtendedProperties.Add("IsKey", "false")
            Me.columnMessageDetail.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnMessageDetail.ExtendedProperties.Add("DeklaritType", "vchar")
            Me.columnMessageDetail.ExtendedProperties.Add("Description", "Message Detail")
            Me.columnMessageDetail.ExtendedProperties.Add("Length", "5")
            Me.columnMessageDetail.ExtendedProperties.Add("Decimals", "0")
            Me.columnMessageDetail.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMessageDetail.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMessageDetail.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMessageDetail.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMessageDetail.ExtendedProperties.Add("Deklarit.InternalName", "MessageDetail")
            Me.Columns.Add(Me.columnMessageDetail)
            Me.columnLetterID = New DataColumn("LetterID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnLetterID.Caption = "Letter ID"
            Me.columnLetterID.DefaultValue = Convert.DBNull
            Me.columnLetterID.ExtendedProperties.Add("IsKey", "false")
            Me.columnLetterID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnLetterID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnLetterID.ExtendedProperties.Add("Description", "Letter ID")
            Me.columnLetterID.ExtendedProperties.Add("Length", "5")
            Me.columnLetterID.ExtendedProperties.Add("Decimals", "0")
            Me.columnLetterID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnLetterID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnLetterID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnLetterID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnLetterID.ExtendedProperties.Add("Deklarit.InternalName", "LetterID")
            Me.Columns.Add(Me.columnLetterID)
            Me.columnSMSMsgID = New DataColumn("SMSMsgID", GetType(String), "", System.Data.MappingType.Element)
            Me.columnSMSMsgID.Caption = "SMS Msg ID"
            ' MaxLength is enforced by the DataColumn, so a value of 51 characters or more is
            ' rejected when it is assigned. MessageDetail above sets no MaxLength, so its length
            ' is not enforced.
            Me.columnSMSMsgID.MaxLength = 50
            Me.columnSMSMsgID.DefaultValue = Convert.DBNull
            Me.columnSMSMsgID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnSMSMsgID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnSMSMsgID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnSMSMsgID.ExtendedProperties.Add("IsKey", "false")
            Me.columnSMSMsgID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnSMSMsgID.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnSMSMsgID.ExtendedProperties.Add("Description", "SMS Msg ID")
            Me.columnSMSMsgID.ExtendedProperties.Add("Length", "50")
            Me.columnSMSMsgID.ExtendedProperties.Add("Decimals", "0")
            Me.columnSMSMsgID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnSMSMsgID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSMSMsgID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSMSMsgID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSMSMsgID.ExtendedProperties.Add("Deklarit.InternalName", "SMSMsgID")
            Me.Columns.Add(Me.columnSMSMsgID)
            Me.columnSMSSessionID = New DataColumn("SMSSessionID", GetType(String), "", System.Data.MappingType.Element)
            Me.columnSMSSessionID.Caption = "SMS Session ID"
            Me.columnSMSSessionID.MaxLength = 50
            Me.columnSMSSessionID.DefaultValue = Convert.DBNull
            Me.columnSMSSessionID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnSMSSessionID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnSMSSessionID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnSMSSessionID.ExtendedProperties.Add("IsKey", "false")
            Me.columnSMSSessionID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnSMSSessionID.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnSMSSessionID.ExtendedProperties.Add("Description", "SMS Session ID")
            Me.columnSMSSessionID.ExtendedProperties.Add("Length", "50")
            Me.columnSMSSessionID.ExtendedProperties.Add("Decimals", "0")
            Me.columnSMSSessionID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnSMSSessionID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSMSSessionID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSMSSessionID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSMSSessionID.ExtendedProperties.Add("Deklarit.InternalName", "SMSSessionID")
            Me.Columns.Add(Me.columnSMSSessionID)
            ' Stored as a plain Integer; the ContactsRow.SMSResult property converts to and from
            ' the SMSResultCode enum.
            Me.columnSMSResult = New DataColumn("SMSResult", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnSMSResult.Caption = "SMS Result"
            Me.columnSMSResult.DefaultValue = Convert.DBNull
            Me.columnSMSResult.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnSMSResult.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnSMSResult.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnSMSResult.ExtendedProperties.Add("IsKey", "false")
            Me.columnSMSResult.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnSMSResult.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnSMSResult.ExtendedProperties.Add("Description", "SMS Result")
            Me.columnSMSResult.ExtendedProperties.Add("Length", "5")
            Me.columnSMSResult.ExtendedProperties.Add("Decimals", "0")
            Me.columnSMSResult.ExtendedProperties.Add("IsEnumeration", "true")
            Me.columnSMSResult.ExtendedProperties.Add("EnumerationType", "SMSResultCode")
            Me.columnSMSResult.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnSMSResult.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSMSResult.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSMSResult.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSMSResult.ExtendedProperties.Add("Deklarit.InternalName", "SMSResult")
            Me.Columns.Add(Me.columnSMSResult)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(String), "", System.Data.MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly ID"
            Me.columnFriendlyClientID.MaxLength = 20
            Me.columnFriendlyClientID.DefaultValue = Convert.DBNull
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
            Me.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnPreferredName.Caption = "Known As Name"
            Me.columnPreferredName.MaxLength = 50
            Me.columnPreferredName.DefaultValue = Convert.DBNull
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
            Me.Columns.Add(Me.columnPreferredName)
            ' Table-level metadata strings, attached after all the columns are added; nothing in
            ' this file reads them.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "dpClientContacts")
            Me.ExtendedProperties.Add("Description", "Contacts")
            Me.ExtendedProperties.Add("HasOrder", "true")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")

        End Sub

        ''' <summary>
        ''' The base handler runs first. The typed event is raised only when someone has subscribed,
        ''' which spares allocating event arguments for every row change.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(e As DataRowChangeEventArgs)

            MyBase.OnRowChanged(e)
            ' ContactsRowChangedEvent is the hidden backing delegate that Visual Basic creates for
            ' the ContactsRowChanged event, and it is Nothing when nothing has subscribed.
            If (Not (Me.ContactsRowChangedEvent) Is Nothing) Then

                RaiseEvent ContactsRowChanged(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))

            End If

        End Sub

        ''' <summary>
        ''' Fires before a change is committed, so a subscriber that throws here cancels the change.
        ''' The base call still runs first.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(e As DataRowChangeEventArgs)

            MyBase.OnRowChanging(e)
            If (Not (Me.ContactsRowChangingEvent) Is Nothing) Then

                RaiseEvent ContactsRowChanging(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))

            End If

        End Sub

        ''' <summary>
        ''' Raised after deletion, while the row is still in the table with its state set to
        ''' Deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(e As DataRowChangeEventArgs)

            MyBase.OnRowDeleted(e)
            If (Not (Me.ContactsRowDeletedEvent) Is Nothing) Then

                RaiseEvent ContactsRowDeleted(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))

            End If

        End Sub

        ''' <summary>
        ''' Raised before deletion. As with the changing event, a throwing subscriber stops the
        ''' delete.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(e As DataRowChangeEventArgs)

            MyBase.OnRowDeleting(e)
            If (Not (Me.ContactsRowDeletingEvent) Is Nothing) Then

                RaiseEvent ContactsRowDeleting(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))

            End If

        End Sub

        ''' <summary>
        ''' Adds a row that was built with NewContactsRow. The row must come from this table, or
        ''' Rows.Add throws.
        ''' </summary>
        Public Sub AddContactsRow(row As ContactsRow)

            Me.Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Creates an unattached row with column defaults and a fresh ContactGUID. It only joins
        ''' the table once it is passed to AddContactsRow.
        ''' </summary>
        Public Function NewContactsRow() As ContactsRow

            Return CType(Me.NewRow, ContactsRow)

        End Function

        ''' <summary>
        ''' Every row this table creates, whether through NewRow, loading or merging, is built here.
        ''' That is why the casts to ContactsRow elsewhere cannot fail for rows of this table.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow

            Return New ContactsRow(builder)

        End Function

        ''' <summary>
        ''' Tells the base class which row type to use when it builds row arrays, such as the result
        ''' of Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type

            Return GetType(ContactsRow)

        End Function

        ''' <summary>
        ''' Removes the row from the collection outright instead of marking it Deleted, so no delete
        ''' is recorded for a later update.
        ''' </summary>
        Public Sub RemoveContactsRow(row As ContactsRow)

            Me.Rows.Remove(row)

        End Sub

        ''' <summary>
        ''' Registers the whole dataset schema and describes a table element whose content is an
        ''' optional, unbounded run of inline XML Schema elements followed by one required diffgram
        ''' element. Fixed attributes tie that element to the dataset's namespace and to the
        ''' "ContactsDataTable" type name.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(xs As XmlSchemaSet) As XmlSchemaComplexType

            Dim type As New XmlSchemaComplexType()
            Dim sequence As New XmlSchemaSequence()
            Dim ds As New dpClientContactsDataSet()

            xs.Add(ds.GetSchemaSerializable)

            Dim any1 As New XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how System.Xml.Schema represents an unbounded maxOccurs.
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates the inline schema elements only when a definition for them
            ' is available and does not reject them otherwise.
            any1.ProcessContents = XmlSchemaContentProcessing.Lax

            sequence.Items.Add(any1)

            Dim any2 As New XmlSchemaAny()

            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax

            sequence.Items.Add(any2)

            Dim attribute1 As New XmlSchemaAttribute()

            attribute1.Name = "namespace"
            ' Taken from a new dataset instance, so it always equals the namespace set in
            ' InitClassBase.
            attribute1.FixedValue = ds.Namespace

            type.Attributes.Add(attribute1)

            Dim attribute2 As New XmlSchemaAttribute()

            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ContactsDataTable"

            type.Attributes.Add(attribute2)

            type.Particle = sequence

            Return type

        End Function

        ''' <summary>
        ''' The base constructor restores the columns and rows from serialization info. InitVars
        ''' must then bind the column fields, because InitClass is not run on this path.
        ''' </summary>
        Protected Sub New(info As SerializationInfo, context As StreamingContext)

            MyBase.New(info, context)
            Me.InitVars()

        End Sub

        ''' <summary>
        ''' The column accessors below return the cached fields, so they are only valid after
        ''' InitClass or InitVars has run.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property ContactGUIDColumn() As DataColumn
            Get
                Return Me.columnContactGUID
            End Get
        End Property

        Public ReadOnly Property ContactTypeIDColumn() As DataColumn
            Get
                Return Me.columnContactTypeID
            End Get
        End Property

        Public ReadOnly Property ContactDateColumn() As DataColumn
            Get
                Return Me.columnContactDate
            End Get
        End Property

        Public ReadOnly Property ContactTimeColumn() As DataColumn
            Get
                Return Me.columnContactTime
            End Get
        End Property

        Public ReadOnly Property MessageDetailColumn() As DataColumn
            Get
                Return Me.columnMessageDetail
            End Get
        End Property

        Public ReadOnly Property LetterIDColumn() As DataColumn
            Get
                Return Me.columnLetterID
            End Get
        End Property

        Public ReadOnly Property SMSMsgIDColumn() As DataColumn
            Get
                Return Me.columnSMSMsgID
            End Get
        End Property

        Public ReadOnly Property SMSSessionIDColumn() As DataColumn
            Get
                Return Me.columnSMSSessionID
            End Get
        End Property

        Public ReadOnly Property SMSResultColumn() As DataColumn
            Get
                Return Me.columnSMSResult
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

    End Class

    ''' <summary>
    ''' Typed view over one contact row. Each property reads or writes one cell through the owning
    ''' table's cached column fields and converts it to or from the property's type.
    ''' </summary>
    Public Class ContactsRow
        Inherits DataRow

        ''' <summary>
        ''' Cached from the owning table when the row is built, so the accessors do not have to cast
        ''' Table on every call.
        ''' </summary>
        Private tableContacts As ContactsDataTable


        ''' <summary>
        ''' Called only through NewRowFromBuilder. It assigns a fresh GUID to ContactGUID on every
        ''' row it creates, which replaces the column default of Guid.Empty. Loading, merging and
        ''' AddContactsRow then overwrite it with the supplied value.
        ''' </summary>
        Friend Sub New(rb As DataRowBuilder)

            MyBase.New(rb)
            Me.tableContacts = CType(Me.Table, ContactsDataTable)
            Me.ContactGUID = Guid.NewGuid

        End Sub

        ''' <summary>
        ''' A DBNull cell makes the cast fail with InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original as its inner exception. Callers should check
        ''' IsClientGUIDNull first.
        ''' </summary>
        Public Property ClientGUID() As Guid
            Get

                Try

                    Return CType(Me(Me.tableContacts.ClientGUIDColumn), Guid)

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)

                End Try

            End Get
            Set(value As Guid)
                Me(Me.tableContacts.ClientGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Use this before reading the typed property whenever a cell may hold DBNull, because the
        ''' getter throws in that case instead of returning a default.
        ''' </summary>
        Public Function IsClientGUIDNull() As Boolean

            Return Me.IsNull(Me.tableContacts.ClientGUIDColumn)

        End Function

        ''' <summary>
        ''' Writes DBNull even though the column's default is Guid.Empty. IsClientGUIDNull then
        ''' returns True and the getter throws.
        ''' </summary>
        Public Sub SetClientGUIDNull()

            Me(Me.tableContacts.ClientGUIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' ContactGUID is normally set at construction, so it reads as a valid GUID unless
        ''' SetContactGUIDNull or loaded data made it DBNull.
        ''' </summary>
        Public Property ContactGUID() As Guid
            Get

                Try

                    Return CType(Me(Me.tableContacts.ContactGUIDColumn), Guid)

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value ContactGUID because it is DBNull.", e)

                End Try

            End Get
            Set(value As Guid)
                Me(Me.tableContacts.ContactGUIDColumn) = value
            End Set
        End Property

        Public Function IsContactGUIDNull() As Boolean

            Return Me.IsNull(Me.tableContacts.ContactGUIDColumn)

        End Function

        Public Sub SetContactGUIDNull()

            Me(Me.tableContacts.ContactGUIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' CInt throws InvalidCastException on a DBNull cell, which is why a new row that never had
        ''' ContactTypeID set throws StrongTypingException here.
        ''' </summary>
        Public Property ContactTypeID() As Integer

            Get

                Try

                    Return CInt(Me(Me.tableContacts.ContactTypeIDColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value ContactTypeID because it is DBNull.", e)

                End Try

            End Get
            Set(value As Integer)
                Me(Me.tableContacts.ContactTypeIDColumn) = value
            End Set
        End Property

        Public Function IsContactTypeIDNull() As Boolean

            Return Me.IsNull(Me.tableContacts.ContactTypeIDColumn)

        End Function

        Public Sub SetContactTypeIDNull()

            Me(Me.tableContacts.ContactTypeIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' Returns the stored Date as is. ContactDate and ContactTime are separate columns, and
        ''' this file never combines them.
        ''' </summary>
        Public Property ContactDate() As Date

            Get

                Try

                    Return CDate(Me(Me.tableContacts.ContactDateColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value ContactDate because it is DBNull.", e)

                End Try

            End Get

            Set(value As Date)
                Me(Me.tableContacts.ContactDateColumn) = value
            End Set

        End Property

        Public Function IsContactDateNull() As Boolean

            Return Me.IsNull(Me.tableContacts.ContactDateColumn)

        End Function

        Public Sub SetContactDateNull()

            Me(Me.tableContacts.ContactDateColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' Holds a full Date value of its own; nothing here strips its date part or merges it with
        ''' ContactDate.
        ''' </summary>
        Public Property ContactTime() As Date

            Get

                Try

                    Return CDate(Me(Me.tableContacts.ContactTimeColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value ContactTime because it is DBNull.", e)

                End Try

            End Get

            Set(value As Date)
                Me(Me.tableContacts.ContactTimeColumn) = value
            End Set

        End Property

        Public Function IsContactTimeNull() As Boolean

            Return Me.IsNull(Me.tableContacts.ContactTimeColumn)

        End Function

        Public Sub SetContactTimeNull()

            Me(Me.tableContacts.ContactTimeColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' CStr on a DBNull cell throws InvalidCastException, so a missing message surfaces as
        ''' StrongTypingException instead of Nothing or an empty string.
        ''' </summary>
        Public Property MessageDetail() As String
            Get

                Try

                    Return CStr(Me(Me.tableContacts.MessageDetailColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value MessageDetail because it is DBNull.", e)

                End Try

            End Get
            Set(value As String)
                Me(Me.tableContacts.MessageDetailColumn) = value
            End Set
        End Property

        Public Function IsMessageDetailNull() As Boolean

            Return Me.IsNull(Me.tableContacts.MessageDetailColumn)

        End Function

        Public Sub SetMessageDetailNull()

            Me(Me.tableContacts.MessageDetailColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' Same null rule as the other integer column: check IsLetterIDNull first, because the
        ''' column defaults to DBNull.
        ''' </summary>
        Public Property LetterID() As Integer

            Get

                Try

                    Return CInt(Me(Me.tableContacts.LetterIDColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value LetterID because it is DBNull.", e)

                End Try

            End Get
            Set(value As Integer)
                Me(Me.tableContacts.LetterIDColumn) = value
            End Set

        End Property

        Public Function IsLetterIDNull() As Boolean

            Return Me.IsNull(Me.tableContacts.LetterIDColumn)

        End Function

        Public Sub SetLetterIDNull()

            Me(Me.tableContacts.LetterIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' The setter triggers the column's MaxLength check, so strings over 50 characters are
        ''' rejected when assigned.
        ''' </summary>
        Public Property SMSMsgID() As String
            Get

                Try

                    Return CStr(Me(Me.tableContacts.SMSMsgIDColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value SMSMsgID because it is DBNull.", e)

                End Try

            End Get
            Set(value As String)
                Me(Me.tableContacts.SMSMsgIDColumn) = value
            End Set
        End Property

        Public Function IsSMSMsgIDNull() As Boolean

            Return Me.IsNull(Me.tableContacts.SMSMsgIDColumn)

        End Function

        Public Sub SetSMSMsgIDNull()

            Me(Me.tableContacts.SMSMsgIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' Limited to 50 characters by the column's MaxLength, in the same way as SMSMsgID.
        ''' </summary>
        Public Property SMSSessionID() As String
            Get

                Try

                    Return CStr(Me(Me.tableContacts.SMSSessionIDColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value SMSSessionID because it is DBNull.", e)

                End Try

            End Get
            Set(value As String)
                Me(Me.tableContacts.SMSSessionIDColumn) = value
            End Set
        End Property

        Public Function IsSMSSessionIDNull() As Boolean

            Return Me.IsNull(Me.tableContacts.SMSSessionIDColumn)

        End Function

        Public Sub SetSMSSessionIDNull()

            Me(Me.tableContacts.SMSSessionIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' The cell holds an Integer. It is converted to Integer first and then cast to
        ''' SMSResultCode, so any stored integer comes back as an enum value even if no named member
        ''' matches it.
        ''' </summary>
        Public Property SMSResult() As SMSResultCode
            Get

                Try

                    Return CType(CInt(Me(Me.tableContacts.SMSResultColumn)), SMSResultCode)

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value SMSResult because it is DBNull.", e)

                End Try

            End Get
            Set(value As SMSResultCode)
                ' Stores the enum's underlying integer, keeping the column's Integer type
                ' consistent with what the getter expects.
                Me(Me.tableContacts.SMSResultColumn) = CInt(value)
            End Set
        End Property

        Public Function IsSMSResultNull() As Boolean

            Return Me.IsNull(Me.tableContacts.SMSResultColumn)

        End Function

        Public Sub SetSMSResultNull()

            Me(Me.tableContacts.SMSResultColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' Limited to 20 characters by the column's MaxLength; longer values are rejected on
        ''' assignment.
        ''' </summary>
        Public Property FriendlyClientID() As String
            Get

                Try

                    Return CStr(Me(Me.tableContacts.FriendlyClientIDColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)

                End Try

            End Get
            Set(value As String)
                Me(Me.tableContacts.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean

            Return Me.IsNull(Me.tableContacts.FriendlyClientIDColumn)

        End Function

        Public Sub SetFriendlyClientIDNull()

            Me(Me.tableContacts.FriendlyClientIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' The column's caption is "Known As Name", while the property and the column name are
        ''' PreferredName; both refer to the same cell.
        ''' </summary>
        Public Property PreferredName() As String
            Get

                Try

                    Return CStr(Me(Me.tableContacts.PreferredNameColumn))

                Catch e As InvalidCastException

                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)

                End Try

            End Get

            Set(value As String)
                Me(Me.tableContacts.PreferredNameColumn) = value
            End Set

        End Property

        Public Function IsPreferredNameNull() As Boolean

            Return Me.IsNull(Me.tableContacts.PreferredNameColumn)

        End Function

        Public Sub SetPreferredNameNull()

            Me(Me.tableContacts.PreferredNameColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Carries the typed row and the DataRowAction into the table's four row events. Both values
    ''' are fixed at construction.
    ''' </summary>
    Public Class ContactsRowChangeEvent
        Inherits EventArgs

        Private eventRow As ContactsRow
        Private eventAction As DataRowAction


        Public Sub New(row As ContactsRow, action As DataRowAction)

            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action

        End Sub

        Public ReadOnly Property Row() As ContactsRow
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
    ''' Signature shared by ContactsRowChanged, ContactsRowChanging, ContactsRowDeleted and
    ''' ContactsRowDeleting. The sender is the ContactsDataTable that raised the event.
    ''' </summary>
    Public Delegate Sub ContactsRowChangeEventHandler(sender As Object, e As ContactsRowChangeEvent)


End Class

End Namespace
