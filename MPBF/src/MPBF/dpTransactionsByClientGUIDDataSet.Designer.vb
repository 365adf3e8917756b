Namespace MPBF
<Serializable()>  _
Public Class dpTransactionsByClientGUIDDataSet
    Inherits System.Data.DataSet
    
    Private tableGeneralLedger As GeneralLedgerDataTable
    
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GeneralLedger() As GeneralLedgerDataTable
        Get
            Return Me.tableGeneralLedger
        End Get
    End Property
    
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <System.ComponentModel.DefaultValue(true)>  _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set
            MyBase.EnforceConstraints = value
        End Set
    End Property
    
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClassBase
        Me.EndInit
    End Sub
    
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dpTransactionsByClientGUIDDataSet = CType(MyBase.Clone,dpTransactionsByClientGUIDDataSet)
        cln.InitVars
        Return cln
    End Function
    
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeGeneralLedger() As Boolean
        Return false
    End Function
    
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("GeneralLedger")) Is Nothing) Then
                MyBase.Tables.Add(New GeneralLedgerDataTable(ds.Tables("GeneralLedger")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ExtendedProperties.Clear
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableGeneralLedger = CType(MyBase.Tables("GeneralLedger"),GeneralLedgerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGeneralLedger) Is Nothing) Then
                Me.tableGeneralLedger.InitVars
            End If
        End If
    End Sub
    
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dpTransactionsByClientGUIDDataSet = New dpTransactionsByClientGUIDDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
        Else
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
            If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                Dim ds As System.Data.DataSet = New System.Data.DataSet()
                Dim schemaReader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
                schemaReader.DtdProcessing = System.Xml.DtdProcessing.Prohibit
                ds.ReadXmlSchema(schemaReader)
                If (Not (ds.Tables("GeneralLedger")) Is Nothing) Then
                    Me.Tables.Add(New GeneralLedgerDataTable(ds.Tables("GeneralLedger")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                Me.InitVars
            Else
                Dim schemaReader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
                schemaReader.DtdProcessing = System.Xml.DtdProcessing.Prohibit
                Me.ReadXmlSchema(schemaReader)
            End If
            Me.GetSerializationData(info, context)
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End If
    End Sub
    
    Private Sub InitClass()
        Me.InitClassBase
        Me.ExtendedProperties.Add("DataAdapterName", "dpTransactionsByClientGUIDDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2119")
        Me.ExtendedProperties.Add("DataSetName", "dpTransactionsByClientGUIDDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IdpTransactionsByClientGUIDDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "dpTransactionsByClientGUID")
        Me.ExtendedProperties.Add("ObjectDescription", "dpTransactionsByClientGUID")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "GeneralLedger")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub
    
    Private Sub InitClassBase()
        Me.DataSetName = "dpTransactionsByClientGUIDDataSet"
        Me.Namespace = "http://www.tempuri.org/dpTransactionsByClientGUID"
        Me.tableGeneralLedger = New GeneralLedgerDataTable()
        MyBase.Tables.Add(Me.tableGeneralLedger)
    End Sub
    
    Public Delegate Sub GeneralLedgerRowChangeEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()>  _
    Public Class GeneralLedgerDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        Private columnGLGUID As System.Data.DataColumn
        
        Private columnClientGUID As System.Data.DataColumn
        
        Private columnGLTransactionDateTime As System.Data.DataColumn
        
        Private columnGLTransactionTypeID As System.Data.DataColumn
        
        Private columnGLAmount As System.Data.DataColumn
        
        Private columnGLPaymentTypeGUID As System.Data.DataColumn
        
        Private columnGLEntryCreatedBy As System.Data.DataColumn
        
        Private columnGLLocationID As System.Data.DataColumn
        
        Private columnGLPractitionerID As System.Data.DataColumn
        
        Private columnGLTransactionNotes As System.Data.DataColumn
        
        Private columnGLPaymentBanked As System.Data.DataColumn
        
        Private columnGLPaymentBankedDate As System.Data.DataColumn
        
        Private columnGLID As System.Data.DataColumn
        
        Private columnGLPaidByClientEntryTypeID As System.Data.DataColumn
        
        Private columnInvoicePrinted As System.Data.DataColumn
        
        Private columnInvoiceStatus As System.Data.DataColumn
        
        Private columnGLReferenceToClientGUID As System.Data.DataColumn
        
        Private columnFriendlyClientID As System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "GeneralLedger"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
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
        
        <System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        Public Default ReadOnly Property Item(ByVal index As Integer) As GeneralLedgerRow
            Get
                Return CType(Me.Rows(index),GeneralLedgerRow)
            End Get
        End Property
        
        Public Event GeneralLedgerRowChanged As GeneralLedgerRowChangeEventHandler
        
        Public Event GeneralLedgerRowChanging As GeneralLedgerRowChangeEventHandler
        
        Public Event GeneralLedgerRowDeleted As GeneralLedgerRowChangeEventHandler
        
        Public Event GeneralLedgerRowDeleting As GeneralLedgerRowChangeEventHandler
        
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As GeneralLedgerDataTable = CType(MyBase.Clone,GeneralLedgerDataTable)
            cln.InitVars
            Return cln
        End Function
        
        Public Sub AddGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            Me.Rows.Add(row)
        End Sub
        
        Public Function NewGeneralLedgerRow() As GeneralLedgerRow
            Return CType(Me.NewRow,GeneralLedgerRow)
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New GeneralLedgerRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(GeneralLedgerRow)
        End Function
        
        Public Sub RemoveGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            Me.Rows.Remove(row)
        End Sub
        
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dpTransactionsByClientGUIDDataSet = New dpTransactionsByClientGUIDDataSet()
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
            attribute2.FixedValue = "GeneralLedgerDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        Public ReadOnly Property GLGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLGUID
            End Get
        End Property
        
        Public ReadOnly Property ClientGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property
        
        Public ReadOnly Property GLTransactionDateTimeColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLTransactionDateTime
            End Get
        End Property
        
        Public ReadOnly Property GLTransactionTypeIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLTransactionTypeID
            End Get
        End Property
        
        Public ReadOnly Property GLAmountColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLAmount
            End Get
        End Property
        
        Public ReadOnly Property GLPaymentTypeGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLPaymentTypeGUID
            End Get
        End Property
        
        Public ReadOnly Property GLEntryCreatedByColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLEntryCreatedBy
            End Get
        End Property
        
        Public ReadOnly Property GLLocationIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLLocationID
            End Get
        End Property
        
        Public ReadOnly Property GLPractitionerIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLPractitionerID
            End Get
        End Property
        
        Public ReadOnly Property GLTransactionNotesColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLTransactionNotes
            End Get
        End Property
        
        Public ReadOnly Property GLPaymentBankedColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLPaymentBanked
            End Get
        End Property
        
        Public ReadOnly Property GLPaymentBankedDateColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLPaymentBankedDate
            End Get
        End Property
        
        Public ReadOnly Property GLIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLID
            End Get
        End Property
        
        Public ReadOnly Property GLPaidByClientEntryTypeIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLPaidByClientEntryTypeID
            End Get
        End Property
        
        Public ReadOnly Property InvoicePrintedColumn() As System.Data.DataColumn
            Get
                Return Me.columnInvoicePrinted
            End Get
        End Property
        
        Public ReadOnly Property InvoiceStatusColumn() As System.Data.DataColumn
            Get
                Return Me.columnInvoiceStatus
            End Get
        End Property
        
        Public ReadOnly Property GLReferenceToClientGUIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnGLReferenceToClientGUID
            End Get
        End Property
        
        Public ReadOnly Property FriendlyClientIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property
        
        Public Function AddGeneralLedgerRow( _
                    ByVal gLGUID As System.Guid,  _
                    ByVal clientGUID As System.Guid,  _
                    ByVal gLTransactionDateTime As Date,  _
                    ByVal gLTransactionTypeID As Integer,  _
                    ByVal gLAmount As Decimal,  _
                    ByVal gLPaymentTypeGUID As System.Guid,  _
                    ByVal gLEntryCreatedBy As Integer,  _
                    ByVal gLLocationID As Integer,  _
                    ByVal gLPractitionerID As Integer,  _
                    ByVal gLTransactionNotes As String,  _
                    ByVal gLPaymentBanked As Boolean,  _
                    ByVal gLPaymentBankedDate As Date,  _
                    ByVal gLID As Integer,  _
                    ByVal gLPaidByClientEntryTypeID As Integer,  _
                    ByVal invoicePrinted As Boolean,  _
                    ByVal invoiceStatus As Integer,  _
                    ByVal gLReferenceToClientGUID As System.Guid,  _
                    ByVal friendlyClientID As String) As GeneralLedgerRow
            Dim rowGeneralLedgerRow As GeneralLedgerRow = CType(Me.NewRow,GeneralLedgerRow)
            Dim columnValuesArray() As Object = New Object() {gLGUID, clientGUID, gLTransactionDateTime, gLTransactionTypeID, gLAmount, gLPaymentTypeGUID, gLEntryCreatedBy, gLLocationID, gLPractitionerID, gLTransactionNotes, gLPaymentBanked, gLPaymentBankedDate, gLID, gLPaidByClientEntryTypeID, invoicePrinted, invoiceStatus, gLReferenceToClientGUID, friendlyClientID}
            rowGeneralLedgerRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGeneralLedgerRow)
            Return rowGeneralLedgerRow
        End Function
        
        Friend Sub InitVars()
            Me.columnGLGUID = MyBase.Columns("GLGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnGLTransactionDateTime = MyBase.Columns("GLTransactionDateTime")
            Me.columnGLTransactionTypeID = MyBase.Columns("GLTransactionTypeID")
            Me.columnGLAmount = MyBase.Columns("GLAmount")
            Me.columnGLPaymentTypeGUID = MyBase.Columns("GLPaymentTypeGUID")
            Me.columnGLEntryCreatedBy = MyBase.Columns("GLEntryCreatedBy")
            Me.columnGLLocationID = MyBase.Columns("GLLocationID")
            Me.columnGLPractitionerID = MyBase.Columns("GLPractitionerID")
            Me.columnGLTransactionNotes = MyBase.Columns("GLTransactionNotes")
            Me.columnGLPaymentBanked = MyBase.Columns("GLPaymentBanked")
            Me.columnGLPaymentBankedDate = MyBase.Columns("GLPaymentBankedDate")
            Me.columnGLID = MyBase.Columns("GLID")
            Me.columnGLPaidByClientEntryTypeID = MyBase.Columns("GLPaidByClientEntryTypeID")
            Me.columnInvoicePrinted = MyBase.Columns("InvoicePrinted")
            Me.columnInvoiceStatus = MyBase.Columns("InvoiceStatus")
            Me.columnGLReferenceToClientGUID = MyBase.Columns("GLReferenceToClientGUID")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
        End Sub
        
        Public Sub InitClass()
            Me.columnGLGUID = New System.Data.DataColumn("GLGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnGLGUID.Caption = "GLGUID"
            Me.columnGLGUID.DefaultValue = System.Guid.Empty
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnGLGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnGLGUID.ExtendedProperties.Add("Description", "GLGUID")
            Me.columnGLGUID.ExtendedProperties.Add("Length", "32")
            Me.columnGLGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnGLGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.InternalName", "GLGUID")
            MyBase.Columns.Add(Me.columnGLGUID)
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
            Me.columnClientGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnClientGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.InternalName", "ClientGUID")
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnGLTransactionDateTime = New System.Data.DataColumn("GLTransactionDateTime", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnGLTransactionDateTime.Caption = "GL Transaction Date"
            Me.columnGLTransactionDateTime.DefaultValue = Date.MinValue
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("DeklaritType", "dtime")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Description", "GL Transaction Date")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Length", "7")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Decimals", "5")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.InternalName", "GLTransactionDateTime")
            MyBase.Columns.Add(Me.columnGLTransactionDateTime)
            Me.columnGLTransactionTypeID = New System.Data.DataColumn("GLTransactionTypeID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLTransactionTypeID.Caption = "GL Transaction Type ID"
            Me.columnGLTransactionTypeID.DefaultValue = 0
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Description", "GL Transaction Type ID")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Length", "5")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.InternalName", "GLTransactionTypeID")
            MyBase.Columns.Add(Me.columnGLTransactionTypeID)
            Me.columnGLAmount = New System.Data.DataColumn("GLAmount", GetType(Decimal), "", System.Data.MappingType.Element)
            Me.columnGLAmount.Caption = "GL Amount"
            Me.columnGLAmount.DefaultValue = Convert.DBNull
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLAmount.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLAmount.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLAmount.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLAmount.ExtendedProperties.Add("Description", "GL Amount")
            Me.columnGLAmount.ExtendedProperties.Add("Length", "7")
            Me.columnGLAmount.ExtendedProperties.Add("Decimals", "2")
            Me.columnGLAmount.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnGLAmount.ExtendedProperties.Add("DomainType", "Money")
            Me.columnGLAmount.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLAmount.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.InternalName", "GLAmount")
            MyBase.Columns.Add(Me.columnGLAmount)
            Me.columnGLPaymentTypeGUID = New System.Data.DataColumn("GLPaymentTypeGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnGLPaymentTypeGUID.Caption = "Payment Type GUID"
            Me.columnGLPaymentTypeGUID.DefaultValue = Convert.DBNull
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("SuperType", "PaymentTypeGUID")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("SubtypeGroup", "GLPaymentTypeID")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Description", "Payment Type GUID")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Length", "32")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.InternalName", "GLPaymentTypeGUID")
            MyBase.Columns.Add(Me.columnGLPaymentTypeGUID)
            Me.columnGLEntryCreatedBy = New System.Data.DataColumn("GLEntryCreatedBy", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLEntryCreatedBy.Caption = "GL Entry Created By"
            Me.columnGLEntryCreatedBy.DefaultValue = Convert.DBNull
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("SuperType", "UserID")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("SubtypeGroup", "InvoiceCreatedBy")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Description", "GL Entry Created By")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Length", "9")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.InternalName", "GLEntryCreatedBy")
            MyBase.Columns.Add(Me.columnGLEntryCreatedBy)
            Me.columnGLLocationID = New System.Data.DataColumn("GLLocationID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLLocationID.Caption = "GL Location ID"
            Me.columnGLLocationID.DefaultValue = Convert.DBNull
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("SuperType", "LocationID")
            Me.columnGLLocationID.ExtendedProperties.Add("SubtypeGroup", "InvoiceLocationID")
            Me.columnGLLocationID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLLocationID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLLocationID.ExtendedProperties.Add("Description", "GL Location ID")
            Me.columnGLLocationID.ExtendedProperties.Add("Length", "5")
            Me.columnGLLocationID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLLocationID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.InternalName", "GLLocationID")
            MyBase.Columns.Add(Me.columnGLLocationID)
            Me.columnGLPractitionerID = New System.Data.DataColumn("GLPractitionerID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLPractitionerID.Caption = "GL Practitioner ID"
            Me.columnGLPractitionerID.DefaultValue = Convert.DBNull
            Me.columnGLPractitionerID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLPractitionerID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLPractitionerID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLPractitionerID.ExtendedProperties.Add("SuperType", "UserID")
            Me.columnGLPractitionerID.ExtendedProperties.Add("SubtypeGroup", "InvoicePractitionerID")
            Me.columnGLPractitionerID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLPractitionerID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLPractitionerID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLPractitionerID.ExtendedProperties.Add("Description", "GL Practitioner ID")
            Me.columnGLPractitionerID.ExtendedProperties.Add("Length", "9")
            Me.columnGLPractitionerID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLPractitionerID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLPractitionerID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLPractitionerID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLPractitionerID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLPractitionerID.ExtendedProperties.Add("Deklarit.InternalName", "GLPractitionerID")
            MyBase.Columns.Add(Me.columnGLPractitionerID)
            Me.columnGLTransactionNotes = New System.Data.DataColumn("GLTransactionNotes", GetType(String), "", System.Data.MappingType.Element)
            Me.columnGLTransactionNotes.Caption = "GL Transaction Notes"
            Me.columnGLTransactionNotes.DefaultValue = ""
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("DeklaritType", "vchar")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Description", "GL Transaction Notes")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Length", "5")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.InternalName", "GLTransactionNotes")
            MyBase.Columns.Add(Me.columnGLTransactionNotes)
            Me.columnGLPaymentBanked = New System.Data.DataColumn("GLPaymentBanked", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnGLPaymentBanked.Caption = "GL Payment Banked"
            Me.columnGLPaymentBanked.DefaultValue = False
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Description", "GL Payment Banked")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Length", "1")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.InternalName", "GLPaymentBanked")
            MyBase.Columns.Add(Me.columnGLPaymentBanked)
            Me.columnGLPaymentBankedDate = New System.Data.DataColumn("GLPaymentBankedDate", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnGLPaymentBankedDate.Caption = "GL Payment Banked Date"
            Me.columnGLPaymentBankedDate.DefaultValue = Date.MinValue
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("DeklaritType", "dtime")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Description", "GL Payment Banked Date")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Length", "7")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Decimals", "5")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.InternalName", "GLPaymentBankedDate")
            MyBase.Columns.Add(Me.columnGLPaymentBankedDate)
            Me.columnGLID = New System.Data.DataColumn("GLID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLID.Caption = "GLID"
            Me.columnGLID.DefaultValue = Convert.DBNull
            Me.columnGLID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLID.ExtendedProperties.Add("Description", "GLID")
            Me.columnGLID.ExtendedProperties.Add("Length", "5")
            Me.columnGLID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnGLID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.InternalName", "GLID")
            MyBase.Columns.Add(Me.columnGLID)
            Me.columnGLPaidByClientEntryTypeID = New System.Data.DataColumn("GLPaidByClientEntryTypeID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLPaidByClientEntryTypeID.Caption = "GL Paid By Client Entry Type ID"
            Me.columnGLPaidByClientEntryTypeID.DefaultValue = 0
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Description", "GL Paid By Client Entry Type ID")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Length", "5")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLPaidByClientEntryTypeID.ExtendedProperties.Add("Deklarit.InternalName", "GLPaidByClientEntryTypeID")
            MyBase.Columns.Add(Me.columnGLPaidByClientEntryTypeID)
            Me.columnInvoicePrinted = New System.Data.DataColumn("InvoicePrinted", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnInvoicePrinted.Caption = "Invoice Printed"
            Me.columnInvoicePrinted.DefaultValue = Convert.DBNull
            Me.columnInvoicePrinted.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnInvoicePrinted.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnInvoicePrinted.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnInvoicePrinted.ExtendedProperties.Add("IsKey", "false")
            Me.columnInvoicePrinted.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnInvoicePrinted.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnInvoicePrinted.ExtendedProperties.Add("Description", "Invoice Printed")
            Me.columnInvoicePrinted.ExtendedProperties.Add("Length", "1")
            Me.columnInvoicePrinted.ExtendedProperties.Add("Decimals", "0")
            Me.columnInvoicePrinted.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnInvoicePrinted.ExtendedProperties.Add("IsInReader", "true")
            Me.columnInvoicePrinted.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnInvoicePrinted.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnInvoicePrinted.ExtendedProperties.Add("Deklarit.InternalName", "InvoicePrinted")
            MyBase.Columns.Add(Me.columnInvoicePrinted)
            Me.columnInvoiceStatus = New System.Data.DataColumn("InvoiceStatus", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnInvoiceStatus.Caption = "Invoice Status"
            Me.columnInvoiceStatus.DefaultValue = Convert.DBNull
            Me.columnInvoiceStatus.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnInvoiceStatus.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnInvoiceStatus.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnInvoiceStatus.ExtendedProperties.Add("IsKey", "false")
            Me.columnInvoiceStatus.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnInvoiceStatus.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnInvoiceStatus.ExtendedProperties.Add("Description", "Invoice Status")
            Me.columnInvoiceStatus.ExtendedProperties.Add("Length", "5")
            Me.columnInvoiceStatus.ExtendedProperties.Add("Decimals", "0")
            Me.columnInvoiceStatus.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnInvoiceStatus.ExtendedProperties.Add("IsInReader", "true")
            Me.columnInvoiceStatus.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnInvoiceStatus.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnInvoiceStatus.ExtendedProperties.Add("Deklarit.InternalName", "InvoiceStatus")
            MyBase.Columns.Add(Me.columnInvoiceStatus)
            Me.columnGLReferenceToClientGUID = New System.Data.DataColumn("GLReferenceToClientGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnGLReferenceToClientGUID.Caption = "GL Reference To Client GUID"
            Me.columnGLReferenceToClientGUID.DefaultValue = System.Guid.Empty
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Description", "GL Reference To Client GUID")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Length", "32")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLReferenceToClientGUID.ExtendedProperties.Add("Deklarit.InternalName", "GLReferenceToClientGUID")
            MyBase.Columns.Add(Me.columnGLReferenceToClientGUID)
            Me.columnFriendlyClientID = New System.Data.DataColumn("FriendlyClientID", GetType(String), "", System.Data.MappingType.Element)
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
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "dpTransactionsByClientGUID")
            Me.ExtendedProperties.Add("Description", "GeneralLedger")
            Me.ExtendedProperties.Add("HasOrder", "true")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub
        
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GeneralLedgerRowChangedEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowChanged(Me, New GeneralLedgerRowChangeEvent(CType(e.Row,GeneralLedgerRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GeneralLedgerRowChangingEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowChanging(Me, New GeneralLedgerRowChangeEvent(CType(e.Row,GeneralLedgerRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GeneralLedgerRowDeletedEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowDeleted(Me, New GeneralLedgerRowChangeEvent(CType(e.Row,GeneralLedgerRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GeneralLedgerRowDeletingEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowDeleting(Me, New GeneralLedgerRowChangeEvent(CType(e.Row,GeneralLedgerRow), e.Action))
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class GeneralLedgerRow
        Inherits System.Data.DataRow
        
        Private tableGeneralLedger As GeneralLedgerDataTable
        
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGeneralLedger = CType(Me.Table,GeneralLedgerDataTable)
            Me.GLGUID = System.Guid.NewGuid()
            Me.GLPaymentTypeGUID = System.Guid.NewGuid()
        End Sub
        
        Public Property GLGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLGUIDColumn),System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLGUIDColumn)
        End Function
        
        Public Sub SetGLGUIDNull()
            Me(Me.tableGeneralLedger.GLGUIDColumn) = Convert.DBNull
        End Sub
        
        Public Property ClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.ClientGUIDColumn),System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableGeneralLedger.ClientGUIDColumn) = Convert.DBNull
        End Sub
        
        Public Property GLTransactionDateTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn),Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLTransactionDateTime because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = value
            End Set
        End Property
        
        Public Function IsGLTransactionDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionDateTimeColumn)
        End Function
        
        Public Sub SetGLTransactionDateTimeNull()
            Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = Convert.DBNull
        End Sub
        
        Public Property GLTransactionTypeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLTransactionTypeID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLTransactionTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionTypeIDColumn)
        End Function
        
        Public Sub SetGLTransactionTypeIDNull()
            Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn) = Convert.DBNull
        End Sub
        
        Public Property GLAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLAmountColumn),Decimal)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLAmount because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLAmountColumn) = value
            End Set
        End Property
        
        Public Function IsGLAmountNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLAmountColumn)
        End Function
        
        Public Sub SetGLAmountNull()
            Me(Me.tableGeneralLedger.GLAmountColumn) = Convert.DBNull
        End Sub
        
        Public Property GLPaymentTypeGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn),System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLPaymentTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLPaymentTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn)
        End Function
        
        Public Sub SetGLPaymentTypeGUIDNull()
            Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn) = Convert.DBNull
        End Sub
        
        Public Property GLEntryCreatedBy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLEntryCreatedByColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLEntryCreatedBy because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLEntryCreatedByColumn) = value
            End Set
        End Property
        
        Public Function IsGLEntryCreatedByNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLEntryCreatedByColumn)
        End Function
        
        Public Sub SetGLEntryCreatedByNull()
            Me(Me.tableGeneralLedger.GLEntryCreatedByColumn) = Convert.DBNull
        End Sub
        
        Public Property GLLocationID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLLocationIDColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLLocationID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLLocationIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLLocationIDColumn)
        End Function
        
        Public Sub SetGLLocationIDNull()
            Me(Me.tableGeneralLedger.GLLocationIDColumn) = Convert.DBNull
        End Sub
        
        Public Property GLPractitionerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLPractitionerIDColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLPractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLPractitionerIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPractitionerIDColumn)
        End Function
        
        Public Sub SetGLPractitionerIDNull()
            Me(Me.tableGeneralLedger.GLPractitionerIDColumn) = Convert.DBNull
        End Sub
        
        Public Property GLTransactionNotes() As String
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionNotesColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLTransactionNotes because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLTransactionNotesColumn) = value
            End Set
        End Property
        
        Public Function IsGLTransactionNotesNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionNotesColumn)
        End Function
        
        Public Sub SetGLTransactionNotesNull()
            Me(Me.tableGeneralLedger.GLTransactionNotesColumn) = Convert.DBNull
        End Sub
        
        Public Property GLPaymentBanked() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLPaymentBankedColumn),Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLPaymentBanked because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLPaymentBankedColumn) = value
            End Set
        End Property
        
        Public Function IsGLPaymentBankedNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaymentBankedColumn)
        End Function
        
        Public Sub SetGLPaymentBankedNull()
            Me(Me.tableGeneralLedger.GLPaymentBankedColumn) = Convert.DBNull
        End Sub
        
        Public Property GLPaymentBankedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLPaymentBankedDateColumn),Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLPaymentBankedDate because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLPaymentBankedDateColumn) = value
            End Set
        End Property
        
        Public Function IsGLPaymentBankedDateNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaymentBankedDateColumn)
        End Function
        
        Public Sub SetGLPaymentBankedDateNull()
            Me(Me.tableGeneralLedger.GLPaymentBankedDateColumn) = Convert.DBNull
        End Sub
        
        Public Property GLID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLIDColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLIDColumn)
        End Function
        
        Public Sub SetGLIDNull()
            Me(Me.tableGeneralLedger.GLIDColumn) = Convert.DBNull
        End Sub
        
        Public Property GLPaidByClientEntryTypeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLPaidByClientEntryTypeIDColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLPaidByClientEntryTypeID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLPaidByClientEntryTypeIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLPaidByClientEntryTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaidByClientEntryTypeIDColumn)
        End Function
        
        Public Sub SetGLPaidByClientEntryTypeIDNull()
            Me(Me.tableGeneralLedger.GLPaidByClientEntryTypeIDColumn) = Convert.DBNull
        End Sub
        
        Public Property InvoicePrinted() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.InvoicePrintedColumn),Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value InvoicePrinted because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.InvoicePrintedColumn) = value
            End Set
        End Property
        
        Public Function IsInvoicePrintedNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.InvoicePrintedColumn)
        End Function
        
        Public Sub SetInvoicePrintedNull()
            Me(Me.tableGeneralLedger.InvoicePrintedColumn) = Convert.DBNull
        End Sub
        
        Public Property InvoiceStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.InvoiceStatusColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value InvoiceStatus because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.InvoiceStatusColumn) = value
            End Set
        End Property
        
        Public Function IsInvoiceStatusNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.InvoiceStatusColumn)
        End Function
        
        Public Sub SetInvoiceStatusNull()
            Me(Me.tableGeneralLedger.InvoiceStatusColumn) = Convert.DBNull
        End Sub
        
        Public Property GLReferenceToClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLReferenceToClientGUIDColumn),System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLReferenceToClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLReferenceToClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLReferenceToClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLReferenceToClientGUIDColumn)
        End Function
        
        Public Sub SetGLReferenceToClientGUIDNull()
            Me(Me.tableGeneralLedger.GLReferenceToClientGUIDColumn) = Convert.DBNull
        End Sub
        
        Public Property FriendlyClientID() As String
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.FriendlyClientIDColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.FriendlyClientIDColumn) = value
            End Set
        End Property
        
        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.FriendlyClientIDColumn)
        End Function
        
        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableGeneralLedger.FriendlyClientIDColumn) = Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class GeneralLedgerRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As GeneralLedgerRow
        
        Private eventAction As System.Data.DataRowAction
        
        Public Sub New(ByVal row As GeneralLedgerRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As GeneralLedgerRow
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
