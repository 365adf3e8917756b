' Declares the contracts between classes that show and edit practice data (clients, invoices,
' payments, maintenance lists, reports, messaging, login) and the code that loads and saves that
' data. Each interface pairs data members with a few operations. The data members are typed
' DataSets from MPBF, DevExpress XPO collections and views, or plain DataTables. WriteOnly members
' let a caller push lookup and list data in without reading it back, and ReadOnly members expose
' values such as the current user or a selection that the caller may only read. Several interfaces
' expose DevExpress grid, list-box and scheduler controls, so their implementers are UI classes.
Imports vellaLix.Data

''' <summary>
''' Widest contract here: one client's record and related data (history, contacts, consultations,
''' medications, conditions, tasks, past appointments), the lookup lists its editor needs, and
''' read-only values describing the current user's access.
''' </summary>
Public Interface IClient

    ''' <summary>
    ''' Client is typed as a row class of the same dataset type that ClientDataset holds, but the
    ''' interface does not require the row to belong to that particular dataset instance.
    ''' </summary>
    Property Client() As MPBF.ClientDetailsDataSet.ClientRow
    Property ClientDataset() As MPBF.ClientDetailsDataSet
    ReadOnly Property ClientFullName() As String
    Property ClientGUID() As Guid
    ''' <summary>
    ''' GetConsultationItems returns nothing, so anything it loads can only be observed through the
    ''' implementer's other members, such as Consultation or MostPreviousAppointment.
    ''' </summary>
    Sub GetConsultationItems()

    Property ClientHistory() As MPBF.ClientHistoryDataSet
    Property Contacts() As MPBF.ContactsDataSet
    Property Consultation() As MPBF.ConsultationDataSet
    Property ClientMedications() As DevExpress.Xpo.XPCollection(Of ClientMedications)
    Property ClientMedicalConditions() As DevExpress.Xpo.XPCollection(Of ClientMedicalConditions)
    ''' <summary>
    ''' Practitioner and task-template lookups are WriteOnly: a caller can assign them, but nothing
    ''' can read them back through this interface.
    ''' </summary>
    WriteOnly Property PractitionersLookUpList() As DevExpress.Xpo.XPCollection(Of Users)
    WriteOnly Property TaskTemplateLookUpList() As DevExpress.Xpo.XPCollection(Of TaskTemplate)
    Property ClientTasks() As DevExpress.Xpo.XPCollection(Of Task)
    Property AppointmentGUID() As Guid

    ''' <summary>
    ''' IsAutosave and PromptUser are independent flags, so a caller may request any of the four
    ''' combinations. The Boolean result lets the caller test the outcome.
    ''' </summary>
    Function SaveClient(ByVal IsAutosave As Boolean,
    ByVal PromptUser As Boolean) As Boolean
    Function DeleteClient() As Boolean
    ''' <summary>
    ''' LoadClient receives the client key as a parameter rather than reading the ClientGUID
    ''' property. The contract does not say whether the implementer also updates ClientGUID.
    ''' </summary>
    Function LoadClient(ByVal ClientGUID As Guid) As Boolean

    ''' <summary>
    ''' The access and identity values are ReadOnly, so code holding only this interface can check
    ''' them but never change the user's level, ID or admin status.
    ''' </summary>
    ReadOnly Property UserAccessLevel() As Integer
    ReadOnly Property AllPractitionersCanViewAllClientDetails() As Boolean
    ReadOnly Property CurrentUserID() As Integer
    ReadOnly Property CurrentUserIsAdmin() As Boolean

    WriteOnly Property PractitionerList() As MPBF.dpPractitionerListDataSet
    WriteOnly Property UserList() As MPBF.dpUserListDataSet
    WriteOnly Property PhoneTypeList() As MPBF.PhoneTypeDataSet
    WriteOnly Property AddressTypeList() As MPBF.AddressTypeDataSet
    WriteOnly Property ContactTypesList() As MPBF.ContactTypesDataSet
    WriteOnly Property ThirdPartyList() As MPBF.dpThirdPartyBillersDataSet
    WriteOnly Property ReferrerList() As MPBF.ReferrersDataSet
    WriteOnly Property MaritalStatusList() As MPBf.MaritalStatusDataSet
    ''' <summary>
    ''' CancellationQty is a WriteOnly String rather than a number, so the count arrives already
    ''' formatted as text.
    ''' </summary>
    WriteOnly Property CancellationQty() As String
    ''' <summary>
    ''' From TitleList onward the lists are read-write rather than WriteOnly. They mix XPO
    ''' collections (TitleList, ClientAppointments_Past) with typed DataSets.
    ''' </summary>
    Property TitleList() As DevExpress.Xpo.XPCollection(Of Titles)
    Property HealthFundList() As MPBf.HealthFundDataSet
    Property PostcodeList() As MPBf.PostcodeDataSet
    Property PaymentTypeList() As MPBf.PaymentTypesDataSet
    Property ClientAppointments_Past() As DevExpress.Xpo.XPCollection(Of Appointments)
    Property InsuranceTypeList() As MPBF.InsuranceTypeDataSet
    Property ReferralReasonList() As MPBf.ReferralReasonDataSet
    Property BenefitTypeList() As MPBf.BenefitTypeDataSet
    Property SupplementList() As MPBf.SupplementsDataSet
    Property EthnicityList() As MPBf.EthnicityDataSet
    Property MedicalConditionList() As MPBf.MedicalConditionsDataSet
    Property MedicationsList() As MPBf.MedicationsDataSet
    Property MostPreviousAppointment() As MPBf.ConsultationDataSet
    Property OccupationsList() As MPBF.OccupationsDataSet
End Interface

''' <summary>
''' StartDate and EndDate are both freely settable, and the contract does not require StartDate to
''' be on or before EndDate.
''' </summary>
Public Interface IClientBirthdays
    Property StartDate() As Date
    Property EndDate() As Date
    WriteOnly Property PractitionerList() As MPBf.dpPractitionerListDataSet
    WriteOnly Property CLientBirthdaysList() As MPBf.dpClientBirthdaysDataSet
End Interface

Public Interface IClientBulkEdit
    Property ClientBulkEditList() As DevExpress.Xpo.XPCollection(Of Client)
End Interface

''' <summary>
''' ChartListBox exposes the DevExpress checked list box control itself, so a caller can read or
''' change its items directly. ClientGUID can only be read.
''' </summary>
Public Interface IClientCharts
    Property ChartData() As DataTable
    Property ChartListBox() As DevExpress.XtraEditors.CheckedListBoxControl
    ReadOnly Property ClientGUID() As Guid
End Interface

''' <summary>
''' The client list can only be assigned here (an XPO collection), while Document is read-write so
''' the edited document can be read back.
''' </summary>
Public Interface IClientDocumentAdd
    WriteOnly Property ClientList() As DevExpress.Xpo.XPCollection(Of Client)
    Property Document() As Document
End Interface

''' <summary>
''' Same shape as IClientDocumentAdd, but the client list is a typed dpClientListDataSet instead of
''' an XPO collection.
''' </summary>
Public Interface IClientEmailAdd
    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
    Property Email() As Email
End Interface
''' <summary>
''' ClientGUID is read-write so the new client's key can be exchanged both ways. Most lookups are
''' WriteOnly XPO collections, except PractitionerList and PhoneTypes, which can also be read back.
''' </summary>
Public Interface IClientNew

    Property ClientGUID() As Guid
    WriteOnly Property PostalCodeList() As DevExpress.Xpo.XPCollection(Of Postcode)
    WriteOnly Property MaritalStatusList() As DevExpress.Xpo.XPCollection(Of MaritalStatus)
    WriteOnly Property ClientTitleList() As DevExpress.Xpo.XPCollection(Of Titles)
    WriteOnly Property OccupationList() As DevExpress.Xpo.XPCollection(Of Occupations)
    WriteOnly Property EthnicityList() As DevExpress.Xpo.XPCollection(Of Ethnicity)
    WriteOnly Property HelthFundList() As DevExpress.Xpo.XPCollection(Of HealthFund)
    WriteOnly Property PreferredPaymentTypeList() As DevExpress.Xpo.XPCollection(Of PaymentTypes)
    Property PractitionerList() As DevExpress.Xpo.XPCollection(Of Users)
    Property PhoneTypes() As DevExpress.Xpo.XPCollection(Of PhoneType)

    ''' <summary>
    ''' PossibleMatchesList is a plain WriteOnly DataTable, so this interface fixes no columns; its
    ''' layout is whatever the supplier builds.
    ''' </summary>
    WriteOnly Property PossibleMatchesList() As DataTable
End Interface

''' <summary>
''' Phone-call entry with a client list that can only be assigned; the PhoneCall object is
''' read-write so the entered call can be collected afterwards.
''' </summary>
Public Interface IClientPhoneCall
    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
    Property PhoneCall() As PhoneCall
End Interface

Public Interface IClientPhoneCallEdit
    Property PhoneCall() As PhoneCall
End Interface

''' <summary>
''' reportdata can only be pushed in, and filtervalue can only be read out, so the data flows one
''' way in each direction.
''' </summary>
Public Interface IClientReports
    WriteOnly Property reportdata() As DataSet
    ReadOnly Property filtervalue() As Integer
End Interface

''' <summary>
''' Search results arrive as three WriteOnly lists. GoToAppointment carries the client, the
''' appointment date and a CreateInvoice flag together in one call, and GoToClient needs only the
''' key.
''' </summary>
Public Interface IClientSearch
    WriteOnly Property InvoiceList() As MPBF.dpInvoiceListDataSet
    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
    WriteOnly Property AppointmentList() As DataTable
    Sub GoToAppointment(ByVal ClientGUID As System.Guid, ByVal AppointmentDate As Date, ByVal CreateInvoice As Boolean)
    Sub GoToClient(ByVal ClientGUID As System.Guid)
