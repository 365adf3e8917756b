Namespace MPBF
<System.Serializable()> _
Public Class dpAccountItemsDataSet
    Inherits System.Data.DataSet

    Private tableItems As ItemsDataTable

    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Items() As ItemsDataTable
        Get
            Return Me.tableItems
        End Get
    End Property

    Public Sub New()

        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged

        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler

        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler

        Me.EndInit()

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
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dpAccountItemsDataSet = CType(MyBase.Clone, dpAccountItemsDataSet)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeItems() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (ds.Tables("Items") IsNot Nothing) Then
                Me.Tables.Add(New ItemsDataTable(ds.Tables("Items")))
            End If
            Me.DataSetName = ds.DataSetName()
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
        Me.tableItems = CType(MyBase.Tables("Items"), ItemsDataTable)
        If (initTable) Then
            If (Me.tableItems IsNot Nothing) Then
                Me.tableItems.InitVars()
            End If
        End If
    End Sub

    Private Sub SchemaChanged(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If

    End Sub

    Public Shared Function GetTypedDataSetSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dpAccountItemsDataSet = New dpAccountItemsDataSet()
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
        If (MyClass.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (ds.Tables("Items") IsNot Nothing) Then
                Me.Tables.Add(New ItemsDataTable(ds.Tables("Items")))
            End If
            Me.DataSetName = ds.DataSetName()
            Me.Prefix = ds.Prefix()
            Me.Namespace = ds.Namespace()
            Me.Locale = ds.Locale()
            Me.CaseSensitive = ds.CaseSensitive()
            Me.EnforceConstraints = ds.EnforceConstraints()
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    Private Sub InitClass()
        Me.InitClassBase()

        ExtendedProperties.Add("DataAdapterName", "dpAccountItemsDataAdapter")

        ExtendedProperties.Add("BigImage", " ")

        ExtendedProperties.Add("SmallImage", " ")

        ExtendedProperties.Add("Image", " ")

        ExtendedProperties.Add("Deklarit.PermissionBaseId", "2011")

        ExtendedProperties.Add("DataSetName", "dpAccountItemsDataSet")

        ExtendedProperties.Add("DataAdapterInterfaceName", "IdpAccountItemsDataAdapter")

        ExtendedProperties.Add("ObjectName", "dpAccountItems")

        ExtendedProperties.Add("ObjectDescription", "dpAccountItems")

        ExtendedProperties.Add("ObjectType", "DataProvider")

        ExtendedProperties.Add("ObjectPath", "\DataProviders")

        ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")

        ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")

        ExtendedProperties.Add("CachePriority", "Medium")

        ExtendedProperties.Add("DefaultBusinessComponent", "Items")

        ExtendedProperties.Add("Deklarit.BCForNewOption", "")

        ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")

        ExtendedProperties.Add("Deklarit.LowCardinality", "False")

    End Sub

    Private Sub InitClassBase()
        MyBase.DataSetName = "dpAccountItemsDataSet"
        MyBase.Namespace = "http://www.tempuri.org/dpAccountItems"
        Me.tableItems = New ItemsDataTable()
        MyBase.Tables.Add(Me.tableItems)
    End Sub

    <System.Serializable()> _
    Public Class ItemsDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private columnAccountGUID As System.Data.DataColumn

        Private columnAccountName As System.Data.DataColumn

        Private columnItemGUID As System.Data.DataColumn

        Private columnItemCode As System.Data.DataColumn

        Private columnItemDescription As System.Data.DataColumn

        Private columnItemLongDescription As System.Data.DataColumn

        Private columnItemSellPrice As System.Data.DataColumn

        Private columnGSTApplicable As System.Data.DataColumn

        Private columnIsConsultationType As System.Data.DataColumn

        Private columnIsSaleable As System.Data.DataColumn

        Private columnSellPriceIncludesGST As System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "Items"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Friend Sub New(table As System.Data.DataTable)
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

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(index As Integer) As ItemsRow
            Get
                Return CType(Me.Rows(index), ItemsRow)
            End Get
        End Property

        Public Event ItemsRowChanged As ItemsRowChangeEventHandler

        Public Event ItemsRowChanging As ItemsRowChangeEventHandler

        Public Event ItemsRowDeleted As ItemsRowChangeEventHandler

        Public Event ItemsRowDeleting As ItemsRowChangeEventHandler

        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As ItemsDataTable = CType(MyBase.Clone, ItemsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddItemsRow(row As ItemsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewItemsRow() As ItemsRow
            Return CType(Me.NewRow, ItemsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New ItemsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ItemsRow)
        End Function

        Public Sub RemoveItemsRow(row As ItemsRow)
            Me.Rows.Remove(row)
        End Sub

        Public Shared Function GetTypedTableSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dpAccountItemsDataSet = New dpAccountItemsDataSet()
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
            attribute2.FixedValue = "ItemsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property AccountGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAccountGUID
            End Get
        End Property

        Public ReadOnly Property AccountNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnAccountName
            End Get
        End Property

        Public ReadOnly Property ItemGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnItemGUID
            End Get
        End Property

        Public ReadOnly Property ItemCodeColumn() As System.Data.DataColumn
            Get
                Return Me.columnItemCode
            End Get
        End Property

        Public ReadOnly Property ItemDescriptionColumn() As System.Data.DataColumn
            Get
                Return Me.columnItemDescription
            End Get
        End Property

        Public ReadOnly Property ItemLongDescriptionColumn() As System.Data.DataColumn
            Get
                Return Me.columnItemLongDescription
            End Get
        End Property

        Public ReadOnly Property ItemSellPriceColumn() As System.Data.DataColumn
            Get
                Return Me.columnItemSellPrice
            End Get
        End Property

        Public ReadOnly Property GSTApplicableColumn() As System.Data.DataColumn
            Get
                Return Me.columnGSTApplicable
            End Get
        End Property

        Public ReadOnly Property IsConsultationTypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnIsConsultationType
            End Get
        End Property

        Public ReadOnly Property IsSaleableColumn() As System.Data.DataColumn
            Get
                Return Me.columnIsSaleable
            End Get
        End Property

        Public ReadOnly Property SellPriceIncludesGSTColumn() As System.Data.DataColumn
            Get
                Return Me.columnSellPriceIncludesGST
            End Get
        End Property

        Public Function AddItemsRow(accountGUID As System.Guid, accountName As String, itemGUID As System.Guid, itemCode As String, itemDescription As String, itemLongDescription As String, itemSellPrice As Decimal, gSTApplicable As Boolean, isConsultationType As Boolean, isSaleable As Boolean, sellPriceIncludesGST As Boolean) As ItemsRow
            Dim rowItemsRow As ItemsRow = CType(Me.NewRow, ItemsRow)
            Dim columnValuesArray() As Object = New Object() {accountGUID, accountName, itemGUID, itemCode, itemDescription, itemLongDescription, itemSellPrice, gSTApplicable, isConsultationType, isSaleable, sellPriceIncludesGST}
            rowItemsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowItemsRow)
            Return rowItemsRow
        End Function

        Friend Sub InitVars()
            Me.columnAccountGUID = MyBase.Columns("AccountGUID")
            Me.columnAccountName = MyBase.Columns("AccountName")
            Me.columnItemGUID = MyBase.Columns("ItemGUID")
            Me.columnItemCode = MyBase.Columns("ItemCode")
            Me.columnItemDescription = MyBase.Columns("ItemDescription")
            Me.columnItemLongDescription = MyBase.Columns("ItemLongDescription")
            Me.columnItemSellPrice = MyBase.Columns("ItemSellPrice")
            Me.columnGSTApplicable = MyBase.Columns("GSTApplicable")
            Me.columnIsConsultationType = MyBase.Columns("IsConsultationType")
            Me.columnIsSaleable = MyBase.Columns("IsSaleable")
            Me.columnSellPriceIncludesGST = MyBase.Columns("SellPriceIncludesGST")
        End Sub

        Public Sub InitClass()
            Me.columnAccountGUID = New System.Data.DataColumn("AccountGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnAccountGUID.Caption = "Account GUID"
            Me.columnAccountGUID.DefaultValue = System.Guid.Empty
            Me.columnAccountGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAccountGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAccountGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAccountGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAccountGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAccountGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnAccountGUID.ExtendedProperties.Add("Description", "Account GUID")
            Me.columnAccountGUID.ExtendedProperties.Add("Length", "32")
            Me.columnAccountGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAccountGUID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAccountGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnAccountGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAccountGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAccountGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAccountGUID.ExtendedProperties.Add("Deklarit.InternalName", "AccountGUID")
            MyBase.Columns.Add(Me.columnAccountGUID)
            Me.columnAccountName = New System.Data.DataColumn("AccountName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAccountName.Caption = "Account Name"
            Me.columnAccountName.MaxLength = 50
            Me.columnAccountName.DefaultValue = System.Convert.DBNull
            Me.columnAccountName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAccountName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAccountName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAccountName.ExtendedProperties.Add("IsKey", "false")
            Me.columnAccountName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAccountName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAccountName.ExtendedProperties.Add("Description", "Account Name")
            Me.columnAccountName.ExtendedProperties.Add("Length", "50")
            Me.columnAccountName.ExtendedProperties.Add("Decimals", "0")
            Me.columnAccountName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAccountName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAccountName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAccountName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAccountName.ExtendedProperties.Add("Deklarit.InternalName", "AccountName")
            MyBase.Columns.Add(Me.columnAccountName)
            Me.columnItemGUID = New System.Data.DataColumn("ItemGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnItemGUID.Caption = "Item GUID"
            Me.columnItemGUID.DefaultValue = System.Guid.Empty
            Me.columnItemGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnItemGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnItemGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnItemGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnItemGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnItemGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnItemGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnItemGUID.ExtendedProperties.Add("Description", "Item GUID")
            Me.columnItemGUID.ExtendedProperties.Add("Length", "32")
            Me.columnItemGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnItemGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnItemGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnItemGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnItemGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnItemGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnItemGUID.ExtendedProperties.Add("Deklarit.InternalName", "ItemGUID")
            MyBase.Columns.Add(Me.columnItemGUID)
            Me.columnItemCode = New System.Data.DataColumn("ItemCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columnItemCode.Caption = "Item Code"
            Me.columnItemCode.MaxLength = 50
            Me.columnItemCode.DefaultValue = ""
            Me.columnItemCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnItemCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnItemCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnItemCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnItemCode.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnItemCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnItemCode.ExtendedProperties.Add("Description", "Item Code")
            Me.columnItemCode.ExtendedProperties.Add("Length", "50")
            Me.columnItemCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnItemCode.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnItemCode.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnItemCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnItemCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnItemCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnItemCode.ExtendedProperties.Add("Deklarit.InternalName", "ItemCode")
            MyBase.Columns.Add(Me.columnItemCode)
            Me.columnItemDescription = New System.Data.DataColumn("ItemDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnItemDescription.Caption = "Item Description"
            Me.columnItemDescription.MaxLength = 50
            Me.columnItemDescription.DefaultValue = ""
            Me.columnItemDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnItemDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnItemDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnItemDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnItemDescription.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnItemDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnItemDescription.ExtendedProperties.Add("Description", "Item Description")
            Me.columnItemDescription.ExtendedProperties.Add("Length", "50")
            Me.columnItemDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnItemDescription.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnItemDescription.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnItemDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnItemDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnItemDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnItemDescription.ExtendedProperties.Add("Deklarit.InternalName", "ItemDescription")
            MyBase.Columns.Add(Me.columnItemDescription)
            Me.columnItemLongDescription = New System.Data.DataColumn("ItemLongDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnItemLongDescription.Caption = "Item Long Description"
            Me.columnItemLongDescription.DefaultValue = System.Convert.DBNull
            Me.columnItemLongDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnItemLongDescription.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnItemLongDescription.ExtendedProperties.Add("DeklaritType", "vchar")
            Me.columnItemLongDescription.ExtendedProperties.Add("Description", "Item Long Description")
            Me.columnItemLongDescription.ExtendedProperties.Add("Length", "5")
            Me.columnItemLongDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnItemLongDescription.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnItemLongDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnItemLongDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnItemLongDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnItemLongDescription.ExtendedProperties.Add("Deklarit.InternalName", "ItemLongDescription")
            MyBase.Columns.Add(Me.columnItemLongDescription)
            Me.columnItemSellPrice = New System.Data.DataColumn("ItemSellPrice", GetType(Decimal), "", System.Data.MappingType.Element)
            Me.columnItemSellPrice.Caption = "Item Sell Price"
            Me.columnItemSellPrice.DefaultValue = System.Convert.DBNull
            Me.columnItemSellPrice.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnItemSellPrice.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnItemSellPrice.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnItemSellPrice.ExtendedProperties.Add("IsKey", "false")
            Me.columnItemSellPrice.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnItemSellPrice.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnItemSellPrice.ExtendedProperties.Add("Description", "Item Sell Price")
            Me.columnItemSellPrice.ExtendedProperties.Add("Length", "7")
            Me.columnItemSellPrice.ExtendedProperties.Add("Decimals", "2")
            Me.columnItemSellPrice.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnItemSellPrice.ExtendedProperties.Add("DomainType", "Money")
            Me.columnItemSellPrice.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnItemSellPrice.ExtendedProperties.Add("IsInReader", "true")
            Me.columnItemSellPrice.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnItemSellPrice.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnItemSellPrice.ExtendedProperties.Add("Deklarit.InternalName", "ItemSellPrice")
            MyBase.Columns.Add(Me.columnItemSellPrice)
            Me.columnGSTApplicable = New System.Data.DataColumn("GSTApplicable", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnGSTApplicable.Caption = "GSTApplicable"
            Me.columnGSTApplicable.DefaultValue = System.Convert.DBNull
            Me.columnGSTApplicable.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGSTApplicable.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGSTApplicable.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGSTApplicable.ExtendedProperties.Add("IsKey", "false")
            Me.columnGSTApplicable.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGSTApplicable.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnGSTApplicable.ExtendedProperties.Add("Description", "GSTApplicable")
            Me.columnGSTApplicable.ExtendedProperties.Add("Length", "1")
            Me.columnGSTApplicable.ExtendedProperties.Add("Decimals", "0")
            Me.columnGSTApplicable.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGSTApplicable.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGSTApplicable.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGSTApplicable.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGSTApplicable.ExtendedProperties.Add("Deklarit.InternalName", "GSTApplicable")
            MyBase.Columns.Add(Me.columnGSTApplicable)
            Me.columnIsConsultationType = New System.Data.DataColumn("IsConsultationType", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnIsConsultationType.Caption = "Is Consultation Type"
            Me.columnIsConsultationType.DefaultValue = System.Convert.DBNull
            Me.columnIsConsultationType.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnIsConsultationType.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnIsConsultationType.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnIsConsultationType.ExtendedProperties.Add("IsKey", "false")
            Me.columnIsConsultationType.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnIsConsultationType.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnIsConsultationType.ExtendedProperties.Add("Description", "Is Consultation Type")
            Me.columnIsConsultationType.ExtendedProperties.Add("Length", "1")
            Me.columnIsConsultationType.ExtendedProperties.Add("Decimals", "0")
            Me.columnIsConsultationType.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnIsConsultationType.ExtendedProperties.Add("IsInReader", "true")
            Me.columnIsConsultationType.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnIsConsultationType.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnIsConsultationType.ExtendedProperties.Add("Deklarit.InternalName", "IsConsultationType")
            MyBase.Columns.Add(Me.columnIsConsultationType)
            Me.columnIsSaleable = New System.Data.DataColumn("IsSaleable", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnIsSaleable.Caption = "Is Saleable"
            Me.columnIsSaleable.DefaultValue = System.Convert.DBNull
            Me.columnIsSaleable.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnIsSaleable.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnIsSaleable.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnIsSaleable.ExtendedProperties.Add("IsKey", "false")
            Me.columnIsSaleable.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnIsSaleable.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnIsSaleable.ExtendedProperties.Add("Description", "Is Saleable")
            Me.columnIsSaleable.ExtendedProperties.Add("Length", "1")
            Me.columnIsSaleable.ExtendedProperties.Add("Decimals", "0")
            Me.columnIsSaleable.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnIsSaleable.ExtendedProperties.Add("IsInReader", "true")
            Me.columnIsSaleable.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnIsSaleable.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnIsSaleable.ExtendedProperties.Add("Deklarit.InternalName", "IsSaleable")
            MyBase.Columns.Add(Me.columnIsSaleable)
            Me.columnSellPriceIncludesGST = New System.Data.DataColumn("SellPriceIncludesGST", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnSellPriceIncludesGST.Caption = "Sell Price Includes GST"
            Me.columnSellPriceIncludesGST.DefaultValue = System.Convert.DBNull
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("IsKey", "false")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Description", "Sell Price Includes GST")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Length", "1")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Decimals", "0")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSellPriceIncludesGST.ExtendedProperties.Add("Deklarit.InternalName", "SellPriceIncludesGST")
            MyBase.Columns.Add(Me.columnSellPriceIncludesGST)
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "dpAccountItems")
            Me.ExtendedProperties.Add("Description", "Items")
            Me.ExtendedProperties.Add("HasOrder", "false")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        Protected Overrides Sub OnRowChanged(e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ItemsRowChanged(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ItemsRowChanging(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ItemsRowDeleted(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ItemsRowDeleting(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

    End Class

    Public Class ItemsRow
        Inherits System.Data.DataRow

        Private tableItems As ItemsDataTable

        Friend Sub New(rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableItems = CType(Me.Table, ItemsDataTable)

            Me.ItemGUID = System.Guid.NewGuid()
        End Sub

        Public Property AccountGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableItems.AccountGUIDColumn),System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AccountGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.AccountGUIDColumn) = value
            End Set
        End Property

        Public Function IsAccountGUIDNull() As Boolean
            Return Me.IsNull(Me.tableItems.AccountGUIDColumn)
        End Function

        Public Sub SetAccountGUIDNull()
            Me(Me.tableItems.AccountGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AccountName() As String
            Get
                Try 
                    Return CType(Me(Me.tableItems.AccountNameColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AccountName because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.AccountNameColumn) = value
            End Set
        End Property

        Public Function IsAccountNameNull() As Boolean
            Return Me.IsNull(Me.tableItems.AccountNameColumn)
        End Function

        Public Sub SetAccountNameNull()
            Me(Me.tableItems.AccountNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableItems.ItemGUIDColumn),System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ItemGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.ItemGUIDColumn) = value
            End Set
        End Property

        Public Function IsItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemGUIDColumn)
        End Function

        Public Sub SetItemGUIDNull()
            Me(Me.tableItems.ItemGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableItems.ItemCodeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ItemCode because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.ItemCodeColumn) = value
            End Set
        End Property

        Public Function IsItemCodeNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemCodeColumn)
        End Function

        Public Sub SetItemCodeNull()
            Me(Me.tableItems.ItemCodeColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableItems.ItemDescriptionColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ItemDescription because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.ItemDescriptionColumn) = value
            End Set
        End Property

        Public Function IsItemDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemDescriptionColumn)
        End Function

        Public Sub SetItemDescriptionNull()
            Me(Me.tableItems.ItemDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemLongDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableItems.ItemLongDescriptionColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ItemLongDescription because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.ItemLongDescriptionColumn) = value
            End Set
        End Property

        Public Function IsItemLongDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemLongDescriptionColumn)
        End Function

        Public Sub SetItemLongDescriptionNull()
            Me(Me.tableItems.ItemLongDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemSellPrice() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableItems.ItemSellPriceColumn),Decimal)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ItemSellPrice because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.ItemSellPriceColumn) = value
            End Set
        End Property

        Public Function IsItemSellPriceNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemSellPriceColumn)
        End Function

        Public Sub SetItemSellPriceNull()
            Me(Me.tableItems.ItemSellPriceColumn) = System.Convert.DBNull
        End Sub

        Public Property GSTApplicable() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableItems.GSTApplicableColumn),Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GSTApplicable because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.GSTApplicableColumn) = value
            End Set
        End Property

        Public Function IsGSTApplicableNull() As Boolean
            Return Me.IsNull(Me.tableItems.GSTApplicableColumn)
        End Function

        Public Sub SetGSTApplicableNull()
            Me(Me.tableItems.GSTApplicableColumn) = System.Convert.DBNull
        End Sub

        Public Property IsConsultationType() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableItems.IsConsultationTypeColumn),Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value IsConsultationType because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.IsConsultationTypeColumn) = value
            End Set
        End Property

        Public Function IsIsConsultationTypeNull() As Boolean
            Return Me.IsNull(Me.tableItems.IsConsultationTypeColumn)
        End Function

        Public Sub SetIsConsultationTypeNull()
            Me(Me.tableItems.IsConsultationTypeColumn) = System.Convert.DBNull
        End Sub

        Public Property IsSaleable() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableItems.IsSaleableColumn),Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value IsSaleable because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.IsSaleableColumn) = value
            End Set
        End Property

        Public Function IsIsSaleableNull() As Boolean
            Return Me.IsNull(Me.tableItems.IsSaleableColumn)
        End Function

        Public Sub SetIsSaleableNull()
            Me(Me.tableItems.IsSaleableColumn) = System.Convert.DBNull
        End Sub

        Public Property SellPriceIncludesGST() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableItems.SellPriceIncludesGSTColumn),Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value SellPriceIncludesGST because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItems.SellPriceIncludesGSTColumn) = value
            End Set
        End Property

        Public Function IsSellPriceIncludesGSTNull() As Boolean
            Return Me.IsNull(Me.tableItems.SellPriceIncludesGSTColumn)
        End Function

        Public Sub SetSellPriceIncludesGSTNull()
            Me(Me.tableItems.SellPriceIncludesGSTColumn) = System.Convert.DBNull
        End Sub

    End Class

    '//------------------------------------------------------------
    '//                        EVENT ARGS CLASS
    '//------------------------------------------------------------
    Public Class ItemsRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As ItemsRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(row As ItemsRow, action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ItemsRow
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


    '//------------------------------------------------------------
    '//                        DELEGATES
    '//------------------------------------------------------------
    Public Delegate Sub ItemsRowChangeEventHandler(sender As Object, e As ItemsRowChangeEvent)

End Class
End Namespace
