Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class dpClientAddressDataSet
    Inherits System.Data.DataSet

    Private tableAddress As AddressDataTable

    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Address() As AddressDataTable
        Get
            Return Me.tableAddress
        End Get
    End Property

    Public Sub New()
        BeginInit()
        InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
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

    <System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        BeginInit()
        InitClassBase()
        EndInit()
    End Sub

    Public Overrides Function Clone() As System.Data.DataSet
        Dim ds As dpClientAddressDataSet = DirectCast(MyBase.Clone(), dpClientAddressDataSet)
        ds.InitVars()
        Return ds
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeAddress() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Address")) Is Nothing) Then
                MyBase.Tables.Add(New AddressDataTable(ds.Tables("Address")))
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
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    Friend Sub InitVars(initTable As Boolean)
        Me.tableAddress = DirectCast(MyBase.Tables("Address"), AddressDataTable)
        If (initTable) Then
            If (Not (Me.tableAddress) Is Nothing) Then
                Me.tableAddress.InitVars()
            End If
        End If
    End Sub

    Private Sub SchemaChanged(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dpClientAddressDataSet = New dpClientAddressDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Address")) Is Nothing) Then
                MyBase.Tables.Add(New AddressDataTable(ds.Tables("Address")))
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
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "dpClientAddressDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2133")
        Me.ExtendedProperties.Add("DataSetName", "dpClientAddressDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IdpClientAddressDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "dpClientAddress")
        Me.ExtendedProperties.Add("ObjectDescription", "dpClientAddress")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "Address")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    Private Sub InitClassBase()
        Me.DataSetName = "dpClientAddressDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientAddress"
        Me.tableAddress = New AddressDataTable()
        MyBase.Tables.Add(Me.tableAddress)
    End Sub

    <Serializable()> _
    Public Class AddressDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private columnClientGUID As System.Data.DataColumn
        Private columnFriendlyClientID As System.Data.DataColumn
        Private columnClientFirstLastName As System.Data.DataColumn
        Private columnClientLastFirstName As System.Data.DataColumn
        Private columnFirstName As System.Data.DataColumn
        Private columnLastName As System.Data.DataColumn
        Private columnAddressGUID As System.Data.DataColumn
        Private columnAddressLine1 As System.Data.DataColumn
        Private columnAddressLine2 As System.Data.DataColumn
        Private columnPostcodeGUID As System.Data.DataColumn
        Private columnSuburb As System.Data.DataColumn
        Private columnPostcode As System.Data.DataColumn
        Private columnStateID As System.Data.DataColumn
        Private columnStateRegion As System.Data.DataColumn
        Private columnPreferredName As System.Data.DataColumn
        Public Sub New()
            Me.TableName = "Address"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        Friend Sub New(table As DataTable)
            MyBase.New(table.TableName)
            If (Not (table.CaseSensitive = table.DataSet.CaseSensitive)) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (Not (table.Locale.ToString = table.DataSet.Locale.ToString)) Then
                Me.Locale = table.Locale
            End If
            If (Not (table.Namespace = table.DataSet.Namespace)) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As AddressRow
            Get
                Return DirectCast(Me.Rows(index), AddressRow)
            End Get
        End Property

        Public Event AddressRowChanged As AddressRowChangeEventHandler
        Public Event AddressRowChanging As AddressRowChangeEventHandler
        Public Event AddressRowDeleted As AddressRowChangeEventHandler
        Public Event AddressRowDeleting As AddressRowChangeEventHandler

        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As AddressDataTable = DirectCast(MyBase.Clone(), AddressDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddAddressRow(row As AddressRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function NewAddressRow() As AddressRow
            Return DirectCast(Me.NewRow(), AddressRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New AddressRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AddressRow)
        End Function

        Public Overloads Sub RemoveAddressRow(row As AddressRow)
            Me.Rows.Remove(row)
        End Sub

        Public Shared Function GetTypedTableSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dpClientAddressDataSet = New dpClientAddressDataSet()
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
            attribute2.FixedValue = "AddressDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property ClientGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property FirstNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Public ReadOnly Property LastNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Public ReadOnly Property AddressGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAddressGUID
            End Get
        End Property

        Public ReadOnly Property AddressLine1Column() As System.Data.DataColumn
            Get
                Return Me.columnAddressLine1
            End Get
        End Property

        Public ReadOnly Property AddressLine2Column() As System.Data.DataColumn
            Get
                Return Me.columnAddressLine2
            End Get
        End Property

        Public ReadOnly Property PostcodeGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnPostcodeGUID
            End Get
        End Property

        Public ReadOnly Property SuburbColumn() As System.Data.DataColumn
            Get
                Return Me.columnSuburb
            End Get
        End Property

        Public ReadOnly Property PostcodeColumn() As System.Data.DataColumn
            Get
                Return Me.columnPostcode
            End Get
        End Property

        Public ReadOnly Property StateIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnStateID
            End Get
        End Property

        Public ReadOnly Property StateRegionColumn() As System.Data.DataColumn
            Get
                Return Me.columnStateRegion
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        Public Overloads Function AddAddressRow(clientGUID As System.Guid, friendlyClientID As String, clientFirstLastName As String, clientLastFirstName As String, firstName As String, lastName As String, addressGUID As System.Guid, addressLine1 As String, addressLine2 As String, postcodeGUID As System.Guid, suburb As String, postcode As String, stateID As Integer, stateRegion As String, preferredName As String) As AddressRow
            Dim rowAddressRow As AddressRow = DirectCast(Me.NewRow(), AddressRow)
            Dim columnValuesArray() As Object = New Object() {clientGUID, friendlyClientID, clientFirstLastName, clientLastFirstName, firstName, lastName, addressGUID, addressLine1, addressLine2, postcodeGUID, suburb, postcode, stateID, stateRegion, preferredName}
            rowAddressRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAddressRow)
            Return rowAddressRow
        End Function

        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnAddressGUID = MyBase.Columns("AddressGUID")
            Me.columnAddressLine1 = MyBase.Columns("AddressLine1")
            Me.columnAddressLine2 = MyBase.Columns("AddressLine2")
            Me.columnPostcodeGUID = MyBase.Columns("PostcodeGUID")
            Me.columnSuburb = MyBase.Columns("Suburb")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnStateID = MyBase.Columns("StateID")
            Me.columnStateRegion = MyBase.Columns("StateRegion")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        Public Sub InitClass()
            Me.columnClientGUID = New System.Data.DataColumn("ClientGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsKey", "false")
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
            Me.Columns.Add(Me.columnClientGUID)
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
            Me.Columns.Add(Me.columnFriendlyClientID)
            Me.columnClientFirstLastName = New System.Data.DataColumn("ClientFirstLastName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            Me.columnClientFirstLastName.MaxLength = 150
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
            Me.Columns.Add(Me.columnClientFirstLastName)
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
            Me.Columns.Add(Me.columnClientLastFirstName)
            Me.columnFirstName = New System.Data.DataColumn("FirstName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnFirstName.Caption = "First Name"
            Me.columnFirstName.MaxLength = 50
            Me.columnFirstName.DefaultValue = System.Convert.DBNull
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnFirstName.ExtendedProperties.Add("IsKey", "false")
            Me.columnFirstName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnFirstName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnFirstName.ExtendedProperties.Add("Description", "First Name")
            Me.columnFirstName.ExtendedProperties.Add("Length", "50")
            Me.columnFirstName.ExtendedProperties.Add("Decimals", "0")
            Me.columnFirstName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnFirstName.ExtendedProperties.Add("RightTrim", "true")
            Me.columnFirstName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnFirstName.ExtendedProperties.Add("Deklarit.InternalName", "FirstName")
            Me.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New System.Data.DataColumn("LastName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnLastName.Caption = "Last Name"
            Me.columnLastName.MaxLength = 50
            Me.columnLastName.DefaultValue = System.Convert.DBNull
            Me.columnLastName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnLastName.ExtendedProperties.Add("IsKey", "false")
            Me.columnLastName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnLastName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnLastName.ExtendedProperties.Add("Description", "Last Name")
            Me.columnLastName.ExtendedProperties.Add("Length", "50")
            Me.columnLastName.ExtendedProperties.Add("Decimals", "0")
            Me.columnLastName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnLastName.ExtendedProperties.Add("RightTrim", "true")
            Me.columnLastName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnLastName.ExtendedProperties.Add("Deklarit.InternalName", "LastName")
            Me.Columns.Add(Me.columnLastName)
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
            Me.Columns.Add(Me.columnAddressGUID)
            Me.columnAddressLine1 = New System.Data.DataColumn("AddressLine1", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAddressLine1.Caption = "Address Line1"
            Me.columnAddressLine1.MaxLength = 200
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
            Me.Columns.Add(Me.columnAddressLine1)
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
            Me.Columns.Add(Me.columnAddressLine2)
            Me.columnPostcodeGUID = New System.Data.DataColumn("PostcodeGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnPostcodeGUID.Caption = "Postcode GUID"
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
            Me.Columns.Add(Me.columnPostcodeGUID)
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
            Me.Columns.Add(Me.columnSuburb)
            Me.columnPostcode = New System.Data.DataColumn("Postcode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnPostcode.Caption = "Postcode"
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
            Me.Columns.Add(Me.columnPostcode)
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
            Me.Columns.Add(Me.columnStateID)
            Me.columnStateRegion = New System.Data.DataColumn("StateRegion", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnStateRegion.Caption = "State Region"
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
            Me.Columns.Add(Me.columnStateRegion)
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
            Me.Columns.Add(Me.columnPreferredName)
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "dpClientAddress")
            Me.ExtendedProperties.Add("Description", "Address")
            Me.ExtendedProperties.Add("HasOrder", "false")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        Protected Overrides Sub OnRowChanged(e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AddressRowChangedEvent) Is Nothing) Then
                RaiseEvent AddressRowChanged(Me, New AddressRowChangeEvent(DirectCast(e.Row, AddressRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AddressRowChangingEvent) Is Nothing) Then
                RaiseEvent AddressRowChanging(Me, New AddressRowChangeEvent(DirectCast(e.Row, AddressRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AddressRowDeletedEvent) Is Nothing) Then
                RaiseEvent AddressRowDeleted(Me, New AddressRowChangeEvent(DirectCast(e.Row, AddressRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AddressRowDeletingEvent) Is Nothing) Then
                RaiseEvent AddressRowDeleting(Me, New AddressRowChangeEvent(DirectCast(e.Row, AddressRow), e.Action))
            End If
        End Sub
    End Class
    Public Class AddressRow
        Inherits System.Data.DataRow

        Private tableAddress As AddressDataTable

        Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAddress = DirectCast(Me.Table, AddressDataTable)
            Me.AddressGUID = Guid.NewGuid
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return DirectCast(Me(Me.tableAddress.ClientGUIDColumn), Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(value As System.Guid)
                Me(Me.tableAddress.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableAddress.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FriendlyClientID() As String
            Get
                Try
                    Return CStr(Me(Me.tableAddress.FriendlyClientIDColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableAddress.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableAddress.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientFirstLastName() As String
            Get
                Try
                    Return CStr(Me(Me.tableAddress.ClientFirstLastNameColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableAddress.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableAddress.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableAddress.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientLastFirstName() As String
            Get
                Try
                    Return CStr(Me(Me.tableAddress.ClientLastFirstNameColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableAddress.ClientLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableAddress.ClientLastFirstNameColumn)
        End Function

        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableAddress.ClientLastFirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property FirstName() As String
            Get
                Try
                    Return CStr(Me(Me.tableAddress.FirstNameColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableAddress.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableAddress.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableAddress.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    Return CStr(Me(Me.tableAddress.LastNameColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableAddress.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableAddress.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableAddress.LastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressGUID() As System.Guid
            Get
                Try
                    Return DirectCast(Me(Me.tableAddress.AddressGUIDColumn), Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressGUID because it is DBNull.", e)
                End Try
            End Get
            Set(value As System.Guid)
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
                    Return CStr(Me(Me.tableAddress.AddressLine1Column))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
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
                    Return CStr(Me(Me.tableAddress.AddressLine2Column))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableAddress.AddressLine2Column) = value
            End Set
        End Property

        Public Function IsAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine2Column)
        End Function

        Public Sub SetAddressLine2Null()
            Me(Me.tableAddress.AddressLine2Column) = System.Convert.DBNull
        End Sub

        Public Property PostcodeGUID() As System.Guid
            Get
                Try
                    Return DirectCast(Me(Me.tableAddress.PostcodeGUIDColumn), Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PostcodeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(value As System.Guid)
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
                    Return CStr(Me(Me.tableAddress.SuburbColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Suburb because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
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
                    Return CStr(Me(Me.tableAddress.PostcodeColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Postcode because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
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
                    Return CInt(Me(Me.tableAddress.StateIDColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateID because it is DBNull.", e)
                End Try
            End Get
            Set(value As Integer)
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
                    Return CStr(Me(Me.tableAddress.StateRegionColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateRegion because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableAddress.StateRegionColumn) = value
            End Set
        End Property

        Public Function IsStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableAddress.StateRegionColumn)
        End Function

        Public Sub SetStateRegionNull()
            Me(Me.tableAddress.StateRegionColumn) = System.Convert.DBNull
        End Sub

        Public Property PreferredName() As String
            Get
                Try
                    Return CStr(Me(Me.tableAddress.PreferredNameColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableAddress.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableAddress.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class
    Public Class AddressRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As AddressRow
        Private eventAction As DataRowAction

        Public Sub New(row As AddressRow, action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AddressRow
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
    Public Delegate Sub AddressRowChangeEventHandler(sender As Object, e As AddressRowChangeEvent)
End Class
End Namespace