End Interface

''' <summary>
''' ClientList here is an untyped DataTable. SearchClient takes no arguments, so any search criteria
''' must come from the implementer's own state.
''' </summary>
Public Interface IClientSearchNew

    WriteOnly Property ClientList() As DataTable

    Sub GoToAppointment(ByVal ClientGUID As System.Guid, ByVal AppointmentDate As Date, ByVal CreateInvoice As Boolean)
    Sub GoToInvoices(ByVal ClientGUID As System.Guid)
    Sub SearchClient()

End Interface

Public Interface IClientSelect
    Property ClientList() As MPBF.dpClientListDataSet
End Interface

''' <summary>
''' gView exposes the DevExpress GridView itself. The address and phone type lists are read-write
''' alongside the DataTable of contact details.
''' </summary>
Public Interface IContactDetailExport

    Property ContactDetailList() As DataTable
    Property AddressTypeList() As MPBF.AddressTypeDataSet
    Property PhoneTypeList() As MPBF.PhoneTypeDataSet
    Property gView() As DevExpress.XtraGrid.Views.Grid.GridView
End Interface

''' <summary>
''' Contacts for one client: ClientGUID identifies the client, and the contact-type list is a
''' read-write typed DataSet.
''' </summary>
Public Interface IContacts
    Property ContactsList() As MPBF.dpClientContactsDataSet
    Property ContactTypeList() As MPBf.ContactTypesDataSet
    Property ClientGUID() As Guid
