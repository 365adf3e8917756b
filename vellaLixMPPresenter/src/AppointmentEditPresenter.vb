' Edits a scheduler appointment for an IAppointmentEdit view by extending the DevExpress
' appointment form controller with the application's own custom fields. Each custom field has a
' public property over the edited copy and a private Source twin over the original appointment.
' IsAppointmentChanged compares these pairs, and ApplyCustomFieldsValues copies the edited side
' back onto the original. Reminder flags live instead on a separate AppointmentReminder XPO object
' in its own unit of work, which is created for new appointments, fetched by key otherwise, and
' later linked through SetAppointmentReminderGUID. The remaining methods load lookup data for the
' form and switch a client's current referral.
Imports System
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.Xml
Imports DevExpress.Xpo

''' <summary>
''' Presenter between the appointment edit view and the scheduler's appointment objects. Every
''' custom-field property reads or writes the base controller's EditedAppointmentCopy or
''' SourceAppointment, so it only works once the base constructor has run.
''' </summary>
<Serializable()> _
Public Class AppointmentEditPresenter
    Inherits AppointmentFormController

#Region "Class Variables"
    ''' <summary>
    ''' The view this presenter serves. It supplies the user ID, status default, reminder
    ''' checkboxes, the practitioner schedule and the invalid-time prompt.
    ''' </summary>
    Private _view As IAppointmentEdit
    ''' <summary>
    ''' Reminder record behind the Email, SMS and Phone reminder properties. It belongs to
    ''' AppointmentReminderUOW, so changes to it are not tracked by the scheduler's custom fields.
    ''' </summary>
    Private _aptReminder As Data.AppointmentReminder
    ''' <summary>
    ''' Reused by GetClients, which clears and refills this one instance on each call.
    ''' </summary>
    Private dsClients As New MPBF.dpClientListDataSet
    Private daClients As MPBF.IdpClientListDataAdapter = MPBF.DataAdapterFactory.GetdpClientListDataAdapter
    Private dsClientReferrals As New MPBF.dpClientReferralsDataSet
    Private daClientReferrals As MPBF.IdpClientReferralsDataAdapter = MPBF.DataAdapterFactory.GetdpClientReferralsDataAdapter
    ''' <summary>
    ''' Unit of work shared with callers so their consultation-type edits can be committed together.
    ''' </summary>
    Public Property ClientConsultationTypeUOW As UnitOfWork
    ''' <summary>
    ''' Owns _aptReminder; the reminder is created or loaded in this unit of work, so it must be
    ''' committed through it.
    ''' </summary>
    Public Property AppointmentReminderUOW As UnitOfWork
    ''' <summary>
    ''' Backing fields for Deceased and CaseClosed, which are filled by GetClientPrefs.
    ''' </summary>
    Private _Deceased As Boolean
    Private _CaseClosed As Boolean
