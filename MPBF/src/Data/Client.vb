' Defines a client record persisted through DevExpress XPO, with its own columns, calculated
' read-only values, links to related collections and a static query helper. Every persistent
' setter goes through SetPropertyValue, which raises OnChanged. OnChanged queues each edit made
' after loading as a text before/after pair in the private changes list. On the next save or
' delete, UpdateAudit turns each queued entry into an AuditLog row in the same session and empties
' the list. The nested FieldsClass gives typed criteria operands for every property, reached
' through the shared Fields instance.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.Utils

Namespace Data
''' <summary>
''' Inherits XPLiteObject, so XPO adds no optimistic-locking or deferred-deletion columns.
''' ClientGUID is the only key. Audit rows are written by this class's own save and delete hooks
''' rather than by the base type.
''' </summary>
Public Class Client
    Inherits XPLiteObject


#Region "Custom Constructors and Events"
    ''' <summary>
    ''' Binds the new object to the given session, so it is saved and audited within that session's
    ''' transaction.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Uses XPO's default session rather than a caller-supplied one. Objects built this way save
    ''' through that shared session, and their audit rows are created there too.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' XPO runs this only for newly created objects, not for objects loaded from the database. Each
    ''' value assigned here equals the field's type default (0, False, Guid.Empty), so the
    ''' assignments set the defaults explicitly rather than changing them.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        AppointmentQtyOnLoad = 0
        MailingList = False
        Deceased = False
        PrivacyFormSigned = False
        PreferredPaymentTypeGUID = System.Guid.Empty
    End Sub

    ''' <summary>
    ''' Converts every queued change into one AuditLog row tagged with the action code ("I", "U" or
    ''' "D"). The rows are created in this object's Session, so they commit or roll back together
    ''' with the client itself.
    ''' </summary>
    Private Sub UpdateAudit(ByVal act As Char)
        Dim chg As Change
        Dim a As AuditLog
        For Each chg In changes
            a = New AuditLog(Session)
            a.AuditAction = act
            ' DateTime.Now is read once per row, so rows from a single save can differ by a few
            ' ticks.
            a.AuditDateTime = DateTime.Now
            a.AuditFieldName = chg.PropertyName
            a.AuditOrigValue = chg.PrevValue
            a.AuditCurrValue = chg.Value
            ' Records the mapped table name from XPO's class metadata rather than a fixed string,
            ' so the audit item follows any table mapping change.
            a.AuditItem = Me.ClassInfo.TableName
            ' The user attributed to each audit row is whatever ClientLastUpdatedBy holds at save
            ' time. Callers must set it before calling Save, or the rows carry the previous
            ' editor's ID.
            a.AuditUserID = ClientLastUpdatedBy
            ' Ties each audit row to this client. For a new object whose key is generated, this is
            ' the value held when OnSaving runs.
            a.AuditClientGUID = ClientGUID
            a.Save()
        Next
        ' Clearing stops the same edits from being logged again on a later save of the same
        ' object.
        changes.Clear()
    End Sub

    ''' <summary>
    ''' Session.IsNewObject distinguishes the first save from later ones. A first save is logged as
    ''' "I" with all pending edits, and any later save as "U" with only the edits made since the
    ''' previous save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            UpdateAudit("I"c)
        Else
            UpdateAudit("U"c)
        End If
    End Sub

    ''' <summary>
    ''' Only edits still queued are written, tagged "D". If nothing was changed since the last save,
    ''' deleting writes no audit rows at all.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        UpdateAudit("D"c)
    End Sub

    ''' <summary>
    ''' One queued edit: the property name and its old and new values already turned into text, so
    ''' the audit needs no knowledge of each property's type.
    ''' </summary>
    Private Structure Change
        Public PropertyName As String
        Public PrevValue As String
        Public Value As String
    End Structure

    ''' <summary>
    ''' Private per-instance queue filled by OnChanged and drained by UpdateAudit. It lives only in
    ''' memory, so edits made on an object that is discarded without saving are never logged.
    ''' </summary>
    Dim changes As New List(Of Change)

    ''' <summary>
    ''' XPO calls this from SetPropertyValue when a property value changes. Each call appends one
    ''' entry, so editing the same property twice before saving yields two audit rows, for example
    ''' A→B and then B→C.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' IsLoading is true while XPO fills the fields from the database, so loading a record does
        ' not queue every column as a change.
        If IsLoading Then Return
        Dim chg As New Change
        chg.PropertyName = propertyName
        ' Nothing is stored as the literal marker "<NULL>" so the audit can tell a cleared value
        ' from an empty string. Otherwise the value's ToString is used, for example a Guid in its
        ' standard text form.
        If oldValue Is Nothing Then
            chg.PrevValue = "<NULL>"
        Else
            chg.PrevValue = oldValue.ToString
        End If
        If newValue Is Nothing Then
            chg.Value = "<NULL>"
        Else
            chg.Value = newValue.ToString
        End If
        changes.Add(chg)
    End Sub
#End Region


    ''' <summary>
    ''' Joins the names with a space. A Nothing part formats as empty, so a missing first name gives
    ''' a leading space, for example " B".
    ''' </summary>
    Public ReadOnly Property ClientFirstLastName As String
        Get
            Return String.Format("{0} {1}", FirstName, LastName)
        End Get
    End Property

    ''' <summary>
    ''' Last name, a comma, then the first name, for example "B, A". It produces the same text as
    ''' FullName.
    ''' </summary>
    Public ReadOnly Property ClientLastFirstName As String
        Get
            Return String.Format("{0}, {1}", LastName, FirstName)
        End Get
    End Property



    Private fClientGUID As Guid
    ''' <summary>
    ''' Key(True) makes XPO generate the Guid itself when a new object is saved, so callers normally
    ''' leave this unset.
    ''' </summary>
    <Key(True)>
    Public Property ClientGUID As Guid
        Get
            Return fClientGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ClientGUID", fClientGUID, value)
        End Set
    End Property

    Private fFirstName As String
    <Size(50)>
    Public Property FirstName As String
        Get
            Return fFirstName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("FirstName", fFirstName, value)
        End Set
    End Property

    Private fLastName As String
    <Size(50)>
    Public Property LastName As String
        Get
            Return fLastName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("LastName", fLastName, value)
        End Set
    End Property

    ''' <summary>
    ''' Date.MinValue acts as "no birth date" in DOBYear, DOBMonth, DOBDay and ClientAge, which all
    ''' return 0 for it.
    ''' </summary>
    Private fDateOfBirth As Date
    Public Property DateOfBirth As Date
        Get
            Return fDateOfBirth
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DateOfBirth", fDateOfBirth, value)
        End Set
    End Property

    Private fMaritalStatusGUID As Guid
    Public Property MaritalStatusGUID As Guid
        Get
            Return fMaritalStatusGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("MaritalStatusGUID", fMaritalStatusGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Counts related Appointments rows whose AppointmentCancelled is False, through XPO's Evaluate
    ''' on the association. The count is recomputed on every read, not cached.
    ''' </summary>
    Public ReadOnly Property AppointmentsAttended As Integer
        Get
            AppointmentsAttended = CInt(Me.Evaluate(New AggregateOperand("Appointments", Aggregate.Count, CriteriaOperator.Parse("AppointmentCancelled = False"))))
        End Get
    End Property

    ''' <summary>
    ''' Adds the stored starting count to the live attended count, for example 5 on load plus 3
    ''' attended gives 8.
    ''' </summary>
    Public ReadOnly Property AppointmentQty As Integer
        Get
            Return AppointmentQtyOnLoad + AppointmentsAttended
        End Get
    End Property

    ''' <summary>
    ''' Minimum AppointmentDate over all related appointments, cancelled ones included. With no
    ''' appointments Evaluate yields Nothing, and CDate turns that into the default Date.
    ''' </summary>
    Public ReadOnly Property FirstAppointmentDate As Date
        Get
            Return CDate(Me.Evaluate(New AggregateOperand("Appointments", "AppointmentDate", Aggregate.Min)))
        End Get
    End Property

    ''' <summary>
    ''' Maximum AppointmentDate over all appointments, cancelled ones included. It has the same
    ''' default-Date result as FirstAppointmentDate when there are none.
    ''' </summary>
    Public ReadOnly Property LastAppointmentDate As Date
        Get
            Return CDate(Me.Evaluate(New AggregateOperand("Appointments", "AppointmentDate", Aggregate.Max)))
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 instead of year 1 when no birth date is set, so callers can test for zero.
    ''' </summary>
    Public ReadOnly Property DOBYear As Integer
        Get
            If DateOfBirth = Date.MinValue Then
                Return 0
            Else
                Return Year(DateOfBirth)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gives 1 to 12, or 0 when the birth date is unset.
    ''' </summary>
    Public ReadOnly Property DOBMonth As Integer
        Get
            If DateOfBirth = Date.MinValue Then
                Return 0
            Else
                Return Month(DateOfBirth)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gives 1 to 31, or 0 when the birth date is unset.
    ''' </summary>
    Public ReadOnly Property DOBDay As Integer
        Get
            If DateOfBirth = Date.MinValue Then
                Return 0
            Else
                Return Day(DateOfBirth)
            End If
        End Get
    End Property

    Private _clientAccess As String
    Public Property ClientAccess As String
        Get
            Return _clientAccess
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClientAccess", _clientAccess, value)
        End Set
    End Property

    ''' <summary>
    ''' Age in whole years as of today, or 0 when no birth date is set. The result is Long because
    ''' DateDiff returns Long.
    ''' </summary>
    Public ReadOnly Property ClientAge As Long
        Get
            If DateOfBirth = Date.MinValue Then
                Return 0
            Else
                ' DateDiff by year only subtracts calendar years, so it overcounts by one until
                ' this year's birthday arrives.
                Dim nAge As Long = DateDiff(DateInterval.Year, DateOfBirth, System.DateTime.Now)
                ' Corrects that overcount. Someone born in August and checked in March of a year
                ' 24 calendar years later gets 24 from DateDiff. AddYears(24) lands after today,
                ' so the result is 23. On or after the birthday it stays 24.
                If DateOfBirth.AddYears(CInt(nAge)) <= Today Then
                    Return nAge
                Else
                    Return nAge - 1
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' NoForeignKey stops XPO creating a database constraint for this link. The association name
    ''' must match the one on Email's side of the relationship.
    ''' </summary>
    <NoForeignKey, Association("Client-Emails", GetType(Email))>
    Public ReadOnly Property Emails As XPCollection(Of Email)
        Get
            ' The string passed to GetCollection must equal this property's name, because XPO
            ' resolves the association metadata by it.
            Return GetCollection(Of Email)("Emails")
        End Get
    End Property


    ''' <summary>
    ''' Builds a criteria string from the optional filters and returns the matching clients. Each
    ''' supplied filter adds one AND clause, so the filters narrow the result together.
    ''' </summary>
    Public Shared Function GetClientList(ByVal clientEntryTypeID As Integer?, Optional ByVal clientPractitionerID As Integer? = Nothing, Optional ByVal includeInactiveClients As Boolean? = Nothing, Optional ByVal clientAndThirdParty As Boolean? = Nothing) As XPCollection(Of Client)
        ' A condition that is always true, so every later clause can be appended uniformly with "
        ' AND" whether or not others were added.
        Dim crOp As String = "(1 = 1)"
        ' Nothing and 0 both add no entry-type clause: with 0 the comparison is false, and with
        ' Nothing HasValue is false.
        If Not clientEntryTypeID = 0 AndAlso clientEntryTypeID.HasValue Then crOp += String.Format(" AND ([ClientEntryTypeID] = {0})", clientEntryTypeID)
        ' The same Nothing and 0 rule as the entry type applies. Rows with a NULL practitioner are
        ' kept, so clients assigned to nobody appear in every practitioner's list.
        If Not clientPractitionerID = 0 AndAlso clientPractitionerID.HasValue Then crOp += String.Format(" AND ([ClientPractitionerID] = {0} OR [ClientPractitionerID] IS NULL)", clientPractitionerID)
        ' Only an explicit False adds this clause. With Nothing the nullable comparison yields
        ' Nothing, which If treats as not true, so the default call includes deceased clients.
        If includeInactiveClients = False Then crOp += String.Format(" AND ([Deceased] = {0})", 0)
        ' Only an explicit True restricts to entry types 1 or 3. This clause is ANDed with any
        ' entry-type clause above, so passing entry type 2 together with True matches no clients.
        If clientAndThirdParty = True Then crOp += String.Format(" AND ([ClientEntryTypeID] = {0} OR [ClientEntryTypeID] = {1})", 1, 3)
        ' The collection gets its own new UnitOfWork over the default data layer. Its objects
        ' therefore belong to that unit of work, not to any session the caller holds, and must be
        ' saved there.
        Return New XPCollection(Of Client)(New UnitOfWork(XpoDefault.DataLayer), CriteriaOperator.Parse(crOp))
    End Function


    ''' <summary>
    ''' No element type is given in the attribute here, so XPO takes it from the collection's type.
    ''' The name must still match ClientSupplements' side of the association.
    ''' </summary>
    <NoForeignKey, Association("Client-ClientSupplements")>
    Public ReadOnly Property ClientSupplements As XPCollection(Of ClientSupplements)
        Get
            Return GetCollection(Of ClientSupplements)("ClientSupplements")
        End Get
    End Property


    ''' <summary>
    ''' Calculated display text only. NonPersistent keeps XPO from mapping it to a column.
    ''' </summary>
    <NonPersistent>
    Public ReadOnly Property PhoneNumbers As String
        Get
            Dim results As String = ""
            ' Reading Count loads the Phones collection. A client with no phones shows "(None)"
            ' rather than an empty string.
            If Phones.Count <= 0 Then
                Return "(None)"
            Else
                ' The counter tells the first phone from the rest, so the separator goes only
                ' between numbers. For example, 111 and 222 give "111, 222".
                Dim i = 0
                For Each phone In Phones
                    i += 1
                    If i > 1 Then
                        results &= ", " & phone.PhoneNo
                    Else
                        results = phone.PhoneNo
                    End If
                Next
                Return results
            End If
        End Get
    End Property

    ''' <summary>
    ''' Related addresses. NoForeignKey means the database does not enforce the link, so orphaned
    ''' rows are not rejected.
    ''' </summary>
    <NoForeignKey, Association("Client-Addresses", GetType(Address))>
    Public ReadOnly Property Addresses As XPCollection(Of Address)
        Get
            Return GetCollection(Of Address)("Addresses")
        End Get
    End Property

    ''' <summary>
    ''' Phones backs PhoneNumbers, which formats them into text.
    ''' </summary>
    <Association("Client-Phones"), NoForeignKey>
    Public ReadOnly Property Phones As XPCollection(Of Phone)
        Get
            Return GetCollection(Of Phone)("Phones")
        End Get
    End Property

    ''' <summary>
    ''' Related referrals, with no database constraint on the link.
    ''' </summary>
    <NoForeignKey, Association("Client-Referrals")>
    Public ReadOnly Property Referrals As XPCollection(Of Referral)
        Get
            Return GetCollection(Of Referral)("Referrals")
        End Get
    End Property

    ''' <summary>
    ''' Appointments is the source that AppointmentsAttended, FirstAppointmentDate and
    ''' LastAppointmentDate aggregate over by this exact name.
    ''' </summary>
    <Association("Client-Appointments", GetType(Appointments)), NoForeignKey>
    Public ReadOnly Property Appointments As XPCollection(Of Appointments)
        Get
            Return GetCollection(Of Appointments)("Appointments")
        End Get
    End Property

    ''' <summary>
    ''' Ledger entries for the client. The collection name must match the GetCollection argument.
    ''' </summary>
    <NoForeignKey, Association("Client-GeneralLedger", GetType(GeneralLedger))>
    Public ReadOnly Property GeneralLedger As XPCollection(Of GeneralLedger)
        Get
            Return GetCollection(Of GeneralLedger)("GeneralLedger")
        End Get
    End Property

    ''' <summary>
    ''' The association is named "Task-Client", with the other class first. The related Task class
    ''' must use this same name.
    ''' </summary>
    <NoForeignKey, Association("Task-Client", GetType(Task))>
    Public ReadOnly Property Task As XPCollection(Of Task)
        Get
            Return GetCollection(Of Task)("Task")
        End Get
    End Property

    Private fNotes As String
    ''' <summary>
    ''' Unlimited size lets XPO map the column to the provider's large-text type instead of a
    ''' fixed-length one.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)>
    Public Property Notes As String
        Get
            Return fNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Notes", fNotes, value)
        End Set
    End Property

    Private fOccupationGUID As Guid
    Public Property OccupationGUID As Guid
        Get
            Return fOccupationGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("OccupationGUID", fOccupationGUID, value)
        End Set
    End Property

    Private fHealthFundGUID As Guid
    Public Property HealthFundGUID As Guid
        Get
            Return fHealthFundGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("HealthFundGUID", fHealthFundGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds at most 20 characters in the column.
    ''' </summary>
    Private fHealthFundMemberID As String
    <Size(20)>
    Public Property HealthFundMemberID As String
        Get
            Return fHealthFundMemberID
        End Get
        Set(ByVal value As String)
            ' Trim from Microsoft.VisualBasic strips leading and trailing spaces and turns Nothing
            ' into an empty string. Clearing this property therefore stores "" rather than a null.
            SetPropertyValue(Of String)("HealthFundMemberID", fHealthFundMemberID, Trim(value))
        End Set
    End Property

    Private fMedicareNo As String
    <Size(20)>
    Public Property MedicareNo As String
        Get
            Return fMedicareNo
        End Get
        Set(ByVal value As String)
            ' Trimmed the same way as HealthFundMemberID, so Nothing is stored as "" and padded
            ' input is stored without its spaces.
            SetPropertyValue(Of String)("MedicareNo", fMedicareNo, Trim(value))
        End Set
    End Property

    Private fMedicareExpiry As String
    ''' <summary>
    ''' Stored as free text, not a Date, so no date validation or conversion happens here.
    ''' </summary>
    Public Property MedicareExpiry As String
        Get
            Return fMedicareExpiry
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("MedicareExpiry", fMedicareExpiry, value)
        End Set
    End Property

    Private fSMS_Reminder As Boolean
    ''' <summary>
    ''' The three reminder flags are independent booleans, so more than one channel can be switched
    ''' on at once.
    ''' </summary>
    Public Property SMS_Reminder As Boolean
        Get
            Return fSMS_Reminder
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SMS_Reminder", fSMS_Reminder, value)
        End Set
    End Property

    Private fEmail_Reminder As Boolean
    Public Property Email_Reminder As Boolean
        Get
            Return fEmail_Reminder
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Email_Reminder", fEmail_Reminder, value)
        End Set
    End Property

    Private fPhone_Reminder As Boolean
    Public Property Phone_Reminder As Boolean
        Get
            Return fPhone_Reminder
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Phone_Reminder", fPhone_Reminder, value)
        End Set
    End Property

    Private fClientTitleGUID As Guid
    Public Property ClientTitleGUID As Guid
        Get
            Return fClientTitleGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ClientTitleGUID", fClientTitleGUID, value)
        End Set
    End Property

    Private fPreferredPaymentTypeGUID As Guid
    ''' <summary>
    ''' AfterConstruction sets this to Guid.Empty on new objects, which stands for no preferred
    ''' payment type chosen.
    ''' </summary>
    Public Property PreferredPaymentTypeGUID As Guid
        Get
            Return fPreferredPaymentTypeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("PreferredPaymentTypeGUID", fPreferredPaymentTypeGUID, value)
        End Set
    End Property

    Private _defaultConsultationTypeGUID As Guid
    Public Property DefaultConsultationTypeGUID As Guid
        Get
            Return _defaultConsultationTypeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("DefaultConsultationTypeGUID", _defaultConsultationTypeGUID, value)
        End Set
    End Property

    Private fClientLastUpdated As DateTime
    Public Property ClientLastUpdated As DateTime
        Get
            Return fClientLastUpdated
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("ClientLastUpdated", fClientLastUpdated, value)
        End Set
    End Property

    Private fClientLastUpdatedBy As Integer
    ''' <summary>
    ''' UpdateAudit copies this value into each audit row's user ID, so it must hold the current
    ''' editor before saving. Setting it is itself queued as a change.
    ''' </summary>
    Public Property ClientLastUpdatedBy As Integer
        Get
            Return fClientLastUpdatedBy
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ClientLastUpdatedBy", fClientLastUpdatedBy, value)
        End Set
    End Property

    Private fClientCreated As DateTime
    Public Property ClientCreated As DateTime
        Get
            Return fClientCreated
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("ClientCreated", fClientCreated, value)
        End Set
    End Property

    Private fClientCreatedBy As Integer
    Public Property ClientCreatedBy As Integer
        Get
            Return fClientCreatedBy
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ClientCreatedBy", fClientCreatedBy, value)
        End Set
    End Property

    Private fDeceased As Boolean
    ''' <summary>
    ''' GetClientList filters on this column when includeInactiveClients is False, so deceased
    ''' clients are the ones treated as inactive there.
    ''' </summary>
    Public Property Deceased As Boolean
        Get
            Return fDeceased
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Deceased", fDeceased, value)
        End Set
    End Property

    Private fPrivacyFormSigned As Boolean
    Public Property PrivacyFormSigned As Boolean
        Get
            Return fPrivacyFormSigned
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("PrivacyFormSigned", fPrivacyFormSigned, value)
        End Set
    End Property

    Private fBenefitTypeGUID As Guid
    Public Property BenefitTypeGUID As Guid
        Get
            Return fBenefitTypeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("BenefitTypeGUID", fBenefitTypeGUID, value)
        End Set
    End Property

    Private fClientPractitionerID As Integer
    ''' <summary>
    ''' GetClientList matches this against a practitioner ID and also keeps rows where the column is
    ''' null.
    ''' </summary>
    Public Property ClientPractitionerID As Integer
        Get
            Return fClientPractitionerID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ClientPractitionerID", fClientPractitionerID, value)
        End Set
    End Property

    Private _ethnicityGUID As Guid
    Public Property EthnicityGUID As Guid
        Get
            Return _ethnicityGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("EthnicityGUID", _ethnicityGUID, value)
        End Set
    End Property

    <NoForeignKey, Association("Client-Contacts", GetType(Contacts))>
    Public ReadOnly Property Contacts As XPCollection(Of Contacts)
        Get
            Return GetCollection(Of Contacts)("Contacts")
        End Get
    End Property

    Private fOccupationDetails As String
    <Size(SizeAttribute.Unlimited)>
    Public Property OccupationDetails As String
        Get
            Return fOccupationDetails
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("OccupationDetails", fOccupationDetails, value)
        End Set
    End Property

    Private fAppointmentQtyOnLoad As Integer
    ''' <summary>
    ''' Added to the live attended count in AppointmentQty. New clients start at 0 via
    ''' AfterConstruction.
    ''' </summary>
    Public Property AppointmentQtyOnLoad As Integer
        Get
            Return fAppointmentQtyOnLoad
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("AppointmentQtyOnLoad", fAppointmentQtyOnLoad, value)
        End Set
    End Property

    Private _referredByClient As Guid
    ''' <summary>
    ''' Holds another client's key as a plain Guid. No association is declared, so XPO does not
    ''' resolve or check it.
    ''' </summary>
    Public Property ReferredByClient As Guid
        Get
            Return _referredByClient
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ReferredByClient", _referredByClient, value)
        End Set
    End Property

    Private fGender As String
    ''' <summary>
    ''' One character. GenderExpanded maps "M" and "F" to words, and any other stored value reads as
    ''' "Unknown".
    ''' </summary>
    <Size(1)>
    Public Property Gender As String
        Get
            Return fGender
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Gender", fGender, value)
        End Set
    End Property

    ''' <summary>
    ''' Non-persistent two-way view over Gender, so a form can bind to words while the column keeps
    ''' one letter.
    ''' </summary>
    <NonPersistent>
    Public Property GenderExpanded As String
        Get
            Select Case Gender
                Case "M" : Return "Male"
                Case "F" : Return "Female"
                Case Else : Return "Unknown"
            End Select
        End Get
        Set(value As String)
            ' Only "Male" and "Female" map to letters. Any other text, including "Unknown", sets
            ' Gender to Nothing, and that passes through Gender's setter and is audited.
            Select Case value
                Case "Male" : Gender = "M"
                Case "Female" : Gender = "F"
                Case Else : Gender = Nothing
            End Select
        End Set
    End Property

    Private fMailingList As Boolean
    Public Property MailingList As Boolean
        Get
            Return fMailingList
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MailingList", fMailingList, value)
        End Set
    End Property

    Private fClientEntryTypeID As Integer
    ''' <summary>
    ''' GetClientList filters on this value, and its clientAndThirdParty option selects the values 1
    ''' and 3.
    ''' </summary>
    Public Property ClientEntryTypeID As Integer
        Get
            Return fClientEntryTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ClientEntryTypeID", fClientEntryTypeID, value)
        End Set
    End Property

    Private fThirdPartyBillableGUID As Guid
    Public Property ThirdPartyBillableGUID As Guid
        Get
            Return fThirdPartyBillableGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ThirdPartyBillableGUID", fThirdPartyBillableGUID, value)
        End Set
    End Property


    'Class locking
    Private _locked As Boolean
    ''' <summary>
    ''' Locked, LockedByUserID and LockedDateTime are plain persisted fields. Each change to them is
    ''' queued and audited like any other property.
    ''' </summary>
    Public Property Locked As Boolean
        Get
            Return _locked
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Locked", _locked, value)
        End Set
    End Property

    Private _lockedByUserID As Integer
    Public Property LockedByUserID As Integer
        Get
            Return _lockedByUserID
        End Get
        Set(ByVal value As Integer)
            ' The type argument is inferred from the field here, with the same result as the
            ' explicit (Of Integer) form used elsewhere.
            SetPropertyValue("LockedByUserID", _lockedByUserID, value)
        End Set
    End Property

    Private _lockedDateTime As DateTime
    Public Property LockedDateTime As DateTime
        Get
            Return _lockedDateTime
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LockedDateTime", _lockedDateTime, value)
        End Set
    End Property

    Private _clientCustomText1 As String
    ''' <summary>
    ''' The custom text, check and date fields are generic stored slots. Nothing in this class gives
    ''' them meaning.
    ''' </summary>
    <Size(200)>
    Public Property ClientCustomText1 As String
        Get
            Return _clientCustomText1
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClientCustomText1", _clientCustomText1, value)
        End Set
    End Property

    Private _clientCustomText2 As String
    <Size(200)>
    Public Property ClientCustomText2 As String
        Get
            Return _clientCustomText2
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClientCustomText2", _clientCustomText2, value)
        End Set
    End Property

    Private _clientCustomCheck1 As Boolean
    Public Property ClientCustomCheck1 As Boolean
        Get
            Return _clientCustomCheck1
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck1", _clientCustomCheck1, value)
        End Set
    End Property

    Private _clientCustomCheck2 As Boolean
    Public Property ClientCustomCheck2 As Boolean
        Get
            Return _clientCustomCheck2
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck2", _clientCustomCheck2, value)
        End Set
    End Property

    Private _clientCustomCheck3 As Boolean
    Public Property ClientCustomCheck3 As Boolean
        Get
            Return _clientCustomCheck3
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck3", _clientCustomCheck3, value)
        End Set
    End Property

    Private _clientCustomCheck4 As Boolean
    Public Property ClientCustomCheck4 As Boolean
        Get
            Return _clientCustomCheck4
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck4", _clientCustomCheck4, value)
        End Set
    End Property

    Private _clientCustomCheck5 As Boolean
    Public Property ClientCustomCheck5 As Boolean
        Get
            Return _clientCustomCheck5
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck5", _clientCustomCheck5, value)
        End Set
    End Property

    Private _clientCustomDate1 As Date
    ''' <summary>
    ''' Like other Date fields here, an unset value stays at the default Date.
    ''' </summary>
    Public Property ClientCustomDate1 As Date
        Get
            Return _clientCustomDate1
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ClientCustomDate1", _clientCustomDate1, value)
        End Set
    End Property

    Private _clientCustomDate2 As Date
    Public Property ClientCustomDate2 As Date
        Get
            Return _clientCustomDate2
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ClientCustomDate2", _clientCustomDate2, value)
        End Set
    End Property

    Private _medicareReferenceNumber As Integer
    Public Property MedicareReferenceNumber As Integer
        Get
            Return _medicareReferenceNumber
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MedicareReferenceNumber", _medicareReferenceNumber, value)
        End Set
    End Property

    Private _medicareDetailsLastVerifiedDate As Date
    Public Property MedicareDetailsLastVerifiedDate As Date
        Get
            Return _medicareDetailsLastVerifiedDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("MedicareDetailsLastVerifiedDate", _medicareDetailsLastVerifiedDate, value)
        End Set
    End Property

    Private _friendlyClientID As String
    <Size(20)>
    Public Property FriendlyClientID As String
        Get
            Return _friendlyClientID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("FriendlyClientID", _friendlyClientID, value)
        End Set
    End Property

    ''' <summary>
    ''' Gives the same "Last, First" text as ClientLastFirstName.
    ''' </summary>
    Public ReadOnly Property FullName As String
        Get
            Return String.Format("{0}, {1}", LastName, FirstName)
        End Get
    End Property

    ' Version 4.6
    Private _preferredName As String
    ''' <summary>
    ''' PreferredName, RedFlag, RedFlagNote and the language and heritage fields below are ordinary
    ''' audited columns with the sizes shown.
    ''' </summary>
    <Size(50)>
    Public Property PreferredName As String
        Get
            Return _preferredName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PreferredName", _preferredName, value)
        End Set
    End Property

    Private _redFlag As Boolean
    Public Property RedFlag As Boolean
        Get
            Return _redFlag
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("RedFlag", _redFlag, value)
        End Set
    End Property

    Private _redFlagNote As String
    ''' <summary>
    ''' Column limited to 600 characters.
    ''' </summary>
    <Size(600)>
    Public Property RedFlagNote As String
        Get
            Return _redFlagNote
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("RedFlagNote", _redFlagNote, value)
        End Set
    End Property

    Private _lang_at_home As String
    <Size(20)>
    Public Property lang_at_home As String
        Get
            Return _lang_at_home
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("lang_at_home", _lang_at_home, value)
        End Set
    End Property

    Private _lang_other As String
    <Size(100)>
    Public Property lang_other As String
        Get
            Return _lang_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("lang_other", _lang_other, value)
        End Set
    End Property

    Private _eng_level As String
    <Size(20)>
    Public Property eng_level As String
        Get
            Return _eng_level
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("eng_level", _eng_level, value)
        End Set
    End Property

    Private _aboriginal As String
    <Size(10)>
    Public Property aboriginal As String
        Get
            Return _aboriginal
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("aboriginal", _aboriginal, value)
        End Set
    End Property

    Private _torres_si As String
    <Size(10)>
    Public Property torres_si As String
        Get
            Return _torres_si
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("torres_si", _torres_si, value)
        End Set
    End Property


    ''' <summary>
    ''' Backing field for the shared Fields instance, created on first use.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Shadows hides the base class's Fields, so Client.Fields returns this richer FieldsClass with
    ''' one operand per Client property.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            ' Creates the instance on the first read and returns the same one afterwards.
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Typed criteria builder: each property returns an OperandProperty naming the matching Client
    ''' member, so queries refer to members by property instead of by hand-typed strings.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass

        ''' <summary>
        ''' The parameterless form gives unprefixed names, for example FirstName becomes
        ''' "FirstName".
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The prefixed form is for reaching Client through a reference. Constructed with "Client",
        ''' GetNestedName turns FirstName into "Client.FirstName".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each getter builds a new operand on every call, so the results can be combined into
        ''' criteria without shared state.
        ''' </summary>
        Public ReadOnly Property ClientFirstLastName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientFirstLastName"))
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientLastFirstName"))
            End Get
        End Property

        ''' <summary>
        ''' Names the calculated AppointmentsAttended property, which has no stored column of its
        ''' own.
        ''' </summary>
        Public ReadOnly Property AppointmentsAttended() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentsAttended"))
            End Get
        End Property

        Public ReadOnly Property AppointmentQty() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentQty"))
            End Get
        End Property

        Public ReadOnly Property FirstAppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("FirstAppointmentDate"))
            End Get
        End Property

        Public ReadOnly Property LastAppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("LastAppointmentDate"))
            End Get
        End Property

        Public ReadOnly Property DOBYear() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DOBYear"))
            End Get
        End Property

        Public ReadOnly Property DOBMonth() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DOBMonth"))
            End Get
        End Property

        Public ReadOnly Property DOBDay() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DOBDay"))
            End Get
        End Property

        Public ReadOnly Property ClientAccess() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientAccess"))
            End Get
        End Property

        ''' <summary>
        ''' ClientAge is calculated in code from DateOfBirth, so this operand names a property
        ''' without a stored column.
        ''' </summary>
        Public ReadOnly Property ClientAge() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientAge"))
            End Get
        End Property

        Public ReadOnly Property Emails() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Emails"))
            End Get
        End Property

        Public ReadOnly Property ClientSupplements() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientSupplements"))
            End Get
        End Property

        ''' <summary>
        ''' PhoneNumbers is marked NonPersistent, so no column backs this operand either.
        ''' </summary>
        Public ReadOnly Property PhoneNumbers() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PhoneNumbers"))
            End Get
        End Property

        Public ReadOnly Property Addresses() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Addresses"))
            End Get
        End Property

        Public ReadOnly Property Phones() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Phones"))
            End Get
        End Property

        Public ReadOnly Property Referrals() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Referrals"))
            End Get
        End Property

        ''' <summary>
        ''' Operands for collection properties name the association and can be used inside aggregate
        ''' criteria over related rows.
        ''' </summary>
        Public ReadOnly Property Appointments() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Appointments"))
            End Get
        End Property

        Public ReadOnly Property GeneralLedger() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GeneralLedger"))
            End Get
        End Property

        Public ReadOnly Property Task() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Task"))
            End Get
        End Property

        Public ReadOnly Property FirstName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("FirstName"))
            End Get
        End Property

        Public ReadOnly Property LastName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("LastName"))
            End Get
        End Property

        Public ReadOnly Property DateOfBirth() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DateOfBirth"))
            End Get
        End Property

        Public ReadOnly Property Notes() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Notes"))
            End Get
        End Property

        Public ReadOnly Property OccupationGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("OccupationGUID"))
            End Get
        End Property

        Public ReadOnly Property MaritalStatusGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MaritalStatusGUID"))
            End Get
        End Property

        Public ReadOnly Property HealthFundGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("HealthFundGUID"))
            End Get
        End Property

        Public ReadOnly Property HealthFundMemberID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("HealthFundMemberID"))
            End Get
        End Property

        Public ReadOnly Property MedicareNo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MedicareNo"))
            End Get
        End Property

        Public ReadOnly Property MedicareExpiry() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MedicareExpiry"))
            End Get
        End Property

        Public ReadOnly Property SMS_Reminder() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SMS_Reminder"))
            End Get
        End Property

        Public ReadOnly Property Email_Reminder() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Email_Reminder"))
            End Get
        End Property

        Public ReadOnly Property Phone_Reminder() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Phone_Reminder"))
            End Get
        End Property

        Public ReadOnly Property ClientTitleGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientTitleGUID"))
            End Get
        End Property

        Public ReadOnly Property PreferredPaymentTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PreferredPaymentTypeGUID"))
            End Get
        End Property

        Public ReadOnly Property DefaultConsultationTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DefaultConsultationTypeGUID"))
            End Get
        End Property

        Public ReadOnly Property ClientLastUpdated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientLastUpdated"))
            End Get
        End Property

        Public ReadOnly Property ClientLastUpdatedBy() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientLastUpdatedBy"))
            End Get
        End Property

        Public ReadOnly Property ClientCreated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCreated"))
            End Get
        End Property

        Public ReadOnly Property ClientCreatedBy() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCreatedBy"))
            End Get
        End Property

        Public ReadOnly Property Deceased() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Deceased"))
            End Get
        End Property

        Public ReadOnly Property PrivacyFormSigned() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PrivacyFormSigned"))
            End Get
        End Property

        Public ReadOnly Property BenefitTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("BenefitTypeGUID"))
            End Get
        End Property

        Public ReadOnly Property ClientPractitionerID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientPractitionerID"))
            End Get
        End Property

        Public ReadOnly Property EthnicityGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("EthnicityGUID"))
            End Get
        End Property

        Public ReadOnly Property Contacts() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Contacts"))
            End Get
        End Property

        Public ReadOnly Property OccupationDetails() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("OccupationDetails"))
            End Get
        End Property

        Public ReadOnly Property AppointmentQtyOnLoad() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentQtyOnLoad"))
            End Get
        End Property

        ''' <summary>
        ''' Operand for the generated Guid key.
        ''' </summary>
        Public ReadOnly Property ClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientGUID"))
            End Get
        End Property

        Public ReadOnly Property Gender() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Gender"))
            End Get
        End Property

        ''' <summary>
        ''' GenderExpanded is NonPersistent, so this operand names text built from Gender rather
        ''' than a stored column.
        ''' </summary>
        Public ReadOnly Property GenderExpanded() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GenderExpanded"))
            End Get
        End Property

        Public ReadOnly Property MailingList() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MailingList"))
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientEntryTypeID"))
            End Get
        End Property

        Public ReadOnly Property ThirdPartyBillableGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ThirdPartyBillableGUID"))
            End Get
        End Property

        Public ReadOnly Property Locked() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Locked"))
            End Get
        End Property

        Public ReadOnly Property LockedByUserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("LockedByUserID"))
            End Get
        End Property

        Public ReadOnly Property LockedDateTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("LockedDateTime"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomText1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomText1"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomText2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomText2"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomCheck1"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomCheck2"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck3() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomCheck3"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck4() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomCheck4"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck5() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomCheck5"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomDate1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomDate1"))
            End Get
        End Property

        Public ReadOnly Property ClientCustomDate2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientCustomDate2"))
            End Get
        End Property

        Public ReadOnly Property MedicareReferenceNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MedicareReferenceNumber"))
            End Get
        End Property

        Public ReadOnly Property MedicareDetailsLastVerifiedDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MedicareDetailsLastVerifiedDate"))
            End Get
        End Property

        Public ReadOnly Property FriendlyClientID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("FriendlyClientID"))
            End Get
        End Property

        ''' <summary>
        ''' FullName is calculated from LastName and FirstName and has no column of its own.
        ''' </summary>
        Public ReadOnly Property FullName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("FullName"))
            End Get
        End Property

        Public ReadOnly Property PreferredName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PreferredName"))
            End Get
        End Property

        Public ReadOnly Property RedFlag() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("RedFlag"))
            End Get
        End Property

        Public ReadOnly Property RedFlagNote() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("RedFlagNote"))
            End Get
        End Property

        Public ReadOnly Property lang_at_home() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("lang_at_home"))
            End Get
        End Property

        Public ReadOnly Property lang_other() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("lang_other"))
            End Get
        End Property

        Public ReadOnly Property eng_level() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("eng_level"))
            End Get
        End Property

        Public ReadOnly Property aboriginal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("aboriginal"))
            End Get
        End Property

        ''' <summary>
        ''' The operand names must match the property names exactly, including the lower-case ones
        ''' here, because GetNestedName only prefixes the string it is given.
        ''' </summary>
        Public ReadOnly Property torres_si() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("torres_si"))
            End Get
        End Property
    End Class

End Class
End Namespace
