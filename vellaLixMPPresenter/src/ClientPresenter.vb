' Loads one client's record into an IClient view and writes edits back, using typed dataset
' adapters for the details, history, consultation, contacts and lookup tables, and XPO units of
' work for medications, medical conditions, tasks and appointments. The constructor fills every
' lookup list into the view straight away. LoadClient then sets the current client GUID, decides
' AllowedToViewClientHistoryDetails and creates the history data and units of work that the later
' save and change-check methods use, so it must run before them. LoadAppointment depends on the
' past-appointment list built by LoadClient to prefill the previous consultation. Contacts live on
' the view itself, and LoadContacts must run before the other contact methods because it creates
' their adapter.
Imports vellaLix.MPBF
Imports vellaLix.Data
Imports DevExpress.Utils
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing
Imports System.Windows
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports MPLicense
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering

''' <summary>
''' Holds one view plus the data behind it; each dataset or unit of work field is replaced by its
''' own load method rather than cleared.
''' </summary>
<Serializable()> _
Public Class ClientPresenter
    ''' <summary>
    ''' Long-lived unit of work made in the constructor; it serves the access checks and holds the
    ''' past-appointment collection, so objects in that list belong to this session.
    ''' </summary>
    Private _OtherDetailsSession As UnitOfWork
    ''' <summary>
    ''' Medications, medical conditions and tasks each get their own unit of work, so each area
    ''' commits alone; all three are recreated on every load, dropping any uncommitted changes held
    ''' by the earlier ones.
    ''' </summary>
    Private _uowClientMedicalConditions As UnitOfWork
    Private _uowClientMedications As UnitOfWork
    Private _uowClientTasks As UnitOfWork

    Private _view As IClient = Nothing

    ''' <summary>
    ''' Row 0 of this dataset is the client that SaveClient writes and DeleteClient removes.
    ''' </summary>
    Private _clientDetails As ClientDetailsDataSet
    Private _clientDetailsDA As IClientDetailsDataAdapter


    ''' <summary>
    ''' Filled only when LoadClient grants history access; otherwise it keeps whatever an earlier
    ''' load left.
    ''' </summary>
    Private _clientHistory As ClientHistoryDataSet
    Private _clientHistoryDA As IClientHistoryDataAdapter

    ''' <summary>
    ''' Created empty by the public constructor and only exposed through InvoiceDetails.
    ''' </summary>
    Private _invoiceDetails As InvoiceDetailsDataSet
    Private _invoiceDetailsDA As IInvoiceDetailsDataAdapter1

    ''' <summary>
    ''' Assigned by UpdateReminders each time it runs.
    ''' </summary>
    Private _appointments As AppointmentsDataSet
    Private _appointmentsDA As IAppointmentsDataAdapter1

    ''' <summary>
    ''' Replaced by every LoadAppointment; LoadMostRecentAppt reuses the adapter set there, so
    ''' LoadAppointment must come first.
    ''' </summary>
    Private _consultation As ConsultationDataSet
    Private _consultationDA As IConsultationDataAdapter
    ''' <summary>
    ''' Assigned only in LoadContacts, which DeleteDocumentRecord and UpdateContacts rely on.
    ''' </summary>
    Private _contactsDA As IContactsDataAdapter

    ''' <summary>
    ''' Lookup datasets rebuilt from scratch by LoadLookups and handed to the view.
    ''' </summary>
    Private _AddressTypeModel As AddressTypeDataSet
    Private _PhoneTypeModel As PhoneTypeDataSet
    Private _HealthFundModel As HealthFundDataSet
    Private _TitleModel As XPCollection(Of Titles)
    Private _PostcodeModel As PostcodeDataSet
    Private _ReferrersModel As ReferrersDataSet
    Private _UserListModel As dpUserListDataSet
    Private _PractitionerModel As dpPractitionerListDataSet
    Private _PaymentTypeModel As PaymentTypesDataSet
    ''' <summary>
    ''' Non-cancelled appointments, newest start time first; Nothing before LoadClient and whenever
    ''' history access is denied.
    ''' </summary>
    Private _ClientAppointments_Past As XPCollection(Of Appointments)
    Private _InsuranceTypeModel As InsuranceTypeDataSet
    Private _BenefitTypeModel As BenefitTypeDataSet
    Private _ReferralReasonModel As ReferralReasonDataSet
    Private _SupplementsModel As SupplementsDataSet
    Private _MedicalConditionModel As MedicalConditionsDataSet
    ''' <summary>
    ''' Consultation of the appointment just before the current one, given to the view when found.
    ''' </summary>
    Private _mostPreviousConsultation As ConsultationDataSet
    Private _medicationsModel As MedicationsDataSet
    Private _occupationsModel As OccupationsDataSet
    Private _contactTypesModel As ContactTypesDataSet
    Private _ethnicityModel As EthnicityDataSet
    Private _thirdPartyModel As dpThirdPartyBillersDataSet
    Private _maritalStatusModel As MaritalStatusDataSet

    ''' <summary>
    ''' Obtained once in Init and reused on every LoadLookups and Update call.
    ''' </summary>
    Private _AddressTypeadapter As IAddressTypeDataAdapter
    Private _PhoneTypeadapter As IPhoneTypeDataAdapter
    Private _HealthFundadapter As IHealthFundDataAdapter
    Private _Postcodeadapter As IPostcodeDataAdapter
    Private _Referrersadapter As IReferrersDataAdapter
    Private _UserListadapter As IdpUserListDataAdapter
    Private _Practitioneradapter As IdpPractitionerListDataAdapter
    Private _PaymentTypeadapter As IPaymentTypesDataAdapter
    Private _InsuranceTypeadapter As IInsuranceTypeDataAdapter
    Private _BenefitTypeadapter As IBenefitTypeDataAdapter
    Private _ReferralReasonadapter As IReferralReasonDataAdapter
    Private _Supplementsadapter As ISupplementsDataAdapter
    Private _MedicalConditionadapter As IMedicalConditionsDataAdapter
    Private _MedicationsAdapter As IMedicationsDataAdapter
    Private _occupationsAdapter As IOccupationsDataAdapter
    Private _contactTypesAdapter As IContactTypesDataAdapter
    Private _ethnicityAdapter As IEthnicityDataAdapter
    Private _thirdPartyAdapter As IdpThirdPartyBillersDataAdapter
    Private _maritalStatusAdapter As IMaritalStatusDataAdapter

    ''' <summary>
    ''' Created on first use with the _clientGUID current at that moment and kept after that.
    ''' </summary>
    Private _clientFolder As ClientFolder
    'new var to record whether user (therapist) is allowed to view appt histories of Client; logic to set this value is hosted by object
    Public AllowedToViewClientHistoryDetails As Boolean

    ''' <summary>
    ''' Set by LoadClient and used for tasks, contacts, deletes, reminders and the client folder;
    ''' GetCancellationQty and RemoveAppointmentReferralLinks read the view's ClientGUID instead.
    ''' </summary>
    Private _clientGUID As Guid
    Public Event LoadPreviousAppointment()

    ''' <summary>
    ''' Starts with empty client and invoice datasets.
    ''' </summary>
    Public Sub New(ByVal view As IClient)
        Me.New(view, New ClientDetailsDataSet, New InvoiceDetailsDataSet)
    End Sub

    'Courtesy reference for view!
    Private Sub New(ByVal view As IClient, ByVal ClientDetails As ClientDetailsDataSet, ByVal InvoiceDetails As InvoiceDetailsDataSet)
        _view = view
        _clientDetails = ClientDetails
        ' Client details and invoice adapters come from two different factories.
        _clientDetailsDA = DataAdapterFactory.GetClientDetailsDataAdapter
        _invoiceDetails = InvoiceDetails
        _invoiceDetailsDA = DataReaderFactory.GetInvoiceDetailsDataAdapter

        _OtherDetailsSession = New UnitOfWork(XpoDefault.DataLayer)

        ' Init runs last because LoadLookups pushes lists into _view, which must already be set.
        Init()
    End Sub

    ''' <summary>
    ''' Every adapter must exist before LoadLookups, which calls Fill on each one.
    ''' </summary>
    Private Sub Init()
        _AddressTypeadapter = DataAdapterFactory.GetAddressTypeDataAdapter
        _PhoneTypeadapter = DataAdapterFactory.GetPhoneTypeDataAdapter
        _HealthFundadapter = DataAdapterFactory.GetHealthFundDataAdapter
        _Postcodeadapter = DataAdapterFactory.GetPostcodeDataAdapter
        _Referrersadapter = DataAdapterFactory.GetReferrersDataAdapter
        _UserListadapter = DataAdapterFactory.GetdpUserListDataAdapter
        _Practitioneradapter = DataAdapterFactory.GetdpPractitionerListDataAdapter
        _PaymentTypeadapter = DataAdapterFactory.GetPaymentTypesDataAdapter
        _InsuranceTypeadapter = DataAdapterFactory.GetInsuranceTypeDataAdapter
        _BenefitTypeadapter = DataAdapterFactory.GetBenefitTypeDataAdapter
        _ReferralReasonadapter = DataAdapterFactory.GetReferralReasonDataAdapter
        _Supplementsadapter = DataAdapterFactory.GetSupplementsDataAdapter
        _MedicalConditionadapter = DataAdapterFactory.GetMedicalConditionsDataAdapter
        _MedicationsAdapter = DataAdapterFactory.GetMedicationsDataAdapter
        _occupationsAdapter = DataAdapterFactory.GetOccupationsDataAdapter
        _contactTypesAdapter = DataAdapterFactory.GetContactTypesDataAdapter
        _ethnicityAdapter = DataAdapterFactory.GetEthnicityDataAdapter
        _thirdPartyAdapter = DataAdapterFactory.GetdpThirdPartyBillersDataAdapter
        _maritalStatusAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter
        LoadLookups()
    End Sub

    ''' <summary>
    ''' Replacing the session affects later access checks and the next LoadClient, not the
    ''' past-appointment collection already built.
    ''' </summary>
    Public Property OtherDetailsSession() As UnitOfWork
        Get
            Return _OtherDetailsSession
        End Get
        Set(ByVal value As UnitOfWork)
            _OtherDetailsSession = value
        End Set
    End Property

    ''' <summary>
    ''' Looks the client up by GUID string and returns its ClientAccess text, or an empty string
    ''' when the client or the field is missing, so callers can always call Contains.
    ''' </summary>
    Public Function GetUserClientAccess(ByVal theClientGUID As Guid) As String
        Dim theUserClientAccess As Client = _OtherDetailsSession.FindObject(Of Client)(CriteriaOperator.Parse("ClientGUID = ?", theClientGUID.ToString))

        If theUserClientAccess Is Nothing Then Return ""
        If theUserClientAccess.ClientAccess Is Nothing Then Return ""
        Return theUserClientAccess.ClientAccess
    End Function

    ''' <summary>
    ''' An empty GUID is refused at once; otherwise the user ID wrapped in brackets is searched for
    ''' in ClientAccess. For example, user 7 with "(3)(17)" gives false, because "(7)" is not a
    ''' substring of "(17)", while "(3)(7)" gives true.
    ''' </summary>
    Public Function IsGivenAccesstoClient(ByVal theCurrentUserID As Integer, ByVal theClientGUID As Guid) As Boolean
        Dim theGuidEmpty As Guid = Guid.Empty
        If theGuidEmpty.Equals(theClientGUID) Then Return False
        If GetUserClientAccess(theClientGUID).Contains(String.Format("({0})", theCurrentUserID.ToString)) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' True when any Users row has this ID with IsAdmin set.
    ''' </summary>
    Public Function IsCurrentUserAnAdministrator(ByVal theCurrentUserID As Integer) As Boolean

        Dim theUser As Users = _OtherDetailsSession.FindObject(Of Users)(CriteriaOperator.Parse("UserID = ? AND IsAdmin = ?", theCurrentUserID, True))
        If Not theUser Is Nothing Then Return True
        Return False
    End Function

    ''' <summary>
    ''' An empty GUID gives false; otherwise the current user must match the client's
    ''' ClientPractitionerID.
    ''' </summary>
    Public Function IsCurrentPractitionerTheOwner(ByVal theCurrentUserID As Integer, ByVal theClientGUID As Guid) As Boolean
        Dim theClient As Client
        Dim theGuidEmpty As Guid = Guid.Empty
        If theGuidEmpty.Equals(theClientGUID) Then Return False
        theClient = _OtherDetailsSession.FindObject(Of Client)(CriteriaOperator.Parse("ClientGUID = ?", theClientGUID.ToString))
        If theCurrentUserID = theClient.ClientPractitionerID Then Return True
        Return False
    End Function

    ''' <summary>
    ''' An empty GUID returns at once and leaves the previous client's data in place.
    ''' </summary>
    Public Sub LoadClient(ByVal ClientGUID As Guid)

        If ClientGUID = Guid.Empty Then Exit Sub

        ' Cleared first so a denied user ends up handing Nothing to the view rather than the
        ' previous client's appointments.
        _ClientAppointments_Past = Nothing

        'App client guid
        _clientGUID = ClientGUID

        ' Fills details by GUID; the view gets Nothing for Client when no row comes back.
        _clientDetailsDA.FillByClientGUID(_clientDetails, _clientGUID)
        _view.ClientDataset = _clientDetails
        _view.Client = If(_clientDetails.Client.Rows.Count > 0, _clientDetails.Client(0), Nothing)
        ' The count query reads the view's ClientGUID, not the parameter passed here.
        _view.CancellationQty = GetCancellationQty()
        ' Runs after _clientGUID is set because the task filter looks the client up by that field.
        GetTasks()

        'sort out authorisation for viewing details about this client 
        ' essentially this means admins and the current practitioner for this client, can see client
        ' but practitioners generally can't

        If Not (_view.AllPractitionersCanViewAllClientDetails AndAlso _view.UserAccessLevel = ApplicationEnums.AccessLevels.FullAccess) Then
            ' Access is granted when the all-practitioners setting is on with full access, when no
            ' practitioner is recorded, when the user is the practitioner, an admin, or listed in
            ' ClientAccess. Only the last nested failure denies: user 5, practitioner 9, not
            ' admin, ClientAccess "(4)" jumps past the grant.
            If Not _clientDetails.Client(0).IsClientPractitionerIDNull Then
                If Not (_clientDetails.Client(0).ClientPractitionerID = _view.CurrentUserID) Then
                    If Not _view.CurrentUserIsAdmin Then
                        If Not IsGivenAccesstoClient(_view.CurrentUserID, ClientGUID) Then
                            AllowedToViewClientHistoryDetails = False
                            GoTo Line100
                        End If
                    End If
                End If
            End If
        End If
        ' Every path except the denial reaches this grant.
        AllowedToViewClientHistoryDetails = True