#End Region

    ''' <summary>
    ''' AppointmentGUID is used only for an existing appointment, as the key to load its reminder;
    ''' for a new appointment it is ignored and a fresh reminder is created.
    ''' </summary>
    Public Sub New(ByVal view As IAppointmentEdit, AppointmentGUID As Guid)
        ' The base controller must be built first, because it provides IsNewAppointment and the
        ' edited copy that the default-setting properties below write into.
        MyBase.New(view.schedular, view.apt)
        ClientConsultationTypeUOW = New UnitOfWork
        AppointmentReminderUOW = New UnitOfWork
        ' Assigned before the new-appointment branch, because that branch reads UserID and
        ' StatusIDDefault from the view.
        _view = view
        ' A new appointment gets a creation time and creator, type ID 1 and the view's default
        ' status, all written as custom fields on the edited copy.
        If IsNewAppointment Then
            AppointmentCreated = DateTime.Now
            AppointmentCreatedBy = _view.UserID
            AppointmentTypeID = 1
            StatusId = _view.StatusIDDefault
            _aptReminder = New Data.AppointmentReminder(AppointmentReminderUOW)
        Else
            ' The reminder shares the appointment's key, so it is looked up by the appointment
            ' GUID.
            _aptReminder = AppointmentReminderUOW.GetObjectByKey(Of Data.AppointmentReminder)(AppointmentGUID)
        End If
    End Sub

    ''' <summary>
    ''' Reports a change if the base controller sees one, or if the recurrence or any custom field
    ''' below differs between source and edited copy. Because the Guid getters turn Nothing, DBNull
    ''' and Guid.Empty into Guid.Empty, those three states compare equal. Reminder flags on
    ''' _aptReminder are not part of this check.
    ''' </summary>
    Public Overrides Function IsAppointmentChanged() As Boolean
        ' The base comparison covers the standard appointment fields, so only the custom ones are
        ' listed after it.
        If MyBase.IsAppointmentChanged Then Return True
        ' Recurrence is compared by its serialized pattern, so a distinct RecurrenceInfo object
        ' with the same pattern does not count as a change.
        Return Not IsSameRecurrence(SourceRecurrenceInfo, RecurrenceInfo) _
        Or SourceClientGUID <> ClientGUID _
        Or SourceReminderSent <> ReminderSent _
        Or SourceClientHasArrived <> ClientHasArrived _
        Or SourceAppointmentCreated <> AppointmentCreated _
        Or SourceAppointmentCancelled <> AppointmentCancelled _
        Or SourceAppointmentCreatedBy <> AppointmentCreatedBy _
        Or SourceAppointmentConfirmationLetter <> AppointmentConfirmationLetter _
        Or SourceAppointmentConfirmationLetterDate <> AppointmentConfirmationLetterDate _
        Or SourceAppointmentConfirmationLetterSent <> AppointmentConfirmationLetterSent _
        Or SourceAppointmentNotes <> AppointmentNotes _
        Or SourceItemGUID <> ItemGUID _
        Or SourceAppointmentTypeID <> AppointmentTypeID _
        Or SourceCancellationReasonGUID <> CancellationReasonGUID _
        Or SourceAppointmentReferralGUID <> AppointmentReferralGUID _
        Or SourceAppointmentInvoiced <> AppointmentInvoiced _
        Or SourceAppointmentGLGUID <> AppointmentGLGUID
    End Function

    ''' <summary>
    ''' Two Nothing values are the same recurrence and one Nothing is different. Otherwise the XML
    ''' forms are compared as text, e.g. two separately built weekly patterns with identical
    ''' settings give the same XML and count as unchanged.
    ''' </summary>
    Private Shared Function IsSameRecurrence(a As RecurrenceInfo, b As RecurrenceInfo) As Boolean
        If a Is Nothing OrElse b Is Nothing Then Return a Is b
        Return a.ToXml() = b.ToXml()
    End Function

    ''' <summary>
    ''' Base controller hook that writes each custom field from the edited copy onto
    ''' SourceAppointment through the Source setters. Guid fields equal to Guid.Empty are therefore
    ''' stored as Nothing on the source.
    ''' </summary>
    Protected Overrides Sub ApplyCustomFieldsValues()
        SourceClientGUID = ClientGUID
        SourceAppointmentConfirmationLetterSent = AppointmentConfirmationLetterSent
        SourceReminderSent = ReminderSent
        SourceClientHasArrived = ClientHasArrived
        SourceAppointmentCreated = AppointmentCreated
        SourceAppointmentCancelled = AppointmentCancelled
        SourceCancellationReasonGUID = CancellationReasonGUID
        SourceAppointmentCreatedBy = AppointmentCreatedBy
        SourceAppointmentConfirmationLetter = AppointmentConfirmationLetter
        SourceAppointmentConfirmationLetterDate = AppointmentConfirmationLetterDate
        SourceAppointmentNotes = AppointmentNotes
        SourceItemGUID = ItemGUID
        SourceAppointmentTypeID = AppointmentTypeID
        SourceAppointmentReferralGUID = AppointmentReferralGUID
        SourceAppointmentGLGUID = AppointmentGLGUID
        SourceAppointmentInvoiced = AppointmentInvoiced
    End Sub