End Interface

''' <summary>
''' Third parties are supplied in the same dpClientListDataSet type as clients.
''' ClientOrThirdPartyInvoice, an ApplicationEnums.ClientType value, selects which side the invoice
''' is for; ThirdPartyBillableGUID can only be assigned.
''' </summary>
Public Interface ICreateInvoice
    WriteOnly Property ThirdPartyList() As MPBf.dpClientListDataSet
    Property ThirdPartyGUID() As Guid
    Property ClientOrThirdPartyInvoice() As ApplicationEnums.ClientType
    Property ClientGUID() As Guid
    WriteOnly Property ThirdPartyBillableGUID() As Guid
End Interface

''' <summary>
''' CanDeleteRecord takes a Guid key and returns a Boolean, letting a caller test a record before
''' removing it from CustomListList.
''' </summary>
Public Interface ICustomList
    Property CustomListList() As DevExpress.Xpo.XPCollection(Of CustomList)
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
End Interface

''' <summary>
''' Custom-list fields are read-write, while the parent custom lists can only be assigned.
''' </summary>
Public Interface ICustomListField
    Property CustomListFieldList() As DevExpress.Xpo.XPCollection(Of CustomListField)
    WriteOnly Property CustomListList() As DevExpress.Xpo.XPCollection(Of CustomList)
End Interface

''' <summary>
''' ClientLayoutFileLocation is a ReadOnly path string. MaintenanceGrid exposes the grid view, so a
''' caller can act on the grid directly.
''' </summary>
Public Interface ICustomListItem

    Property CustomListItemList() As DevExpress.Xpo.XPCollection(Of CustomListItem)
    ReadOnly Property ClientLayoutFileLocation() As String
    WriteOnly Property CustomListList() As DevExpress.Xpo.XPCollection(Of CustomList)
    ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
End Interface

''' <summary>
''' Maintenance-screen pattern also used, in whole or in part, by IFoodCategorys, IGSTCode, IItems,
''' IMedicalConditions, IMeetingType, IReferralReason, ISnippets and ISupplements: AddNew,
''' ApplyChanges and Cancel edit the list, HasChanges reports unsaved edits, and ExcelExport,
''' PrintGrid and SetAutoFilterRow act on the grid. This one has no delete members.
''' </summary>
Public Interface IEthnicity
    Property EthnicityList() As MPBf.EthnicityDataSet
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    ''' <summary>
    ''' ExcelExport receives the target file location as a string; nothing in the contract checks
    ''' that path.
    ''' </summary>
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
    ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView
    Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean)
End Interface

''' <summary>
''' GSTRate is a ReadOnly Double, while the expense list can only be assigned and CategoryExpenses
''' is read-write.
''' </summary>
Public Interface IExpensesMasterReport
    WriteOnly Property ExpensesList() As DevExpress.Xpo.XPCollection(Of Expenses)
    ReadOnly Property GSTRate() As Double
    Property StartDate() As Date
    Property EndDate() As Date
    Property CategoryExpenses() As DevExpress.Xpo.XPCollection(Of CategoryExpenses)
End Interface

