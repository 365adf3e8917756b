' The members of ClientDetailsDataSet that none of its pieces declares: the set's tables, the tables'
' columns, constructors and typed access, written after the columns the pieces and the adapters name.
Namespace MPBF
Partial Public Class ClientDetailsDataSet
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' The nine table fields cache the typed tables held in MyBase.Tables. InitClass fills them
    ''' when a new set is built. InitVars re-reads them by name after Clone or after a table is
    ''' removed. A field is left as Nothing when no table of that name remains, and the matching
    ''' property then returns Nothing instead of throwing.
    ''' </summary>
    Private tableClient As ClientDataTable
    Private tableClientMedicalConditions As ClientMedicalConditionsDataTable
    Private tableClientSupplements As ClientSupplementsDataTable
    Private tableReferral As ReferralDataTable
    Private tableEmail As EmailDataTable
    Private tablePhone As PhoneDataTable
    Private tableAddress As AddressDataTable
    Private tableContacts As ContactsDataTable
    Private tableClientMedications As ClientMedicationsDataTable

    ''' <summary>
    ''' Content visibility makes a designer serialize what the table holds rather than try to assign
    ''' this read-only property. The getter only returns the cached field, so it shows whatever
    ''' InitClass or the most recent InitVars stored.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Client() As ClientDataTable
        Get
            ' This returns Nothing once the "Client" table has been removed from Tables. The
            ' removal makes SchemaChanged rerun InitVars, and the lookup by name then finds
            ' nothing. Code that can run after such a schema change should test the result for
            ' Nothing.
            Return Me.tableClient
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ClientMedicalConditions() As ClientMedicalConditionsDataTable
        Get
            ' This table is in none of the relations InitClass adds. Its only tie to a client row
            ' is the ClientGUID value each of its rows holds.
            Return Me.tableClientMedicalConditions
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ClientSupplements() As ClientSupplementsDataTable
        Get
            ' This is the child table of the Client_ClientSupplements relation, matched on
            ' ClientGUID.
            Return Me.tableClientSupplements
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Referral() As ReferralDataTable
        Get
            ' This is the child table of the Client_Referral relation, matched on ClientGUID.
            Return Me.tableReferral
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Email() As EmailDataTable
        Get
            ' This is the child table of Client_Email. Its rows are kept unique by EmailGUID,
            ' which is the table's primary key.
            Return Me.tableEmail
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Phone() As PhoneDataTable
        Get
            ' This is the child table of Client_Phone. Its primary key on PhoneGUID is what lets
            ' FindByPhoneGUID look rows up directly.
            Return Me.tablePhone
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Address() As AddressDataTable
        Get
            ' This is the child table of Client_Address. Its rows are kept unique by the
            ' AddressGUID primary key.
            Return Me.tableAddress
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Contacts() As ContactsDataTable
        Get
            ' This table has no relation and no primary key, so rows sharing a ContactGUID are
            ' accepted side by side.
            Return Me.tableContacts
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ClientMedications() As ClientMedicationsDataTable
        Get
            ' This table is in none of the relations InitClass adds. Its rows refer to a client
            ' only by their ClientGUID value.
            Return Me.tableClientMedications
        End Get
    End Property

    ''' <summary>
    ''' The steps run in a fixed order. BeginInit and EndInit bracket the whole schema build as one
    ''' initialization. InitClass creates the tables and relations. The two CollectionChanged
    ''' handlers are attached only after that, so the build itself never reaches SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' Subscribing after InitClass means the nine Tables.Add calls made there are never seen by
        ' SchemaChanged. From here on, removing a table reruns InitVars, so the cached fields
        ' never keep pointing at a table the set no longer holds.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        ' Removing a relation also reruns InitVars. InitVars refreshes only the table fields, and
        ' tables still present are simply rebound to the same objects by name.
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' MyBase.Clone copies the structure (tables, columns and relations) into a new set without
    ''' copying any rows. InitVars then binds the clone's table fields to the tables in the clone's
    ''' own collection. As a result, cln.Client and the other properties return the clone's tables,
    ''' not the source's tables.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The cast relies on the base Clone creating an instance of the set's own runtime type,
        ' which is ClientDetailsDataSet here.
        Dim cln As ClientDetailsDataSet = CType(MyBase.Clone, ClientDetailsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Each table field is rebound by name, and then each table rebinds its own column fields
    ''' through its Friend InitVars. Clone and SchemaChanged both call this. The Nothing checks let
    ''' it run safely after a table has been removed.
    ''' </summary>
    Friend Sub InitVars()
        ' Example: after Tables.Remove("Client"), the lookup returns Nothing. tableClient becomes
        ' Nothing, the guard below skips the table-level call, and the Client property returns
        ' Nothing. If a table named "Client" exists but is a plain DataTable, the CType throws
        ' InvalidCastException.
        Me.tableClient = CType(MyBase.Tables("Client"), ClientDataTable)
        ' VB gives Not lower precedence than Is, so this test reads as Not (field Is Nothing). It
        ' only guards the call below against a Nothing reference.
        If (Not (Me.tableClient) Is Nothing) Then
            Me.tableClient.InitVars()
        End If
        Me.tableClientMedicalConditions = CType(MyBase.Tables("ClientMedicalConditions"), ClientMedicalConditionsDataTable)
        If (Not (Me.tableClientMedicalConditions) Is Nothing) Then
            Me.tableClientMedicalConditions.InitVars()
        End If
        Me.tableClientSupplements = CType(MyBase.Tables("ClientSupplements"), ClientSupplementsDataTable)
        If (Not (Me.tableClientSupplements) Is Nothing) Then
            Me.tableClientSupplements.InitVars()
        End If
        Me.tableReferral = CType(MyBase.Tables("Referral"), ReferralDataTable)
        If (Not (Me.tableReferral) Is Nothing) Then
            Me.tableReferral.InitVars()
        End If
        ' Email, Phone and Address also have their key columns rebound by their own InitVars. The
        ' constraints on those columns belong to the tables and are left untouched here.
        Me.tableEmail = CType(MyBase.Tables("Email"), EmailDataTable)
        If (Not (Me.tableEmail) Is Nothing) Then
            Me.tableEmail.InitVars()
        End If
        Me.tablePhone = CType(MyBase.Tables("Phone"), PhoneDataTable)
        If (Not (Me.tablePhone) Is Nothing) Then
            Me.tablePhone.InitVars()
        End If
        Me.tableAddress = CType(MyBase.Tables("Address"), AddressDataTable)
        If (Not (Me.tableAddress) Is Nothing) Then
            Me.tableAddress.InitVars()
        End If
        Me.tableContacts = CType(MyBase.Tables("Contacts"), ContactsDataTable)
        If (Not (Me.tableContacts) Is Nothing) Then
            Me.tableContacts.InitVars()
        End If
        ' The order of these lookups does not matter. Each one reads only its own name, and none
        ' of them depends on a field set earlier in this method.
        Me.tableClientMedications = CType(MyBase.Tables("ClientMedications"), ClientMedicationsDataTable)
        If (Not (Me.tableClientMedications) Is Nothing) Then
            Me.tableClientMedications.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' This handles CollectionChanged from both Tables and Relations, but acts only on Remove. Add
    ''' and Refresh are ignored. A table added later under one of the nine names is therefore not
    ''' picked up until a removal or a Clone makes InitVars run.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' This builds the schema from scratch and is called from the constructor. Every table is
    ''' constructed and added before any relation is created, because Relations.Add needs parent and
    ''' child columns that already belong to tables in this set.
    ''' </summary>
    Private Sub InitClass()
        ' DataSetName names the root element of XML written from this set, and Namespace qualifies
        ' the elements of that XML.
        Me.DataSetName = "ClientDetailsDataSet"
        Me.Namespace = "http://www.tempuri.org/ClientDetails"
        ' Each table constructor sets its own TableName, so the name a table carries into
        ' Tables.Add is the name InitVars later looks up. If a TableName is changed without
        ' changing the lookup in InitVars, that field becomes Nothing at the next rebind.
        Me.tableClient = New ClientDataTable()
        MyBase.Tables.Add(Me.tableClient)
        Me.tableClientMedicalConditions = New ClientMedicalConditionsDataTable()
        MyBase.Tables.Add(Me.tableClientMedicalConditions)
        Me.tableClientSupplements = New ClientSupplementsDataTable()
        MyBase.Tables.Add(Me.tableClientSupplements)
        Me.tableReferral = New ReferralDataTable()
        MyBase.Tables.Add(Me.tableReferral)
        Me.tableEmail = New EmailDataTable()
        MyBase.Tables.Add(Me.tableEmail)
        Me.tablePhone = New PhoneDataTable()
        MyBase.Tables.Add(Me.tablePhone)
        Me.tableAddress = New AddressDataTable()
        MyBase.Tables.Add(Me.tableAddress)
        Me.tableContacts = New ContactsDataTable()
        MyBase.Tables.Add(Me.tableContacts)
        Me.tableClientMedications = New ClientMedicationsDataTable()
        ' Tables get their positions in the order they are added, so Tables(0) is Client and
        ' Tables(8) is ClientMedications.
        MyBase.Tables.Add(Me.tableClientMedications)
        ' The client's lists by its key, under the names the client screen binds through and the Referral table reads.
        MyBase.Relations.Add("Client_Referral", Me.tableClient.ClientGUIDColumn, Me.tableReferral.ClientGUIDColumn, False)
        ' All five relations pass False for createConstraints. No unique constraint is added to
        ' Client.ClientGUID and no foreign-key constraint to the child columns. A child row whose
        ' ClientGUID matches no client is therefore accepted, and deleting or rekeying a client
        ' does not cascade. Navigation still works: for a client holding G,
        ' GetChildRows("Client_Phone") returns every Phone row whose ClientGUID equals G.
        MyBase.Relations.Add("Client_Email", Me.tableClient.ClientGUIDColumn, Me.tableEmail.ClientGUIDColumn, False)
        MyBase.Relations.Add("Client_Phone", Me.tableClient.ClientGUIDColumn, Me.tablePhone.ClientGUIDColumn, False)
        MyBase.Relations.Add("Client_Address", Me.tableClient.ClientGUIDColumn, Me.tableAddress.ClientGUIDColumn, False)
        ' These five relations are the only ones added. ClientMedicalConditions, Contacts and
        ' ClientMedications carry a ClientGUID column but are not linked by any relation made
        ' here.
        MyBase.Relations.Add("Client_ClientSupplements", Me.tableClient.ClientGUIDColumn, Me.tableClientSupplements.ClientGUIDColumn, False)
    End Sub

    Partial Public Class ClientDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Public Event ClientRowChanged As ClientRowChangeEventHandler
        Public Event ClientRowChanging As ClientRowChangeEventHandler
        Public Event ClientRowDeleted As ClientRowChangeEventHandler
        Public Event ClientRowDeleting As ClientRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before InitClass so the table is "Client" when the set adds it and when
        ''' InitVars looks it up. BeginInit and EndInit bracket the column setup as one
        ''' initialization.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Client"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Browsable(False) hides Count from property grids. The value equals Rows.Count, which
        ''' still includes rows marked Deleted until AcceptChanges or an update removes them.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' As the default property, this lets table(0) return the first row already typed. An index
        ''' outside 0 to Count-1 makes Rows throw. The cast holds because NewRowFromBuilder builds
        ''' every row as a ClientRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientRow
            Get
                Return CType(Me.Rows(index), ClientRow)
            End Get
        End Property

        ''' <summary>
        ''' This enumerates the same Rows collection, so For Each yields the rows in collection
        ''' order, including rows marked Deleted. Adding or removing rows during the loop makes the
        ''' enumerator throw.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Clone copies the structure only. InitVars then looks each column up by name in the copy,
        ''' so the typed column fields and accessors refer to the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientDataTable = CType(MyBase.Clone, ClientDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base class uses CreateInstance to make the copy during Clone. Returning a
        ''' ClientDataTable keeps that copy typed, which is what makes the CType in Clone valid.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientDataTable()
        End Function

        ''' <summary>
        ''' This is the parent column of all five relations built in the set's InitClass. The child
        ''' ClientGUID columns are Guid typed, and a relation needs equal column types, so changing
        ''' this column's type or name breaks those relations.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        ''' <summary>
        ''' Like every ...Column accessor here, this returns the field assigned when the table
        ''' builds or rebinds its schema. These column objects can be passed to a row's indexer, or
        ''' to the DataView and Select tools that take column names, without looking the name up
        ''' again.
        ''' </summary>
        Public ReadOnly Property FriendlyClientIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property FirstNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Public ReadOnly Property LastNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        Public ReadOnly Property DateOfBirthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateOfBirth
            End Get
        End Property

        Public ReadOnly Property ClientAgeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientAge
            End Get
        End Property

        Public ReadOnly Property NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property

        Public ReadOnly Property OccupationGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupationGUID
            End Get
        End Property

        Public ReadOnly Property HealthFundGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHealthFundGUID
            End Get
        End Property

        Public ReadOnly Property HealthFundMemberIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHealthFundMemberID
            End Get
        End Property

        Public ReadOnly Property MedicareNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareNo
            End Get
        End Property

        Public ReadOnly Property MedicareExpiryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareExpiry
            End Get
        End Property

        Public ReadOnly Property SMS_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMS_Reminder
            End Get
        End Property

        Public ReadOnly Property Email_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmail_Reminder
            End Get
        End Property

        Public ReadOnly Property Phone_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhone_Reminder
            End Get
        End Property

        Public ReadOnly Property ClientTitleGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientTitleGUID
            End Get
        End Property

        Public ReadOnly Property ClientTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientTitle
            End Get
        End Property

        Public ReadOnly Property PreferredPaymentTypeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreferredPaymentTypeGUID
            End Get
        End Property

        Public ReadOnly Property ClientLastUpdatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientLastUpdated
            End Get
        End Property

        Public ReadOnly Property ClientLastUpdatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientLastUpdatedBy
            End Get
        End Property

        Public ReadOnly Property ClientCreatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCreated
            End Get
        End Property

        Public ReadOnly Property ClientCreatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCreatedBy
            End Get
        End Property

        Public ReadOnly Property DeceasedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeceased
            End Get
        End Property

        Public ReadOnly Property PrivacyFormSignedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrivacyFormSigned
            End Get
        End Property

        Public ReadOnly Property BenefitTypeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBenefitTypeGUID
            End Get
        End Property

        Public ReadOnly Property ClientPractitionerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientPractitionerID
            End Get
        End Property

        Public ReadOnly Property OccupationDetailsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupationDetails
            End Get
        End Property

        Public ReadOnly Property AppointmentQtyOnLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentQtyOnLoad
            End Get
        End Property

        Public ReadOnly Property GenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGender
            End Get
        End Property

        Public ReadOnly Property FirstAppointmentDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFirstAppointmentDate
            End Get
        End Property

        Public ReadOnly Property LastAppointmentDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastAppointmentDate
            End Get
        End Property

        Public ReadOnly Property AppointmentQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentQty
            End Get
        End Property

        Public ReadOnly Property AppointmentsAttendedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentsAttended
            End Get
        End Property

        Public ReadOnly Property MailingListColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMailingList
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientEntryTypeID
            End Get
        End Property

        Public ReadOnly Property ThirdPartyBillableGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThirdPartyBillableGUID
            End Get
        End Property

        Public ReadOnly Property EthnicityGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEthnicityGUID
            End Get
        End Property

        Public ReadOnly Property MaritalStatusGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaritalStatusGUID
            End Get
        End Property

        Public ReadOnly Property ClientCustomText1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomText1
            End Get
        End Property

        Public ReadOnly Property ClientCustomText2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomText2
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck1
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck2
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck3
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck4
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck5
            End Get
        End Property

        Public ReadOnly Property ClientCustomDate1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomDate1
            End Get
        End Property

        Public ReadOnly Property ClientCustomDate2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomDate2
            End Get
        End Property

        Public ReadOnly Property MedicareReferenceNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareReferenceNumber
            End Get
        End Property

        Public ReadOnly Property MedicareDetailsLastVerifiedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareDetailsLastVerifiedDate
            End Get
        End Property

        Public ReadOnly Property RedFlagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRedFlag
            End Get
        End Property

        Public ReadOnly Property RedFlagNoteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRedFlagNote
            End Get
        End Property

        ''' <summary>
        ''' The row must come from NewClientRow on this table. Adding a row that already belongs to
        ''' this or another table throws ArgumentException. A successful add raises the row-changing
        ''' and row-changed notifications with the Add action.
        ''' </summary>
        Public Overloads Sub AddClientRow(ByVal row As ClientRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row is detached. It holds each column's default value and is not part of Rows
        ''' until AddClientRow is called.
        ''' </summary>
        Public Function NewClientRow() As ClientRow
            Return CType(Me.NewRow(), ClientRow)
        End Function

        ''' <summary>
        ''' Rows.Remove works like Delete followed by AcceptChanges. The row leaves the table at
        ''' once and is not kept as Deleted, so a later adapter update will not delete the matching
        ''' database record. To have that record deleted, call Delete on the row instead.
        ''' </summary>
        Public Sub RemoveClientRow(ByVal row As ClientRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The base class calls this for every row it creates, including through NewRow and when
        ''' rows are loaded or filled. That is what makes every row in this table a ClientRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ClientRow(builder)
        End Function

        ''' <summary>
        ''' This reports ClientRow as the row type to the base class. It must name the same type
        ''' that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientRow)
        End Function
    End Class

    Partial Public Class ClientRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class ClientMedicalConditionsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' These column fields are set by InitClass in the constructor and reset by name in
        ''' InitVars after Clone or a schema change.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnClientMedicalConditionGUID As Global.System.Data.DataColumn
        Private columnMedicalConditionGUID As Global.System.Data.DataColumn
        ''' <summary>
        ''' The four On... overrides below raise these typed events after the base handling, each
        ''' carrying the row cast to ClientMedicalConditionsRow along with the base action.
        ''' </summary>
        Public Event ClientMedicalConditionsRowChanged As ClientMedicalConditionsRowChangeEventHandler
        Public Event ClientMedicalConditionsRowChanging As ClientMedicalConditionsRowChangeEventHandler
        Public Event ClientMedicalConditionsRowDeleted As ClientMedicalConditionsRowChangeEventHandler
        Public Event ClientMedicalConditionsRowDeleting As ClientMedicalConditionsRowChangeEventHandler

        ''' <summary>
        ''' The table name is set before the columns are built, so the set finds this table as
        ''' "ClientMedicalConditions" when it rebinds.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "ClientMedicalConditions"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' This counts every row in Rows, including rows marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row of this table a
        ''' ClientMedicalConditionsRow. An index out of range throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientMedicalConditionsRow
            Get
                Return CType(Me.Rows(index), ClientMedicalConditionsRow)
            End Get
        End Property

        ''' <summary>
        ''' This yields the rows of Rows in order. Rows must not change during the loop.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars rebinds the copy's three column fields by name, so the accessors return the
        ''' copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientMedicalConditionsDataTable = CType(MyBase.Clone, ClientMedicalConditionsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone makes its copy through this method, so the copy keeps this type.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientMedicalConditionsDataTable()
        End Function

        ''' <summary>
        ''' This column links the row to a client by value only, because no relation covers this
        ''' table.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        ''' <summary>
        ''' The column is neither unique nor a key, and it allows DBNull.
        ''' SetClientMedicalConditionGUIDNull depends on that.
        ''' </summary>
        Public ReadOnly Property ClientMedicalConditionGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientMedicalConditionGUID
            End Get
        End Property

        Public ReadOnly Property MedicalConditionGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicalConditionGUID
            End Get
        End Property

        ''' <summary>
        ''' Apart from the column types, the only checks are the base class's checks on row
        ''' ownership. Duplicate rows, even with all three GUIDs equal, are accepted.
        ''' </summary>
        Public Sub AddClientMedicalConditionsRow(ByVal row As ClientMedicalConditionsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' A fresh row holds Guid.Empty in all three columns, not DBNull, so IsNull reports False
        ''' for each of them.
        ''' </summary>
        Public Function NewClientMedicalConditionsRow() As ClientMedicalConditionsRow
            Return CType(Me.NewRow(), ClientMedicalConditionsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ClientMedicalConditionsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientMedicalConditionsRow)
        End Function

        ''' <summary>
        ''' A name missing from Columns yields Nothing, so a renamed or removed column leaves its
        ''' field and accessor as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientMedicalConditionGUID = MyBase.Columns("ClientMedicalConditionGUID")
            Me.columnMedicalConditionGUID = MyBase.Columns("MedicalConditionGUID")
        End Sub

        ''' <summary>
        ''' All three columns are Guid-typed with the same Guid.Empty default. No column is unique
        ''' and no PrimaryKey is set, so Rows.Find on this table throws MissingPrimaryKeyException.
        ''' </summary>
        Private Sub InitClass()
            ' The DataColumn arguments give the name, the data type, a Nothing expression (so the
            ' value is stored, not computed) and Element mapping, which writes the column as a
            ' child element in XML.
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientMedicalConditionGUID = New Global.System.Data.DataColumn("ClientMedicalConditionGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientMedicalConditionGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientMedicalConditionGUID)
            Me.columnMedicalConditionGUID = New Global.System.Data.DataColumn("MedicalConditionGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnMedicalConditionGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnMedicalConditionGUID)
        End Sub

        ''' <summary>
        ''' The base handling runs first, so handlers on the standard RowChanged event run before
        ''' handlers on the typed event. Both see the same row and the same action, such as Add,
        ''' Change or Delete.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientMedicalConditionsRowChanged(Me, New ClientMedicalConditionsRowChangeEvent(CType(e.Row, ClientMedicalConditionsRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception thrown by any handler reached from here propagates to the code that made
        ''' the edit.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientMedicalConditionsRowChanging(Me, New ClientMedicalConditionsRowChangeEvent(CType(e.Row, ClientMedicalConditionsRow), e.Action))
        End Sub

        ''' <summary>
        ''' This runs after a row has been marked Deleted. A Deleted row's current values can no
        ''' longer be read, so handlers of the typed event must read the Original version.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientMedicalConditionsRowDeleted(Me, New ClientMedicalConditionsRowChangeEvent(CType(e.Row, ClientMedicalConditionsRow), e.Action))
        End Sub

        ''' <summary>
        ''' This runs before the row is marked Deleted, while its current values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientMedicalConditionsRowDeleting(Me, New ClientMedicalConditionsRowChangeEvent(CType(e.Row, ClientMedicalConditionsRow), e.Action))
        End Sub
    End Class

    Partial Public Class ClientMedicalConditionsRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' This stores DBNull.Value in place of the Guid.Empty default, so IsNull on that column
        ''' then reports True. It works only because the column allows DBNull. For a row in the
        ''' table, it counts as an edit and raises the change notifications.
        ''' </summary>
        Public Sub SetClientMedicalConditionGUIDNull()
            Me(Me.tableClientMedicalConditions.ClientMedicalConditionGUIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    Partial Public Class ClientSupplementsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' These column fields are set by InitClass and reset by name in InitVars.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnClientSupplementGUID As Global.System.Data.DataColumn
        Private columnSupplementGUID As Global.System.Data.DataColumn
        Private columnSupplementQty As Global.System.Data.DataColumn
        ''' <summary>
        ''' These typed events are raised by the four overrides below, after the matching base
        ''' events.
        ''' </summary>
        Public Event ClientSupplementsRowChanged As ClientSupplementsRowChangeEventHandler
        Public Event ClientSupplementsRowChanging As ClientSupplementsRowChangeEventHandler
        Public Event ClientSupplementsRowDeleted As ClientSupplementsRowChangeEventHandler
        Public Event ClientSupplementsRowDeleting As ClientSupplementsRowChangeEventHandler

        ''' <summary>
        ''' The name "ClientSupplements" set here is the key used by the set's InitVars and by the
        ''' Client_ClientSupplements relation's child table.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "ClientSupplements"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The count includes rows marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' This returns the row at that position, already cast. An out-of-range index throws from
        ''' Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientSupplementsRow
            Get
                Return CType(Me.Rows(index), ClientSupplementsRow)
            End Get
        End Property

        ''' <summary>
        ''' This enumerates Rows directly, so rows marked Deleted are included.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars rebinds the copy's four column fields by name after the base copy.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientSupplementsDataTable = CType(MyBase.Clone, ClientSupplementsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base Clone creates its copy through this method, which keeps the copy of this type.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientSupplementsDataTable()
        End Function

        ''' <summary>
        ''' This is the child column of Client_ClientSupplements. A client row's GetChildRows for
        ''' that relation returns the rows whose value here equals the client's ClientGUID.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property ClientSupplementGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientSupplementGUID
            End Get
        End Property

        Public ReadOnly Property SupplementGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSupplementGUID
            End Get
        End Property

        ''' <summary>
        ''' SupplementQty is a String column, so sorting and comparing it follow text order: "10"
        ''' sorts before "9". A numeric check needs the text parsed first.
        ''' </summary>
        Public ReadOnly Property SupplementQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSupplementQty
            End Get
        End Property

        ''' <summary>
        ''' Rows from another table, or rows already added, make this throw ArgumentException.
        ''' </summary>
        Public Sub AddClientSupplementsRow(ByVal row As ClientSupplementsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' A new row holds Guid.Empty in its three GUID columns and DBNull in SupplementQty, which
        ''' has no default.
        ''' </summary>
        Public Function NewClientSupplementsRow() As ClientSupplementsRow
            Return CType(Me.NewRow(), ClientSupplementsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ClientSupplementsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientSupplementsRow)
        End Function

        ''' <summary>
        ''' A column name that is not found leaves its field as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientSupplementGUID = MyBase.Columns("ClientSupplementGUID")
            Me.columnSupplementGUID = MyBase.Columns("SupplementGUID")
            Me.columnSupplementQty = MyBase.Columns("SupplementQty")
        End Sub

        ''' <summary>
        ''' No column is unique and no key is set, so duplicate rows are accepted and Rows.Find is
        ''' not available.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientSupplementGUID = New Global.System.Data.DataColumn("ClientSupplementGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientSupplementGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientSupplementGUID)
            Me.columnSupplementGUID = New Global.System.Data.DataColumn("SupplementGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnSupplementGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnSupplementGUID)
            Me.columnSupplementQty = New Global.System.Data.DataColumn("SupplementQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSupplementQty)
        End Sub

        ''' <summary>
        ''' The base event fires first, and then the typed one with the row cast to
        ''' ClientSupplementsRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientSupplementsRowChanged(Me, New ClientSupplementsRowChangeEvent(CType(e.Row, ClientSupplementsRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception thrown by a handler here reaches the code making the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientSupplementsRowChanging(Me, New ClientSupplementsRowChangeEvent(CType(e.Row, ClientSupplementsRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is already marked Deleted when this runs.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientSupplementsRowDeleted(Me, New ClientSupplementsRowChangeEvent(CType(e.Row, ClientSupplementsRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row's current values are still readable when this runs.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientSupplementsRowDeleting(Me, New ClientSupplementsRowChangeEvent(CType(e.Row, ClientSupplementsRow), e.Action))
        End Sub
    End Class

    Partial Public Class ClientSupplementsRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' This replaces the Guid.Empty default with DBNull.Value, which the column accepts because
        ''' AllowDBNull was never turned off.
        ''' </summary>
        Public Sub SetClientSupplementGUIDNull()
            Me(Me.tableClientSupplements.ClientSupplementGUIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    Partial Public Class ReferralDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable


        ''' <summary>
        ''' TableName is set first, so the set's lookups and the Client_Referral relation find this
        ''' table as "Referral".
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Referral"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The count includes rows marked Deleted until they are accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row a ReferralRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferralRow
            Get
                Return CType(Me.Rows(index), ReferralRow)
            End Get
        End Property

        ''' <summary>
        ''' This enumerates the underlying Rows in order, Deleted rows included.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The copy's column fields are rebound by name in InitVars, so the accessors return the
        ''' copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ReferralDataTable = CType(MyBase.Clone, ReferralDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone makes its copy through this method, keeping that copy a ReferralDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ReferralDataTable()
        End Function

        ''' <summary>
        ''' This is the child column of Client_Referral and is matched by value against the client's
        ''' ClientGUID.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property ReferralGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralGUID
            End Get
        End Property

        Public ReadOnly Property ReferralReasonGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralReasonGUID
            End Get
        End Property

        Public ReadOnly Property ReferrerGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerGUID
            End Get
        End Property

        Public ReadOnly Property ReferralDetailsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralDetails
            End Get
        End Property

        Public ReadOnly Property ReferralDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralDate
            End Get
        End Property

        Public ReadOnly Property ReferralDurationMonthsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralDurationMonths
            End Get
        End Property

        Public ReadOnly Property ReferralDurationNoOfVisitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralDurationNoOfVisits
            End Get
        End Property

        Public ReadOnly Property InsuranceTypeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInsuranceTypeID
            End Get
        End Property

        Public ReadOnly Property IsCurrentReferralColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsCurrentReferral
            End Get
        End Property

        Public ReadOnly Property EAPReferralNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAPReferralNumber
            End Get
        End Property

        Public ReadOnly Property EAPReferralQtyRemainingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAPReferralQtyRemaining
            End Get
        End Property

        Public ReadOnly Property EAPReferralQtyUsedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAPReferralQtyUsed
            End Get
        End Property

        Public ReadOnly Property ReferralATAPSNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralATAPSNo
            End Get
        End Property

        Public ReadOnly Property ReferralOrderNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralOrderNo
            End Get
        End Property

        ''' <summary>
        ''' Adding raises the Add notifications and fails if the row already belongs to a table.
        ''' </summary>
        Public Sub AddReferralRow(ByVal row As ReferralRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row is detached until it is passed to AddReferralRow.
        ''' </summary>
        Public Function NewReferralRow() As ReferralRow
            Return CType(Me.NewRow(), ReferralRow)
        End Function

        ''' <summary>
        ''' The row leaves the table without staying as Deleted, so an adapter update will not
        ''' remove the database record. Calling Delete on the row keeps it for that update.
        ''' </summary>
        Public Sub RemoveReferralRow(ByVal row As ReferralRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' This makes every row created by or for this table a ReferralRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ReferralRow(builder)
        End Function

        ''' <summary>
        ''' This must name the same row type that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ReferralRow)
        End Function

        ''' <summary>
        ''' All fifteen column fields are looked up by name. A name that is not found in Columns
        ''' leaves that field, and its accessor, as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnReferralGUID = MyBase.Columns("ReferralGUID")
            Me.columnReferralReasonGUID = MyBase.Columns("ReferralReasonGUID")
            Me.columnReferrerGUID = MyBase.Columns("ReferrerGUID")
            Me.columnReferralDetails = MyBase.Columns("ReferralDetails")
            Me.columnReferralDate = MyBase.Columns("ReferralDate")
            Me.columnReferralDurationMonths = MyBase.Columns("ReferralDurationMonths")
            Me.columnReferralDurationNoOfVisits = MyBase.Columns("ReferralDurationNoOfVisits")
            Me.columnInsuranceTypeID = MyBase.Columns("InsuranceTypeID")
            Me.columnIsCurrentReferral = MyBase.Columns("IsCurrentReferral")
            Me.columnEAPReferralNumber = MyBase.Columns("EAPReferralNumber")
            Me.columnEAPReferralQtyRemaining = MyBase.Columns("EAPReferralQtyRemaining")
            Me.columnEAPReferralQtyUsed = MyBase.Columns("EAPReferralQtyUsed")
            Me.columnReferralATAPSNo = MyBase.Columns("ReferralATAPSNo")
            Me.columnReferralOrderNo = MyBase.Columns("ReferralOrderNo")
        End Sub
    End Class

    Partial Public Class ReferralRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class EmailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable


        ''' <summary>
        ''' The count includes rows marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' This casts the row at that position. An index outside 0 to Count-1 throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As EmailRow
            Get
                Return CType(Me.Rows(index), EmailRow)
            End Get
        End Property

        ''' <summary>
        ''' This enumerates Rows directly. Changing Rows during the loop throws.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base copies the structure, including the EmailGUID primary key, and InitVars then
        ''' rebinds the four column fields by name.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As EmailDataTable = CType(MyBase.Clone, EmailDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone creates its copy through this method, which keeps the copy of this type.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New EmailDataTable()
        End Function

        ''' <summary>
        ''' This is the child column of Client_Email. No foreign-key constraint is attached to it,
        ''' so any Guid is accepted.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        ''' <summary>
        ''' This is the table's primary key, so every row needs a distinct, non-null value here.
        ''' </summary>
        Public ReadOnly Property EmailGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailGUID
            End Get
        End Property

        Public ReadOnly Property EmailAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailAddress
            End Get
        End Property

        ''' <summary>
        ''' This is a Boolean column with no default, so a new row holds DBNull rather than False.
        ''' No constraint limits a client to one primary address: two of a client's rows can both
        ''' hold True.
        ''' </summary>
        Public ReadOnly Property PrimaryEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrimaryEmail
            End Get
        End Property

        ''' <summary>
        ''' The primary key is checked on add. Example: two rows from NewEmailRow both still hold
        ''' the Guid.Empty default, so the second add throws ConstraintException unless one row is
        ''' given another EmailGUID first.
        ''' </summary>
        Public Sub AddEmailRow(ByVal row As EmailRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row's EmailGUID starts as Guid.Empty. It must be set to a value no other row
        ''' uses before the row is added.
        ''' </summary>
        Public Function NewEmailRow() As EmailRow
            Return CType(Me.NewRow(), EmailRow)
        End Function

        ''' <summary>
        ''' This removes the row outright, as Delete plus AcceptChanges would, so no deletion is
        ''' left for an adapter to send.
        ''' </summary>
        Public Sub RemoveEmailRow(ByVal row As EmailRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row of this table is created here as an EmailRow, which the casts in Item and the
        ''' events rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EmailRow(builder)
        End Function

        ''' <summary>
        ''' This must match the type that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EmailRow)
        End Function

        ''' <summary>
        ''' The four fields are rebound by name. A missing name leaves its field as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnEmailGUID = MyBase.Columns("EmailGUID")
            Me.columnEmailAddress = MyBase.Columns("EmailAddress")
            Me.columnPrimaryEmail = MyBase.Columns("PrimaryEmail")
        End Sub

        ''' <summary>
        ''' Only EmailGUID has a null rule and a uniqueness rule. ClientGUID defaults to Guid.Empty,
        ''' while EmailAddress and PrimaryEmail start as DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnEmailGUID = New Global.System.Data.DataColumn("EmailGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnEmailGUID.DefaultValue = Global.System.Guid.Empty
            ' Storing DBNull in EmailGUID is rejected with NoNullAllowedException.
            Me.columnEmailGUID.AllowDBNull = False
            ' Setting Unique adds a unique constraint on EmailGUID. Declaring the primary key
            ' below also requires unique, non-null values.
            Me.columnEmailGUID.Unique = True
            MyBase.Columns.Add(Me.columnEmailGUID)
            Me.columnEmailAddress = New Global.System.Data.DataColumn("EmailAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailAddress)
            Me.columnPrimaryEmail = New Global.System.Data.DataColumn("PrimaryEmail", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimaryEmail)
            ' The primary key lets Rows.Find take an EmailGUID value and return the matching row,
            ' or Nothing.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnEmailGUID}
        End Sub

        ''' <summary>
        ''' The base RowChanged handlers run first, then EmailRowChanged with the row cast to
        ''' EmailRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent EmailRowChanged(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        ''' <summary>
        ''' A handler that throws here stops the change and passes the exception to the caller.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent EmailRowChanging(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is already marked Deleted, so only its Original values can be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent EmailRowDeleted(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row's current values are still readable when this runs.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent EmailRowDeleting(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub
    End Class

    Partial Public Class EmailRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class PhoneDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' The column fields are created by InitClass and reset by name in InitVars. The PhoneGUID
        ''' field is the one the primary key uses.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnPhoneGUID As Global.System.Data.DataColumn
        Private columnPhoneTypeGUID As Global.System.Data.DataColumn
        Private columnPhoneNo As Global.System.Data.DataColumn
        Private columnPhoneExtension As Global.System.Data.DataColumn
        Private columnPrimaryPhone As Global.System.Data.DataColumn
        Private columnPhoneNotes As Global.System.Data.DataColumn
        ''' <summary>
        ''' These typed events are raised by the four overrides below, each after the base event.
        ''' </summary>
        Public Event PhoneRowChanged As PhoneRowChangeEventHandler
        Public Event PhoneRowChanging As PhoneRowChangeEventHandler
        Public Event PhoneRowDeleted As PhoneRowChangeEventHandler
        Public Event PhoneRowDeleting As PhoneRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before the columns, so the set's InitVars and the Client_Phone relation
        ''' find this table as "Phone".
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Phone"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The count includes rows marked Deleted until they are accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast is valid because every row is built as a PhoneRow by NewRowFromBuilder.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PhoneRow
            Get
                Return CType(Me.Rows(index), PhoneRow)
            End Get
        End Property

        ''' <summary>
        ''' This enumerates Rows in order, Deleted rows included.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The copy keeps the PhoneGUID primary key from the base copy, and InitVars points the
        ''' seven fields at the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PhoneDataTable = CType(MyBase.Clone, PhoneDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone makes the copy through this method, keeping it a PhoneDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PhoneDataTable()
        End Function

        ''' <summary>
        ''' This is the child column of Client_Phone and is compared by value with the client's
        ''' ClientGUID.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        ''' <summary>
        ''' This is the primary-key column used by FindByPhoneGUID.
        ''' </summary>
        Public ReadOnly Property PhoneGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneGUID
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

        ''' <summary>
        ''' This is a Boolean column with no default, so a new row holds DBNull until a value is
        ''' set.
        ''' </summary>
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
        ''' Adding a row whose PhoneGUID is already in the table throws ConstraintException. A row
        ''' that already belongs to a table throws ArgumentException.
        ''' </summary>
        Public Sub AddPhoneRow(ByVal row As PhoneRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' PhoneGUID starts at Guid.Empty, so two new rows left that way cannot both be added.
        ''' </summary>
        Public Function NewPhoneRow() As PhoneRow
            Return CType(Me.NewRow(), PhoneRow)
        End Function

        ''' <summary>
        ''' The row is dropped without a Deleted state, so an adapter update will not delete its
        ''' database record.
        ''' </summary>
        Public Sub RemovePhoneRow(ByVal row As PhoneRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Rows.Find takes the key values in primary-key order, so the single PhoneGUID goes into a
        ''' one-element array. It returns the matching row, or Nothing when no row holds that value.
        ''' Example: with rows keyed A and B, FindByPhoneGUID(B) returns B's row and
        ''' FindByPhoneGUID(C) returns Nothing.
        ''' </summary>
        Public Function FindByPhoneGUID(ByVal phoneGUID As System.Guid) As PhoneRow
            Return CType(Me.Rows.Find(New Object() {phoneGUID}), PhoneRow)
        End Function

        ''' <summary>
        ''' Every row for this table is created here as a PhoneRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PhoneRow(builder)
        End Function

        ''' <summary>
        ''' This must name the same type that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PhoneRow)
        End Function

        ''' <summary>
        ''' The seven fields are rebound by name. A name not found leaves its field as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnPhoneGUID = MyBase.Columns("PhoneGUID")
            Me.columnPhoneTypeGUID = MyBase.Columns("PhoneTypeGUID")
            Me.columnPhoneNo = MyBase.Columns("PhoneNo")
            Me.columnPhoneExtension = MyBase.Columns("PhoneExtension")
            Me.columnPrimaryPhone = MyBase.Columns("PrimaryPhone")
            Me.columnPhoneNotes = MyBase.Columns("PhoneNotes")
        End Sub

        ''' <summary>
        ''' The GUID columns default to Guid.Empty, and the String and Boolean columns start as
        ''' DBNull. Only PhoneGUID carries the null and uniqueness rules.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnPhoneGUID = New Global.System.Data.DataColumn("PhoneGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnPhoneGUID.DefaultValue = Global.System.Guid.Empty
            ' A DBNull stored in PhoneGUID is rejected with NoNullAllowedException.
            Me.columnPhoneGUID.AllowDBNull = False
            ' Unique adds a unique constraint. The primary key set below requires unique, non-null
            ' values as well.
            Me.columnPhoneGUID.Unique = True
            MyBase.Columns.Add(Me.columnPhoneGUID)
            Me.columnPhoneTypeGUID = New Global.System.Data.DataColumn("PhoneTypeGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnPhoneTypeGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnPhoneTypeGUID)
            Me.columnPhoneNo = New Global.System.Data.DataColumn("PhoneNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneNo)
            Me.columnPhoneExtension = New Global.System.Data.DataColumn("PhoneExtension", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneExtension)
            Me.columnPrimaryPhone = New Global.System.Data.DataColumn("PrimaryPhone", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimaryPhone)
            Me.columnPhoneNotes = New Global.System.Data.DataColumn("PhoneNotes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneNotes)
            ' This key is what makes Rows.Find, and so FindByPhoneGUID, work. Without it, Find
            ' throws MissingPrimaryKeyException.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnPhoneGUID}
        End Sub

        ''' <summary>
        ''' Standard handlers run first, then PhoneRowChanged with a typed row and the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PhoneRowChanged(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception from a handler here reaches the code that made the edit.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PhoneRowChanging(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        ''' <summary>
        ''' By this point the row is Deleted, and only its Original version can be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PhoneRowDeleted(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        ''' <summary>
        ''' This runs before the delete, while the current values are readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PhoneRowDeleting(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub
    End Class

    Partial Public Class PhoneRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class AddressDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' These fields are set by InitClass and reset by name in InitVars. AddressGUID is the key
        ''' column.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnAddressGUID As Global.System.Data.DataColumn
        Private columnAddressLine1 As Global.System.Data.DataColumn
        Private columnAddressLine2 As Global.System.Data.DataColumn
        Private columnPostcodeGUID As Global.System.Data.DataColumn
        Private columnStateID As Global.System.Data.DataColumn
        Private columnAddressTypeGUID As Global.System.Data.DataColumn
        ''' <summary>
        ''' The four overrides below raise these events after the base events.
        ''' </summary>
        Public Event AddressRowChanged As AddressRowChangeEventHandler
        Public Event AddressRowChanging As AddressRowChangeEventHandler
        Public Event AddressRowDeleted As AddressRowChangeEventHandler
        Public Event AddressRowDeleting As AddressRowChangeEventHandler

        ''' <summary>
        ''' TableName is set first, so the set's lookups and Client_Address find this table as
        ''' "Address".
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Address"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The count includes rows marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder builds every row as an AddressRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AddressRow
            Get
                Return CType(Me.Rows(index), AddressRow)
            End Get
        End Property

        ''' <summary>
        ''' This enumerates Rows in order, including Deleted rows.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The copy keeps the AddressGUID key, and InitVars rebinds the seven fields to the copy's
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AddressDataTable = CType(MyBase.Clone, AddressDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone makes its copy through this method, keeping the copy typed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AddressDataTable()
        End Function

        ''' <summary>
        ''' This is the child column of Client_Address and is matched by value against the client's
        ''' ClientGUID.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property AddressGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddressGUID
            End Get
        End Property

        Public ReadOnly Property AddressLine1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddressLine1
            End Get
        End Property

        Public ReadOnly Property AddressLine2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddressLine2
            End Get
        End Property

        Public ReadOnly Property PostcodeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPostcodeGUID
            End Get
        End Property

        ''' <summary>
        ''' StateID is an Integer column with no default, so a new row holds DBNull there.
        ''' </summary>
        Public ReadOnly Property StateIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStateID
            End Get
        End Property

        Public ReadOnly Property AddressTypeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddressTypeGUID
            End Get
        End Property

        ''' <summary>
        ''' A row whose AddressGUID is already present makes this throw ConstraintException.
        ''' </summary>
        Public Sub AddAddressRow(ByVal row As AddressRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' AddressGUID starts at Guid.Empty, and PostcodeGUID and AddressTypeGUID start there as
        ''' well.
        ''' </summary>
        Public Function NewAddressRow() As AddressRow
            Return CType(Me.NewRow(), AddressRow)
        End Function

        ''' <summary>
        ''' The row is removed without being kept as Deleted, so an adapter update sends no delete
        ''' for it.
        ''' </summary>
        Public Sub RemoveAddressRow(ByVal row As AddressRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row of this table is created here as an AddressRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AddressRow(builder)
        End Function

        ''' <summary>
        ''' This must match the type that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AddressRow)
        End Function

        ''' <summary>
        ''' The seven fields are rebound by name, and any name that is not found leaves a field as
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAddressGUID = MyBase.Columns("AddressGUID")
            Me.columnAddressLine1 = MyBase.Columns("AddressLine1")
            Me.columnAddressLine2 = MyBase.Columns("AddressLine2")
            Me.columnPostcodeGUID = MyBase.Columns("PostcodeGUID")
            Me.columnStateID = MyBase.Columns("StateID")
            Me.columnAddressTypeGUID = MyBase.Columns("AddressTypeGUID")
        End Sub

        ''' <summary>
        ''' Four GUID columns default to Guid.Empty. The two address lines and StateID start as
        ''' DBNull. Only AddressGUID is non-null and unique.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnAddressGUID = New Global.System.Data.DataColumn("AddressGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnAddressGUID.DefaultValue = Global.System.Guid.Empty
            ' Storing DBNull in AddressGUID is rejected with NoNullAllowedException.
            Me.columnAddressGUID.AllowDBNull = False
            Me.columnAddressGUID.Unique = True
            MyBase.Columns.Add(Me.columnAddressGUID)
            Me.columnAddressLine1 = New Global.System.Data.DataColumn("AddressLine1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddressLine1)
            Me.columnAddressLine2 = New Global.System.Data.DataColumn("AddressLine2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddressLine2)
            Me.columnPostcodeGUID = New Global.System.Data.DataColumn("PostcodeGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnPostcodeGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnPostcodeGUID)
            Me.columnStateID = New Global.System.Data.DataColumn("StateID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStateID)
            Me.columnAddressTypeGUID = New Global.System.Data.DataColumn("AddressTypeGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnAddressTypeGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnAddressTypeGUID)
            ' The primary key lets Rows.Find take an AddressGUID value. It also rejects a second
            ' row holding the same value.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnAddressGUID}
        End Sub

        ''' <summary>
        ''' The base event fires first, then the typed event with the row cast to AddressRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AddressRowChanged(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception thrown by a handler here propagates to the code making the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AddressRowChanging(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is marked Deleted by now, so only its Original values are readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AddressRowDeleted(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' The current values can still be read when this runs.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AddressRowDeleting(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub
    End Class

    Partial Public Class AddressRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class ContactsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' These seven fields are set by InitClass and reset by name in InitVars.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnContactGUID As Global.System.Data.DataColumn
        Private columnContactTypeID As Global.System.Data.DataColumn
        Private columnContactDate As Global.System.Data.DataColumn
        Private columnContactTime As Global.System.Data.DataColumn
        Private columnMessageDetail As Global.System.Data.DataColumn
        Private columnLetterID As Global.System.Data.DataColumn
        ''' <summary>
        ''' The overrides below raise these events after the base events, with the row cast to
        ''' ContactsRow.
        ''' </summary>
        Public Event ContactsRowChanged As ContactsRowChangeEventHandler
        Public Event ContactsRowChanging As ContactsRowChangeEventHandler
        Public Event ContactsRowDeleted As ContactsRowChangeEventHandler
        Public Event ContactsRowDeleting As ContactsRowChangeEventHandler

        ''' <summary>
        ''' The table name is set first, so the set's InitVars finds this table as "Contacts".
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Contacts"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The count includes rows marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder builds every row as a ContactsRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ContactsRow
            Get
                Return CType(Me.Rows(index), ContactsRow)
            End Get
        End Property

        ''' <summary>
        ''' This enumerates Rows in order. Changing Rows during the loop throws.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars rebinds the copy's seven column fields by name after the base copies the
        ''' structure.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ContactsDataTable = CType(MyBase.Clone, ContactsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone creates its copy through this method, keeping the copy a ContactsDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ContactsDataTable()
        End Function

        ''' <summary>
        ''' This column ties a contact to a client by value only, because no relation covers this
        ''' table.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        ''' <summary>
        ''' ContactGUID defaults to Guid.Empty and is neither unique nor a key, so rows sharing a
        ''' value are accepted.
        ''' </summary>
        Public ReadOnly Property ContactGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContactGUID
            End Get
        End Property

        Public ReadOnly Property ContactTypeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContactTypeID
            End Get
        End Property

        ''' <summary>
        ''' ContactDate and ContactTime are both Date columns, so each holds a complete
        ''' date-and-time value.
        ''' </summary>
        Public ReadOnly Property ContactDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContactDate
            End Get
        End Property

        Public ReadOnly Property ContactTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContactTime
            End Get
        End Property

        Public ReadOnly Property MessageDetailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMessageDetail
            End Get
        End Property

        Public ReadOnly Property LetterIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLetterID
            End Get
        End Property

        ''' <summary>
        ''' The only checks on add are ownership and column types, because this table has no key or
        ''' unique column.
        ''' </summary>
        Public Sub AddContactsRow(ByVal row As ContactsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' A new row holds Guid.Empty in its two GUID columns and DBNull in the other five.
        ''' </summary>
        Public Function NewContactsRow() As ContactsRow
            Return CType(Me.NewRow(), ContactsRow)
        End Function

        ''' <summary>
        ''' The row leaves the table without a Deleted state, so an adapter update will not delete
        ''' its record.
        ''' </summary>
        Public Sub RemoveContactsRow(ByVal row As ContactsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row for this table is created here as a ContactsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ContactsRow(builder)
        End Function

        ''' <summary>
        ''' This must name the same row type that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ContactsRow)
        End Function

        ''' <summary>
        ''' A name not found in Columns leaves its field, and its accessor, as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnContactGUID = MyBase.Columns("ContactGUID")
            Me.columnContactTypeID = MyBase.Columns("ContactTypeID")
            Me.columnContactDate = MyBase.Columns("ContactDate")
            Me.columnContactTime = MyBase.Columns("ContactTime")
            Me.columnMessageDetail = MyBase.Columns("MessageDetail")
            Me.columnLetterID = MyBase.Columns("LetterID")
        End Sub

        ''' <summary>
        ''' No column is unique and no PrimaryKey is set, so Rows.Find on this table throws
        ''' MissingPrimaryKeyException.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnContactGUID = New Global.System.Data.DataColumn("ContactGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnContactGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnContactGUID)
            Me.columnContactTypeID = New Global.System.Data.DataColumn("ContactTypeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactTypeID)
            Me.columnContactDate = New Global.System.Data.DataColumn("ContactDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactDate)
            Me.columnContactTime = New Global.System.Data.DataColumn("ContactTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactTime)
            Me.columnMessageDetail = New Global.System.Data.DataColumn("MessageDetail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMessageDetail)
            Me.columnLetterID = New Global.System.Data.DataColumn("LetterID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLetterID)
        End Sub

        ''' <summary>
        ''' Standard RowChanged handlers run before ContactsRowChanged.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ContactsRowChanged(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception from a handler here reaches the caller that made the edit.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ContactsRowChanging(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is Deleted by now, so only its Original values can be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ContactsRowDeleted(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))
        End Sub

        ''' <summary>
        ''' This runs while the row's current values are still readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ContactsRowDeleting(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))
        End Sub
    End Class

    Partial Public Class ContactsRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' This replaces the Guid.Empty default with DBNull.Value. The column accepts that because
        ''' AllowDBNull was left at its default.
        ''' </summary>
        Public Sub SetContactGUIDNull()
            Me(Me.tableContacts.ContactGUIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    Partial Public Class ClientMedicationsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' These four fields are set by InitClass and reset by name in InitVars.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnClientMedicationGUID As Global.System.Data.DataColumn
        Private columnMedicationGUID As Global.System.Data.DataColumn
        Private columnMedicationNotes As Global.System.Data.DataColumn
        ''' <summary>
        ''' The four overrides below raise these events after the base events.
        ''' </summary>
        Public Event ClientMedicationsRowChanged As ClientMedicationsRowChangeEventHandler
        Public Event ClientMedicationsRowChanging As ClientMedicationsRowChangeEventHandler
        Public Event ClientMedicationsRowDeleted As ClientMedicationsRowChangeEventHandler
        Public Event ClientMedicationsRowDeleting As ClientMedicationsRowChangeEventHandler

        ''' <summary>
        ''' The table name is set first, so the set finds this table as "ClientMedications" when it
        ''' rebinds.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "ClientMedications"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The count includes rows marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row a ClientMedicationsRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientMedicationsRow
            Get
                Return CType(Me.Rows(index), ClientMedicationsRow)
            End Get
        End Property

        ''' <summary>
        ''' This enumerates Rows in order, Deleted rows included.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars points the copy's four fields at the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientMedicationsDataTable = CType(MyBase.Clone, ClientMedicationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone makes its copy through this method, which keeps the copy typed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientMedicationsDataTable()
        End Function

        ''' <summary>
        ''' This column refers to a client by value only, because this table is in no relation.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        ''' <summary>
        ''' This column is not unique and allows DBNull, which SetClientMedicationGUIDNull relies
        ''' on.
        ''' </summary>
        Public ReadOnly Property ClientMedicationGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientMedicationGUID
            End Get
        End Property

        Public ReadOnly Property MedicationGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicationGUID
            End Get
        End Property

        ''' <summary>
        ''' This is a String column with no default, so a new row holds DBNull here.
        ''' </summary>
        Public ReadOnly Property MedicationNotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicationNotes
            End Get
        End Property

        ''' <summary>
        ''' There is no key or unique column, so identical rows can be added.
        ''' </summary>
        Public Sub AddClientMedicationsRow(ByVal row As ClientMedicationsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' A new row holds Guid.Empty in its three GUID columns.
        ''' </summary>
        Public Function NewClientMedicationsRow() As ClientMedicationsRow
            Return CType(Me.NewRow(), ClientMedicationsRow)
        End Function

        ''' <summary>
        ''' Every row of this table is created here as a ClientMedicationsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ClientMedicationsRow(builder)
        End Function

        ''' <summary>
        ''' This must match the type that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientMedicationsRow)
        End Function

        ''' <summary>
        ''' Any name not found in Columns leaves its field as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientMedicationGUID = MyBase.Columns("ClientMedicationGUID")
            Me.columnMedicationGUID = MyBase.Columns("MedicationGUID")
            Me.columnMedicationNotes = MyBase.Columns("MedicationNotes")
        End Sub

        ''' <summary>
        ''' There is no PrimaryKey, so Rows.Find throws MissingPrimaryKeyException on this table.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientMedicationGUID = New Global.System.Data.DataColumn("ClientMedicationGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnClientMedicationGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientMedicationGUID)
            Me.columnMedicationGUID = New Global.System.Data.DataColumn("MedicationGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnMedicationGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnMedicationGUID)
            Me.columnMedicationNotes = New Global.System.Data.DataColumn("MedicationNotes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMedicationNotes)
        End Sub

        ''' <summary>
        ''' The base event fires first, then the typed event with the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientMedicationsRowChanged(Me, New ClientMedicationsRowChangeEvent(CType(e.Row, ClientMedicationsRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception thrown by a handler here propagates to the caller.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientMedicationsRowChanging(Me, New ClientMedicationsRowChangeEvent(CType(e.Row, ClientMedicationsRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is already Deleted, so only its Original values can be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientMedicationsRowDeleted(Me, New ClientMedicationsRowChangeEvent(CType(e.Row, ClientMedicationsRow), e.Action))
        End Sub

        ''' <summary>
        ''' The current values are still readable before the delete.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientMedicationsRowDeleting(Me, New ClientMedicationsRowChangeEvent(CType(e.Row, ClientMedicationsRow), e.Action))
        End Sub
    End Class

    Partial Public Class ClientMedicationsRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' This stores DBNull.Value over the Guid.Empty default, so IsNull on that column reports
        ''' True afterwards.
        ''' </summary>
        Public Sub SetClientMedicationGUIDNull()
            Me(Me.tableClientMedications.ClientMedicationGUIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
End Namespace
