' Defines a typed in-memory cache for phone records, with one "Phone" table, a typed row and a
' row-event argument. The dataset builds its schema in InitClass, and the field tablePhone must be
' bound again through InitVars whenever the table collection is rebuilt, for example by cloning,
' XML reading, deserialization or table removal. PhoneDataTable declares the seven columns and the
' PhoneGUID primary key, and creates only PhoneRow objects. Each PhoneRow reads and writes through
' the column fields of its owning table, so those fields must be bound before any row is used. Row
' events from the base table are raised again as typed events carrying a PhoneRowChangeEvent.
Namespace MPBF
'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable()>  _
Public Class PhoneDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed handle to the "Phone" entry in Tables. It is set by InitClassBase and re-read by
    ''' InitVars, and it can be Nothing after a rebuild that finds no table of that name.
    ''' </summary>
    Private tablePhone As PhoneDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema, so serialized output carries the schema unless a caller changes
    ''' this property.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Phone() As PhoneDataTable
        Get
            ' Returns the cached field rather than looking the table up by name, so it is only
            ' correct while InitVars has run after the last change to Tables.
            Return Me.tablePhone
        End Get
    End Property
    
    ''' <summary>
    ''' Schema setup runs between BeginInit and EndInit. The handlers are attached only after
    ''' InitClass has added the Phone table, so that setup is not seen as a schema change.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Plain backing-field property. ReadXmlSerializable and the serialization constructor ask
    ''' DetermineSchemaSerializationMode, not this field, which mode the incoming data uses.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Hidden from designer serialization; the typed Phone property, marked Content, is the member
    ''' that exposes the table.
    ''' </summary>
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Passes straight through to the base class; the attribute only tells designers that True is
    ''' the default.
    ''' </summary>
    <Global.System.ComponentModel.DefaultValue(true)>  _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set
            MyBase.EnforceConstraints = value
        End Set
    End Property
    
    ''' <summary>
    ''' Rebuilds only the base schema (name, namespace and Phone table) without the dataset-level
    ''' extended properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClassBase
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base clone copies the structure into a new PhoneDataSet. InitVars then binds tablePhone
    ''' and the column fields to the clone's own table, so they do not stay unset or point at
    ''' objects that belong to the source.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As PhoneDataSet = CType(MyBase.Clone,PhoneDataSet)
        cln.InitVars
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False here and in the two members below stops designers from writing out tables,
    ''' relations and the Phone table as separate items.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializePhone() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' For IncludeSchema input, Reset empties this dataset and the XML is read into a plain DataSet
    ''' first. The Phone table found there is wrapped in a PhoneDataTable through its Friend
    ''' constructor, which copies table settings but no columns. Merge with MissingSchemaAction.Add
    ''' then brings in the columns and rows, and InitVars binds the typed fields last. If the XML
    ''' has no "Phone" table, none is added and tablePhone ends up Nothing.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("Phone")) Is Nothing) Then
                MyBase.Tables.Add(New PhoneDataTable(ds.Tables("Phone")))
            End If
            ' Dataset-level settings are copied before Merge, so the merged data is checked under
            ' the incoming CaseSensitive, Locale and EnforceConstraints values.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Schema-less input keeps the existing typed schema; only the extended properties are
            ' dropped before the data is read into the current tables.
            Me.ExtendedProperties.Clear
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Writes this dataset's schema into a memory stream and parses it back as an XmlSchema object.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream after writing; without this the reader would start at the end and
        ' find no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Default form: binds tablePhone and also binds that table's column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks the table up by name. When it is absent, tablePhone becomes Nothing and the nested
    ''' column binding is skipped. Passing False binds only the table field, for cases where the
    ''' table has already bound its own columns.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablePhone = CType(MyBase.Tables("Phone"),PhoneDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePhone) Is Nothing) Then
                Me.tablePhone.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Only removals re-bind, so tablePhone does not keep pointing at a table that has left the
    ''' collection. Additions are left to the code that adds them, which calls InitVars itself.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Builds a throwaway PhoneDataSet just to obtain its schema, adds that schema to the caller's
    ''' set, and returns a complex type whose sequence is a single wildcard limited to the dataset
    ''' namespace set in InitClassBase.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As PhoneDataSet = New PhoneDataSet
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events of PhoneDataTable.
    ''' </summary>
    Public Delegate Sub PhoneRowChangeEventHandler(ByVal sender As Object, ByVal e As PhoneRowChangeEvent)
    
    ''' <summary>
    ''' The base call passes False for building the schema, so the schema comes either from the
    ''' binary payload or from the "XmlSchema" string read below, not from InitClass.
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' In the binary case the tables come back already typed. The PhoneDataTable serialization
        ' constructor has already bound its columns, so only the table field is bound here
        ' (InitVars(False)) before the handlers are attached and the constructor returns early.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as an XML string under the key "XmlSchema"; the data is loaded later,
        ' by GetSerializationData.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' Same wrapping and merging sequence as ReadXmlSerializable, except that only a schema is
        ' read here, so Merge adds structure and no rows.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Phone")) Is Nothing) Then
                MyBase.Tables.Add(New PhoneDataTable(ds.Tables("Phone")))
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
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data into the schema built above; it must come after the tables and
        ' columns exist.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Called only from the public constructor. PropertyCollection.Add throws on a key that is
    ''' already present, so running this twice on one instance would fail at the first property.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase
        ' These entries are plain name/value metadata for other code to read; the DataSet itself
        ' gives none of them any behaviour.
        Me.ExtendedProperties.Add("DataAdapterName", "PhoneDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "1010")
        Me.ExtendedProperties.Add("DataSetName", "PhoneDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IPhoneDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "Phone")
        Me.ExtendedProperties.Add("ObjectDescription", "Phone")
        Me.ExtendedProperties.Add("ObjectType", "BusinessComponent")
        Me.ExtendedProperties.Add("ObjectPath", "\BusinessComponents")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Low")
        Me.ExtendedProperties.Add("Deklarit.AddNewOptionToLowCardinality", "True")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub
    
    ''' <summary>
    ''' Shared by InitClass and InitializeDerivedDataSet. The namespace set here is the one that
    ''' GetTypedDataSetSchema and GetTypedTableSchema write into their schemas.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "PhoneDataSet"
        Me.Namespace = "http://www.tempuri.org/Phone"
        Me.tablePhone = New PhoneDataTable
        MyBase.Tables.Add(Me.tablePhone)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable()>  _
    Public Class PhoneDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each column field is set once in InitClass and rebound by name in InitVars. PhoneRow's
        ''' accessors read these fields, so they must match the names used in InitClass.
        ''' </summary>
        Private columnPhoneGUID As Global.System.Data.DataColumn

        Private columnClientGUID As Global.System.Data.DataColumn

        Private columnPhoneTypeGUID As Global.System.Data.DataColumn

        Private columnPhoneNo As Global.System.Data.DataColumn

        Private columnPhoneExtension As Global.System.Data.DataColumn

        Private columnPrimaryPhone As Global.System.Data.DataColumn

        Private columnPhoneNotes As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds the full column schema under BeginInit and EndInit; the table name is set first
        ''' so that it is already in place while the columns are added.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Phone"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Used when a plain table read from XML or a schema is wrapped. Each setting is copied
        ''' only when it differs from the source dataset's value, so a table that simply inherited a
        ''' setting keeps inheriting it from this dataset. Columns are not copied here; Merge adds
        ''' them afterwards.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string names rather than as objects.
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
        ''' Hidden from property browsers; it is simply the number of rows in Rows, including rows
        ''' marked deleted.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder only ever creates PhoneRow objects; an index
        ''' outside 0 to Count minus 1 raises the collection's range error.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As PhoneRow
            Get
                Return CType(Me.Rows(index), PhoneRow)
            End Get
        End Property

        ''' <summary>
        ''' Lets the table be used directly in For Each; each item is a PhoneRow typed as Object.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Same rebinding as the dataset clone: the copied table's columns are bound to this
        ''' table's column fields before it is returned.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PhoneDataTable = CType(MyBase.Clone, PhoneDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Adds a row created by NewPhoneRow. A row whose PhoneNo is still DBNull, or whose
        ''' PhoneGUID is already in the table, is rejected by the column and key constraints.
        ''' </summary>
        Public Overloads Sub AddPhoneRow(ByVal row As PhoneRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row with a fresh PhoneGUID and the column defaults: Guid.Empty for
        ''' ClientGUID and PhoneTypeGUID, False for PrimaryPhone and DBNull for the strings. PhoneNo
        ''' must be set before adding the row, because that column disallows DBNull.
        ''' </summary>
        Public Function NewPhoneRow() As PhoneRow
            Return CType(Me.NewRow(), PhoneRow)
        End Function

        ''' <summary>
        ''' Makes the table create PhoneRow instead of DataRow for NewRow and for rows created while
        ''' loading data; the typed casts in this file rely on this.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PhoneRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use when it builds typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PhoneRow)
        End Function

        Public Sub RemovePhoneRow(ByVal row As PhoneRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Builds the schema type for the table on its own: the dataset schema is added to the
        ''' caller's set, then a sequence holds any number of elements from the XML Schema namespace
        ''' (MaxOccurs Decimal.MaxValue stands for unbounded) and at least one diffgram element. Two
        ''' fixed attributes record the dataset namespace and the typed table name.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As PhoneDataSet = New PhoneDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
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
            attribute2.FixedValue = "PhoneDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base constructor restores the columns without running InitClass, so InitVars must
        ''' bind the column fields before any PhoneRow accessor is used.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property PhoneGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneGUID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property PhoneTypeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneTypeGUID
            End Get
        End Property

        Public ReadOnly Property PhoneNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneNo
            End Get
        End Property

        Public ReadOnly Property PhoneExtensionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneExtension
            End Get
        End Property

        Public ReadOnly Property PrimaryPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrimaryPhone
            End Get
        End Property

        Public ReadOnly Property PhoneNotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneNotes
            End Get
        End Property

        ''' <summary>
        ''' Raised from the overrides at the end of the class, after the matching base event, with
        ''' the row cast to PhoneRow.
        ''' </summary>
        Public Event PhoneRowChanged As PhoneRowChangeEventHandler

        Public Event PhoneRowChanging As PhoneRowChangeEventHandler

        Public Event PhoneRowDeleted As PhoneRowChangeEventHandler

        Public Event PhoneRowDeleting As PhoneRowChangeEventHandler

        ''' <summary>
        ''' Fills every column except PhoneGUID, which the PhoneRow constructor has already set to a
        ''' new Guid, so each call adds a row with a distinct key. Rows.Add then applies the
        ''' constraints, so a PhoneNo longer than 15 characters is rejected rather than truncated.
        ''' </summary>
        Public Overloads Function AddPhoneRow(ByVal clientGUID As System.Guid, ByVal phoneTypeGUID As System.Guid, ByVal phoneNo As String, ByVal phoneExtension As String, ByVal primaryPhone As Boolean, ByVal phoneNotes As String) As PhoneRow
            Dim rowPhoneRow As PhoneRow = CType(Me.NewRow(), PhoneRow)
            rowPhoneRow("ClientGUID") = clientGUID
            rowPhoneRow("PhoneTypeGUID") = phoneTypeGUID
            rowPhoneRow("PhoneNo") = phoneNo
            rowPhoneRow("PhoneExtension") = phoneExtension
            rowPhoneRow("PrimaryPhone") = primaryPhone
            rowPhoneRow("PhoneNotes") = phoneNotes
            Me.Rows.Add(rowPhoneRow)
            Return rowPhoneRow
        End Function

        ''' <summary>
        ''' Uses the primary key set in InitClass; DataRowCollection.Find returns Nothing when no
        ''' row has that PhoneGUID.
        ''' </summary>
        Public Function FindByPhoneGUID(ByVal phoneGUID As System.Guid) As PhoneRow
            Return CType(Me.Rows.Find(New Object() {phoneGUID}), PhoneRow)
        End Function

        ''' <summary>
        ''' Rebinds the column fields by name after a clone, a wrap or a deserialization. The names
        ''' must stay the same as those given in InitClass.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnPhoneGUID = MyBase.Columns("PhoneGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnPhoneTypeGUID = MyBase.Columns("PhoneTypeGUID")
            Me.columnPhoneNo = MyBase.Columns("PhoneNo")
            Me.columnPhoneExtension = MyBase.Columns("PhoneExtension")
            Me.columnPrimaryPhone = MyBase.Columns("PrimaryPhone")
            Me.columnPhoneNotes = MyBase.Columns("PhoneNotes")
        End Sub

        ''' <summary>
        ''' Creates the seven columns, sets their constraints and defaults, and attaches metadata.
        ''' The extended properties are name/value pairs that the DataTable does not interpret;
        ''' constraints come only from AllowDBNull, Unique, MaxLength and PrimaryKey. Calling this a
        ''' second time on the same table would fail, because column names must be unique.
        ''' </summary>
        Public Sub InitClass()
            Me.columnPhoneGUID = New Global.System.Data.DataColumn("PhoneGUID", GetType(System.Guid), "", Global.System.Data.MappingType.Element)
            Me.columnPhoneGUID.AllowDBNull = False
            Me.columnPhoneGUID.Caption = "Phone GUID"
            ' PhoneGUID is the primary key and must be unique. The Guid.Empty default below is
            ' replaced on every new row by the PhoneRow constructor, so repeated defaults do not
            ' clash.
            Me.columnPhoneGUID.Unique = True
            Me.columnPhoneGUID.DefaultValue = CType(System.Guid.Empty, System.Guid)
            Me.columnPhoneGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnPhoneGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnPhoneGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnPhoneGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnPhoneGUID.ExtendedProperties.Add("IsKey", "true")
            Me.columnPhoneGUID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnPhoneGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnPhoneGUID.ExtendedProperties.Add("Description", "Phone GUID")
            Me.columnPhoneGUID.ExtendedProperties.Add("Length", "32")
            Me.columnPhoneGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnPhoneGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnPhoneGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnPhoneGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPhoneGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPhoneGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPhoneGUID.ExtendedProperties.Add("Deklarit.InternalName", "PhoneGUID")
            MyBase.Columns.Add(Me.columnPhoneGUID)
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), "", Global.System.Data.MappingType.Element)
            Me.columnClientGUID.AllowDBNull = False
            Me.columnClientGUID.Caption = "Client GUID"
            Me.columnClientGUID.DefaultValue = CType(System.Guid.Empty, System.Guid)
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
            Me.columnPhoneTypeGUID = New Global.System.Data.DataColumn("PhoneTypeGUID", GetType(System.Guid), "", Global.System.Data.MappingType.Element)
            Me.columnPhoneTypeGUID.AllowDBNull = False
            Me.columnPhoneTypeGUID.Caption = "Phone Type GUID"
            Me.columnPhoneTypeGUID.DefaultValue = CType(System.Guid.Empty, System.Guid)
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Description", "Phone Type GUID")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Length", "32")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPhoneTypeGUID.ExtendedProperties.Add("Deklarit.InternalName", "PhoneTypeGUID")
            MyBase.Columns.Add(Me.columnPhoneTypeGUID)
            ' Not nullable yet defaulting to DBNull, so a new row has no valid PhoneNo until a
            ' value is assigned. MaxLength caps stored strings at 15 characters.
            Me.columnPhoneNo = New Global.System.Data.DataColumn("PhoneNo", GetType(String), "", Global.System.Data.MappingType.Element)
            Me.columnPhoneNo.AllowDBNull = False
            Me.columnPhoneNo.Caption = "Phone No"
            Me.columnPhoneNo.MaxLength = 15
            Me.columnPhoneNo.DefaultValue = Global.System.Convert.DBNull
            Me.columnPhoneNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnPhoneNo.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnPhoneNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnPhoneNo.ExtendedProperties.Add("Description", "Phone No")
            Me.columnPhoneNo.ExtendedProperties.Add("Length", "15")
            Me.columnPhoneNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnPhoneNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnPhoneNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPhoneNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPhoneNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPhoneNo.ExtendedProperties.Add("Deklarit.InternalName", "PhoneNo")
            MyBase.Columns.Add(Me.columnPhoneNo)
            Me.columnPhoneExtension = New Global.System.Data.DataColumn("PhoneExtension", GetType(String), "", Global.System.Data.MappingType.Element)
            Me.columnPhoneExtension.AllowDBNull = True
            Me.columnPhoneExtension.Caption = "Phone Extension"
            Me.columnPhoneExtension.MaxLength = 15
            Me.columnPhoneExtension.DefaultValue = Global.System.Convert.DBNull
            Me.columnPhoneExtension.ExtendedProperties.Add("IsKey", "false")
            Me.columnPhoneExtension.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnPhoneExtension.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnPhoneExtension.ExtendedProperties.Add("Description", "Phone Extension")
            Me.columnPhoneExtension.ExtendedProperties.Add("Length", "15")
            Me.columnPhoneExtension.ExtendedProperties.Add("Decimals", "0")
            Me.columnPhoneExtension.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnPhoneExtension.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPhoneExtension.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPhoneExtension.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPhoneExtension.ExtendedProperties.Add("Deklarit.InternalName", "PhoneExtension")
            MyBase.Columns.Add(Me.columnPhoneExtension)
            ' The only non-nullable column with a usable default: a new row starts with
            ' PrimaryPhone set to False.
            Me.columnPrimaryPhone = New Global.System.Data.DataColumn("PrimaryPhone", GetType(Boolean), "", Global.System.Data.MappingType.Element)
            Me.columnPrimaryPhone.AllowDBNull = False
            Me.columnPrimaryPhone.Caption = "Primary Phone"
            Me.columnPrimaryPhone.DefaultValue = CType(false, Boolean)
            Me.columnPrimaryPhone.ExtendedProperties.Add("IsKey", "false")
            Me.columnPrimaryPhone.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnPrimaryPhone.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnPrimaryPhone.ExtendedProperties.Add("Description", "Primary Phone")
            Me.columnPrimaryPhone.ExtendedProperties.Add("Length", "1")
            Me.columnPrimaryPhone.ExtendedProperties.Add("Decimals", "0")
            Me.columnPrimaryPhone.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnPrimaryPhone.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPrimaryPhone.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPrimaryPhone.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPrimaryPhone.ExtendedProperties.Add("Deklarit.InternalName", "PrimaryPhone")
            MyBase.Columns.Add(Me.columnPrimaryPhone)
            ' Nullable and with no MaxLength set on the column, so the DataTable puts no length
            ' limit on notes.
            Me.columnPhoneNotes = New Global.System.Data.DataColumn("PhoneNotes", GetType(String), "", Global.System.Data.MappingType.Element)
            Me.columnPhoneNotes.AllowDBNull = True
            Me.columnPhoneNotes.Caption = "Phone Notes"
            Me.columnPhoneNotes.DefaultValue = Global.System.Convert.DBNull
            Me.columnPhoneNotes.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnPhoneNotes.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnPhoneNotes.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnPhoneNotes.ExtendedProperties.Add("IsKey", "false")
            Me.columnPhoneNotes.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnPhoneNotes.ExtendedProperties.Add("DeklaritType", "vchar")
            Me.columnPhoneNotes.ExtendedProperties.Add("Description", "Phone Notes")
            Me.columnPhoneNotes.ExtendedProperties.Add("Length", "5")
            Me.columnPhoneNotes.ExtendedProperties.Add("Decimals", "0")
            Me.columnPhoneNotes.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnPhoneNotes.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPhoneNotes.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPhoneNotes.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPhoneNotes.ExtendedProperties.Add("Deklarit.InternalName", "PhoneNotes")
            MyBase.Columns.Add(Me.columnPhoneNotes)
            ' Set after the columns are added, since a key column must already belong to the
            ' table; the key also makes PhoneGUID required and unique.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnPhoneGUID}
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "Phone")
            Me.ExtendedProperties.Add("Description", "Phone")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        ''' <summary>
        ''' Base handlers run first, then the typed event. The pair below does the same for changes
        ''' that are about to happen.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PhoneRowChanged(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PhoneRowChanging(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        ''' <summary>
        ''' Deleted and Deleting are forwarded the same way. The row passed with Deleted is the
        ''' deleted PhoneRow, so reading its current values then raises the base class's deleted-row
        ''' error.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PhoneRowDeleted(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PhoneRowDeleting(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class PhoneRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Typed owner table, taken from Table when the row is built; every accessor reads its
        ''' column through this field.
        ''' </summary>
        Private tablePhone As PhoneDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePhone = CType(Me.Table, PhoneDataTable)
            ' Gives each row a new key straight away, overriding the Guid.Empty column default.
            ' Two rows made by NewPhoneRow therefore never share a PhoneGUID unless a caller
            ' assigns one.
            Me.PhoneGUID = System.Guid.NewGuid
        End Sub

        Public Property PhoneGUID() As System.Guid
            Get
                ' No DBNull handling here, unlike the other getters, because the key column never
                ' holds DBNull for a row in the table.
                Return CType(Me(Me.tablePhone.PhoneGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tablePhone.PhoneGUIDColumn) = value
            End Set
        End Property

        Public Function IsPhoneGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneGUIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value fails the cast with InvalidCastException, which is wrapped in
        ''' StrongTypingException so the caller learns which column was null. Check IsClientGUIDNull
        ''' first to avoid it.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tablePhone.ClientGUIDColumn), System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tablePhone.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.ClientGUIDColumn)
        End Function

        ''' <summary>
        ''' ClientGUID disallows DBNull, so a row left in this state is rejected by the table's null
        ''' check.
        ''' </summary>
        Public Sub SetClientGUIDNull()
            Me(Me.tablePhone.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as ClientGUID: DBNull is turned into StrongTypingException, and the column
        ''' disallows DBNull.
        ''' </summary>
        Public Property PhoneTypeGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tablePhone.PhoneTypeGUIDColumn), System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tablePhone.PhoneTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPhoneTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneTypeGUIDColumn)
        End Function

        Public Sub SetPhoneTypeGUIDNull()
            Me(Me.tablePhone.PhoneTypeGUIDColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A new row holds DBNull here until it is assigned, so reading PhoneNo before setting it
        ''' throws StrongTypingException.
        ''' </summary>
        Public Property PhoneNo() As String
            Get
                Try
                    Return CType(Me(Me.tablePhone.PhoneNoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.PhoneNoColumn) = value
            End Set
        End Property

        Public Function IsPhoneNoNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneNoColumn)
        End Function

        Public Sub SetPhoneNoNull()
            Me(Me.tablePhone.PhoneNoColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' PhoneExtension allows DBNull and defaults to it, so the getter throws for any row
        ''' without an extension; call IsPhoneExtensionNull first.
        ''' </summary>
        Public Property PhoneExtension() As String
            Get
                Try
                    Return CType(Me(Me.tablePhone.PhoneExtensionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneExtension because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.PhoneExtensionColumn) = value
            End Set
        End Property

        Public Function IsPhoneExtensionNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneExtensionColumn)
        End Function

        ''' <summary>
        ''' Valid at any time, because this column allows DBNull.
        ''' </summary>
        Public Sub SetPhoneExtensionNull()
            Me(Me.tablePhone.PhoneExtensionColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Starts as False from the column default, so it only throws if SetPrimaryPhoneNull has
        ''' been called.
        ''' </summary>
        Public Property PrimaryPhone() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePhone.PrimaryPhoneColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PrimaryPhone because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablePhone.PrimaryPhoneColumn) = value
            End Set
        End Property

        Public Function IsPrimaryPhoneNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PrimaryPhoneColumn)
        End Function

        Public Sub SetPrimaryPhoneNull()
            Me(Me.tablePhone.PrimaryPhoneColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' PhoneNotes allows DBNull and defaults to it; as with PhoneExtension, check
        ''' IsPhoneNotesNull before reading.
        ''' </summary>
        Public Property PhoneNotes() As String
            Get
                Try
                    Return CType(Me(Me.tablePhone.PhoneNotesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneNotes because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.PhoneNotesColumn) = value
            End Set
        End Property

        Public Function IsPhoneNotesNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneNotesColumn)
        End Function

        ''' <summary>
        ''' Valid at any time, because this column allows DBNull.
        ''' </summary>
        Public Sub SetPhoneNotesNull()
            Me(Me.tablePhone.PhoneNotesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class PhoneRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' Carries the changed row and the DataRowAction taken from the base event; both are set
        ''' once in the constructor and only read afterwards.
        ''' </summary>
        Private eventRow As PhoneRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PhoneRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PhoneRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' The base action, such as Add, Change or Delete, lets one handler tell the different
        ''' kinds of change apart.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