''' <summary>
''' Food and food categories are exchanged as two read-write typed DataSets.
''' </summary>
Public Interface IFood
    Property FoodList() As MPBf.FoodDataSet
    Property FoodCategoryList() As MPBf.FoodCategoryDataSet
End Interface

Public Interface IFoodCategorys
    Property FoodCategorysList() As MPBF.FoodCategoryDataSet
    Property FoodGroups() As MPBf.FoodGroupsDataSet
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    ''' <summary>
    ''' Unlike the other CanDeleteRecord members in this file, this one is keyed by a String rather
    ''' than a Guid.
    ''' </summary>
    Function CanDeleteRecord(ByVal RecordID As String) As Boolean
    ''' <summary>
    ''' DeleteRecord takes no argument, so which record it removes is decided by the implementer,
    ''' not passed by the caller.
    ''' </summary>
    Sub DeleteRecord()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
    ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView
End Interface

Public Interface IFoodGroups
    Property FoodGroupsList() As MPBf.FoodGroupsDataSet
End Interface

''' <summary>
''' GST codes are an XPO collection. This variant has DeleteRecord but no CanDeleteRecord,
''' ExcelExport or MaintenanceGrid.
''' </summary>
Public Interface IGSTCode
    Property GSTCodeList() As DevExpress.Xpo.XPCollection(Of GSTCode)
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub PrintGrid()
    Sub DeleteRecord()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
End Interface

Public Interface IHealthFund
    Property HealthFundList() As MPBf.HealthFundDataSet
End Interface

''' <summary>
''' Incoming SMS records arrive as an XPDataView and the clients as an XPView, both WriteOnly,
''' filtered by a read-write date range.
''' </summary>
Public Interface IIncomingSMSReport
    WriteOnly Property SMSList() As DevExpress.Xpo.XPDataView
    WriteOnly Property ClientList() As DevExpress.Xpo.XPView
    Property EndDate() As Date
    Property StartDate() As Date
End Interface

''' <summary>
''' Invoice editing. ClientGUIDToBeCharged and ReferencedClientGUID are separate keys, so the party
''' charged and the client referenced can differ. InvoiceItem and Invoice are typed rows of
''' InvoiceDetailsDataSet's item and ledger tables.
''' </summary>
Public Interface IInvoice
    Property ItemList() As MPBf.dpSaleableItemsDataSet
    WriteOnly Property UsersList() As MPBF.dpUserListDataSet
    Property AppointmentList() As MPBf.dpClientAppointmentsDataSet
    Property LocationID() As Integer
    Property ClientGUIDToBeCharged() As Guid
    Property ReferencedClientGUID() As Guid
    ReadOnly Property CurrentUser() As Integer

    Property InvoiceDetails() As MPBF.InvoiceDetailsDataSet
    Property InvoiceItem() As MPBF.InvoiceDetailsDataSet.InvoicesItemsRow
    Property Invoice() As MPBF.InvoiceDetailsDataSet.GeneralLedgerRow
    ''' <summary>
    ''' Recipients, EmailSubject and FileAttachment carry what is needed to send an invoice by
    ''' email: an array of addresses, a subject line and a file path.
    ''' </summary>
    Property Recipients() As String()
    Property EmailSubject() As String
    Property FileAttachment() As String
    ReadOnly Property GSTRate() As Double

    Property LocationList() As MPBF.LocationsDataSet
    WriteOnly Property PaymentTypeList() As MPBF.PaymentTypesDataSet
    Property ClientPaymentTypeGUID() As Guid
    Property PractitionerID() As Integer
    Property TransactionTypeID() As Integer
    ''' <summary>
    ''' AutoGeneratePayment is a read-write flag, and ClientEntryTypeID uses the same
    ''' ApplicationEnums.ClientType values as ICreateInvoice.
    ''' </summary>
    Property AutoGeneratePayment() As Boolean
    Property ClientEntryTypeID() As ApplicationEnums.ClientType
End Interface

''' <summary>
''' Transactions come as an untyped DataTable, and third-party invoices and clients as XPO views.
''' TransactionTypeList can only be assigned.
''' </summary>
Public Interface IInvoiceMaster
    Property ClientGUID() As Guid
    Property ReferencedClientGUID() As Guid
    Property TransactionList() As DataTable
    Property ClientThirdPartyInvoices() As DevExpress.Xpo.XPView
    Property ThirdPartyClients() As DevExpress.Xpo.XPView
    WriteOnly Property TransactionTypeList() As DataTable
    Property AllowInvoiceItemPriceEdit() As Boolean
    Property ClientEntryTypeID() As ApplicationEnums.ClientType
End Interface

''' <summary>
''' Invoice settings as read-write flags. The deposit account number is a String, so its format is
''' not constrained by the interface.
''' </summary>
Public Interface IInvoiceOptions
    Property AllowMultipleClientsPerInvoice() As Boolean
    Property InvoiceNumberingPerLocation() As Boolean
    Property AllowInvoicePriceEditing() As Boolean
    Property ConfirmInvoicePrintedOK() As Boolean
    Property MYOBDepositAccNo() As String

    WriteOnly Property Locations() As MPBF.LocationsDataSet
End Interface

''' <summary>
''' SetAsPreferredType is ReadOnly, so only the implementer decides it. PaymentAmount is a Decimal,
''' which keeps money values exact.
''' </summary>
Public Interface IInvoicePaymentMethod
    Property PaymentMethodTypeGUID() As Guid
    ReadOnly Property SetAsPreferredType() As Boolean
    Property PaymentAmount() As Decimal
    WriteOnly Property PaymentTypeList() As MPBF.PaymentTypesDataSet
    Property ClientGUID() As Guid
End Interface

