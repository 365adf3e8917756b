Imports vellaLix.MPPresenter.ApplicationEnums
Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports MPLicense
''' <summary>
''' Enums shared across the presenter layer, plus shared helpers for counting appointments and
''' setting client ID options.
''' </summary>
Public Class ApplicationEnums


#Region "Appointment Enums"

    Public Enum AppointmentTypes
        Appointments
        Meetings
        All
        Casual
        ' The appointment book's name for the casual (no client) type, whose AppointmentTypeID is 3.
        NonClientAppointment = Casual
    End Enum

    Public Enum CalendarTimespan
        Day
        WorkWeek
        Week
        Month
    End Enum

#End Region

#Region "Client Enums"

    Public Enum ClientOrConsult
        Client
        Consult
    End Enum

    ''' <summary>
    ''' Numbers are explicit and 2 is unused, so reordering members leaves their values
    ''' unchanged.
    ''' </summary>
    Public Enum ClientType
        Client = 1
        ThirdParty = 3
        CasualAppt = 4
        ' The names the invoice screens use: their radio items and client rows hold 1 and 3.
        ClientEntry = Client
        ClientInvoice = Client
        ThirdPartyFamilyMember = Client
        ThirdPartyEntry = ThirdParty
        ThirdPartyInvoice = ThirdParty
        ThirdPartyAccount = ThirdParty
        ' A layout of its own on the invoice screen, apart from Client and ThirdParty.
        Client_LinkedToClient = 5
    End Enum

    Public Enum ContactType
        Phone = 1
        Email = 2
        SMS = 3
        Letter = 4
        ' The documents grid's name: documents are saved as letters (ClientDocumentAddPresenter).
        Document = Letter
    End Enum

    ''' <summary>
    ''' The AccessLevels table's rows: 1 Reception, 2 Practitioner (full access to the clinical details).
    ''' </summary>
    Public Enum AccessLevels
        Reception = 1
        FullAccess = 2
    End Enum

    ''' <summary>
    ''' Client screen actions the main window checks a permission for (PermissionIDs beside 1000-1029).
    ''' </summary>
    Public Enum ApplicationAction
        ClientEditExistingPractitioner = 1025
    End Enum

    Public Enum InvoiceState
        Closed = 0
        Open = 1
    End Enum

    ' The stored InvoiceStatus values under the names the invoice presenter sets them by.
    Public Enum InvoiceStatus
        PaymentPending = InvoiceState.Closed
        Open = InvoiceState.Open
    End Enum

    ' The screen a client list is asked for; its value is the client entry type that screen lists.
    Public Enum vellaLixModules
        DocumentAdd = ClientType.Client
    End Enum

    Public Enum ClientDocumentSaveOptions
        ClientRecord
        Computer
        ComputerWithAutoName
        Neither
        ClientRecordAndComputer
        SaveAsPDF
        SaveOnly
        notset
        ' The letter editor's names for the two radio items: 0 is filed on the client, 1 goes to the computer.
        Temp = ClientRecord
        Desktop = Computer
    End Enum

    Public Enum ClientDetailsSection
        Consultation
        ClientHistory
    End Enum

#End Region

#Region "Documents Enums"

    ''' <summary>
  ''' Enumeration of document types supported by MP
  ''' </summary>
  ''' <remarks></remarks>
    Public Enum DocumentType
        PrintOnly
        WordDoc
        PDF
        WordDocx
        RTF
        NotSet
        ' The names the letter dialogs use; their radio items hold 1 doc, 2 pdf, 3 docx, 4 rtf.
        none = NotSet
        doc = WordDoc
        docx = WordDocx
        DocDocument = WordDoc
        WordDocument = WordDocx
    End Enum

#End Region

#Region "Export Enums"


    Public Enum DataToExport
        InvoicesAndPayments
        Invoices
        Payments
        ExtendedInvoicesAndPayments
    End Enum

#End Region

#Region "Patient At Glance"

    Public Enum OptionsTab
        Appointments
        Calendars
        Clients
        Backup
        Documents
        ErrorHandling
        Invoices
        Live
        OfflineOnline
        Outlook
        PracticeInfo
        ProviderIDs
        EmailSMS
        SecureMessaging
        UserAdmin
    End Enum

#End Region

#Region "SMS Test Enums"

  Public Enum SMSProvider
     Clickatell
     SMSGlobal
  End Enum