#Region "Client Preferences"

    ''' <summary>
    ''' Does nothing until a client is chosen. Otherwise it pushes the client's reminder preferences
    ''' into the view's checkboxes and records the Deceased and CaseClosed flags for the view to
    ''' read.
    ''' </summary>
    Public Sub GetClientPrefs()
        If ClientGUID = Guid.Empty Then Exit Sub
        Dim clientPrefs As New uGetClientPreferences(ClientGUID)
        _view.EmailReminder = clientPrefs.EMailReminder
        _view.SMSReminder = clientPrefs.SMSReminder
        _view.PhoneReminder = clientPrefs.PhoneReminder
        Deceased = clientPrefs.Deceased
        CaseClosed = clientPrefs.CaseClosed
    End Sub

    ''' <summary>
    ''' Returns the same dataset instance every time. Clearing first stops a refill from adding rows
    ''' on top of the previous load, and callers bound to the old result see the new rows.
    ''' </summary>
    Public Function GetClients() As MPBF.dpClientListDataSet
        dsClients.Clear()
        ' Whether inactive clients are listed comes from the licence configuration.
        daClients.Fill(dsClients, 0, 0, MPLicense.Config.IncludeInactiveClientsInClientList, False)
        Return dsClients
    End Function

    ''' <summary>
    ''' Returns Nothing when no client is selected. Otherwise it returns an XPDataView of that
    ''' client's referrals, each joined to the client row and, through a LEFT JOIN, to its referrer,
    ''' so referrals without a referrer still appear with empty referrer columns.
    ''' </summary>
    Public Function GetReferrals() As XPDataView
        If ClientGUID = Guid.Empty Then Exit Function
        ' The {0} placeholder is filled with the client Guid's text form, quoted as a string
        ' literal in the WHERE clause.
        Dim sSql As String = "SELECT TM1.[ReferralGUID], TM1.[ClientGUID], TM1.[ReferralDate], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[IsCurrentReferral], TM1.[ReferrerGUID], T2.[FriendlyClientID], T2.[PreferredName], T3.[ReferrerFirstName] + ' ' + T3.[ReferrerLastName] AS ReferrerFullName, T3.ReferrerProviderID FROM (([Referral] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = TM1.[ReferrerGUID]) WHERE TM1.ClientGUID = '{0}'"
        Dim tmpView As New DevExpress.Xpo.XPDataView()
        Dim uow As New UnitOfWork
        ' ExecuteQueryWithMetadata yields two result sets: the first describes the columns and the
        ' second holds the data rows. The unit of work can be disposed right after, because the
        ' results are already in memory.
        Dim results As DevExpress.Xpo.DB.SelectedData = uow.ExecuteQueryWithMetadata(String.Format(sSql, ClientGUID.ToString))
        uow.Dispose()
        ' Each metadata row carries a column name at index 0 and a DBColumnType name at index 2.
        ' Parsing that name to the enum and mapping it to a .NET type defines one typed property
        ' on the view per column.
        For Each row As DevExpress.Xpo.DB.SelectStatementResultRow In results.ResultSet(0).Rows
            tmpView.AddProperty(row.Values(0), DevExpress.Xpo.DB.DBColumn.GetType(DirectCast([Enum].Parse(GetType(DevExpress.Xpo.DB.DBColumnType), row.Values(2)), DevExpress.Xpo.DB.DBColumnType)))
        Next row
        ' Data rows are loaded only after every property exists, so each value lines up with the
        ' column defined in the same position.
        tmpView.LoadData(New DevExpress.Xpo.DB.SelectedData(results.ResultSet(1)))
        Return tmpView
    End Function

#End Region