Public Interface IInvoiceReportsBase
    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
    WriteOnly Property Userlist() As MPBf.dpUserListDataSet
    WriteOnly Property LocationList() As MPBF.LocationsDataSet
End Interface

''' <summary>
''' GoToGLRecord takes no arguments, so the general-ledger record to open must come from the
''' implementer's own selection.
''' </summary>
Public Interface IInvoiceSearch

    WriteOnly Property GeneralLedgerList() As DataTable
    WriteOnly Property TransactionTypeList() As DataTable
    Sub GoToGLRecord()
End Interface

''' <summary>
''' Item sales for a date range, with category, practitioner and location lists supplied WriteOnly.
''' </summary>
Public Interface IItemSalesReport
    WriteOnly Property ItemsSalesList() As MPBf.dpItemSalesReportDataSet
    Property StartDate() As Date
    Property EndDate() As Date
    WriteOnly Property CategoryList() As MPBf.AccountDataSet
    WriteOnly Property PractitionerList() As MPBF.dpPractitionerListDataSet
    WriteOnly Property LocationList() As MPBF.LocationsDataSet
End Interface

''' <summary>
''' Items edited through the maintenance pattern. The GST codes and accounts that items refer to are
''' WriteOnly XPO collections.
''' </summary>
Public Interface IItems
    WriteOnly Property GSTCodeList() As DevExpress.Xpo.XPCollection(Of GSTCode)
    Property ItemsList() As DevExpress.Xpo.XPCollection(Of Items)
    WriteOnly Property AccountList() As DevExpress.Xpo.XPCollection(Of Account)
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Function HasChanges() As Boolean
    ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView
End Interface

Public Interface ILocations
    Property LocationsList() As MPBF.LocationsDataset
    WriteOnly Property PostcodeList() As MPBf.PostcodeDataset
End Interface

''' <summary>
''' Login contract. AuthenticateMe receives the user ID and password as parameters instead of
''' reading the UserID and Password properties, and returns a Boolean. ChangePassword returns a
''' String rather than a success flag.
''' </summary>
Public Interface ILogin
    ''' <summary>
    ''' The enum values are fixed explicitly at 0 and 1, so stored or compared integers stay the
    ''' same if the members are reordered.
    ''' </summary>
    Enum ResetType
        System = 0
        User = 1
    End Enum

    Property UserList() As MPBF.dpUserListDataSet
    Property Password() As String
    Property UserID() As Integer
    Property Username() As String
    Property AccessLevel() As Integer
    Property Authenticated() As Boolean
    Property IsAdmin() As Boolean
    ''' <summary>
    ''' SecurityKey can only be read through this interface; the implementer alone sets it.
    ''' </summary>
    ReadOnly Property SecurityKey() As String
    Property UserSelected As MPBF.UsersDataSet.UsersRow
    Function ChangePassword() As String
    Function AuthenticateMe(ByVal UserID As Integer,
    ByVal Password As String) As Boolean
End Interface

''' <summary>
''' Holds an API key and list ID as read-write strings. LogMC takes a message string and returns
''' nothing.
''' </summary>
Public Interface IMailChimp
    Property APIKey() As String
    Property ListID() As String
    Sub LogMC(ByVal message As String)
End Interface

''' <summary>
''' Main-window contract: practice name, country code and the user's identity and access level are
''' read-only. ShowNotifier takes a Notes object, and AlertFormShowing is a read-write flag.
''' </summary>
Public Interface IMain
    ReadOnly Property PracticeName() As String
    ReadOnly Property CountryCode() As Integer
    ReadOnly Property UserID() As Integer
    ReadOnly Property UserName() As String
    ReadOnly Property AccessLevel() As Integer
    Property LocationList() As MPBF.LocationsDataSet
    Sub ShowNotifier(ByVal Note As Notes)
    Property AlertFormShowing() As Boolean
End Interface

Public Interface IMaritalStatus
    Property MaritalStatusList() As MPBf.MaritalStatusDataSet
End Interface

Public Interface IMedicalConditions
    Property MedicalConditionsList() As MPBF.MedicalConditionsDataSet
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
    Sub DeleteRecord()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
End Interface

Public Interface IMedications
    Property MedicationsList() As MPBF.MedicationsDataSet
End Interface

Public Interface IMeetingType
    Property MeetingTypeList() As MPBF.ClientDataset
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
    Sub DeleteRecord()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
    ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView
    Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean)
End Interface

Public Interface IOccupationsPresenter
    Property OccupationsList() As MPBF.OccupationsDataSet
End Interface

Public Interface IOpenInvoices
    WriteOnly Property OpenInvoiceList() As MPBF.dpOpenInvoicesDataSet
End Interface

''' <summary>
''' Nearly all path and user values are ReadOnly. UserList exposes only the users DataTable from
''' dpUserListDataset, not the whole dataset, and calendar visibility is exchanged as typed rows.
''' </summary>
Public Interface IOptions
    ReadOnly Property UserID() As Integer

    ReadOnly Property ShowUserAdmin() As Boolean

    ReadOnly Property BackupLocation() As String

    ReadOnly Property UserList() As MPBF.dpUserListDataset.UsersDataTable

    ReadOnly Property DocumentStorageLocal() As String

    ReadOnly Property DocumentStorageNetwork() As String

    ReadOnly Property SettingsAndTemplatesLocation() As String

    WriteOnly Property PostcodeList() As MPBf.PostcodeDataset
    WriteOnly Property StatusBarText() As String
    Property MyCalendarViewerList() As MPBF.CalendarVisibilityDataSet
    Property MyCalendarViewer() As MPBF.CalendarVisibilityDataset.CalendarVisibilityRow
    Property CalendarList() As MPBF.CalendarVisibilityDataset
    Property Calendar() As MPBF.CalendarVisibilityDataset.CalendarVisibilityRow
    Property PractitionerProviders() As MPBF.ProviderDetailsDataSet
    Property AllPractitionersCanViewAllClients() As Boolean
    Property DivisionOfGeneralPractice() As String
End Interface

''' <summary>
''' Outstanding balances: a client list and an untyped DataTable of outstanding invoices, both
''' WriteOnly.
''' </summary>
Public Interface IOutstandingBalance
    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
    WriteOnly Property OutstandingInvoiceList() As DataTable

End Interface

Public Interface IOutstandingInvoices
    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
    WriteOnly Property Userlist() As MPBF.dpUserListDataSet
    WriteOnly Property LocationList() As MPBF.LocationsDataSet

    WriteOnly Property OutstandingInvoiceList() As DataTable
End Interface

''' <summary>
''' Payment entry. Payment is a GeneralLedgerRow from the same dataset type as PaymentList.
''' SyncPayments returns nothing, so its effects appear only through the implementer's state.
''' </summary>
Public Interface IPayment
    WriteOnly Property UsersList() As MPBF.dpUserListDataSet
    WriteOnly Property PaymentTypesList() As MPBF.PaymentTypesDataset
    ReadOnly Property CurrentUser() As Integer

    Property PaymentList() As MPBF.GeneralLedgerDataset
    Property Payment() As MPBF.GeneralLedgerDataset.GeneralLedgerRow

    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
    WriteOnly Property ThirdPartyList() As MPBF.dpClientListDataSet

    Property ClientGUID() As Guid
    WriteOnly Property ClientInvoices() As MPBF.dpClientInvoicesDataSet
    ReadOnly Property LocationID() As Integer
    Sub SyncPayments()
End Interface

''' <summary>
''' Differs from IPayment by carrying outstanding invoices and the invoices to be paid as untyped
''' DataSets, plus a read-write PaymentID.
''' </summary>
Public Interface IPaymentRecord
    WriteOnly Property UsersList() As MPBF.dpUserListDataSet
    WriteOnly Property PaymentTypesList() As MPBF.PaymentTypesDataset
    ReadOnly Property CurrentUser() As Integer
    Property PaymentList() As MPBF.GeneralLedgerDataset
    Property Payment() As MPBF.GeneralLedgerDataset.GeneralLedgerRow
    Property ClientGUID() As Guid
    Property ClientOutstandingInvoices() As DataSet
    Property InvoicesToBePaid() As DataSet
    ReadOnly Property LocationID() As Integer
    Sub SyncPayments()
    Property PaymentID() As Integer
End Interface

''' <summary>
''' Compared with IPaymentRecord, LocationID becomes read-write and PaymentAmount,
''' AssignedToInvoices, AccountCredit and LocationList are added, while SyncPayments is absent. The
''' amounts are Decimal.
''' </summary>
Public Interface IPaymentRecord1

    Property PaymentAmount() As Decimal
    Property AssignedToInvoices() As Decimal
    WriteOnly Property UsersList() As MPBF.dpUserListDataSet
    WriteOnly Property PaymentTypesList() As MPBF.PaymentTypesDataset
    ReadOnly Property CurrentUser() As Integer
    Property PaymentList() As MPBF.GeneralLedgerDataset
    Property Payment() As MPBF.GeneralLedgerDataset.GeneralLedgerRow
    Property ClientGUID() As Guid
    Property ClientOutstandingInvoices() As DataSet
    Property InvoicesToBePaid() As DataSet
    Property LocationID() As Integer
    Property AccountCredit() As Decimal
    Property LocationList() As MPBf.LocationsDataSet
    Property PaymentID() As Integer