Line100:

        ' When access is denied, history, medications and conditions are not reloaded, and
        ' SaveClientHistoryExtendedTables checks the same flag before committing.
        If AllowedToViewClientHistoryDetails Then

            _clientHistory = New ClientHistoryDataSet
            _clientHistoryDA = DataAdapterFactory.GetClientHistoryDataAdapter
            ' A new dataset and adapter on each load, so history rows from an earlier client are
            ' not carried over.
            _clientHistoryDA.FillByClientGUID(_clientHistory, _clientGUID)
            'Every client must have a clienthistory record
            If _clientHistory.ClientHistory.Rows.Count = 0 Then
                ' The missing history row is created and written at once, so later
                ' SaveClientHistory calls update an existing record.
                Dim row As ClientHistoryDataSet.ClientHistoryRow = _clientHistory.ClientHistory.NewClientHistoryRow
                row.ClientGUID = _clientGUID
                ' A GUID is generated only when the new row has none or an empty one.
                If row.IsClientHistoryGUIDNull OrElse Guid.Empty.Equals(row.ClientHistoryGUID) = True Then row.ClientHistoryGUID = System.Guid.NewGuid
                _clientHistory.ClientHistory.AddClientHistoryRow(row)
                _clientHistoryDA.Update(_clientHistory)
            End If 'clienthistory insertion ends
            _view.ClientHistory = _clientHistory

            ' Removing an item from this collection marks it deleted because of
            ' DeleteObjectOnRemove; the deletion reaches the database on
            ' SaveClientHistoryExtendedTables.
            _uowClientMedications = New UnitOfWork(XpoDefault.DataLayer)
            Dim theClientMedications As XPCollection(Of ClientMedications) = New XPCollection(Of ClientMedications)(_uowClientMedications, CriteriaOperator.Parse("ClientGUID = '" & _clientGUID.ToString & "'"))
            theClientMedications.DeleteObjectOnRemove = True
            _view.ClientMedications = theClientMedications

            _uowClientMedicalConditions = New UnitOfWork(XpoDefault.DataLayer)
            ' Same pattern as medications, in its own unit of work.
            Dim theClientMedicalConditions As XPCollection(Of ClientMedicalConditions) = New XPCollection(Of ClientMedicalConditions)(_uowClientMedicalConditions, CriteriaOperator.Parse("ClientGUID = '" & _clientGUID.ToString & "'"))
            theClientMedicalConditions.DeleteObjectOnRemove = True
            _view.ClientMedicalConditions = theClientMedicalConditions

            ' Sorted newest first, so index 0 is the latest appointment and a higher index is an
            ' older one.
            _ClientAppointments_Past = New XPCollection(Of Appointments)(_OtherDetailsSession, _
                                                                                  CriteriaOperator.Parse("Client.ClientGUID = ? AND AppointmentCancelled = ?", _clientGUID.ToString, False), _
                                                                                  New SortProperty("AppointmentStartTime", SortingDirection.Descending))

        End If

        ' Runs on both paths; a denied user gives the view Nothing.
        _view.ClientAppointments_Past = _ClientAppointments_Past

    End Sub

    ''' <summary>
    ''' The client, practitioner list and template list are all loaded in the new unit of work,
    ''' because XPO objects referenced by a task must belong to the same session that commits it.
    ''' </summary>
    Private Sub GetTasks()

        _uowClientTasks = New UnitOfWork(XpoDefault.DataLayer)
        _view.ClientTasks = New XPCollection(Of vellaLix.Data.Task)(_uowClientTasks, CriteriaOperator.Parse("Client = ?", _uowClientTasks.GetObjectByKey(Of Client)(_clientGUID)))
        ' Only enabled users, ordered by display name.
        _view.PractitionersLookUpList = New XPCollection(Of Users)(_uowClientTasks, CriteriaOperator.Parse("[UserEnabled] = 1"), New SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
        _view.TaskTemplateLookUpList = New XPCollection(Of TaskTemplate)(_uowClientTasks)

    End Sub

    ''' <summary>
    ''' Reads the appointment GUID from the view and loads its consultation; when none exists and
    ''' the GUID is not empty, an unsaved row with a new GUID is added, which SaveConsultation later
    ''' inserts.
    ''' </summary>
    Public Sub LoadAppointment()

        Dim apptGUID As Guid = _view.AppointmentGUID

        _consultation = New ConsultationDataSet
        _consultationDA = DataAdapterFactory.GetConsultationDataAdapter
        _consultationDA.FillByAppointmentGUID(_consultation, apptGUID)

        If _consultation.Consultation.Rows.Count = 0 Then
            ' An empty appointment GUID leaves an empty consultation dataset.
            If Not Guid.Empty.Equals(apptGUID) Then
                Dim row As ConsultationDataSet.ConsultationRow = _consultation.Consultation.NewConsultationRow
                With row
                    .ConsultationGUID = System.Guid.NewGuid
                    .AppointmentGUID = apptGUID
                End With
                _consultation.Consultation.AddConsultationRow(row)
            End If
        End If
        _view.Consultation = _consultation

        ' Only full-access users get the previous appointment's consultation prefilled.
        If _view.UserAccessLevel = ApplicationEnums.AccessLevels.FullAccess Then LoadMostRecentAppt()

    End Sub

    ' Client history details can only be viewed a previous appt at a time
    ' to make it easier for therapists to capture data, the assumption is that the current data form should be pre-populated with
    ' the background details for the most recent previous appt.
    ' The client appts are sorted from last to first; the appt after the current one is the previous appt
    Private Sub LoadMostRecentAppt()

        ' Nothing before LoadClient or when history access was denied.
        If _ClientAppointments_Past Is Nothing Then Exit Sub
        Dim recordQuantity As Integer = _ClientAppointments_Past.Count

        ' A single appointment has no previous one; with zero appointments the loop does not run
        ' and the fill below uses Guid.Empty.
        If recordQuantity = 1 Then Exit Sub

        Dim _previousAppointmentGUID As Guid
        Dim _currentAppointmentGUID As Guid

        _currentAppointmentGUID = _view.AppointmentGUID

        ' The scan runs from the oldest entry forward. With [C, B, A] and current B at index 1,
        ' index 2 gives A; if the current appointment is not in the list, the previous GUID stays
        ' Guid.Empty.
        For i As Int32 = recordQuantity - 1 To 0 Step -1
            If _ClientAppointments_Past(i).AppointmentGUID = _currentAppointmentGUID Then ' this object is the current appointment

                Try
                    ' For the oldest appointment, i + 1 is past the end; if that read throws, the
                    ' method exits and the view's MostPreviousAppointment is left unchanged.
                    _previousAppointmentGUID = _ClientAppointments_Past(i + 1).AppointmentGUID

                Catch ex As Exception
                    Exit Sub
                End Try

                Exit For
            End If
        Next

        _mostPreviousConsultation = New ConsultationDataSet
        ' Uses the adapter created by LoadAppointment.
        _consultationDA.FillByAppointmentGUID(_mostPreviousConsultation, _previousAppointmentGUID)

        ' The view gets Nothing when the previous appointment has no consultation row.
        If _mostPreviousConsultation.Consultation.Rows.Count > 0 Then _view.MostPreviousAppointment = _mostPreviousConsultation Else _view.MostPreviousAppointment = Nothing

    End Sub

    ''' <summary>
    ''' Counts this client's cancelled appointments with a parameterised query and returns the count
    ''' as text; any exception yields "0".
    ''' </summary>
    Private Function GetCancellationQty() As String
        Dim cmd As System.Data.IDbCommand = MPLicense.Config.getDBCommand
        With cmd
            Try
                Dim Result As Object
                .CommandType = CommandType.Text
                .CommandText = "SELECT COUNT (AppointmentCancelled) FROM Appointments WHERE AppointmentCancelled = 1 AND ClientGUID = @ClientGUID"
                Dim theParameter As System.Data.IDbDataParameter = .CreateParameter
                theParameter.ParameterName = "@ClientGUID"
                theParameter.Value = _view.ClientGUID
                .Parameters.Add(theParameter)
                .Connection.Open()
                Result = .ExecuteScalar()
                .Connection.Close()

                ' A Nothing scalar is also reported as "0".
                If IsNothing(Result) Then Return "0" Else Return Result.ToString
            Catch ex As Exception
                Return "0"
            Finally
                ' Closes the connection when an exception left it open after Open.
                If .Connection.State <> ConnectionState.Closed Then .Connection.Close()
            End Try

        End With
    End Function

    ''' <summary>
    ''' Uses no instance state; each call returns a freshly filled dataset.
    ''' </summary>
    Shared Function GetConsultationItems() As dpConsultationItemsDataSet
        Dim dS As dpConsultationItemsDataSet = New dpConsultationItemsDataSet
        Dim dA As IdpConsultationItemsDataAdapter = DataAdapterFactory.GetdpConsultationItemsDataAdapter
        dA.Fill(dS)
        Return dS
    End Function

    ''' <summary>
    ''' The new dataset is stored in the view through the Contacts property, filled in place, then
    ''' assigned again so the view sees the filled data.
    ''' </summary>
    Public Sub LoadContacts()
        Contacts = New ContactsDataSet
        _contactsDA = DataAdapterFactory.GetContactsDataAdapter
        _contactsDA.FillByClientGUID(Contacts, _clientGUID)
        _view.Contacts = Contacts
    End Sub

    ''' <summary>
    ''' Deletes row 0 and writes it, then removes the client's Referral rows in a separate command;
    ''' any exception from the referral delete is caught and ignored, and the client deletion stays.
    ''' </summary>
    Public Sub DeleteClient()
        _clientDetails.Client(0).Delete()
        _clientDetailsDA.Update(_clientDetails)
        Try

            Using cmd As System.Data.IDbCommand = Config.getDBCommand
                With cmd
                    .CommandText = "DELETE FROM Referral WHERE ClientGUID = @ClientGUID"
                    Dim theParameter As System.Data.IDbDataParameter = .CreateParameter
                    theParameter.ParameterName = "@ClientGUID"
                    theParameter.Value = _clientGUID
                    .Parameters.Add(theParameter)
                    .Connection.Open()
                    .ExecuteNonQuery()
                    .Connection.Close()
                End With
            End Using

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Marks the contact row with this key deleted, writes the change, and hands the same dataset
    ''' back to the view.
    ''' </summary>
    Public Sub DeleteDocumentRecord(ByVal delContactGuid As Guid)
        Contacts.Contacts.FindByContactGUID(delContactGuid).Delete()
        _contactsDA.Update(Contacts)
        _view.Contacts = Contacts
    End Sub

    ''' <summary>
    ''' The folder is built lazily for the current client; this property and the other image methods
    ''' share it.
    ''' </summary>
    Public Function LoadClientImage(ByVal Online As Boolean) As Image
        'NEW 20/06/08
        If IsNothing(_clientFolder) Then _clientFolder = New ClientFolder(_clientGUID)
        Return _clientFolder.LoadClientImage(Online)
    End Function

    Public Sub DeleteClientImage(ByVal Online As Boolean)
        ' The Online argument is not passed on here.
        If IsNothing(_clientFolder) Then _clientFolder = New ClientFolder(_clientGUID)
        _clientFolder.DeleteClientImage()
    End Sub

    ''' <summary>
    ''' Builds a new tasks unit of work, so uncommitted task edits are dropped.
    ''' </summary>
    Public Sub ReloadTasks()
        GetTasks()
    End Sub

    Public Function ResizeClientImage(ByVal imgLocation As String) As String
        If IsNothing(_clientFolder) Then _clientFolder = New ClientFolder(_clientGUID)
        Return _clientFolder.ResizeClientImage(imgLocation)
    End Function

    ''' <summary>
    ''' Returns the adapter's count of rows written.
    ''' </summary>
    Public Function SaveClient() As Integer
        Return _clientDetailsDA.Update(_clientDetails)
    End Function

    ''' <summary>
    ''' The result is 0 only when the history update and the extended tables commit without
    ''' error. In every other case it is -1, including any exception.
    ''' </summary>
    Public Function SaveClientHistory() As Integer

        ' Starts at 0 and is set on every path before the label.
        Dim theResult As Integer
        Dim ClientHistoryUpdateResult As Integer = 0
        Dim IsWhatUpdateResult As Integer = 0
        Try
            ClientHistoryUpdateResult = _clientHistoryDA.Update(_clientHistory)
            ' The extended tables are committed only when the history update did not throw.
            IsWhatUpdateResult = SaveClientHistoryExtendedTables()
        Catch ex As Exception
            theResult = -1
            GoTo ExitFunctionSaveClientHistory
        End Try

        ' Update reports a row count, so the result mostly follows the extended save: counts 1 and
        ' 0 give 0, while an extended result of -1 gives -1.
        If ClientHistoryUpdateResult >= 0 AndAlso IsWhatUpdateResult = 0 Then theResult = 0 Else theResult = -1

ExitFunctionSaveClientHistory:
        Return theResult

    End Function

    ''' <summary>
    ''' Also inserts the placeholder row that LoadAppointment may have added.
    ''' </summary>
    Public Function SaveConsultation() As Integer
        Return _consultationDA.Update(_consultation)
    End Function

    ''' <summary>
    ''' True when either medical unit of work has pending saves or deletes; both must already exist
    ''' from an allowed LoadClient.
    ''' </summary>
    Public Function ClientHistoryExtendedTablesHaveChanges() As Boolean
        If _uowClientMedicalConditions.GetObjectsToSave.Count > 0 Then Return True
        If _uowClientMedicalConditions.GetObjectsToDelete.Count > 0 Then Return True
        If _uowClientMedications.GetObjectsToSave.Count > 0 Then Return True
        If _uowClientMedications.GetObjectsToDelete.Count > 0 Then Return True
        Return False
    End Function


    ''' <summary>
    ''' Reports pending task saves or deletes held by the current tasks unit of work.
    ''' </summary>
    Public Function ClientResourcesHaveChanges() As Boolean
        If _uowClientTasks.GetObjectsToSave.Count > 0 Then Return True
        If _uowClientTasks.GetObjectsToDelete.Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Medications commit first; if that throws, conditions are not committed and -1 is returned.
    ''' Without history access nothing is committed and 0 is returned.
    ''' </summary>
    Public Function SaveClientHistoryExtendedTables() As Integer
        Try
            If AllowedToViewClientHistoryDetails Then
                _uowClientMedications.CommitChanges()
                _uowClientMedicalConditions.CommitChanges()
            End If
        Catch ex As Exception
            Return -1
        End Try

        Return 0
    End Function


    ''' <summary>
    ''' Commits task changes; any exception becomes -1.
    ''' </summary>
    Public Function SaveClientTasks() As Integer
        Try
            _uowClientTasks.CommitChanges()
        Catch ex As Exception
            Return -1
        End Try
        Return 0
    End Function


#Region " Properties "

    Public ReadOnly Property ClientDetails() As ClientDetailsDataSet
        Get
            Return _clientDetails
        End Get
    End Property

    Public ReadOnly Property InvoiceDetails() As InvoiceDetailsDataSet
        Get
            Return _invoiceDetails
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Rebuilds every lookup and replaces the view's lists, so unsaved edits in those lists are
    ''' discarded.
    ''' </summary>
    Public Sub ReloadLookups()
        LoadLookups()
    End Sub

    ''' <summary>
    ''' Each call creates new datasets; titles are loaded through a new unit of work that only that
    ''' collection references.
    ''' </summary>
    Private Sub LoadLookups()

        _AddressTypeModel = New AddressTypeDataSet
        _PhoneTypeModel = New PhoneTypeDataSet
        _HealthFundModel = New HealthFundDataSet
        _TitleModel = New XPCollection(Of Titles)(New UnitOfWork(XpoDefault.DataLayer))
        _PostcodeModel = New PostcodeDataSet
        _ReferrersModel = New ReferrersDataSet
        _UserListModel = New dpUserListDataSet
        _PractitionerModel = New dpPractitionerListDataSet
        _PaymentTypeModel = New PaymentTypesDataSet
        _InsuranceTypeModel = New InsuranceTypeDataSet
        _BenefitTypeModel = New BenefitTypeDataSet
        _ReferralReasonModel = New ReferralReasonDataSet
        _SupplementsModel = New SupplementsDataSet
        _MedicalConditionModel = New MedicalConditionsDataSet
        _medicationsModel = New MedicationsDataSet
        _occupationsModel = New OccupationsDataSet
        _contactTypesModel = New ContactTypesDataSet
        _ethnicityModel = New EthnicityDataSet
        _thirdPartyModel = New dpThirdPartyBillersDataSet
        _maritalStatusModel = New MaritalStatusDataSet

        ' The two boolean arguments are passed through to the adapters as given.
        _Practitioneradapter.Fill(_PractitionerModel, True)
        _UserListadapter.Fill(_UserListModel, False)

        With _PhoneTypeadapter
            .Fill(_PhoneTypeModel)
        End With

        With _AddressTypeadapter
            .Fill(_AddressTypeModel)
        End With
        With _HealthFundadapter
            .Fill(_HealthFundModel)
        End With
        With _Postcodeadapter
            .Fill(_PostcodeModel)
        End With
        With _Referrersadapter
            .Fill(_ReferrersModel)
        End With
        With _PaymentTypeadapter
            .Fill(_PaymentTypeModel)
        End With
        With _InsuranceTypeadapter
            .Fill(_InsuranceTypeModel)
        End With
        With _ReferralReasonadapter
            .Fill(_ReferralReasonModel)
        End With
        With _BenefitTypeadapter
            .Fill(_BenefitTypeModel)
        End With
        With _Supplementsadapter
            .Fill(_SupplementsModel)
        End With
        With _MedicalConditionadapter
            .Fill(_MedicalConditionModel)
        End With
        With _MedicationsAdapter
            .Fill(_medicationsModel)
        End With
        With _occupationsAdapter
            .Fill(_occupationsModel)
        End With
        With _contactTypesAdapter
            .Fill(_contactTypesModel)
        End With
        With _ethnicityAdapter
            .Fill(_ethnicityModel)
        End With
        With _thirdPartyAdapter
            .Fill(_thirdPartyModel)
        End With
        With _maritalStatusAdapter
            .Fill(_maritalStatusModel)
        End With

        ' The view receives the lists only after every fill has finished.
        _view.HealthFundList = _HealthFundModel
        _view.PractitionerList = _PractitionerModel
        _view.UserList = _UserListModel
        _view.PhoneTypeList = _PhoneTypeModel
        _view.PostcodeList = _PostcodeModel
        _view.ReferrerList = _ReferrersModel
        _view.AddressTypeList = _AddressTypeModel
        _view.PaymentTypeList = _PaymentTypeModel
        _view.TitleList = _TitleModel
        _view.InsuranceTypeList = _InsuranceTypeModel
        _view.ReferralReasonList = _ReferralReasonModel
        _view.BenefitTypeList = _BenefitTypeModel
        _view.MedicalConditionList = _MedicalConditionModel
        _view.SupplementList = _SupplementsModel
        _view.MedicationsList = _medicationsModel
        _view.OccupationsList = _occupationsModel
        _view.ContactTypesList = _contactTypesModel
        _view.EthnicityList = _ethnicityModel
        _view.ThirdPartyList = _thirdPartyModel
        _view.MaritalStatusList = _maritalStatusModel

    End Sub

    ''' <summary>
    ''' Each Update method writes the dataset the view currently holds, which after LoadLookups is
    ''' the same object as the presenter's model.
    ''' </summary>
    Public Sub UpdateBenefitTypes()
        _BenefitTypeadapter.Update(_view.BenefitTypeList)
    End Sub

    Public Sub UpdateHealthFunds()
        _HealthFundadapter.Update(_view.HealthFundList)
    End Sub

    Public Sub UpdateOccupations()
        _occupationsAdapter.Update(_view.OccupationsList)
    End Sub

    Public Sub UpdatePaymentTypes()
        _PaymentTypeadapter.Update(_view.PaymentTypeList)
    End Sub


    Public Sub UpdateReferralReasons()
        _ReferralReasonadapter.Update(_view.ReferralReasonList)
    End Sub

    Public Sub UpdateMedications()
        _MedicationsAdapter.Update(_view.MedicationsList)
    End Sub

    Public Sub UpdateMedicalConditions()
        _MedicalConditionadapter.Update(_view.MedicalConditionList)
    End Sub

    Public Sub UpdateSupplements()
        _Supplementsadapter.Update(_view.SupplementList)
    End Sub

    Public Sub UpdateInsuranceTypes()
        _InsuranceTypeadapter.Update(_view.InsuranceTypeList)
    End Sub

    Public Sub UpdateEthnicity()
        _ethnicityAdapter.Update(_view.EthnicityList)
    End Sub

    ''' <summary>
    ''' Unlike the other Update methods, this one reloads referrers from the database instead of
    ''' writing them.
    ''' </summary>
    Public Sub UpdateReferrers()
        _ReferrersModel = New ReferrersDataSet
        _Referrersadapter.Fill(_ReferrersModel)
        _view.ReferrerList = _ReferrersModel
    End Sub

    ''' <summary>
    ''' For each non-cancelled appointment dated today or later, copies the client's SMS, email and
    ''' phone reminder flags onto that appointment's reminder. Each one is committed in its own unit
    ''' of work, and the dates are returned one per line, each ending in CR LF.
    ''' </summary>
    Public Function UpdateReminders() As String
        Dim theAppointmentDS As AppointmentsDataSet = New AppointmentsDataSet
        _appointmentsDA = DataReaderFactory.GetAppointmentsDataAdapter
        DirectCast(_appointmentsDA, IAppointmentsDataAdapter).FillByClientGUID(theAppointmentDS, _clientGUID)

        Dim theResult As String = String.Empty
        Dim appt As AppointmentsDataSet.AppointmentsRow
        For Each appt In theAppointmentDS.Appointments
            ' Today is midnight, so every appointment dated today is included whatever its time.
            If appt.AppointmentDate >= Today Then
                If Not appt.AppointmentCancelled Then
                    theResult += appt.AppointmentDate.ToShortDateString & Chr(13) & Chr(10)
                    Dim uow As UnitOfWork = New UnitOfWork(XpoDefault.DataLayer)
                    Dim theAppointmentReminder As AppointmentReminder = uow.GetObjectByKey(Of AppointmentReminder)(appt.AppointmentGUID)
                    theAppointmentReminder.AppointmentSMSReminder = _view.Client.SMS_Reminder
                    theAppointmentReminder.AppointmentEmailReminder = _view.Client.Email_Reminder
                    theAppointmentReminder.AppointmentPhoneReminder = _view.Client.Phone_Reminder
                    ' Each appointment commits on its own, so appointments already processed stay
                    ' saved if a later one fails.
                    uow.CommitChanges()
                End If
            End If
        Next
        Return theResult

    End Function

    ''' <summary>
    ''' Writes the given dataset, then reloads so the view holds a fresh copy.
    ''' </summary>
    Public Sub UpdateContacts(ByVal ds As ContactsDataSet)
        _contactsDA.Update(ds)
        LoadContacts()
    End Sub

    ''' <summary>
    ''' Contacts are held only by the view; this property reads and writes the view's copy.
    ''' </summary>
    Public Property Contacts() As ContactsDataSet
        Get
            Return _view.Contacts
        End Get

        Set(ByVal Value As ContactsDataSet)
            _view.Contacts = Value
        End Set
    End Property


    ''' <summary>
    ''' Uses the same lazily created folder as the image methods.
    ''' </summary>
    Public ReadOnly Property LocalSaveLocation() As String
        Get
            'NEW 20/06/08
            If IsNothing(_clientFolder) Then _clientFolder = New ClientFolder(_clientGUID)
            Return _clientFolder.LocalSaveLocation
        End Get
    End Property

    Public ReadOnly Property NetworkSaveLocation() As String
        Get
            'NEW 20/06/08
            If IsNothing(_clientFolder) Then _clientFolder = New ClientFolder(_clientGUID)
            Return _clientFolder.NetworkSaveLocation
        End Get
    End Property

    Public Function SaveClientImage(ByVal FilePath As String, ByVal Online As Boolean) As Image
        'NEW 20/06/08
        If IsNothing(_clientFolder) Then _clientFolder = New ClientFolder(_clientGUID)
        Return _clientFolder.SaveClientImage(FilePath, Online)
    End Function

    ''' <summary>
    ''' Loads all appointments for the view's client, clears the referral link wherever it matches
    ''' this referral, and writes only when something changed.
    ''' </summary>
    Public Sub RemoveAppointmentReferralLinks(ByVal ReferralGUID As Guid)
        Dim appointments As AppointmentsDataSet = New AppointmentsDataSet
        Dim appointmentsDA As IAppointmentsDataAdapter1 = DataReaderFactory.GetAppointmentsDataAdapter
        DirectCast(appointmentsDA, IAppointmentsDataAdapter).FillByClientGUID(appointments, _view.ClientGUID)
        For Each appt As AppointmentsDataSet.AppointmentsRow In appointments.Appointments
            ' The null check comes first because a typed-dataset accessor throws when the column
            ' holds DBNull.
            If Not appt.IsAppointmentReferralGUIDNull AndAlso appt.AppointmentReferralGUID = ReferralGUID Then
                appt.SetAppointmentReferralGUIDNull()
            End If
        Next
        If appointments.HasChanges Then appointmentsDA.Update_Override(appointments)

    End Sub
End Class