#End Region

    ''' <summary>
    ''' Each member has an explicit number from 0 to 47. A new member needs the next free number
    ''' rather than relying on its position.
    ''' </summary>
    Public Enum MaintenanceTables
        Account = 0
        AlertGroup = 1
        AlertType = 2
        BenefitType = 3
        CancellationReason = 4
        CateogryExpense = 5
        Ethnicity = 6
        FoodCategory = 7
        FoodGroup = 8
        Food = 9
        GSTCode = 10
        HealthFund = 11
        Item = 12
        MaritalStatus = 13
        MedicalCondition = 14
        Medication = 15
        MeetingType = 16
        Occupation = 17
        PaymentType = 18
        PhoneType = 19
     Postcode = 20
     ReferralReason = 21
     ReferralSource = 22
     Referrer = 23
        Supplement = 24
        Task = 25
        ThirdPartyBiller = 26
        Title = 27
        CustomList = 28
        CustomListField = 29
        CustomListItem = 30
        Snippets = 31
        Resources = 32
        ResourceTypes = 33
        StateRegion = 34
        ClientBulkEdit = 35
        Reports = 36
        ' Tables only the related-records view lays out.
        Appointment = 37
        Appointment_Types = 38
        BulkBilling = 39
        Correspondence = 40
        GeneralLedger = 41
        MedicalCertificate = 42
        MedicalTests = 43
        ParkedDebits = 44
        ReferrerGroup = 45
        Subscribers = 46
        TaxInvoice = 47
        ' The views name these tables in the plural.
        Accounts = Account
        CategoryExpenses = CateogryExpense
        GSTCodes = GSTCode
        Items = Item
        Medications = Medication
        Occupations = Occupation
        PaymentTypes = PaymentType
        Snippet = Snippets
        Supplements = Supplement
        TaskTemplate = Task
        Titles = Title
        Referrers = Referrer
        CustomItem = CustomListItem
        CustomLists = CustomList
        MedicalConditions = MedicalCondition
        PhoneTypes = PhoneType
        ThirdParty = ThirdPartyBiller
    End Enum

    Public Enum SQLSyncArchitecture
        SQL_SQLCE
        SQL_SQL
        SQLAZURE_SQLCE
        SQLAZURE_SQL
    End Enum

    Public Enum SecureMessagingProvider
     U = 1
     A = 2
     M = 3
     R = 4
  End Enum

    ' Permissions (PermissionID) checked by name, numbered after the ones the main window checks by number (1000-1029).
    Public Enum GlobalPermissions
        MP_MailChimp = 1030
    End Enum

  Public Enum ScopeGroup
     None
     Appointments
     Clients
     Others
     All
     Notes
     Maintenance
     Invoices
  End Enum


#Region "Public Shared Functions"
    ''' <summary>
    ''' Counts the client's appointments that start in the current calendar year and are not
    ''' cancelled.
    ''' </summary>
    Public Shared Function GetAppointmentsThisYear(ByVal session As UnitOfWork, ByVal clientGUID As Guid) As Integer
        Dim appointmentsThisYear As Integer = 0
        ' The DateTime range parameters to be used for querying.
        Dim dateTimeStartRange As DateTime = New DateTime(Now.Year, 1, 1)
        ' The end bound is exclusive. With Now.Year = Y, the range runs from 1 Jan Y 00:00 up
        ' to but not including 1 Jan Y+1 00:00, so 31 Dec at 23:59 counts and midnight of the
        ' new year does not.
        Dim dateTimeEndRange As DateTime = New DateTime(Now.Year + 1, 1, 1)
        Dim xpoAppointments As XPView

        ' With no session given, a new UnitOfWork on XpoDefault.DataLayer is used.
        Dim ownsSession As Boolean = session Is Nothing
        If session Is Nothing Then
            session = New UnitOfWork(XpoDefault.DataLayer)
        End If

        xpoAppointments = New XPView(session, GetType(Appointments))
        xpoAppointments.Criteria = CriteriaOperator.Parse("Client.ClientGUID = ? AND (AppointmentStartTime >= ? AND AppointmentStartTime < ?) AND AppointmentCancelled = 0", clientGUID, dateTimeStartRange, dateTimeEndRange)
        ' Only one column is fetched; Count returns the number of matching rows.
        xpoAppointments.Properties.Add(New ViewProperty("AppointmentsThisYear", SortDirection.None, "AppointmentGUID", False, True))
        appointmentsThisYear = xpoAppointments.Count
        If ownsSession Then session.Dispose()

        Return appointmentsThisYear
    End Function

  ''' <summary>
  ''' Fills in client ID generation defaults only for options that have no value, so existing
  ''' settings are kept and repeated calls change nothing.
  ''' </summary>
  Public Shared Sub CheckDefaultIDGenerationOptions()
     Try
        ' In Visual Basic a string also equals Nothing when it is empty, so an empty value is
        ' replaced as well.
        If Config.getDBOptionValue("AutoGenerateClientID") = Nothing Then
           Config.setDBOptionValue("AutoGenerateClientID", "True")
        End If
        If Config.getDBOptionValue("ClientIDFormat") = Nothing Then
           Config.setDBOptionValue("ClientIDFormat", "MP_{0}")
        End If
        If Config.getDBOptionValue("ClientIDNumberLength") = Nothing Then
           Config.setDBOptionValue("ClientIDNumberLength", "5")
        End If
        If Config.getDBOptionValue("LastGeneratedClientID") = Nothing Then
           Config.setDBOptionValue("LastGeneratedClientID", "0")
        End If
     Catch ex As Exception
        Throw ex
     End Try
  End Sub
#End Region


End Class

''' <summary>
''' Contact actions the main window checks a permission for (PermissionIDs beside 1000-1029).
''' </summary>
Public Enum Permissions
    CanEditPhoneCalls = 1026
End Enum