End Interface

''' <summary>
''' PaymentsList is a read-write DataTable; every lookup used to show it is WriteOnly.
''' </summary>
Public Interface IPaymentSummary

    Property PaymentsList() As DataTable
    WriteOnly Property PaymentTypesList() As MPBF.PaymentTypesDataset
    WriteOnly Property LocationsList() As MPBF.LocationsDataset
    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
    WriteOnly Property InvoiceList() As MPBF.dpInvoiceListDataSet
    WriteOnly Property UserList() As MPBF.dpUserListDataset

End Interface

Public Interface IPhoneTypes
    Property PhoneTypesList() As MPBF.PhoneTypeDataset
End Interface

''' <summary>
''' CanDeleteRecord takes a postcode's Guid. States and regions are supplied alongside the postcodes
''' as a separate typed DataSet.
''' </summary>
Public Interface IPostcodePresenter
    Property PostcodeList() As MPBf.PostcodeDataSet
    Property StateList() As MPBF.StateRegionDataSet
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
End Interface

''' <summary>
''' ScheduleList is an XPO collection of schedule entries. UpdateSchedule takes no arguments and
''' acts on the implementer's current state.
''' </summary>
Public Interface IPractitionerSchedule
    Property Practitioners() As vwAvailableCalendarsDataSet
    ReadOnly Property UserID() As Integer
    Property ScheduleList() As DevExpress.Xpo.XPCollection(Of PractitionerSchedule)
    Sub UpdateSchedule()

End Interface

''' <summary>
''' apt and schedular expose the DevExpress scheduler appointment and control themselves. Work hours
''' are ReadOnly TimeSpan values, and StatusIDDefault is a ReadOnly Integer.
''' </summary>
Public Interface IPractitionerScheduleEditView
    ReadOnly Property StatusIDDefault() As Integer
    ReadOnly Property UserID() As Integer
    Property apt() As DevExpress.XtraScheduler.Appointment
    Property schedular() As DevExpress.XtraScheduler.SchedulerControl
    Sub GetPractitioners()
    ReadOnly Property WorkHoursStartTime() As TimeSpan
    ReadOnly Property WorkHoursEndTime() As TimeSpan
End Interface

Public Interface IReferralReason
    Property ReferralReasonList() As MPBF.ReferralReasonDataSet
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Function HasChanges() As Boolean
End Interface

Public Interface IReferralSource
    Property ReferralSourceList() As MPBF.ReferralSourceDataSet
End Interface

Public Interface IReferralValueReport
    WriteOnly Property ReferralValueList() As DataTable
End Interface

''' <summary>
''' SecureMessagingProvider is an ApplicationEnums value, while the list of providers is a WriteOnly
''' DataTable.
''' </summary>
Public Interface IReferrers
    Property SecureMessagingProvider() As ApplicationEnums.SecureMessagingProvider
    Property ReferrersList() As DevExpress.Xpo.XPCollection(Of Referrers)
    WriteOnly Property TitlesList() As MPBf.TitlesDataSet
    WriteOnly Property PostcodeList() As MPBf.PostcodeDataSet
    WriteOnly Property ReferralSource() As MPBf.ReferralSourceDataSet
    WriteOnly Property SecureMessagingProviderList() As DataTable
End Interface

''' <summary>
''' RecordID (Guid) and IntRecordID (Integer) allow either kind of key. Matching records come back
''' as a DataTable or as a non-generic XPO collection, and SecondTableToCheck is a read-write flag.
''' </summary>
Public Interface IRelatedRecords
    Property SecondTableToCheck() As Boolean
    Property TableToProcess() As ApplicationEnums.MaintenanceTables
    Property RecordID() As Guid
    Property IntRecordID() As Integer
    Property RelatedRecords() As DataTable
    Property RelatedRecordsXPO() As DevExpress.Xpo.XPCollection
    WriteOnly Property ClientList() As MPBF.dpClientListDataSet
End Interface

''' <summary>
''' Reminder sending. CountryCode is a String here, while IMain exposes an Integer of the same name;
''' the two contracts are independent. SMSHelper returns the ISMSHelper contract declared below.
''' </summary>
Public Interface IReminders
    Property AppointmentList() As DataTable
    Property SelectedRow() As DataRow
    Property SMSMessageList() As MPBf.ContactsDataSet
    Property SMSMessage() As MPBf.ContactsDataSet.ContactsRow
    WriteOnly Property SMSResultCodeList() As DataTable
    ReadOnly Property SMTPHostIDAddress() As String
    ReadOnly Property UserName() As String
    ReadOnly Property UserID() As Integer
    ReadOnly Property SMSUsername() As String
    ReadOnly Property SMSPassword() As String
    ReadOnly Property SMSHeader() As String
    ReadOnly Property SendFromEmailAddress() As String
    ReadOnly Property CountryCode() As String
    ''' <summary>
    ''' SendEmailOverride and SendSMSOverride return Booleans, and GetEmailAddress and
    ''' GetMobileNumber take no arguments, so they work from the implementer's current selection,
    ''' such as SelectedRow.
    ''' </summary>
    Function SendEmailOverride() As Boolean
    Function GetEmailAddress() As String
    Function SendSMSOverride() As Boolean
    ReadOnly Property SMSHelper() As ISMSHelper
    Function GetMobileNumber() As String
    WriteOnly Property ClientList() As DevExpress.Xpo.XPView
