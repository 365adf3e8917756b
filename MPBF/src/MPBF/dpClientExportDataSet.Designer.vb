Option Strict Off
Option Explicit On

Namespace MPBF
'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable()> _
Public Class dpClientExportDataSet
  Inherits System.Data.DataSet

  Private tableAppointments As AppointmentsDataTable

  Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
  Public ReadOnly Property Appointments() As AppointmentsDataTable
    Get
      Return Me.tableAppointments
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

  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
    Get
      Return MyBase.Tables
    End Get
  End Property

  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
    Get
      Return MyBase.Relations
    End Get
  End Property

  <System.ComponentModel.DefaultValueAttribute(True)> _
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
    Dim cln As dpClientExportDataSet = CType(MyBase.Clone(), dpClientExportDataSet)
    cln.InitVars()
    Return cln
  End Function

  Protected Overrides Function ShouldSerializeTables() As Boolean
    Return False
  End Function

  Protected Overrides Function ShouldSerializeRelations() As Boolean
    Return False
  End Function

  Private Function ShouldSerializeAppointments() As Boolean
    Return False
  End Function

  Protected Overrides Sub ReadXmlSerializable(reader As System.Xml.XmlReader)
    If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
      Me.Reset()
      Dim ds As System.Data.DataSet = New System.Data.DataSet()
      ds.ReadXml(reader)
      If (Not (ds.Tables("Appointments")) Is Nothing) Then
        MyBase.Tables.Add(New AppointmentsDataTable(ds.Tables("Appointments")))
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

  Friend Overloads Sub InitVars()
    Me.InitVars(True)
  End Sub

  Friend Overloads Sub InitVars(initTable As Boolean)
    tableAppointments = CType(MyBase.Tables("Appointments"), AppointmentsDataTable)
    If (initTable = True) Then
      If (Not (Me.tableAppointments) Is Nothing) Then
        Me.tableAppointments.InitVars()
      End If
    End If
  End Sub

  Private Sub SchemaChanged(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)
    If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
      Me.InitVars()
    End If
  End Sub

  Public Shared Function GetTypedDataSetSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
    Dim ds As dpClientExportDataSet = New dpClientExportDataSet()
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
      Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
      AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
      AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
    Else
      Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
      If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
        Dim ds As System.Data.DataSet = New System.Data.DataSet()
        Dim schemaReader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
        schemaReader.XmlResolver = Nothing
        ds.ReadXmlSchema(schemaReader)
        If (Not (ds.Tables("Appointments")) Is Nothing) Then
          MyBase.Tables.Add(New AppointmentsDataTable(ds.Tables("Appointments")))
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
        Dim schemaReader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
        schemaReader.XmlResolver = Nothing
        Me.ReadXmlSchema(schemaReader)
      End If
      Me.GetSerializationData(info, context)
      Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
      AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
      AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End If
  End Sub

  Private Sub InitClass()
    Me.InitClassBase()
    Me.ExtendedProperties.Add("DataAdapterName", "dpClientExportDataAdapter")
    Me.ExtendedProperties.Add("BigImage", " ")
    Me.ExtendedProperties.Add("SmallImage", " ")
    Me.ExtendedProperties.Add("Image", " ")
    Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2109")
    Me.ExtendedProperties.Add("DataSetName", "dpClientExportDataSet")
    Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IdpClientExportDataAdapter")
    Me.ExtendedProperties.Add("ObjectName", "dpClientExport")
    Me.ExtendedProperties.Add("ObjectDescription", "dpClientExport")
    Me.ExtendedProperties.Add("ObjectType", "DataProvider")
    Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
    Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
    Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
    Me.ExtendedProperties.Add("CachePriority", "Medium")
    Me.ExtendedProperties.Add("DefaultBusinessComponent", "Appointments")
    Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
    Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
    Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
  End Sub

  Private Sub InitClassBase()
    Me.DataSetName = "dpClientExportDataSet"
    Me.Namespace = "http://www.tempuri.org/dpClientExport"
    Me.tableAppointments = New AppointmentsDataTable()
    MyBase.Tables.Add(Me.tableAppointments)
  End Sub

  Public Delegate Sub AppointmentsRowChangeEventHandler(sender As Object, e As AppointmentsRowChangeEvent)

  '''<summary>
  '''Represents the strongly named DataTable class.
  '''</summary>
  <Serializable()> _
  Public Class AppointmentsDataTable
    Inherits System.Data.DataTable
    Implements System.Collections.IEnumerable

    Private columnClientGUID As System.Data.DataColumn

    Private columnFirstName As System.Data.DataColumn

    Private columnLastName As System.Data.DataColumn

    Private columnDateOfBirth As System.Data.DataColumn

    Private columnGender As System.Data.DataColumn

    Private columnClientAge As System.Data.DataColumn

    Private columnFirstAppointmentDate As System.Data.DataColumn

    Private columnLastAppointmentDate As System.Data.DataColumn

    Private columnAppointmentQty As System.Data.DataColumn

    Private columnMailingList As System.Data.DataColumn

    Private columnClientEntryTypeID As System.Data.DataColumn

    Private columnThirdPartyBillableGUID As System.Data.DataColumn

    Private columnDeceased As System.Data.DataColumn

    Private columnEthnicity As System.Data.DataColumn

    Private columnPractitionerFullName As System.Data.DataColumn

    Private columnAppointmentsCancelled As System.Data.DataColumn

    Private columnFriendlyClientID As System.Data.DataColumn

    Private columnPreferredName As System.Data.DataColumn

    Public Sub New()
      MyBase.New()
      Me.TableName = "Appointments"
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

    Public Default ReadOnly Property Item(index As Integer) As AppointmentsRow
      Get
        Return CType(Me.Rows(index), AppointmentsRow)
      End Get
    End Property

    Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler

    Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler

    Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler

    Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return Me.Rows.GetEnumerator()
    End Function

    Public Overrides Function Clone() As System.Data.DataTable
      Dim cln As AppointmentsDataTable = CType(MyBase.Clone(), AppointmentsDataTable)
      cln.InitVars()
      Return cln
    End Function

    Public Overloads Sub AddAppointmentsRow(row As AppointmentsRow)
      Me.Rows.Add(row)
    End Sub

    Public Function NewAppointmentsRow() As AppointmentsRow
      Return CType(Me.NewRow(), AppointmentsRow)
    End Function

    Protected Overrides Function NewRowFromBuilder(builder As System.Data.DataRowBuilder) As System.Data.DataRow
      Return New AppointmentsRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
      Return GetType(AppointmentsRow)
    End Function

    Public Overloads Sub RemoveAppointmentsRow(row As AppointmentsRow)
      Me.Rows.Remove(row)
    End Sub

    Public Shared Function GetTypedTableSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
      Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
      Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
      Dim ds As dpClientExportDataSet = New dpClientExportDataSet()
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
      attribute2.FixedValue = "AppointmentsDataTable"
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

    Public ReadOnly Property DateOfBirthColumn() As System.Data.DataColumn
      Get
        Return Me.columnDateOfBirth
      End Get
    End Property

    Public ReadOnly Property GenderColumn() As System.Data.DataColumn
      Get
        Return Me.columnGender
      End Get
    End Property

    Public ReadOnly Property ClientAgeColumn() As System.Data.DataColumn
      Get
        Return Me.columnClientAge
      End Get
    End Property

    Public ReadOnly Property FirstAppointmentDateColumn() As System.Data.DataColumn
      Get
        Return Me.columnFirstAppointmentDate
      End Get
    End Property

    Public ReadOnly Property LastAppointmentDateColumn() As System.Data.DataColumn
      Get
        Return Me.columnLastAppointmentDate
      End Get
    End Property

    Public ReadOnly Property AppointmentQtyColumn() As System.Data.DataColumn
      Get
        Return Me.columnAppointmentQty
      End Get
    End Property

    Public ReadOnly Property MailingListColumn() As System.Data.DataColumn
      Get
        Return Me.columnMailingList
      End Get
    End Property

    Public ReadOnly Property ClientEntryTypeIDColumn() As System.Data.DataColumn
      Get
        Return Me.columnClientEntryTypeID
      End Get
    End Property

    Public ReadOnly Property ThirdPartyBillableGUIDColumn() As System.Data.DataColumn
      Get
        Return Me.columnThirdPartyBillableGUID
      End Get
    End Property

    Public ReadOnly Property DeceasedColumn() As System.Data.DataColumn
      Get
        Return Me.columnDeceased
      End Get
    End Property

    Public ReadOnly Property EthnicityColumn() As System.Data.DataColumn
      Get
        Return Me.columnEthnicity
      End Get
    End Property

    Public ReadOnly Property PractitionerFullNameColumn() As System.Data.DataColumn
      Get
        Return Me.columnPractitionerFullName
      End Get
    End Property

    Public ReadOnly Property AppointmentsCancelledColumn() As System.Data.DataColumn
      Get
        Return Me.columnAppointmentsCancelled
      End Get
    End Property

    Public ReadOnly Property FriendlyClientIDColumn() As System.Data.DataColumn
      Get
        Return Me.columnFriendlyClientID
      End Get
    End Property

    Public ReadOnly Property PreferredNameColumn() As System.Data.DataColumn
      Get
        Return Me.columnPreferredName
      End Get
    End Property

    Public Overloads Function AddAppointmentsRow(
                                       clientGUID As Guid,
                                       firstName As String,
                                       lastName As String,
                                       dateOfBirth As DateTime,
                                       gender As String,
                                       clientAge As Integer,
                                       firstAppointmentDate As DateTime,
                                       lastAppointmentDate As DateTime,
                                       appointmentQty As Integer,
                                       mailingList As Boolean,
                                       clientEntryTypeID As Integer,
                                       thirdPartyBillableGUID As Guid,
                                       deceased As Boolean,
                                       ethnicity As String,
                                       practitionerFullName As String,
                                       appointmentsCancelled As Integer,
                                       friendlyClientID As String,
                                       preferredName As String
                                      ) As AppointmentsRow
      Dim rowAppointmentsRow As AppointmentsRow = Me.NewAppointmentsRow()
      Dim columnValuesArray() As Object = New Object() {
                                                        clientGUID, firstName, lastName, dateOfBirth, gender, clientAge, firstAppointmentDate, lastAppointmentDate,
                                                        appointmentQty, mailingList, clientEntryTypeID, thirdPartyBillableGUID, deceased, ethnicity, practitionerFullName,
                                                        appointmentsCancelled, friendlyClientID, preferredName
                                                       }
      rowAppointmentsRow.ItemArray = columnValuesArray
      Me.Rows.Add(rowAppointmentsRow)
      Return rowAppointmentsRow
    End Function

    Friend Sub InitVars()
      Me.columnClientGUID = MyBase.Columns("ClientGUID")
      Me.columnFirstName = MyBase.Columns("FirstName")
      Me.columnLastName = MyBase.Columns("LastName")
      Me.columnDateOfBirth = MyBase.Columns("DateOfBirth")
      Me.columnGender = MyBase.Columns("Gender")
      Me.columnClientAge = MyBase.Columns("ClientAge")
      Me.columnFirstAppointmentDate = MyBase.Columns("FirstAppointmentDate")
      Me.columnLastAppointmentDate = MyBase.Columns("LastAppointmentDate")
      Me.columnAppointmentQty = MyBase.Columns("AppointmentQty")
      Me.columnMailingList = MyBase.Columns("MailingList")
      Me.columnClientEntryTypeID = MyBase.Columns("ClientEntryTypeID")
      Me.columnThirdPartyBillableGUID = MyBase.Columns("ThirdPartyBillableGUID")
      Me.columnDeceased = MyBase.Columns("Deceased")
      Me.columnEthnicity = MyBase.Columns("Ethnicity")
      Me.columnPractitionerFullName = MyBase.Columns("PractitionerFullName")
      Me.columnAppointmentsCancelled = MyBase.Columns("AppointmentsCancelled")
      Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
      Me.columnPreferredName = MyBase.Columns("PreferredName")
    End Sub

    Public Sub InitClass()
      Me.columnClientGUID = New System.Data.DataColumn("ClientGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
      Me.columnClientGUID.Caption = "Client GUID"
      Me.columnClientGUID.DefaultValue = System.[Guid].Empty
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
      MyBase.Columns.Add(Me.columnFirstName)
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
      MyBase.Columns.Add(Me.columnLastName)
      Me.columnDateOfBirth = New System.Data.DataColumn("DateOfBirth", GetType(System.DateTime), "", System.Data.MappingType.Element)
      Me.columnDateOfBirth.Caption = "Date Of Birth"
      Me.columnDateOfBirth.DefaultValue = System.Convert.DBNull
      Me.columnDateOfBirth.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnDateOfBirth.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnDateOfBirth.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnDateOfBirth.ExtendedProperties.Add("IsKey", "false")
      Me.columnDateOfBirth.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnDateOfBirth.ExtendedProperties.Add("DeklaritType", "date")
      Me.columnDateOfBirth.ExtendedProperties.Add("Description", "Date Of Birth")
      Me.columnDateOfBirth.ExtendedProperties.Add("Length", "8")
      Me.columnDateOfBirth.ExtendedProperties.Add("Decimals", "0")
      Me.columnDateOfBirth.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnDateOfBirth.ExtendedProperties.Add("IsInReader", "true")
      Me.columnDateOfBirth.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnDateOfBirth.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnDateOfBirth.ExtendedProperties.Add("Deklarit.InternalName", "DateOfBirth")
      MyBase.Columns.Add(Me.columnDateOfBirth)
      Me.columnGender = New System.Data.DataColumn("Gender", GetType(System.String), "", System.Data.MappingType.Element)
      Me.columnGender.Caption = "Gender"
      Me.columnGender.MaxLength = 1
      Me.columnGender.DefaultValue = System.Convert.DBNull
      Me.columnGender.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnGender.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnGender.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnGender.ExtendedProperties.Add("IsKey", "false")
      Me.columnGender.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnGender.ExtendedProperties.Add("DeklaritType", "svchar")
      Me.columnGender.ExtendedProperties.Add("Description", "Gender")
      Me.columnGender.ExtendedProperties.Add("Length", "1")
      Me.columnGender.ExtendedProperties.Add("Decimals", "0")
      Me.columnGender.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnGender.ExtendedProperties.Add("IsInReader", "true")
      Me.columnGender.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnGender.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnGender.ExtendedProperties.Add("Deklarit.InternalName", "Gender")
      MyBase.Columns.Add(Me.columnGender)
      Me.columnClientAge = New System.Data.DataColumn("ClientAge", GetType(System.Int32), "", System.Data.MappingType.Element)
      Me.columnClientAge.Caption = "Client Age"
      Me.columnClientAge.DefaultValue = System.Convert.DBNull
      Me.columnClientAge.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnClientAge.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnClientAge.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnClientAge.ExtendedProperties.Add("IsKey", "false")
      Me.columnClientAge.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnClientAge.ExtendedProperties.Add("DeklaritType", "int")
      Me.columnClientAge.ExtendedProperties.Add("Description", "Client Age")
      Me.columnClientAge.ExtendedProperties.Add("Length", "5")
      Me.columnClientAge.ExtendedProperties.Add("Decimals", "0")
      Me.columnClientAge.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnClientAge.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnClientAge.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnClientAge.ExtendedProperties.Add("Deklarit.InternalName", "ClientAge")
      MyBase.Columns.Add(Me.columnClientAge)
      Me.columnFirstAppointmentDate = New System.Data.DataColumn("FirstAppointmentDate", GetType(System.DateTime), "", System.Data.MappingType.Element)
      Me.columnFirstAppointmentDate.Caption = "First Appointment Date"
      Me.columnFirstAppointmentDate.DefaultValue = System.Convert.DBNull
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("IsKey", "false")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("DeklaritType", "date")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Description", "First Appointment Date")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Length", "8")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Decimals", "0")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnFirstAppointmentDate.ExtendedProperties.Add("Deklarit.InternalName", "FirstAppointmentDate")
      MyBase.Columns.Add(Me.columnFirstAppointmentDate)
      Me.columnLastAppointmentDate = New System.Data.DataColumn("LastAppointmentDate", GetType(System.DateTime), "", System.Data.MappingType.Element)
      Me.columnLastAppointmentDate.Caption = "Last Appointment Date"
      Me.columnLastAppointmentDate.DefaultValue = System.Convert.DBNull
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("IsKey", "false")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("DeklaritType", "date")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Description", "Last Appointment Date")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Length", "8")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Decimals", "0")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnLastAppointmentDate.ExtendedProperties.Add("Deklarit.InternalName", "LastAppointmentDate")
      MyBase.Columns.Add(Me.columnLastAppointmentDate)
      Me.columnAppointmentQty = New System.Data.DataColumn("AppointmentQty", GetType(System.Int32), "", System.Data.MappingType.Element)
      Me.columnAppointmentQty.Caption = "Appointment Qty"
      Me.columnAppointmentQty.DefaultValue = System.Convert.DBNull
      Me.columnAppointmentQty.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnAppointmentQty.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnAppointmentQty.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnAppointmentQty.ExtendedProperties.Add("IsKey", "false")
      Me.columnAppointmentQty.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnAppointmentQty.ExtendedProperties.Add("DeklaritType", "int")
      Me.columnAppointmentQty.ExtendedProperties.Add("Description", "Appointment Qty")
      Me.columnAppointmentQty.ExtendedProperties.Add("Length", "5")
      Me.columnAppointmentQty.ExtendedProperties.Add("Decimals", "0")
      Me.columnAppointmentQty.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnAppointmentQty.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnAppointmentQty.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnAppointmentQty.ExtendedProperties.Add("Deklarit.InternalName", "AppointmentQty")
      MyBase.Columns.Add(Me.columnAppointmentQty)
      Me.columnMailingList = New System.Data.DataColumn("MailingList", GetType(System.Boolean), "", System.Data.MappingType.Element)
      Me.columnMailingList.Caption = "Mailing List"
      Me.columnMailingList.DefaultValue = System.Convert.DBNull
      Me.columnMailingList.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnMailingList.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnMailingList.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnMailingList.ExtendedProperties.Add("IsKey", "false")
      Me.columnMailingList.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnMailingList.ExtendedProperties.Add("DeklaritType", "boolean")
      Me.columnMailingList.ExtendedProperties.Add("Description", "Mailing List")
      Me.columnMailingList.ExtendedProperties.Add("Length", "1")
      Me.columnMailingList.ExtendedProperties.Add("Decimals", "0")
      Me.columnMailingList.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnMailingList.ExtendedProperties.Add("IsInReader", "true")
      Me.columnMailingList.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnMailingList.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnMailingList.ExtendedProperties.Add("Deklarit.InternalName", "MailingList")
      MyBase.Columns.Add(Me.columnMailingList)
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
      Me.columnThirdPartyBillableGUID = New System.Data.DataColumn("ThirdPartyBillableGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
      Me.columnThirdPartyBillableGUID.Caption = "Third Party Billable GUID"
      Me.columnThirdPartyBillableGUID.DefaultValue = System.Convert.DBNull
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("IsKey", "false")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("DeklaritType", "guid")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Description", "Third Party Billable GUID")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Length", "32")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Decimals", "0")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("IsInReader", "true")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnThirdPartyBillableGUID.ExtendedProperties.Add("Deklarit.InternalName", "ThirdPartyBillableGUID")
      MyBase.Columns.Add(Me.columnThirdPartyBillableGUID)
      Me.columnDeceased = New System.Data.DataColumn("Deceased", GetType(System.Boolean), "", System.Data.MappingType.Element)
      Me.columnDeceased.Caption = "Deceased"
      Me.columnDeceased.DefaultValue = System.Convert.DBNull
      Me.columnDeceased.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnDeceased.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnDeceased.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnDeceased.ExtendedProperties.Add("IsKey", "false")
      Me.columnDeceased.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnDeceased.ExtendedProperties.Add("DeklaritType", "boolean")
      Me.columnDeceased.ExtendedProperties.Add("Description", "Deceased")
      Me.columnDeceased.ExtendedProperties.Add("Length", "1")
      Me.columnDeceased.ExtendedProperties.Add("Decimals", "0")
      Me.columnDeceased.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnDeceased.ExtendedProperties.Add("IsInReader", "true")
      Me.columnDeceased.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnDeceased.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnDeceased.ExtendedProperties.Add("Deklarit.InternalName", "Deceased")
      MyBase.Columns.Add(Me.columnDeceased)
      Me.columnEthnicity = New System.Data.DataColumn("Ethnicity", GetType(System.String), "", System.Data.MappingType.Element)
      Me.columnEthnicity.Caption = "Ethnicity"
      Me.columnEthnicity.MaxLength = 50
      Me.columnEthnicity.DefaultValue = System.Convert.DBNull
      Me.columnEthnicity.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnEthnicity.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnEthnicity.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnEthnicity.ExtendedProperties.Add("IsKey", "false")
      Me.columnEthnicity.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnEthnicity.ExtendedProperties.Add("DeklaritType", "svchar")
      Me.columnEthnicity.ExtendedProperties.Add("Description", "Ethnicity")
      Me.columnEthnicity.ExtendedProperties.Add("Length", "50")
      Me.columnEthnicity.ExtendedProperties.Add("Decimals", "0")
      Me.columnEthnicity.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnEthnicity.ExtendedProperties.Add("IsInReader", "true")
      Me.columnEthnicity.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnEthnicity.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnEthnicity.ExtendedProperties.Add("Deklarit.InternalName", "Ethnicity")
      MyBase.Columns.Add(Me.columnEthnicity)
      Me.columnPractitionerFullName = New System.Data.DataColumn("PractitionerFullName", GetType(System.String), "", System.Data.MappingType.Element)
      Me.columnPractitionerFullName.Caption = "User Full Name"
      Me.columnPractitionerFullName.MaxLength = 100
      Me.columnPractitionerFullName.DefaultValue = System.Convert.DBNull
      Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnPractitionerFullName.ExtendedProperties.Add("SuperType", "UserFullName")
      Me.columnPractitionerFullName.ExtendedProperties.Add("SubtypeGroup", "PractitionerUserID")
      Me.columnPractitionerFullName.ExtendedProperties.Add("IsKey", "false")
      Me.columnPractitionerFullName.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnPractitionerFullName.ExtendedProperties.Add("DeklaritType", "svchar")
      Me.columnPractitionerFullName.ExtendedProperties.Add("Description", "User Full Name")
      Me.columnPractitionerFullName.ExtendedProperties.Add("Length", "100")
      Me.columnPractitionerFullName.ExtendedProperties.Add("Decimals", "0")
      Me.columnPractitionerFullName.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.InternalName", "PractitionerFullName")
      MyBase.Columns.Add(Me.columnPractitionerFullName)
      Me.columnAppointmentsCancelled = New System.Data.DataColumn("AppointmentsCancelled", GetType(System.Int32), "", System.Data.MappingType.Element)
      Me.columnAppointmentsCancelled.Caption = "Appointments Cancelled"
      Me.columnAppointmentsCancelled.DefaultValue = System.Convert.DBNull
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Deklarit.IsDescription", "false")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("IsKey", "false")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("ReadOnly", "true")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("DeklaritType", "int")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Description", "Appointments Cancelled")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Length", "5")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Decimals", "0")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("AllowDBNulls", "true")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Deklarit.Casing", "default")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Deklarit.IsPassword", "false")
      Me.columnAppointmentsCancelled.ExtendedProperties.Add("Deklarit.InternalName", "AppointmentsCancelled")
      MyBase.Columns.Add(Me.columnAppointmentsCancelled)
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
      Me.ExtendedProperties.Add("ParentLvl", "")
      Me.ExtendedProperties.Add("LevelName", "dpClientExport")
      Me.ExtendedProperties.Add("Description", "Appointments")
      Me.ExtendedProperties.Add("HasOrder", "true")
      Me.ExtendedProperties.Add("OrderAttributes", "")
      Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
    End Sub

    Protected Overrides Sub OnRowChanged(e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowChanged(e)
      RaiseEvent AppointmentsRowChanged(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
    End Sub

    Protected Overrides Sub OnRowChanging(e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowChanging(e)
      RaiseEvent AppointmentsRowChanging(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
    End Sub

    Protected Overrides Sub OnRowDeleted(e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowDeleted(e)
      RaiseEvent AppointmentsRowDeleted(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
    End Sub

    Protected Overrides Sub OnRowDeleting(e As System.Data.DataRowChangeEventArgs)
      MyBase.OnRowDeleting(e)
      RaiseEvent AppointmentsRowDeleting(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
    End Sub

  End Class

  '''<summary>
  '''Represents strongly named DataRow class.
  '''</summary>
  Public Class AppointmentsRow
    Inherits System.Data.DataRow

    Private tableAppointments As AppointmentsDataTable

    Friend Sub New(rb As System.Data.DataRowBuilder)
      MyBase.New(rb)
      Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
    End Sub

    Public Property ClientGUID() As System.Guid
      Get
        Try
          Return (CType(Me(Me.tableAppointments.ClientGUIDColumn), System.[Guid]))
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
        End Try
      End Get
      Set(value As System.Guid)
        Me(Me.tableAppointments.ClientGUIDColumn) = value
      End Set
    End Property

    Public Function IsClientGUIDNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.ClientGUIDColumn)
    End Function

    Public Sub SetClientGUIDNull()
      Me(Me.tableAppointments.ClientGUIDColumn) = System.Convert.DBNull
    End Sub

    Public Property FirstName() As String
      Get
        Try
          Return CType(Me(Me.tableAppointments.FirstNameColumn), System.String)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(Me.tableAppointments.FirstNameColumn) = value
      End Set
    End Property

    Public Function IsFirstNameNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.FirstNameColumn)
    End Function

    Public Sub SetFirstNameNull()
      Me(Me.tableAppointments.FirstNameColumn) = System.Convert.DBNull
    End Sub

    Public Property LastName() As String
      Get
        Try
          Return CType(Me(Me.tableAppointments.LastNameColumn), System.String)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value LastName because it is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(Me.tableAppointments.LastNameColumn) = value
      End Set
    End Property

    Public Function IsLastNameNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.LastNameColumn)
    End Function

    Public Sub SetLastNameNull()
      Me(Me.tableAppointments.LastNameColumn) = System.Convert.DBNull
    End Sub

    Public Property DateOfBirth() As Date
      Get
        Try
          Return CType(Me(Me.tableAppointments.DateOfBirthColumn), Date)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value DateOfBirth because it is DBNull.", e)
        End Try
      End Get
      Set(value As Date)
        Me(Me.tableAppointments.DateOfBirthColumn) = value
      End Set
    End Property

    Public Function IsDateOfBirthNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.DateOfBirthColumn)
    End Function

    Public Sub SetDateOfBirthNull()
      Me(Me.tableAppointments.DateOfBirthColumn) = System.Convert.DBNull
    End Sub

    Public Property Gender() As String
      Get
        Try
          Return CType(Me(Me.tableAppointments.GenderColumn), System.String)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value Gender because it is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(Me.tableAppointments.GenderColumn) = value
      End Set
    End Property

    Public Function IsGenderNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.GenderColumn)
    End Function

    Public Sub SetGenderNull()
      Me(Me.tableAppointments.GenderColumn) = System.Convert.DBNull
    End Sub

    Public Property ClientAge() As Integer
      Get
        Try
          Return CType(Me(Me.tableAppointments.ClientAgeColumn), System.Int32)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value ClientAge because it is DBNull.", e)
        End Try
      End Get
      Set(value As Integer)
        Me(Me.tableAppointments.ClientAgeColumn) = value
      End Set
    End Property

    Public Function IsClientAgeNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.ClientAgeColumn)
    End Function

    Public Sub SetClientAgeNull()
      Me(Me.tableAppointments.ClientAgeColumn) = System.Convert.DBNull
    End Sub

    Public Property FirstAppointmentDate() As Date
      Get
        Try
          Return CType(Me(Me.tableAppointments.FirstAppointmentDateColumn), Date)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value FirstAppointmentDate because it is DBNull.", e)
        End Try
      End Get
      Set(value As Date)
        Me(Me.tableAppointments.FirstAppointmentDateColumn) = value
      End Set
    End Property

    Public Function IsFirstAppointmentDateNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.FirstAppointmentDateColumn)
    End Function

    Public Sub SetFirstAppointmentDateNull()
      Me(Me.tableAppointments.FirstAppointmentDateColumn) = System.Convert.DBNull
    End Sub

    Public Property LastAppointmentDate() As Date
      Get
        Try
          Return CType(Me(Me.tableAppointments.LastAppointmentDateColumn), Date)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value LastAppointmentDate because it is DBNull.", e)
        End Try
      End Get
      Set(value As Date)
        Me(Me.tableAppointments.LastAppointmentDateColumn) = value
      End Set
    End Property

    Public Function IsLastAppointmentDateNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.LastAppointmentDateColumn)
    End Function

    Public Sub SetLastAppointmentDateNull()
      Me(Me.tableAppointments.LastAppointmentDateColumn) = System.Convert.DBNull
    End Sub

    Public Property AppointmentQty() As Integer
      Get
        Try
          Return CType(Me(Me.tableAppointments.AppointmentQtyColumn), System.Int32)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value AppointmentQty because it is DBNull.", e)
        End Try
      End Get
      Set(value As Integer)
        Me(Me.tableAppointments.AppointmentQtyColumn) = value
      End Set
    End Property

    Public Function IsAppointmentQtyNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.AppointmentQtyColumn)
    End Function

    Public Sub SetAppointmentQtyNull()
      Me(Me.tableAppointments.AppointmentQtyColumn) = System.Convert.DBNull
    End Sub

    Public Property MailingList() As Boolean
      Get
        Try
          Return CType(Me(Me.tableAppointments.MailingListColumn), System.Boolean)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value MailingList because it is DBNull.", e)
        End Try
      End Get
      Set(value As Boolean)
        Me(Me.tableAppointments.MailingListColumn) = value
      End Set
    End Property

    Public Function IsMailingListNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.MailingListColumn)
    End Function

    Public Sub SetMailingListNull()
      Me(Me.tableAppointments.MailingListColumn) = System.Convert.DBNull
    End Sub

    Public Property ClientEntryTypeID() As Integer
      Get
        Try
          Return CType(Me(Me.tableAppointments.ClientEntryTypeIDColumn), System.Int32)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value ClientEntryTypeID because it is DBNull.", e)
        End Try
      End Get
      Set(value As Integer)
        Me(Me.tableAppointments.ClientEntryTypeIDColumn) = value
      End Set
    End Property

    Public Function IsClientEntryTypeIDNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.ClientEntryTypeIDColumn)
    End Function

    Public Sub SetClientEntryTypeIDNull()
      Me(Me.tableAppointments.ClientEntryTypeIDColumn) = System.Convert.DBNull
    End Sub

    Public Property ThirdPartyBillableGUID() As System.Guid
      Get
        Try
          Return (CType(Me(Me.tableAppointments.ThirdPartyBillableGUIDColumn), System.[Guid]))
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value ThirdPartyBillableGUID because it is DBNull.", e)
        End Try
      End Get
      Set(value As System.Guid)
        Me(Me.tableAppointments.ThirdPartyBillableGUIDColumn) = value
      End Set
    End Property

    Public Function IsThirdPartyBillableGUIDNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.ThirdPartyBillableGUIDColumn)
    End Function

    Public Sub SetThirdPartyBillableGUIDNull()
      Me(Me.tableAppointments.ThirdPartyBillableGUIDColumn) = System.Convert.DBNull
    End Sub

    Public Property Deceased() As Boolean
      Get
        Try
          Return CType(Me(Me.tableAppointments.DeceasedColumn), System.Boolean)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value Deceased because it is DBNull.", e)
        End Try
      End Get
      Set(value As Boolean)
        Me(Me.tableAppointments.DeceasedColumn) = value
      End Set
    End Property

    Public Function IsDeceasedNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.DeceasedColumn)
    End Function

    Public Sub SetDeceasedNull()
      Me(Me.tableAppointments.DeceasedColumn) = System.Convert.DBNull
    End Sub

    Public Property Ethnicity() As String
      Get
        Try
          Return CType(Me(Me.tableAppointments.EthnicityColumn), System.String)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value Ethnicity because it is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(Me.tableAppointments.EthnicityColumn) = value
      End Set
    End Property

    Public Function IsEthnicityNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.EthnicityColumn)
    End Function

    Public Sub SetEthnicityNull()
      Me(Me.tableAppointments.EthnicityColumn) = System.Convert.DBNull
    End Sub

    Public Property PractitionerFullName() As String
      Get
        Try
          Return CType(Me(Me.tableAppointments.PractitionerFullNameColumn), System.String)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value PractitionerFullName because it is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(Me.tableAppointments.PractitionerFullNameColumn) = value
      End Set
    End Property

    Public Function IsPractitionerFullNameNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.PractitionerFullNameColumn)
    End Function

    Public Sub SetPractitionerFullNameNull()
      Me(Me.tableAppointments.PractitionerFullNameColumn) = System.Convert.DBNull
    End Sub

    Public Property AppointmentsCancelled() As Integer
      Get
        Try
          Return CType(Me(Me.tableAppointments.AppointmentsCancelledColumn), System.Int32)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value AppointmentsCancelled because it is DBNull.", e)
        End Try
      End Get
      Set(value As Integer)
        Me(Me.tableAppointments.AppointmentsCancelledColumn) = value
      End Set
    End Property

    Public Function IsAppointmentsCancelledNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.AppointmentsCancelledColumn)
    End Function

    Public Sub SetAppointmentsCancelledNull()
      Me(Me.tableAppointments.AppointmentsCancelledColumn) = System.Convert.DBNull
    End Sub

    Public Property FriendlyClientID() As String
      Get
        Try
          Return CType(Me(Me.tableAppointments.FriendlyClientIDColumn), System.String)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(Me.tableAppointments.FriendlyClientIDColumn) = value
      End Set
    End Property

    Public Function IsFriendlyClientIDNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.FriendlyClientIDColumn)
    End Function

    Public Sub SetFriendlyClientIDNull()
      Me(Me.tableAppointments.FriendlyClientIDColumn) = System.Convert.DBNull
    End Sub

    Public Property PreferredName() As String
      Get
        Try
          Return CType(Me(Me.tableAppointments.PreferredNameColumn), System.String)
        Catch e As System.InvalidCastException
          Throw New System.Data.StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
        End Try
      End Get
      Set(value As String)
        Me(Me.tableAppointments.PreferredNameColumn) = value
      End Set
    End Property

    Public Function IsPreferredNameNull() As Boolean
      Return Me.IsNull(Me.tableAppointments.PreferredNameColumn)
    End Function

    Public Sub SetPreferredNameNull()
      Me(Me.tableAppointments.PreferredNameColumn) = System.Convert.DBNull
    End Sub

  End Class

  '''<summary>
  '''Row event argument class
  '''</summary>
  Public Class AppointmentsRowChangeEvent
    Inherits System.EventArgs

    Private eventRow As AppointmentsRow

    Private eventAction As System.Data.DataRowAction

    Public Sub New(row As AppointmentsRow, action As System.Data.DataRowAction)
      MyBase.New()
      Me.eventRow = row
      Me.eventAction = action
    End Sub

    Public ReadOnly Property Row() As AppointmentsRow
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
