' Defines a typed ADO.NET DataSet with one "Email" table of four columns: a GUID key, a client
' GUID, an address string and a primary flag. It also defines a typed row class, an event-args
' class and a delegate. The default constructor builds the schema through InitClass and
' InitClassBase. The XML and serialization paths instead rebuild the table from a stored schema
' and then call InitVars to point the cached table and column fields at the objects now in the
' collections. Every EmailRow accessor reads columns through those cached fields, so any step that
' changes the Tables contents must rerun InitVars. The ExtendedProperties strings are only stored;
' nothing here reads them.
Option Strict Off
Option Explicit On

Namespace MPBF
<System.Serializable()> _
Public Class EmailDataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Cached typed reference to the Email table. InitVars refreshes it after a clone, after
    ''' deserialization or when a table is removed, and it is Nothing when no table named Email
    ''' exists.
    ''' </summary>
    Private tableEmail As EmailDataTable

    ''' <summary>
    ''' Starts at IncludeSchema, so the schema travels with serialized data unless a caller changes
    ''' it; the overriding property below returns this field instead of the base value.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema


    ''' <summary>
    ''' Content visibility makes designers serialize the table's contents through this typed
    ''' property, while the raw Tables and Relations collections are hidden below.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Email() As EmailDataTable
        Get
            Return Me.tableEmail
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema build so that initialization-time work is deferred
    ''' until the table and its columns all exist. The handlers are attached after InitClass, so
    ''' adding the Email table never reaches SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        BeginInit()
        InitClass()
        ' One delegate instance serves both the table and the relation collections.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        EndInit()
    End Sub

    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden visibility, together with ShouldSerializeTables returning False, keeps designers from
    ''' emitting the raw collection; callers use the typed Email property.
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
    ''' Shadowed only to attach DefaultValue(True); the getter and setter pass straight through to
    ''' the base.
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
    ''' Rebuilds only the base schema (the name, the namespace and one empty EmailDataTable),
    ''' without the extended properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        BeginInit()
        InitClassBase()
        EndInit()
    End Sub

    ''' <summary>
    ''' The base clone returns an instance of this runtime type, so the cast succeeds. InitVars then
    ''' points tableEmail and its column fields at the clone's own table.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As EmailDataSet = CType(MyBase.Clone, EmailDataSet)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returning False keeps the Email property out of designer-generated serialization code.
    ''' </summary>
    Private Function ShouldSerializeEmail() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' In IncludeSchema mode the stream carries its own schema. Reset empties this instance, and
    ''' the XML is read into an untyped DataSet. An empty EmailDataTable copying only table-level
    ''' settings is added, and Merge supplies the columns and rows. Otherwise the XML is read
    ''' straight into the existing typed schema.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXml(reader)
            ' If the XML has no Email table, none is added, and after InitVars the Email property
            ' returns Nothing.
            If (Not (ds.Tables("Email")) Is Nothing) Then
                Me.Tables.Add(New EmailDataTable(ds.Tables("Email")))
            End If
            ' Dataset-level settings are copied before Merge, so the merge runs under the incoming
            ' case sensitivity, locale and constraint setting.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets incoming values win. MissingSchemaAction.Add creates
            ' every column the new typed table lacks (here all four) and any extra tables in the
            ' stream.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Runs after Merge because the column fields can only be bound once Merge has created
            ' the columns.
            Me.InitVars()
        Else
            ' The extended properties are emptied before reading, so the metadata InitClass added
            ' does not survive this path.
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Serializes the schema to memory and parses it back as an XmlSchema object.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream to offset 0. Without this the reader would start at the end of what
        ' was just written and find no schema.
        stream.Position = 0
        ' With no validation handler, a malformed schema makes XmlSchema.Read throw rather than
        ' report.
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' The usual entry point: it refreshes both the table reference and the table's column fields.
    ''' </summary>
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' initTable False refreshes only the table reference. The binary path uses it because
    ''' EmailDataTable's own serialization constructor has already bound its columns.
    ''' </summary>
    Friend Sub InitVars(initTable As Boolean)
        ' A missing table gives Nothing. A table named Email of any other type makes this cast
        ' throw InvalidCastException.
        Me.tableEmail = CType(Me.Tables("Email"), EmailDataTable)
        If (initTable = True) Then
            If (Not (Me.tableEmail) Is Nothing) Then
                Me.tableEmail.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to Remove, because removal is the change that can leave tableEmail pointing at a
    ''' table no longer in the set; Add and Refresh are ignored.
    ''' </summary>
    Private Sub SchemaChanged(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh instance only to obtain its schema and namespace. It adds that schema to the
    ''' caller's set and returns a complex type whose only particle is an xs:any limited to the
    ''' dataset's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As EmailDataSet = New EmailDataSet
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Serialization constructor. The base call passes False, so the base does not build the schema
    ''' and this constructor chooses how. In the binary format the base has already restored the
    ''' tables, so only the references and handlers need setting.
    ''' </summary>
    Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If MyBase.IsBinarySerialized(info, context) = True Then
            ' Only the table reference is refreshed; the table's columns were bound by its own
            ' serialization constructor.
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema is stored as a string under the "XmlSchema" key; a missing key makes GetValue
        ' throw SerializationException.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' Mirrors the IncludeSchema branch of ReadXmlSerializable, except that only the schema is
        ' read here. The rows come afterwards from GetSerializationData.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Email")) Is Nothing) Then
                Me.Tables.Add(New EmailDataTable(ds.Tables("Email")))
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
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data into the schema built above, so it must follow schema construction.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, as in the default constructor, so building the schema never
        ' reaches SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' InitClassBase plus metadata strings. Only the default constructor calls it.
    ''' ExtendedProperties.Add throws on a duplicate key, so it must run only once per instance.
    ''' </summary>
    Private Sub InitClass()
        InitClassBase()
        ExtendedProperties.Add("DataAdapterName", "EmailDataAdapter")
        ExtendedProperties.Add("BigImage", " ")
        ExtendedProperties.Add("SmallImage", " ")
        ExtendedProperties.Add("Image", " ")
        ExtendedProperties.Add("Deklarit.PermissionBaseId", "1031")
        ExtendedProperties.Add("DataSetName", "EmailDataSet")
        ExtendedProperties.Add("DataAdapterInterfaceName", "IEmailDataAdapter")
        ExtendedProperties.Add("ObjectName", "Email")
        ExtendedProperties.Add("ObjectDescription", "Email")
        ExtendedProperties.Add("ObjectType", "BusinessComponent")
        ExtendedProperties.Add("ObjectPath", "\BusinessComponents")
        ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        ExtendedProperties.Add("CachePriority", "Medium")
        ExtendedProperties.Add("Deklarit.AddNewOptionToLowCardinality", "True")
        ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    ''' <summary>
    ''' The namespace is set before the table is created and added, so the table inherits it instead
    ''' of setting its own.
    ''' </summary>
    Private Sub InitClassBase()
        DataSetName = "EmailDataSet"
        Me.Namespace = "http://www.tempuri.org/Email"
        tableEmail = New EmailDataTable()
        Tables.Add(tableEmail)
    End Sub

    ''' <summary>
    ''' Typed table. Implementing IEnumerable over Rows lets For Each walk its rows, each yielded as
    ''' Object and castable to EmailRow.
    ''' </summary>
    <System.Serializable()> Public Class EmailDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The four column fields stay Nothing until InitClass or InitVars runs; every EmailRow
        ''' accessor depends on them.
        ''' </summary>
        Private columnEmailGUID As System.Data.DataColumn

        Private columnClientGUID As System.Data.DataColumn

        Private columnEmailAddress As System.Data.DataColumn

        Private columnPrimaryEmail As System.Data.DataColumn

        ''' <summary>
        ''' TableName is set before InitClass, so the columns are created on an already named table.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            TableName = "Email"
            BeginInit()
            InitClass()
            EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings only. Columns and rows arrive later through Merge.
        ''' Table.DataSet must be non-Nothing, which holds for both callers because they pass a
        ''' table taken from a DataSet.
        ''' </summary>
        Friend Sub New(table As System.Data.DataTable)
            MyBase.New(table.TableName)
            ' Case sensitivity, locale and namespace are copied only when the source table
            ' overrides its dataset. Otherwise the new table keeps inheriting from the dataset it
            ' joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Prefix = table.Prefix
            MinimumCapacity = table.MinimumCapacity
            DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Browsable False hides Count from property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default indexer, so table(i) returns a typed row; an out-of-range index throws from the
        ''' underlying Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(index As Integer) As EmailRow
            Get
                Return CType(Rows(index), EmailRow)
            End Get
        End Property

        Public Event EmailRowChanged As EmailRowChangeEventHandler

        Public Event EmailRowChanging As EmailRowChangeEventHandler

        Public Event EmailRowDeleted As EmailRowChangeEventHandler

        Public Event EmailRowDeleting As EmailRowChangeEventHandler

        ''' <summary>
        ''' Adds an already created row. It must come from this table's NewEmailRow, and Rows.Add
        ''' enforces the unique key on EmailGUID.
        ''' </summary>
        Public Overloads Sub AddEmailRow(row As EmailRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the EmailRow constructor has already given the
        ''' row a new EmailGUID before the three caller values are set.
        ''' </summary>
        Public Overloads Function AddEmailRow(clientGUID As System.Guid, emailAddress As String, primaryEmail As Boolean) As EmailRow
            Dim rowEmailRow As EmailRow = CType(NewRow, EmailRow)
            rowEmailRow("ClientGUID") = clientGUID
            rowEmailRow("EmailAddress") = emailAddress
            rowEmailRow("PrimaryEmail") = primaryEmail
            ' Adding to Rows enforces the constraints: an address longer than 50 characters is
            ' rejected by MaxLength, and a duplicate EmailGUID by the unique key.
            Rows.Add(rowEmailRow)
            Return rowEmailRow
        End Function

        ''' <summary>
        ''' Searches by the primary key (EmailGUID alone) and returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByEmailGUID(emailGUID As System.Guid) As EmailRow
            Return CType(Rows.Find(New Object() {emailGUID}), EmailRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base clone copies the schema into a new EmailDataTable; InitVars binds the column
        ''' fields to the clone's columns rather than leaving them empty.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As EmailDataTable = CType(MyBase.Clone, EmailDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewEmailRow() As EmailRow
            Return CType(NewRow, EmailRow)
        End Function

        ''' <summary>
        ''' Makes every NewRow call, including those from NewEmailRow and AddEmailRow, produce an
        ''' EmailRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New EmailRow(builder)
        End Function

        ''' <summary>
        ''' Reports EmailRow as the row class so the base table builds typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(EmailRow)
        End Function

        Public Sub RemoveEmailRow(row As EmailRow)
            Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Schema for the table on its own. Its sequence holds any number of XML Schema elements
        ''' and then at least one diffgram element, both processed laxly. Two fixed attributes carry
        ''' the dataset namespace and the table type name.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As EmailDataSet = New EmailDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "EmailDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base restores the columns and rows; InitVars then binds the cached column fields to
        ''' them by name.
        ''' </summary>
        Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            InitVars()
        End Sub

        Public ReadOnly Property EmailGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnEmailGUID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property EmailAddressColumn() As System.Data.DataColumn
            Get
                Return Me.columnEmailAddress
            End Get
        End Property

        Public ReadOnly Property PrimaryEmailColumn() As System.Data.DataColumn
            Get
                Return Me.columnPrimaryEmail
            End Get
        End Property

        ''' <summary>
        ''' The lookups go by name. A column absent from the collection leaves its field Nothing,
        ''' and the matching EmailRow property then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnEmailGUID = MyBase.Columns("EmailGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnEmailAddress = MyBase.Columns("EmailAddress")
            Me.columnPrimaryEmail = MyBase.Columns("PrimaryEmail")
        End Sub

        ''' <summary>
        ''' Adds the columns in a fixed order, giving ordinals 0 to 3: EmailGUID, ClientGUID,
        ''' EmailAddress, PrimaryEmail. All four reject DBNull and have defaults, so a new row is
        ''' valid before the caller fills it.
        ''' </summary>
        Public Sub InitClass()
            Me.columnEmailGUID = New System.Data.DataColumn("EmailGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnEmailGUID.AllowDBNull = False
            Me.columnEmailGUID.Caption = "Email GUID"
            ' Unique creates a unique constraint, and setting PrimaryKey later builds on the same
            ' column.
            Me.columnEmailGUID.Unique = True
            ' Guid.Empty is only the column default; for rows made through NewRow, the EmailRow
            ' constructor replaces it with a fresh GUID.
            Me.columnEmailGUID.DefaultValue = System.Guid.Empty
            Me.columnEmailGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnEmailGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnEmailGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnEmailGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnEmailGUID.ExtendedProperties.Add("IsKey", "true")
            Me.columnEmailGUID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnEmailGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnEmailGUID.ExtendedProperties.Add("Description", "Email GUID")
            Me.columnEmailGUID.ExtendedProperties.Add("Length", "32")
            Me.columnEmailGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnEmailGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnEmailGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnEmailGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnEmailGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnEmailGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnEmailGUID.ExtendedProperties.Add("Deklarit.InternalName", "EmailGUID")
            MyBase.Columns.Add(Me.columnEmailGUID)
            Me.columnClientGUID = New System.Data.DataColumn("ClientGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnClientGUID.AllowDBNull = False
            Me.columnClientGUID.Caption = "Client GUID"
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnClientGUID.ExtendedProperties.Add("ReadOnly", "false")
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
            Me.columnEmailAddress = New System.Data.DataColumn("EmailAddress", GetType(String), "", System.Data.MappingType.Element)
            Me.columnEmailAddress.AllowDBNull = False
            Me.columnEmailAddress.Caption = "Email Address"
            ' MaxLength is enforced by the column, so assigning a string longer than 50 characters
            ' throws ArgumentException.
            Me.columnEmailAddress.MaxLength = 50
            Me.columnEmailAddress.DefaultValue = ""
            Me.columnEmailAddress.ExtendedProperties.Add("IsKey", "false")
            Me.columnEmailAddress.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnEmailAddress.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnEmailAddress.ExtendedProperties.Add("Description", "Email Address")
            Me.columnEmailAddress.ExtendedProperties.Add("Length", "50")
            Me.columnEmailAddress.ExtendedProperties.Add("Decimals", "0")
            Me.columnEmailAddress.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnEmailAddress.ExtendedProperties.Add("DomainType", "InternetEmailAddress")
            Me.columnEmailAddress.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnEmailAddress.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnEmailAddress.ExtendedProperties.Add("RegularExpression", "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*")
            Me.columnEmailAddress.ExtendedProperties.Add("IsInReader", "true")
            Me.columnEmailAddress.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnEmailAddress.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnEmailAddress.ExtendedProperties.Add("Deklarit.InternalName", "EmailAddress")
            MyBase.Columns.Add(Me.columnEmailAddress)
            Me.columnPrimaryEmail = New System.Data.DataColumn("PrimaryEmail", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnPrimaryEmail.AllowDBNull = False
            Me.columnPrimaryEmail.Caption = "Primary Email"
            Me.columnPrimaryEmail.DefaultValue = False
            Me.columnPrimaryEmail.ExtendedProperties.Add("IsKey", "false")
            Me.columnPrimaryEmail.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnPrimaryEmail.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnPrimaryEmail.ExtendedProperties.Add("Description", "Primary Email")
            Me.columnPrimaryEmail.ExtendedProperties.Add("Length", "1")
            Me.columnPrimaryEmail.ExtendedProperties.Add("Decimals", "0")
            Me.columnPrimaryEmail.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnPrimaryEmail.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPrimaryEmail.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPrimaryEmail.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPrimaryEmail.ExtendedProperties.Add("Deklarit.InternalName", "PrimaryEmail")
            MyBase.Columns.Add(Me.columnPrimaryEmail)
            ' The single-column key that FindByEmailGUID searches.
            Me.PrimaryKey = New System.Data.DataColumn() {Me.columnEmailGUID}
            ExtendedProperties.Add("ParentLvl", "")
            ExtendedProperties.Add("LevelName", "Email")
            ExtendedProperties.Add("Description", "Email")
            ExtendedProperties.Add("msprop:AllowInsert", "true")
            ExtendedProperties.Add("msprop:AllowUpdate", "true")
            ExtendedProperties.Add("msprop:AllowDelete", "true")
            ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        ''' <summary>
        ''' The base runs first, so the untyped RowChanged event fires before the typed one. The
        ''' check on the event's backing field skips building event args when no handler is
        ''' attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.EmailRowChangedEvent) Is Nothing) Then
                RaiseEvent EmailRowChanged(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern as OnRowChanged. A handler that throws from a Changing event stops the
        ''' change before it is committed.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.EmailRowChangingEvent) Is Nothing) Then
                RaiseEvent EmailRowChanging(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for deletions; by this point the row is already marked deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.EmailRowDeletedEvent) Is Nothing) Then
                RaiseEvent EmailRowDeleted(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before the delete is applied, so a handler throwing here prevents it.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.EmailRowDeletingEvent) Is Nothing) Then
                RaiseEvent EmailRowDeleting(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Typed row whose properties read and write through the owning table's cached column fields.
    ''' </summary>
    Public Class EmailRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Set once in the constructor. The getters rely on this table's column fields being bound
        ''' when they run.
        ''' </summary>
        Private tableEmail As EmailDataTable

        ''' <summary>
        ''' Every row built by the table gets a random GUID, so callers of AddEmailRow never supply
        ''' the key.
        ''' </summary>
        Friend Sub New(rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEmail = CType(Me.Table, EmailDataTable)
            Me.EmailGUID = System.Guid.NewGuid()
        End Sub


        ''' <summary>
        ''' Unlike the other getters, this one has no Try/Catch, so a DBNull value surfaces as a
        ''' plain InvalidCastException.
        ''' </summary>
        Public Property EmailGUID() As System.Guid
            Get
                Return CType(Me(Me.tableEmail.EmailGUIDColumn), System.Guid)
            End Get
            Set(value As System.Guid)
                Me(Me.tableEmail.EmailGUIDColumn) = value
            End Set
        End Property

        Public Function IsEmailGUIDNull() As Boolean
            Return Me.IsNull(Me.tableEmail.EmailGUIDColumn)
        End Function


        ''' <summary>
        ''' Converting DBNull to Guid throws InvalidCastException, which is rethrown as
        ''' StrongTypingException; check IsClientGUIDNull first.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableEmail.ClientGUIDColumn), System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(value As System.Guid)
                Me(Me.tableEmail.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableEmail.ClientGUIDColumn)
        End Function

        ''' <summary>
        ''' The column has AllowDBNull False, so the table rejects this value when it checks the
        ''' constraint.
        ''' </summary>
        Public Sub SetClientGUIDNull()
            Me(Me.tableEmail.ClientGUIDColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' A DBNull value fails the String conversion and is rethrown as StrongTypingException.
        ''' </summary>
        Public Property EmailAddress() As String
            Get
                Try
                    Return CType(Me(Me.tableEmail.EmailAddressColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value EmailAddress because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableEmail.EmailAddressColumn) = value
            End Set
        End Property

        Public Function IsEmailAddressNull() As Boolean
            Return Me.IsNull(Me.tableEmail.EmailAddressColumn)
        End Function

        ''' <summary>
        ''' Subject to the same AllowDBNull False rule as SetClientGUIDNull.
        ''' </summary>
        Public Sub SetEmailAddressNull()
            Me(Me.tableEmail.EmailAddressColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' A DBNull value fails the Boolean conversion and is rethrown as StrongTypingException.
        ''' </summary>
        Public Property PrimaryEmail() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableEmail.PrimaryEmailColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value PrimaryEmail because it is DBNull.", e)
                End Try
            End Get
            Set(value As Boolean)
                Me(Me.tableEmail.PrimaryEmailColumn) = value
            End Set
        End Property

        Public Function IsPrimaryEmailNull() As Boolean
            Return Me.IsNull(Me.tableEmail.PrimaryEmailColumn)
        End Function

        ''' <summary>
        ''' The column disallows DBNull, so the table rejects this value like the other Set…Null
        ''' methods.
        ''' </summary>
        Public Sub SetPrimaryEmailNull()
            Me(Me.tableEmail.PrimaryEmailColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Event args carrying the affected row and the DataRowAction. The fields are set only in the
    ''' constructor, so each instance is read-only.
    ''' </summary>
    Public Class EmailRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As EmailRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(row As EmailRow, action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As EmailRow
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

    ''' <summary>
    ''' Signature shared by all four typed row events of EmailDataTable.
    ''' </summary>
    Public Delegate Sub EmailRowChangeEventHandler(sender As Object, e As EmailRowChangeEvent)

End Class
End Namespace