#Region "Reference Functions"
    ''' <summary>
    ''' Shared lookups like this one build a fresh dataset on every call, so results are never
    ''' shared between callers.
    ''' </summary>
    Public Shared Function GetUsers() As MPBF.dpUserListDataSet
        Dim ds As New MPBF.dpUserListDataSet
        Dim da As MPBF.IdpUserListDataAdapter = MPBF.DataAdapterFactory.GetdpUserListDataAdapter
        da.Fill(ds, False)
        Return ds
    End Function

    Public Shared Function GetCancellationReasons() As MPBF.CancellationReasonDataSet
        Dim ds As New MPBF.CancellationReasonDataSet
        Dim da As MPBF.ICancellationReasonDataAdapter = MPBF.DataAdapterFactory.GetCancellationReasonDataAdapter
        da.Fill(ds)
        Return ds
    End Function


    ''' <summary>
    ''' Lists the calendars available to the view's current user. The reader is disposed once the
    ''' DataTable has copied its rows.
    ''' </summary>
    Public Function GetPractitioners() As vwAvailableCalendars_NewApptDataSet
        Dim ds As New vwAvailableCalendars_NewApptDataSet
        Dim dr As MPBF.IvwAvailableCalendarsDataReader = MPBF.DataReaderFactory.GetvwAvailableCalendarsDataReader
        Dim r As IDataReader = dr.OpenByUserID(_view.UserID)
        ds.vwAvailableCalendars_NewAppt.Load(r)
        r.Dispose()
        Return ds
    End Function

    Public Shared Function GetConsultationItems() As MPBF.dpConsultationItemsDataSet
        Dim ds As New MPBF.dpConsultationItemsDataSet
        Dim da As MPBF.IdpConsultationItemsDataAdapter = MPBF.DataAdapterFactory.GetdpConsultationItemsDataAdapter
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>
    ''' Set by GetClientPrefs from the selected client's preferences. It is only stored here and not
    ''' enforced by this class.
    ''' </summary>
    Public Property Deceased As Boolean
        Get
            Return _Deceased
        End Get
        Set(ByVal value As Boolean)
            _Deceased = value
        End Set
    End Property

    Public Property CaseClosed As Boolean
        Get
            Return _CaseClosed
        End Get
        Set(ByVal value As Boolean)
            _CaseClosed = value
        End Set
    End Property
#End Region

#Region "CustomFields"

#Region "ITEMS TO CHECK ADDING TO CHECKING THAT HAVE CHANGED"

    ''' <summary>
    ''' Edited and source custom-field pairs follow. The public property reads the edited copy, and
    ''' its private Source twin reads the original for IsAppointmentChanged and
    ''' ApplyCustomFieldsValues.
    ''' </summary>
    Public Property AppointmentTypeID As Integer
        Get
            ' Depends on implicit late-bound conversion from the custom field's Object value to
            ' Integer.
            Return EditedAppointmentCopy.CustomFields("AppointmentTypeID")
        End Get
        Set(ByVal value As Integer)
            Me.EditedAppointmentCopy.CustomFields("AppointmentTypeID") = value
        End Set
    End Property
    Private Property SourceAppointmentTypeID As Integer
        Get
            Return SourceAppointment.CustomFields("AppointmentTypeID")
        End Get
        Set(ByVal value As Integer)
            Me.SourceAppointment.CustomFields("AppointmentTypeID") = value
        End Set
    End Property

    Public Property ClientGUID As Guid
        Get
            ' An unset field is Nothing and is returned as Guid.Empty, so an appointment without a
            ' client reads as Guid.Empty, which is what GetClientPrefs and GetReferrals test for.
            Dim value As Object = EditedAppointmentCopy.CustomFields("ClientGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            Me.EditedAppointmentCopy.CustomFields("ClientGUID") = value
        End Set
    End Property
    Private Property SourceClientGUID As Guid
        Get
            Dim value As Object = SourceAppointment.CustomFields("ClientGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            Me.SourceAppointment.CustomFields("ClientGUID") = value
        End Set
    End Property

    ''' <summary>
    ''' Reads Nothing, DBNull and Guid.Empty all as Guid.Empty. The setter stores Guid.Empty as
    ''' Nothing, so clearing the referral and never setting it leave the field in the same state.
    ''' </summary>
    Public Property AppointmentReferralGUID As Guid
        Get
            If EditedAppointmentCopy.CustomFields("AppointmentReferralGUID") Is Nothing OrElse IsDBNull(EditedAppointmentCopy.CustomFields("AppointmentReferralGUID")) OrElse Guid.Empty.Equals(EditedAppointmentCopy.CustomFields("AppointmentReferralGUID")) Then Return Nothing
            Dim value As Object = EditedAppointmentCopy.CustomFields("AppointmentReferralGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            If Guid.Empty.Equals(value) Then
                Me.EditedAppointmentCopy.CustomFields("AppointmentReferralGUID") = Nothing
            Else
                Me.EditedAppointmentCopy.CustomFields("AppointmentReferralGUID") = value
            End If

        End Set
    End Property
    Private Property SourceAppointmentReferralGUID As Guid
        Get
            If SourceAppointment.CustomFields("AppointmentReferralGUID") Is Nothing OrElse IsDBNull(SourceAppointment.CustomFields("AppointmentReferralGUID")) OrElse Guid.Empty.Equals(SourceAppointment.CustomFields("AppointmentReferralGUID")) Then Return Nothing
            Dim value As Object = SourceAppointment.CustomFields("AppointmentReferralGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            If Guid.Empty.Equals(value) Then
                Me.SourceAppointment.CustomFields("AppointmentReferralGUID") = Nothing
            Else
                Me.SourceAppointment.CustomFields("AppointmentReferralGUID") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reminder flags are passed straight through to _aptReminder and never touch the appointment's
    ''' custom fields, so they are saved only through AppointmentReminderUOW.
    ''' </summary>
    Public Property EmailReminder As Boolean
        Get
            Return _aptReminder.AppointmentEmailReminder
        End Get
        Set(ByVal value As Boolean)
            _aptReminder.AppointmentEmailReminder = value
        End Set
    End Property

    Public Property EmailReminderSent As Boolean
        Get
            Return _aptReminder.AppointmentEmailReminderSent
        End Get
        Set(ByVal value As Boolean)
            _aptReminder.AppointmentEmailReminderSent = value
        End Set
    End Property

    Public Property PhoneReminder As Boolean
        Get
            Return _aptReminder.AppointmentPhoneReminder
        End Get
        Set(ByVal value As Boolean)
            _aptReminder.AppointmentPhoneReminder = value
        End Set
    End Property

    Public Property PhoneReminderSent As Boolean
        Get
            Return _aptReminder.AppointmentPhoneReminderSent
        End Get
        Set(ByVal value As Boolean)
            _aptReminder.AppointmentPhoneReminderSent = value
        End Set
    End Property

    Public Property AppointmentConfirmationLetter As Boolean
        Get
            Return EditedAppointmentCopy.CustomFields("AppointmentConfirmationLetter")
        End Get
        Set(ByVal value As Boolean)
            Me.EditedAppointmentCopy.CustomFields("AppointmentConfirmationLetter") = value
        End Set
    End Property
    Private Property SourceAppointmentConfirmationLetter As Boolean
        Get
            Return SourceAppointment.CustomFields("AppointmentConfirmationLetter")
        End Get
        Set(ByVal value As Boolean)
            Me.SourceAppointment.CustomFields("AppointmentConfirmationLetter") = value
        End Set
    End Property

    Public Property SMSReminder As Boolean
        Get
            Return _aptReminder.AppointmentSMSReminder
        End Get
        Set(ByVal value As Boolean)
            _aptReminder.AppointmentSMSReminder = value
        End Set
    End Property

    Public Property SMSReminderSent As Boolean
        Get
            Return _aptReminder.AppointmentSMSReminderSent
        End Get
        Set(ByVal value As Boolean)
            _aptReminder.AppointmentSMSReminderSent = value
        End Set
    End Property

    Public Property AppointmentConfirmationLetterSent As Boolean
        Get
            Return EditedAppointmentCopy.CustomFields("AppointmentConfirmationLetterSent")
        End Get
        Set(ByVal value As Boolean)
            Me.EditedAppointmentCopy.CustomFields("AppointmentConfirmationLetterSent") = value
        End Set
    End Property
    Private Property SourceAppointmentConfirmationLetterSent As Boolean
        Get
            Return SourceAppointment.CustomFields("AppointmentConfirmationLetterSent")
        End Get
        Set(ByVal value As Boolean)
            Me.SourceAppointment.CustomFields("AppointmentConfirmationLetterSent") = value
        End Set
    End Property

    ''' <summary>
    ''' A DBNull date is returned as Nothing, which becomes Date's default value (midnight on the
    ''' minimum date), so an unset letter date reads as that minimum and not as an error.
    ''' </summary>
    Public Property AppointmentConfirmationLetterDate As Date
        Get
            If IsDBNull(EditedAppointmentCopy.CustomFields("AppointmentConfirmationLetterDate")) Then Return Nothing
            Return CDate(EditedAppointmentCopy.CustomFields("AppointmentConfirmationLetterDate"))
        End Get
        Set(ByVal value As Date)
            Me.EditedAppointmentCopy.CustomFields("AppointmentConfirmationLetterDate") = value
        End Set
    End Property
    Private Property SourceAppointmentConfirmationLetterDate As Date
        Get
            If IsDBNull(SourceAppointment.CustomFields("AppointmentConfirmationLetterDate")) Then Return Nothing
            Return CDate(SourceAppointment.CustomFields("AppointmentConfirmationLetterDate"))
        End Get
        Set(ByVal value As Date)
            Me.SourceAppointment.CustomFields("AppointmentConfirmationLetterDate") = value
        End Set
    End Property

    Public Property AppointmentCreated As Date
        Get
            ' CDate assumes the field always holds a date; new appointments get one in the
            ' constructor.
            Return CDate(EditedAppointmentCopy.CustomFields("AppointmentCreated"))
        End Get
        Set(ByVal value As Date)
            Me.EditedAppointmentCopy.CustomFields("AppointmentCreated") = value
        End Set
    End Property
    Private Property SourceAppointmentCreated As Date
        Get
            Return CDate(SourceAppointment.CustomFields("AppointmentCreated"))
        End Get
        Set(ByVal value As Date)
            Me.SourceAppointment.CustomFields("AppointmentCreated") = value
        End Set
    End Property

    Public Property AppointmentCreatedBy As Integer
        Get
            Return EditedAppointmentCopy.CustomFields("AppointmentCreatedBy")
        End Get
        Set(ByVal value As Integer)
            Me.EditedAppointmentCopy.CustomFields("AppointmentCreatedBy") = value
        End Set
    End Property
    Private Property SourceAppointmentCreatedBy As Integer
        Get
            Return SourceAppointment.CustomFields("AppointmentCreatedBy")
        End Get
        Set(ByVal value As Integer)
            Me.SourceAppointment.CustomFields("AppointmentCreatedBy") = value
        End Set
    End Property

    ''' <summary>
    ''' Same normalisation as AppointmentReferralGUID: Nothing, DBNull or Guid.Empty read as
    ''' Guid.Empty, and Guid.Empty is stored as Nothing.
    ''' </summary>
    Public Property CancellationReasonGUID As Guid
        Get
            If EditedAppointmentCopy.CustomFields("CancellationReasonGUID") Is Nothing OrElse IsDBNull(EditedAppointmentCopy.CustomFields("CancellationReasonGUID")) OrElse Guid.Empty.Equals(EditedAppointmentCopy.CustomFields("CancellationReasonGUID")) Then Return Nothing
            Dim value As Object = EditedAppointmentCopy.CustomFields("CancellationReasonGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            If Guid.Empty.Equals(value) Then
                Me.EditedAppointmentCopy.CustomFields("CancellationReasonGUID") = Nothing
            Else
                Me.EditedAppointmentCopy.CustomFields("CancellationReasonGUID") = value
            End If
        End Set
    End Property
    Private Property SourceCancellationReasonGUID As Guid
        Get
            ' Nothing is not tested here, but it falls through to the If below and still yields
            ' Guid.Empty, so this getter matches its edited twin.
            If IsDBNull(SourceAppointment.CustomFields("CancellationReasonGUID")) OrElse Guid.Empty.Equals(SourceAppointment.CustomFields("CancellationReasonGUID")) Then Return Nothing
            Dim value As Object = SourceAppointment.CustomFields("CancellationReasonGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            If Guid.Empty.Equals(value) Then
                Me.SourceAppointment.CustomFields("CancellationReasonGUID") = Nothing
            Else
                Me.SourceAppointment.CustomFields("CancellationReasonGUID") = value
            End If
        End Set
    End Property

    Public Property ReminderSent As Boolean
        Get
            Return EditedAppointmentCopy.CustomFields("ReminderSent")
        End Get
        Set(ByVal value As Boolean)
            Me.EditedAppointmentCopy.CustomFields("ReminderSent") = value
        End Set
    End Property
    Private Property SourceReminderSent As Boolean
        Get
            Return SourceAppointment.CustomFields("ReminderSent")
        End Get
        Set(ByVal value As Boolean)
            Me.SourceAppointment.CustomFields("ReminderSent") = value
        End Set
    End Property

    Public Property ClientHasArrived As Boolean
        Get
            Return EditedAppointmentCopy.CustomFields("ClientHasArrived")
        End Get
        Set(ByVal value As Boolean)
            Me.EditedAppointmentCopy.CustomFields("ClientHasArrived") = value
        End Set
    End Property
    Private Property SourceClientHasArrived As Boolean
        Get
            Return SourceAppointment.CustomFields("ClientHasArrived")
        End Get
        Set(ByVal value As Boolean)
            Me.SourceAppointment.CustomFields("ClientHasArrived") = value
        End Set
    End Property

    Public Property AppointmentCancelled As Boolean
        Get
            Return EditedAppointmentCopy.CustomFields("AppointmentCancelled")
        End Get
        Set(ByVal value As Boolean)
            Me.EditedAppointmentCopy.CustomFields("AppointmentCancelled") = value
        End Set
    End Property
    Private Property SourceAppointmentCancelled As Boolean
        Get
            Return SourceAppointment.CustomFields("AppointmentCancelled")
        End Get
        Set(ByVal value As Boolean)
            Me.SourceAppointment.CustomFields("AppointmentCancelled") = value
        End Set
    End Property

    ''' <summary>
    ''' DBNull is returned as Nothing, so a database null and a cleared note look the same to the
    ''' IsAppointmentChanged comparison.
    ''' </summary>
    Public Property AppointmentNotes As String
        Get
            If Not (IsDBNull(EditedAppointmentCopy.CustomFields("AppointmentNotes"))) Then Return EditedAppointmentCopy.CustomFields("AppointmentNotes")
            Return Nothing
        End Get
        Set(ByVal value As String)
            Me.EditedAppointmentCopy.CustomFields("AppointmentNotes") = value
        End Set
    End Property
    Private Property SourceAppointmentNotes As String
        Get
            If Not (IsDBNull(SourceAppointment.CustomFields("AppointmentNotes"))) Then Return SourceAppointment.CustomFields("AppointmentNotes")
            Return Nothing
        End Get
        Set(ByVal value As String)
            Me.SourceAppointment.CustomFields("AppointmentNotes") = value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same Guid.Empty and Nothing normalisation as the other optional Guid fields.
    ''' </summary>
    Public Property ItemGUID As Guid
        Get
            If EditedAppointmentCopy.CustomFields("ItemGUID") Is Nothing OrElse IsDBNull(EditedAppointmentCopy.CustomFields("ItemGUID")) OrElse Guid.Empty.Equals(EditedAppointmentCopy.CustomFields("ItemGUID")) Then Return Nothing
            Dim value As Object = EditedAppointmentCopy.CustomFields("ItemGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            If Guid.Empty.Equals(value) Then
                Me.EditedAppointmentCopy.CustomFields("ItemGUID") = Nothing
            Else
                Me.EditedAppointmentCopy.CustomFields("ItemGUID") = value
            End If
        End Set
    End Property
    Private Property SourceItemGUID As Guid
        Get
            If SourceAppointment.CustomFields("ItemGUID") Is Nothing OrElse IsDBNull(SourceAppointment.CustomFields("ItemGUID")) OrElse Guid.Empty.Equals(SourceAppointment.CustomFields("ItemGUID")) Then Return Nothing
            Dim value As Object = SourceAppointment.CustomFields("ItemGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            If Guid.Empty.Equals(value) Then
                Me.SourceAppointment.CustomFields("ItemGUID") = Nothing
            Else
                Me.SourceAppointment.CustomFields("ItemGUID") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Optional Guid field that follows the same normalisation and is compared and copied back like
    ''' the others.
    ''' </summary>
    Public Property AppointmentGLGUID As Guid
        Get
            If EditedAppointmentCopy.CustomFields("AppointmentGLGUID") Is Nothing OrElse IsDBNull(EditedAppointmentCopy.CustomFields("AppointmentGLGUID")) OrElse Guid.Empty.Equals(EditedAppointmentCopy.CustomFields("AppointmentGLGUID")) Then Return Nothing
            Dim value As Object = EditedAppointmentCopy.CustomFields("AppointmentGLGUID")
            Return If(value Is Nothing, Nothing, CType(value, Guid))
        End Get
        Set(ByVal value As Guid)
            If Guid.Empty.Equals(value) Then
                Me.EditedAppointmentCopy.CustomFields("AppointmentGLGUID") = Nothing
            Else
                Me.EditedAppointmentCopy.CustomFields("AppointmentGLGUID") = value
            End If
        End Set
    End Property
    Private Property SourceAppointmentGLGUID As Guid
        Get
            If SourceAppointment.CustomFields("AppointmentGLGUID") Is Nothing OrElse IsDBNull(SourceAppointment.CustomFields("AppointmentGLGUID")) OrElse Guid.Empty.Equals(SourceAppointment.CustomFields("AppointmentGLGUID")) Then Return Nothing
            Dim value As Object = SourceAppointment.CustomFields("AppointmentGLGUID")
            Return If(value Is Nothing, Nothing, (CType(value, Guid)))
        End Get
        Set(ByVal value As Guid)
            If Guid.Empty.Equals(value) Then
                Me.SourceAppointment.CustomFields("AppointmentGLGUID") = Nothing
            Else
                Me.SourceAppointment.CustomFields("AppointmentGLGUID") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Boolean custom field read through implicit conversion from the stored Object.
    ''' </summary>
    Public Property AppointmentInvoiced As Boolean
        Get
            Return EditedAppointmentCopy.CustomFields("AppointmentInvoiced")
        End Get
        Set(ByVal value As Boolean)
            Me.EditedAppointmentCopy.CustomFields("AppointmentInvoiced") = value
        End Set
    End Property
    Private Property SourceAppointmentInvoiced As Boolean
        Get
            Return SourceAppointment.CustomFields("AppointmentInvoiced")
        End Get
        Set(ByVal value As Boolean)
            Me.SourceAppointment.CustomFields("AppointmentInvoiced") = value
        End Set
    End Property


#End Region

#End Region

#Region "SourceAppointment (default appointment)"
    ''' <summary>
    ''' Gives direct access to the original appointment's description.
    ''' </summary>
    Public Property SourceDescription As String
        Get
            Return SourceAppointment.Description
        End Get
        Set(ByVal value As String)
            SourceAppointment.Description = value
        End Set
    End Property

    ''' <summary>
    ''' Source side of the recurrence comparison in IsAppointmentChanged.
    ''' </summary>
    Public ReadOnly Property SourceRecurrenceInfo As RecurrenceInfo
        Get
            Return SourceAppointment.RecurrenceInfo
        End Get
    End Property
#End Region

#Region "Edited Appointment"

    ''' <summary>
    ''' Edited side of the recurrence comparison in IsAppointmentChanged.
    ''' </summary>
    Public ReadOnly Property RecurrenceInfo As RecurrenceInfo
        Get
            Return EditedAppointmentCopy.RecurrenceInfo
        End Get
    End Property

#End Region

#Region "Additional Functions"

    ''' <summary>
    ''' Makes the chosen referral the client's only current one. The selected row is set True, other
    ''' rows that were True are set False, and untouched rows stay unchanged, so Update writes only
    ''' rows that changed. For example, with A current and C chosen from A, B and C, A and C are
    ''' written and B is not. A GUID matching no row clears every current flag.
    ''' </summary>
    Public Sub UpdateCurrentReferral(selectedReferralGUID As Guid)
        Dim da As MPBF.IReferralDataAdapter = MPBF.DataAdapterFactory.GetReferralDataAdapter
        Dim ds As New MPBF.ReferralDataSet
        da.FillByClientGUID(ds, Me.ClientGUID)
        Dim r As MPBF.ReferralDataSet.ReferralRow
        For Each r In ds.Referral
            If r.ReferralGUID = selectedReferralGUID Then
                r.IsCurrentReferral = True
            ElseIf r.IsCurrentReferral Then
                r.IsCurrentReferral = False
            End If
        Next
        da.Update(ds)
    End Sub

    ''' <summary>
    ''' Looks at every scheduler appointment on the same day as Start, from midnight to the next
    ''' midnight, that belongs to this appointment's resource. It succeeds as soon as the validator
    ''' accepts one of them. If none is accepted, including a day with no appointments for that
    ''' resource, the view decides through ContinueWithInvalidTime.
    ''' </summary>
    Public Function IsAppointmentTimeValid() As Boolean
        Dim timeOK As Boolean = False
        ' The scheduler stores resource IDs as Object; converting to Integer lets Equals match
        ' them against the boxed Integer on each appointment.
        Dim resId As Integer = CInt(ResourceId)
        Dim startDate As Date = Me.Start.Date
        Dim finish As Date = DateAdd(DateInterval.Day, 1, Me.Start.Date)
        Dim i As Integer = 0
        For Each apt As Appointment In _view.practitionerSchedule.GetAppointments(startDate, finish)
            If apt.ResourceId.Equals(resId) Then
                If AppointmentTimeValidator.IsAppointmentTimeValid(Me.Start, Me.End, apt.Start, apt.End) Then
                    ' Because of Exit For, i only ever ends at 0 or 1, so it works as a found
                    ' flag.
                    i = i + 1
                    Exit For
                End If

            End If
        Next
        If i = 0 Then
            timeOK = _view.ContinueWithInvalidTime()
        Else
            timeOK = True
        End If
        Return timeOK
    End Function

    ''' <summary>
    ''' Links the reminder to the appointment once the appointment's GUID is known, typically after
    ''' a new appointment gets its key. Does nothing when no reminder object exists.
    ''' </summary>
    Public Sub SetAppointmentReminderGUID(appointmentGUID As Guid)
        If IsNothing(_aptReminder) Then Exit Sub
        _aptReminder.AppointmentGUID = appointmentGUID
    End Sub

#End Region

End Class
