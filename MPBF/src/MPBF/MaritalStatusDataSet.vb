' Defines a strongly typed ADO.NET DataSet that holds one table of marital status entries, where
' each row is keyed by a Guid and carries a description of up to 50 characters. The outer DataSet
' creates or rebuilds the nested typed table and keeps a cached reference to it. InitClassBase
' sets that reference at construction, and InitVars rebinds it after cloning, XML reading,
' deserialization and any removal from the Tables or Relations collections. The nested table
' defines the two columns and the primary key, builds typed rows through NewRowFromBuilder, and
' re-raises the base row events as typed events. Typed rows read and write through column objects
' that the table caches, so those caches must be bound before any row accessor runs.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class MaritalStatusDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the typed table inside Tables; it becomes Nothing whenever InitVars
    ''' finds no table named "MaritalStatus".
    ''' </summary>
    Private tableMaritalStatus As MaritalStatusDataTable

    ''' <summary>
    ''' IncludeSchema is the default, so binary and XML serialization carry the schema unless a
    ''' caller changes this.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property MaritalStatus() As MaritalStatusDataTable
        Get
            Return Me.tableMaritalStatus
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit/EndInit bracket the schema setup so that the table and its constraints are
        ' added as one initialization step.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached only after InitClass has added the table, and SchemaChanged
        ' reacts only to removals.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property
    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization; it returns the same base
    ''' collection.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Shadowed to declare a designer default of True; reads and writes go straight to the base
    ''' property.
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
    ''' Runs InitClassBase only, so on this path the DataSet-level ExtendedProperties added by
    ''' InitClass are not created.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The base Clone copies the schema, and InitVars then points the cached field at the table
        ' inside the clone.
        Dim cln As MaritalStatusDataSet = CType(MyBase.Clone, MaritalStatusDataSet)
        cln.InitVars()
        Return cln
    End Function
    ''' <summary>
    ''' Returning False keeps the designer from persisting Tables and Relations, because InitClass
    ''' rebuilds them.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
    Private Function ShouldSerializeMaritalStatus() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        ' With an embedded schema, the XML is first read into a plain DataSet and then rebuilt
        ' around the typed table.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("MaritalStatus")) Is Nothing) Then
                ' The copying constructor transfers only table-level settings; the columns and
                ' rows arrive through the Merge below.
                Me.Tables.Add(New MaritalStatusDataTable(ds.Tables("MaritalStatus")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets the merge create the columns that the freshly
            ' constructed typed table still lacks.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Binds the cached table field and then the table's column fields to the merged
            ' result.
            Me.InitVars()
        Else
            ' Without an embedded schema, the XML is read straight into the existing typed schema
            ' built by the constructor.
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream must be rewound after writing, or XmlSchema.Read would start at the end and
        ' find nothing.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType of a missing table yields Nothing, which is why the table's own InitVars is
        ' guarded below.
        Me.tableMaritalStatus = CType(Me.Tables("MaritalStatus"), MaritalStatusDataTable)
        ' initTable is False only on the binary deserialization path, where the table's own
        ' constructor has already bound its columns.
        If (initTable = True) Then
            If (Not (Me.tableMaritalStatus) Is Nothing) Then
                Me.tableMaritalStatus.InitVars()
            End If
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals need a rebind; after one, the cached field must stop referring to a table
        ' that is no longer in the set.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds a throwaway instance to obtain its schema, adds that schema to xs, and returns a type
    ''' whose sequence holds one wildcard element in this DataSet's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As MaritalStatusDataSet = New MaritalStatusDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    Public Delegate Sub MaritalStatusRowChangeEventHandler(ByVal sender As Object, ByVal e As MaritalStatusRowChangeEvent)

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' The False argument stops the base constructor from building the schema, because the code
        ' below does it.
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' The table's deserialization constructor has already run its own InitVars, so only
            ' the DataSet field is rebound here.
            Me.InitVars(False)
            AddHandler Me.Tables.CollectionChanged, AddressOf Me.SchemaChanged
            AddHandler Me.Relations.CollectionChanged, AddressOf Me.SchemaChanged
            Return
        End If
        ' The non-binary payload stores the schema as an XML string under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("MaritalStatus")) Is Nothing) Then
                Me.Tables.Add(New MaritalStatusDataTable(ds.Tables("MaritalStatus")))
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
        ' The row data is loaded only after the schema, with the typed table, is in place.
        Me.GetSerializationData(info, context)
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler Me.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    Private Sub InitClass()
        Me.InitClassBase()
        ' Descriptive metadata stored as string pairs; Add throws ArgumentException on a duplicate
        ' key, so InitClass must run only once per instance.
        Me.ExtendedProperties.Add("DataAdapterName", "MaritalStatusDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2025")
        Me.ExtendedProperties.Add("DataSetName", "MaritalStatusDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IMaritalStatusDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "MaritalStatus")
        Me.ExtendedProperties.Add("ObjectDescription", "MaritalStatus")
        Me.ExtendedProperties.Add("ObjectType", "BusinessComponent")
        Me.ExtendedProperties.Add("ObjectPath", "\BusinessComponents")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("Deklarit.AddNewOptionToLowCardinality", "True")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub
    ''' <summary>
    ''' Sets the name and namespace and creates the single typed table, shared by the constructor
    ''' and InitializeDerivedDataSet.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "MaritalStatusDataSet"
        Me.Namespace = "http://www.tempuri.org/MaritalStatus"
        Me.tableMaritalStatus = New MaritalStatusDataTable()
        Me.Tables.Add(Me.tableMaritalStatus)
    End Sub

    ''' <summary>
    ''' Typed table exposing cached column objects, typed row creation and lookup, and typed row
    ''' events, and enumerating its rows directly.
    ''' </summary>
    <Serializable()> Public Class MaritalStatusDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnMaritalStatusGUID As DataColumn
        Private columnMaritalStatus As DataColumn

#Region "Events"
        Public Event MaritalStatusRowChanged As MaritalStatusRowChangeEventHandler
        Public Event MaritalStatusRowChanging As MaritalStatusRowChangeEventHandler
        Public Event MaritalStatusRowDeleted As MaritalStatusRowChangeEventHandler
        Public Event MaritalStatusRowDeleting As MaritalStatusRowChangeEventHandler

#End Region
#Region "Constructors"
        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass so that the columns and key are created on a table
            ' that already has its final name.
            Me.TableName = "MaritalStatus"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Used when rebuilding from a plain DataSet; table must belong to a DataSet, since its
        ''' settings are compared with table.DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' Settings are copied only where they differ from the owning DataSet, so matching
            ' values stay inherited from the new parent.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub
#End Region
#Region "Properties"
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at index; an index outside 0 to Count - 1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As MaritalStatusRow
            Get
                Return CType(Me.Rows(index), MaritalStatusRow)
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Yields rows typed as Object; callers cast each item to MaritalStatusRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As MaritalStatusDataTable = CType(MyBase.Clone, MaritalStatusDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Adds a row already made with NewMaritalStatusRow; the constraints are checked at this
        ''' point.
        ''' </summary>
        Public Sub AddMaritalStatusRow(ByVal row As MaritalStatusRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast always succeeds and the row already
        ''' holds a fresh Guid key.
        ''' </summary>
        Public Function NewMaritalStatusRow() As MaritalStatusRow
            Return CType(Me.NewRow, MaritalStatusRow)
        End Function

        ''' <summary>
        ''' The override that makes every row created by this table a MaritalStatusRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MaritalStatusRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MaritalStatusRow)
        End Function

        Public Sub RemoveMaritalStatusRow(ByVal row As MaritalStatusRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes the table for XML serialization as any number of XSD schema elements followed
        ''' by at least one diffgram element, and fixes the namespace and tableTypeName attributes.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As MaritalStatusDataSet = New MaritalStatusDataSet()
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
            attribute2.FixedValue = "MaritalStatusDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        ''' <summary>
        ''' The base constructor restores the columns from serialized data, and InitVars then
        ''' rebinds the cached column fields to them.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub
        Public ReadOnly Property MaritalStatusGUIDColumn() As DataColumn
            Get
                Return Me.columnMaritalStatusGUID
            End Get
        End Property

        Public ReadOnly Property MaritalStatusColumn() As DataColumn
            Get
                Return Me.columnMaritalStatus
            End Get
        End Property
        ''' <summary>
        ''' The new row gets a random Guid from the row constructor, so only the description is
        ''' supplied; a value longer than 50 characters is rejected by MaxLength when assigned.
        ''' </summary>
        Public Function AddMaritalStatusRow(ByVal maritalStatus As String) As MaritalStatusRow
            Dim rowMaritalStatusRow As MaritalStatusRow
            rowMaritalStatusRow = CType(Me.NewRow, MaritalStatusRow)
            rowMaritalStatusRow("MaritalStatus") = maritalStatus
            Me.Rows.Add(rowMaritalStatusRow)
            Return rowMaritalStatusRow
        End Function

        ''' <summary>
        ''' Looks up by the primary key defined in InitClass and returns Nothing when no row has
        ''' that Guid.
        ''' </summary>
        Public Function FindByMaritalStatusGUID(ByVal maritalStatusGUID As System.Guid) As MaritalStatusRow
            Return CType(Me.Rows.Find(New Object() {maritalStatusGUID}), MaritalStatusRow)
        End Function

        ''' <summary>
        ''' Binds the fields by column name; a missing column leaves the field Nothing, and row
        ''' accessors would then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMaritalStatusGUID = MyBase.Columns("MaritalStatusGUID")
            Me.columnMaritalStatus = MyBase.Columns("MaritalStatus")
        End Sub

        Public Sub InitClass()
            ' Key column, non-null and unique; the two settings together with PrimaryKey below
            ' make it the lookup key for FindByMaritalStatusGUID.
            Me.columnMaritalStatusGUID = New DataColumn("MaritalStatusGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnMaritalStatusGUID.AllowDBNull = False
            Me.columnMaritalStatusGUID.Caption = "Marital Status GUID"
            Me.columnMaritalStatusGUID.Unique = True
            ' Guid.Empty is only a fallback, because the row constructor replaces it with a new
            ' Guid.
            Me.columnMaritalStatusGUID.DefaultValue = System.Guid.Empty
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("IsKey", "true")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Description", "Marital Status GUID")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Length", "32")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaritalStatusGUID.ExtendedProperties.Add("Deklarit.InternalName", "MaritalStatusGUID")
            Me.Columns.Add(Me.columnMaritalStatusGUID)
            ' Required text column, at most 50 characters long.
            Me.columnMaritalStatus = New DataColumn("MaritalStatus", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnMaritalStatus.AllowDBNull = False
            Me.columnMaritalStatus.Caption = "Marital Status"
            Me.columnMaritalStatus.MaxLength = 50
            ' The default is DBNull while nulls are disallowed, so a row whose MaritalStatus was
            ' never set fails with NoNullAllowedException when it is added.
            Me.columnMaritalStatus.DefaultValue = System.Convert.DBNull
            Me.columnMaritalStatus.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaritalStatus.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaritalStatus.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaritalStatus.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaritalStatus.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaritalStatus.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnMaritalStatus.ExtendedProperties.Add("Description", "Marital Status")
            Me.columnMaritalStatus.ExtendedProperties.Add("Length", "50")
            Me.columnMaritalStatus.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaritalStatus.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaritalStatus.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaritalStatus.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaritalStatus.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaritalStatus.ExtendedProperties.Add("Deklarit.InternalName", "MaritalStatus")
            Me.Columns.Add(Me.columnMaritalStatus)
            ' Setting the primary key is what makes Rows.Find in FindByMaritalStatusGUID work.
            Me.PrimaryKey = New DataColumn() {Me.columnMaritalStatusGUID}
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "MaritalStatus")
            Me.ExtendedProperties.Add("Description", "MaritalStatus")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so untyped RowChanged subscribers are notified before
            ' the typed event.
            MyBase.OnRowChanged(e)
            RaiseEvent MaritalStatusRowChanged(Me, New MaritalStatusRowChangeEvent(CType(e.Row, MaritalStatusRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Raised before the change is committed; an exception thrown by a handler cancels it.
            MyBase.OnRowChanging(e)
            RaiseEvent MaritalStatusRowChanging(Me, New MaritalStatusRowChangeEvent(CType(e.Row, MaritalStatusRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Follows the same order as the other events: base notification first, then the typed
            ' event with the same row and action.
            MyBase.OnRowDeleted(e)
            RaiseEvent MaritalStatusRowDeleted(Me, New MaritalStatusRowChangeEvent(CType(e.Row, MaritalStatusRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MaritalStatusRowDeleting(Me, New MaritalStatusRowChangeEvent(CType(e.Row, MaritalStatusRow), e.Action))
        End Sub
    End Class
    ''' <summary>
    ''' Typed row that reads and writes its two values through the column objects cached by its
    ''' table.
    ''' </summary>
    Public Class MaritalStatusRow
        Inherits DataRow
        Private tableMaritalStatus As MaritalStatusDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning typed table so that each accessor can reach the column objects
            ' without a lookup by name.
            Me.tableMaritalStatus = CType(Me.Table, MaritalStatusDataTable)
            ' Every new row gets a distinct random key; two NewMaritalStatusRow calls give
            ' different Guids, so adding both passes the Unique check.
            Me.MaritalStatusGUID = System.Guid.NewGuid()
        End Sub

        Public Property MaritalStatusGUID() As System.Guid
            Get
                ' No DBNull guard here, since the column disallows nulls and each row receives a
                ' Guid at construction.
                Return CType(Me(Me.tableMaritalStatus.MaritalStatusGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableMaritalStatus.MaritalStatusGUIDColumn) = value
            End Set
        End Property

        Public Function IsMaritalStatusGUIDNull() As Boolean
            Return Me.IsNull(Me.tableMaritalStatus.MaritalStatusGUIDColumn)
        End Function
        Public Property MaritalStatus() As String
            Get
                ' A DBNull value fails the cast to String, and that failure is rethrown as
                ' StrongTypingException; check IsMaritalStatusNull first when the value may be
                ' unset.
                Try
                    Return CType(Me(Me.tableMaritalStatus.MaritalStatusColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaritalStatus because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMaritalStatus.MaritalStatusColumn) = value
            End Set
        End Property

        Public Function IsMaritalStatusNull() As Boolean
            Return Me.IsNull(Me.tableMaritalStatus.MaritalStatusColumn)
        End Function

        Public Sub SetMaritalStatusNull()
            ' Stores DBNull; since the column disallows nulls, the row cannot be added or
            ' committed until a text value is assigned again.
            Me(Me.tableMaritalStatus.MaritalStatusColumn) = System.Convert.DBNull
        End Sub
    End Class
    ''' <summary>
    ''' Event data passed to the typed row events, pairing the affected row with the DataRowAction
    ''' reported by the base event.
    ''' </summary>
    Public Class MaritalStatusRowChangeEvent
        Inherits EventArgs
        Private eventRow As MaritalStatusRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As MaritalStatusRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MaritalStatusRow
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