End Interface

Public Interface IReports
    Property ReportList() As DevExpress.Xpo.XPCollection(Of ReportDefinition)
End Interface

''' <summary>
''' SMS sending for a client. SendMessage returns a String rather than a flag, and GetMsgResult maps
''' a message ID to an MPBf.SMSResultCode.
''' </summary>
Public Interface ISMS
    Property ClientGUID() As Guid
    Property MessageBody() As String
    Property Username() As String
    Property Password() As String
    Property APIID() As String
    Property MessageID() As String
    Property Sendername() As String
    Function GetSMSBalance() As String
    Sub AddToContactHistory(ByVal AppointmentGUID As Guid, ByVal MobileNo As String, ByVal TestMessage As Boolean)
    Function GetMobilePhone(ByVal _ClientGUID As Guid) As String
    Function CheckInternet() As Boolean
    ''' <summary>
    ''' A caller that omits the optional arguments passes TestMessage False and ReplyOption -1.
    ''' </summary>
    Function SendMessage(ByVal Message As String, ByVal MobileNumber As String, ByVal HeaderFrom As String, ByVal AppointmentGUID As Guid, Optional ByVal TestMessage As Boolean = False, Optional ByVal ReplyOption As Integer = -1) As String
    Function GetMsgResult(ByVal SMSMsgID As String) As MPBf.SMSResultCode
End Interface

''' <summary>
''' SMSDetailsEntered returns a Boolean, the credentials are ReadOnly, and CountryID is a String
''' while ReplyOption is an Integer.
''' </summary>
Public Interface ISMSHelper
    Function SMSDetailsEntered() As Boolean
    Property CountryID() As String
    ReadOnly Property SMSUsername() As String
    ReadOnly Property SMSPassword() As String
    Property ReplyOption() As Integer
End Interface

''' <summary>
''' SufficientBalance returns a Boolean, and the query methods return raw strings. SendMsg's
''' replyOption defaults to -1, as in ISMS.SendMessage.
''' </summary>
Public Interface ISMSInfo
    Property Username() As String
    Property APIID() As String
    Property Password() As String
    Property smsFROM() As String
    Property UserInfo() As String
    Function SufficientBalance() As Boolean
    Function QueryBalance() As String
    Function QueryMsgResult(ByVal sMSMsgID As String) As String
    Function QuerySMSReplies() As String
    Function SendMsg(ByVal message As String, ByVal mobileNumber As String, ByVal fromNumber As String, Optional ByVal replyOption As Integer = -1) As String
End Interface

''' <summary>
''' The practitioner list can only be assigned, and the chosen PractitionerID can only be read back.
''' </summary>
Public Interface ISelectPractitionerDialog
    WriteOnly Property PractitionerList() As MPBF.dpPractitionerListDataSet
    ReadOnly Property PractitionerID() As Integer
End Interface

''' <summary>
''' Recipient is a typed ReferrersRow while RecipientGUID is ReadOnly. The supporting lists
''' (sources, postcodes, titles, providers) are all WriteOnly.
''' </summary>
Public Interface ISelectRecipient
    Property Recipient() As MPBF.ReferrersDataSet.ReferrersRow
    Property SecureMessagingProvider() As ApplicationEnums.SecureMessagingProvider
    Property MessagingID() As String
    Property ReferrerList() As MPBF.ReferrersDataSet
    ReadOnly Property RecipientGUID() As Guid
    WriteOnly Property ReferralSources() As MPBf.ReferralSourceDataSet
    WriteOnly Property Postcodes() As MPBf.PostcodeDataSet
    WriteOnly Property Titles() As MPBf.TitlesDataSet
    WriteOnly Property SecureMessagingProviderList() As DataTable
End Interface

''' <summary>
''' Snippets follow the maintenance pattern, including delete checks keyed by Guid, but without
''' MaintenanceGrid or SetAutoFilterRow.
''' </summary>
Public Interface ISnippets
    Property SnippetsList() As MPBF.SnippetsDataSet
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
    Sub DeleteRecord()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
End Interface

Public Interface IStateRegion
    Property StateRegionList() As DevExpress.Xpo.XPCollection(Of StateRegion)
End Interface

''' <summary>
''' Supplements implement the full maintenance pattern: edit, delete checks keyed by Guid, export,
''' print, related records, grid access and the auto-filter row.
''' </summary>
Public Interface ISupplements
    Property SupplementsList() As MPBf.SupplementsDataSet
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
    Sub DeleteRecord()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
    ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView
    Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean)
End Interface

''' <summary>
''' Task templates are an XPO collection, with a Guid-keyed CanDeleteRecord check.
''' </summary>
Public Interface ITaskTemplate
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
    Property TaskTemplateList() As DevExpress.Xpo.XPCollection(Of TaskTemplate)
End Interface

''' <summary>
''' Tasks for a read-write date range. The task, client, practitioner and template collections can
''' only be assigned.
''' </summary>
Public Interface ITasksMasterReport
    WriteOnly Property TaskList() As DevExpress.Xpo.XPCollection(Of Task)
    WriteOnly Property ClientList() As DevExpress.Xpo.XPCollection(Of Client)
    WriteOnly Property PractitionerList() As DevExpress.Xpo.XPCollection(Of Users)
    WriteOnly Property TaskTemplateList() As DevExpress.Xpo.XPCollection(Of TaskTemplate)
    Property StartDate() As Date
    Property EndDate() As Date
End Interface
