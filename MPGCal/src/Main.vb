' Keeps a practitioner's appointments mirrored into a Google Calendar. It uses the Google Calendar
' v3 API for the remote side, and an XPO UnitOfWork for the local appointments and for the GEvent
' rows that map each appointment GUID to a Google event id. Authorisation takes two steps:
' RequestAccessCode opens the consent page, then GetTokenFromAccessCode exchanges the stored code
' for a token that FileDataStore writes under the user's GoogleLogin key, and CreateGCalService
' later reads that token to build the CalendarService. The public sync calls do nothing when the
' user's sync flag is off; otherwise they hand an action code and payload to a BackgroundWorker,
' whose DoWork routes them to the *_bgw methods. Errors collect in ErrorMsg, and the completion
' handler reports success or failure through the IGCal view.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.Net
Imports System.Collections.Generic
Imports System.Threading

Imports vellaLix.Data

Imports Google.Apis
Imports Google.Apis.Auth.OAuth2.Flows
Imports Google.Apis.Auth.OAuth2.Responses
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Util
Imports Google.Apis.Http
Imports Google.Apis.Services

Imports System.IO
Imports System.Xml
Imports System.Diagnostics
Imports Google.Apis.Auth.OAuth2.Requests
Imports Google.Apis.Auth.OAuth2




''' <summary>
''' Holds one user's sync settings, a lazily created UnitOfWork and a lazily created
''' CalendarService. The user object is loaded from that same UnitOfWork, so committing it also
''' saves edits such as LastGoogleSyncTime.
''' </summary>
Public Class Main
    Implements System.IDisposable

    ''' <summary>
    ''' Receives progress text through UpdateUI, and is told through SetGoogleSyncInProgress(False)
    ''' when a background run finishes.
    ''' </summary>
    Private _mainView As IGCal

    ''' <summary>
    ''' Set by ProcessCal and used only to label progress messages.
    ''' </summary>
    Private PractitionerName As String

    ''' <summary>
    ''' Read once per instance. The same id, secret and redirect URI are used to build the consent
    ''' URL, exchange the code and authorise the service.
    ''' </summary>
    Private STR_ClientID As String = MPLicense.Config.getGoogleClientID()
    Private STR_ClientSecret As String = MPLicense.Config.getGoogleClientSecret()
    Private STR_RedirectURI As String = MPLicense.Config.getGoogleRedirectURI()

    ''' <summary>
    ''' Replaced by a new worker on every public sync call; WithEvents moves the DoWork and
    ''' RunWorkerCompleted handlers onto each new instance.
    ''' </summary>
    Private WithEvents bgw As BackgroundWorker
    Private _uow As UnitOfWork
    Private _user As Users
    Private _service As CalendarService
    ''' <summary>
    ''' Filled by GetAppts and read by ProcessCal_bgw and ProcessMPAppts within the same background
    ''' run.
    ''' </summary>
    Private _apptList As XPCollection(Of Appointments)
    Private _gEvents As XPCollection(Of GEvent)
    ''' <summary>
    ''' Rebuilt with the single Calendar scope before each authorisation call.
    ''' </summary>
    Private scopes As IList(Of String) = New List(Of String)

#Region "contrctor"

    ''' <summary>
    ''' create main object and initialise
    ''' </summary>
    ''' <param name="UserID">practitioner id</param>
    ''' <param name="MainView">main UI client object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal UserID As Integer, ByVal MainView As IGCal)

        ' Runs first so the user record and sync settings are loaded; because it rethrows on
        ' failure, a bad user id stops construction.
        InitV3(UserID)

        _mainView = MainView

    End Sub


    ''' <summary>
    ''' Private, so callers can only create an instance with a user id and a view.
    ''' </summary>
    Private Sub New()
    End Sub
#End Region

    Dim _FileStore As String

    ' ========================================== BROWSER DATA ================================================

    Dim locationList As XPCollection(Of Locations)

    ''' <summary>
    ''' get google login - create scope and webrequest using User.Google settings
    ''' goto google website, once validated get token
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RequestAccessCode()

        ' The flow is built here only to produce the consent URL. Its scope and redirect URI must
        ' match those used when the code is exchanged.
        scopes = New List(Of String)()
        scopes.Add(CalendarService.Scope.Calendar)

        Dim authRequest As AuthorizationCodeRequestUrl
        Dim googleAuthFlow As GoogleAuthorizationCodeFlow
        Dim Ginit As GoogleAuthorizationCodeFlow.Initializer

        Ginit = New GoogleAuthorizationCodeFlow.Initializer() With {
                                                    .ClientSecrets = New Google.Apis.Auth.OAuth2.ClientSecrets() With {
                                                            .ClientId = STR_ClientID,
                                                            .ClientSecret = STR_ClientSecret
                                                    },
                                                    .DataStore = New Google.Apis.Util.Store.FileDataStore(FileStore),
                                                    .Scopes = scopes}

        googleAuthFlow = New GoogleAuthorizationCodeFlow(Ginit)
        ' CreateAuthorizationCodeRequest fills in the client id, scope and redirect URI; Build
        ' turns them into the full consent page address.
        authRequest = googleAuthFlow.CreateAuthorizationCodeRequest(STR_RedirectURI)

        ' The form is shown modally and on top, so this call returns only after the user closes
        ' it; this method reads no result from it.
        Dim BROWSER As MPBrowser = New MPBrowser

        BROWSER.TopMost = True
        BROWSER.WebBrowser1.Url = authRequest.Build()
        BROWSER.ShowDialog()

    End Sub

    ''' <summary>
    ''' if we already have a token, retrieve it, otherwise
    ''' use google auth service to get new token using login retrieved from 
    ''' google web site.
    ''' </summary>
    ''' <returns>true if we have a token or we can successfully get one</returns>
    ''' <remarks></remarks>
    Public Function GetTokenFromAccessCode() As Boolean

        ' The value in UnEncryptedGooglePW is passed below as the authorisation code; without it
        ' there is nothing to exchange, so the method reports failure.
        If String.IsNullOrEmpty(_user.UnEncryptedGooglePW) Then Return False

        scopes = New List(Of String)()
        scopes.Add(CalendarService.Scope.Calendar)

        Dim Ginit As GoogleAuthorizationCodeFlow.Initializer

        ' FileDataStore names a token file after the TokenResponse type name, a dash and the key,
        ' here GoogleLogin. Finding that file means a token is already stored for this login.
        Dim tokenfile As String = Path.Combine(FileStore, String.Format("Google.Apis.Auth.OAuth2.Responses.TokenResponse-{0}", _user.GoogleLogin))

        ' With a stored token the exchange is skipped: the service is built from that token and
        ' True is returned.
        If My.Computer.FileSystem.FileExists(tokenfile) Then
            CreateGCalService()
            Return True
        End If

        Ginit = New GoogleAuthorizationCodeFlow.Initializer() With {
                                                    .ClientSecrets = New Google.Apis.Auth.OAuth2.ClientSecrets() With {
                                                            .ClientId = STR_ClientID,
                                                            .ClientSecret = STR_ClientSecret
                                                    },
                                                    .DataStore = New Google.Apis.Util.Store.FileDataStore(FileStore),
                                                    .Scopes = scopes}

        Dim Token As Responses.TokenResponse = Nothing
        Dim cancellationToken As CancellationToken

        Try

            Dim GEAuthFlow = New GoogleAuthorizationCodeFlow(Ginit)
            ' The token request is limited to five seconds, because .Result below waits for it
            ' synchronously.
            GEAuthFlow.HttpClient.Timeout = New TimeSpan(0, 0, 0, 5)

            ' GoogleLogin is the user key under which the flow saves the returned token in
            ' FileStore, which produces the file checked above. The default CancellationToken
            ' cannot be cancelled.
            Token = GEAuthFlow.ExchangeCodeForTokenAsync(_user.GoogleLogin, _user.UnEncryptedGooglePW, STR_RedirectURI, cancellationToken).Result

        Catch ex As Exception
            ' A failure is shown to the user and leaves Token as Nothing, so the method returns
            ' False.
            MsgBox(ex.Message & vbCrLf & ex.Message & vbCrLf & ex.Source & ex.StackTrace)
        End Try

        Return Not IsNothing(Token)

    End Function

    ''' <summary>
    ''' Per-machine token folder; CreateGCalService copies a token here from the network folder
    ''' below when none is present.
    ''' </summary>
    Private ReadOnly Property FileStoreLocation() As String
        Get
            Return System.IO.Path.Combine(MPLicense.Config.LocalDocumentFolder, "Google")
        End Get
    End Property

    Private ReadOnly Property FileStoreLocationNW() As String
        Get
            Return System.IO.Path.Combine(MPLicense.Config.RemoteDocumentPath, "Google")
        End Get
    End Property


    ''' <summary>
    ''' initialise local objects for future used
    ''' </summary>
    ''' <param name="_userID"></param>
    ''' <remarks></remarks>
    Private Sub InitV3(ByVal _userID As Integer)

        Try
            ' Uow creates the UnitOfWork on first use. _user stays attached to it, so later
            ' CommitChanges calls also save edits to the user row.
            _user = Uow.GetObjectByKey(Of Users)(_userID)
            UserID = _userID
            GSyncEnabled = _user.GoogleSyncEnabled
            ' The token folder is known before sync is enabled: getting the first access code needs it.
            FileStore = FileStoreLocation

            ' When sync is disabled, the fields below keep their defaults. The public entry
            ' points re-check the user's live flag.
            If Not GSyncEnabled Then Exit Sub

            ' Trimmed because the id is compared exactly with calendar list ids in GCalExists and
            ' is passed to every event request.
            GCalId = Trim(_user.GCalId)
            GLastSync = _user.LastGoogleSyncTime
            ' A user who has never synced has MinValue here. Replacing it with a fixed early date
            ' lets the first incremental GetAppts filter accept every update in the window.
            If System.DateTime.MinValue.Equals(GLastSync) Then GLastSync = "2008-01-01"
            GLastEvent = _user.LastGoogleEventTime
            GDaysPrev = _user.GSyncDaysPrev
            GDaysFwd = _user.GSyncDaysFwd


        Catch ex As Exception
            ' The error is shown, then rethrown so the constructor fails instead of leaving a
            ' half-initialised object.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' if user has google sync enabled go ahead and update google
    ''' start a background thread for this so main thread continues to process
    ''' </summary>
    ''' <param name="ClearBeforeLoad">clear old events -- used when we'd also like to put in a blank time marker on the end</param>
    ''' <remarks></remarks>
    Public Sub ProcessCal(ByVal ClearBeforeLoad As Boolean)

        ' Checks the flag on the user object, not the GSyncEnabled copy taken at construction.
        If Not _user.GoogleSyncEnabled Then Exit Sub

        PractitionerName = _user.UserFirstLastName

        bgw = New BackgroundWorker()
        bgw.WorkerReportsProgress = True
        ' The argument array is [action code, payload]: bgw_DoWork reads "ALL" at index 0 and
        ' passes the Boolean at index 1 to ProcessCal_bgw.
        bgw.RunWorkerAsync(New Object() {"ALL", ClearBeforeLoad})

    End Sub

#Region "Properties"

    Private Property FileStore() As String
        Get
            Return _FileStore
        End Get
        Set(ByVal value As String)
            _FileStore = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True once Service is set. On failure it stores a message in ErrorMsg and rethrows,
    ''' so callers see an exception.
    ''' </summary>
    Private Function CreateGCalService() As Boolean

        Dim UserCredential As Google.Apis.Auth.OAuth2.UserCredential
        Dim Ginit As BaseClientService.Initializer

        Try
            Dim TokenFile As String = Path.Combine(FileStore, String.Format("Google.Apis.Auth.OAuth2.Responses.TokenResponse-{0}", _user.GoogleLogin))

            ' The local token file is tried first, then the network folder. A network token is
            ' copied locally because the FileDataStore below reads only FileStore.
            If My.Computer.FileSystem.FileExists(TokenFile) = False Then
                Dim TokenFileNetwork As String = Path.Combine(FileStoreLocationNW, String.Format("Google.Apis.Auth.OAuth2.Responses.TokenResponse-{0}", _user.GoogleLogin))

                If My.Computer.FileSystem.FileExists(TokenFileNetwork) = False Then
                    Throw New System.Exception("Token not found: Authorisation Failed: Please update all details in Options > Google Calendar before proceeding")
                Else
                    Try
                        ' The local folder may not exist yet on a new machine, so it is created
                        ' before the copy.
                        System.IO.Directory.CreateDirectory(FileStore)
                        System.IO.File.Copy(TokenFileNetwork, TokenFile, True)
                    Catch ex As Exception
                        Throw New System.Exception("Error trying to copy Token from Network to Local computer")
                    End Try
                End If
            End If


            scopes = New List(Of String)()
            scopes.Add(CalendarService.Scope.Calendar)

            Dim clientSecrets As Google.Apis.Auth.OAuth2.ClientSecrets = New Google.Apis.Auth.OAuth2.ClientSecrets()
            clientSecrets.ClientId = STR_ClientID
            clientSecrets.ClientSecret = STR_ClientSecret

            ' AuthorizeAsync reads the token saved under GoogleLogin in FileStore; .Result blocks
            ' the calling thread until the credential is ready.
            UserCredential = GoogleWebAuthorizationBroker.AuthorizeAsync(clientSecrets, scopes, _user.GoogleLogin, CancellationToken.None, New Google.Apis.Util.Store.FileDataStore(FileStore)).Result

            Ginit = New BaseClientService.Initializer() With {
                .HttpClientInitializer = UserCredential,
                .ApplicationName = "vellaLix"}

            ' Once Service is set, the lazy Service getter does not call this method again for
            ' this instance.
            Service = New CalendarService(Ginit)

            Return True

        Catch ex As Google.GoogleApiException

            ErrorMsg = "Invalid Credentials - Cannot connect to Google Calendar Service"
            Throw ex

        Catch ex2 As Exception

            ErrorMsg = ex2.Message
            Throw ex2

        End Try

    End Function


#End Region


    ''' <summary>
    ''' if required cal doesnt exist, write to MP user record
    ''' </summary>
    ''' <returns>TRUE/FALSE: google exists or otherwise</returns>
    ''' <remarks></remarks>
    Public Function GCalExists() As Boolean

        If CreateGCalService() = False Then Return False

        Dim _CalCollection As IList(Of CalendarListEntry)

        Try

            ' Each entry's Id is compared with GCalId: the method returns True at the first match
            ' and False when none matches.
            _CalCollection = Service.CalendarList.List().Execute().Items

            For Each G As CalendarListEntry In _CalCollection

                If G.Id = GCalId Then Return True

            Next

            Return False

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' get all appointments for prac from today - days(lookback) and last update to ALL Appointments
    ''' we run this in the background using bgPrcess Thread
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetAppts(ByVal ClearBeforeLoad As Boolean)

        ' With the defaults GDaysPrev 14 and GDaysFwd 60, the filter keeps this practitioner's
        ' TypeID 0 appointments dated from 14 days before today to 60 days after, both ends
        ' included. The incremental branch also requires AppointmentLastUpdated at or after
        ' GLastSync, so only appointments changed since the last run are sent.
        Dim sfilter As String

        ' A clearing run has just emptied the calendar and the GEvent map, so every appointment in
        ' the window must be sent again, not only recently changed ones.
        If ClearBeforeLoad Then
            sfilter = String.Format("TypeID = 0 AND PractitionerID = {0} AND AppointmentDate >= '{1}' AND AppointmentDate <= '{2}'", _
                               UserID, Format(DateAdd(DateInterval.Day, -GDaysPrev, Today.Date), "yyyy-MM-dd"), Format(DateAdd(DateInterval.Day, GDaysFwd, Today.Date), "yyyy-MM-dd"))
        Else
            sfilter = String.Format("TypeID = 0 AND PractitionerID = {0} AND AppointmentDate >= '{1}' AND AppointmentDate <= '{2}' AND AppointmentLastUpdated >= '{3}'", _
                               UserID, Format(DateAdd(DateInterval.Day, -GDaysPrev, Today.Date), "yyyy-MM-dd"), Format(DateAdd(DateInterval.Day, GDaysFwd, Today.Date), "yyyy-MM-dd"), Format(GLastSync, "yyyy-MM-dd HH:mm:ss"))
        End If

        ' The XPCollection loads from Uow when it is first counted or enumerated.
        _apptList = New XPCollection(Of Appointments)(Uow, DevExpress.Data.Filtering.CriteriaOperator.Parse(sfilter))
        _user.LastGoogleSyncTime = Now  'do this as we are only copying records 
        ' after this date/last update

    End Sub

    ''' <summary>
    ''' for each appt in myP add to google calendar or 
    ''' if appt already in google (gevent exists) and cancelled
    ''' then add [cancelled]
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcessMPAppts()

        _mainView.UpdateUI("Inserting Appointments in Google Calendar...")

        Dim CurrentAppt As Integer
        Dim TotalAppts As Integer = _apptList.Count


        ' ProcessAppointment catches its own errors and returns -1, so one failing appointment
        ' does not stop the loop; ErrorMsg keeps only the last message.
        For Each appt As Appointments In _apptList

            CurrentAppt += 1
            ' Here {2} is the practitioner name and {0}/{1} the counter and total; for example,
            ' the third of ten appointments ends in "<name> 3/10".
            _mainView.UpdateUI(String.Format("Inserting Appointments in Google Calendar... {2} {0}/{1}", CurrentAppt, TotalAppts, PractitionerName))
            ProcessAppointment(appt, True)

        Next
        'Commit all changes so far
        Uow.CommitChanges()

    End Sub

    ''' <summary>
    ''' Chooses insert or update from the GEvent row for the appointment's GUID. No row, or a row
    ''' without an event id, means insert; otherwise the Google event is fetched, refreshed from the
    ''' appointment and written back. Returns 0 when no error occurs (the Integer default, since no
    ''' Return is reached) and -1 after storing ErrorMsg.
    ''' </summary>
    Private Function ProcessAppointment(ByVal appt As Appointments, Optional ByVal UpdatingAll As Boolean = False) As Integer

        Try
            Dim existingEvent As GEvent = Uow.FindObject(Of GEvent)(New BinaryOperator("AppointmentGUID", appt.AppointmentGUID))

            If IsNothing(existingEvent) OrElse IsDBNull(existingEvent.GEventID) Then
                ' UpdatingAll is True during a full run, where ProcessMPAppts already shows a
                ' per-item counter.
                If Not UpdatingAll Then
                    _mainView.UpdateUI("Adding to Google Calendar...")
                End If

                InsertApptInGoogleCal(appt)
                Exit Try
            End If

            Try

                _mainView.UpdateUI("Updating Google Calendar...")

                Dim eGetRequest As EventsResource.GetRequest = Service.Events.Get(GCalId, existingEvent.GEventID)
                ' The existing event is fetched first, so fields this code does not set are kept
                ' when the whole event is sent back with Update.
                Dim calEntry As [Event] = eGetRequest.Execute

                UpdateEntry(appt, calEntry)

                ' The sequence number is raised on each rewrite, and the status is set to
                ' confirmed whatever it was before.
                calEntry.Sequence = calEntry.Sequence + 1
                calEntry.Status = "confirmed"

                Dim eUpdateRequest As EventsResource.UpdateRequest = Service.Events.Update(calEntry, GCalId, existingEvent.GEventID)
                eUpdateRequest.Execute()

            Catch ex As Exception
                ' Rethrown to the outer handler, which records ErrorMsg and returns -1.
                Throw ex
            End Try

        Catch ex As Exception

            ErrorMsg = ex.Message
            Return -1

        End Try

    End Function

    ''' <summary>
    ''' figure out what to do, delete, insert or update
    ''' </summary>
    ''' <param name="apptGuid"></param>
    ''' <remarks></remarks>
    Public Sub AddOrUpdateAppointment(ByVal apptGuid As Guid)

        ' Queues action "I"; bgw_DoWork routes it to AddUpdateAppointment_bgw, which decides
        ' between insert and update.
        If Not _user.GoogleSyncEnabled Then Exit Sub

        bgw = New BackgroundWorker()
        bgw.WorkerReportsProgress = True
        bgw.RunWorkerAsync(New Object() {"I", apptGuid})

    End Sub

    ''' <summary>
    ''' figure out what to do, delete, insert or update
    ''' </summary>
    ''' <param name="apptGuid"></param>
    ''' <remarks></remarks>
    Public Sub DeleteAppointment(ByVal apptGuid As Guid)

        ' Queues action "D" with the appointment GUID for the background worker.
        If Not _user.GoogleSyncEnabled Then Exit Sub

        bgw = New BackgroundWorker()
        bgw.WorkerReportsProgress = True
        bgw.RunWorkerAsync(New Object() {"D", apptGuid})

    End Sub

    ''' <summary>
    ''' The new GEvent row is created in Uow but not committed here; ProcessMPAppts or bgw_DoWork
    ''' commits it afterwards. If Insert throws, no row is added, so a later run tries the insert
    ''' again.
    ''' </summary>
    Private Sub InsertApptInGoogleCal(ByVal appt As Appointments)

        Dim eEvent As [Event]
        Dim insReq As EventsResource.InsertRequest
        Dim insEvent As [Event]

        eEvent = AddAppointmentToGoogle(appt)

        insReq = Service.Events.Insert(eEvent, GCalId)
        insEvent = insReq.Execute()

        'Add the record in  the GEvent collection
        Dim g As New GEvent(Uow)
        g.AppointmentGUID = appt.AppointmentGUID
        g.GEventID = insEvent.Id

    End Sub

    ''' <summary>
    ''' A fresh Event gets the same fields as an update through UpdateEntry, so inserts and updates
    ''' stay consistent.
    ''' </summary>
    Private Function AddAppointmentToGoogle(ByVal appt As Appointments) As Google.Apis.Calendar.v3.Data.Event

        Dim calEntry = New [Event]()
        UpdateEntry(appt, calEntry)
        Return calEntry

    End Function

    ''' <summary>
    ''' based on the appt, update the google calendar entry with
    ''' the settings for the appt
    ''' </summary>
    ''' <param name="appt"></param>
    ''' <param name="CalEntry"></param>
    ''' <remarks></remarks>
    Private Sub UpdateEntry(ByVal appt As Appointments, ByRef CalEntry As [Event])

        With CalEntry

            Dim ClientName = appt.ClientFirstLastName
            ' Clearing ColorId in the other branch removes the cancelled colour when a reinstated
            ' appointment's event is updated.
            If appt.AppointmentCancelled Then
                .Summary = "[Cancelled] " & ClientName
                .ColorId = "4" ' Google Light Red
            Else
                .Summary = ClientName
                .ColorId = Nothing
            End If

            .Description = GetDescription(appt)
            .Location = GetLocation(appt.LabelID)

            Dim dStart As New EventDateTime
            ' Start and end are converted to UTC and written as XML date-time text ending in Z, so
            ' Google reads the instant independently of the local time zone.
            dStart.DateTime = XmlConvert.ToString(appt.AppointmentStartTime.ToUniversalTime(), XmlDateTimeSerializationMode.Utc)
            Dim dEnd As New EventDateTime
            dEnd.DateTime = XmlConvert.ToString(appt.AppointmentEndTime.ToUniversalTime(), XmlDateTimeSerializationMode.Utc)

            .Start = dStart
            .End = dEnd

        End With

    End Sub

    Private Function GetDescription(ByVal appt As Appointments) As String

        ' The include options are read as a bit-flag value from the user's DefaultA4Printer field
        ' and cast to GoogleSyncIncludes; each HasFlag test switches one section on.
        Dim x As MPLicense.Config.GoogleSyncIncludes = CType(CInt(_user.DefaultA4Printer), MPLicense.Config.GoogleSyncIncludes)
        Dim WantPhone = x.HasFlag(MPLicense.Config.GoogleSyncIncludes.Phones)
        Dim WantEmail = x.HasFlag(MPLicense.Config.GoogleSyncIncludes.Email)
        Dim WantProc = x.HasFlag(MPLicense.Config.GoogleSyncIncludes.ConsultType)
        Dim WantRef = x.HasFlag(MPLicense.Config.GoogleSyncIncludes.ReferralQty)
        Dim WantNotes = x.HasFlag(MPLicense.Config.GoogleSyncIncludes.ApptNotes)

        ' Sections are appended in a fixed order (notes, item description, phones, emails,
        ' referral text), each line ending in CR LF; with no flags set, the description is empty.
        Dim Desc As String = ""

        If WantNotes Then
            If Not String.IsNullOrEmpty(appt.AppointmentNotes) Then
                Desc &= "Notes: " & appt.AppointmentNotes & vbCrLf
            Else
                ' When notes are requested but absent, "Notes: None" is written so the section
                ' still appears.
                Desc &= "Notes: None" & vbCrLf
            End If
        End If

        If WantProc AndAlso Not IsDBNull(appt.AppointmentItemGUID) Then
            ' An empty GUID means no item is linked, so no lookup is made.
            If Not appt.AppointmentItemGUID.Equals(Guid.Empty) Then
                Dim item As Items = Uow.GetObjectByKey(Of Items)(appt.AppointmentItemGUID)
                Desc &= item.ItemDescription & vbCrLf
            End If
        End If

        If WantPhone Then
            Dim pc As New XPCollection(Of Phone)(Uow, Phone.Fields.Client = appt.Client)

            If pc.Count > 0 Then
                For Each p As Phone In pc
                    ' Each phone gives one line of type and number, with an asterisk on the
                    ' primary one; for example, a primary phone of type Home gives "Home:
                    ' <number>*".
                    Desc &= String.Format("{0}: {1}{2}{3}", Trim(p.PhoneType.PhoneType_), p.PhoneNo, IIf(p.PrimaryPhone, "*", ""), vbCrLf)
                Next
            End If
        End If

        If WantEmail Then
            Dim pc As New XPCollection(Of Email)(Uow, Email.Fields.Client = appt.Client)

            If pc.Count > 0 Then
                For Each p As Email In pc
                    Desc &= String.Format("E: {0}{1}{2}", p.EmailAddress, IIf(p.PrimaryEmail, "*", ""), vbCrLf)
                Next
            End If
        End If

        If WantRef Then
            Dim refInfo As New vellaLix.MPPresenter.ReferralInfo(appt.AppointmentReferralGUID, appt.AppointmentGUID)
            Desc &= refInfo.ReferralInfoString
        End If

        Return Desc

    End Function

    ''' <summary>
    ''' Deletes every event the list request returns for GCalId, page by page. It then removes the
    ''' GEvent rows for this practitioner's appointments, so the following inserts are not treated
    ''' as updates.
    ''' </summary>
    Private Sub ClearAllEvents()

        Dim pageToken As String = Nothing
        Dim Events As Events
        Dim ListRequest = New EventsResource.ListRequest(Service, GCalId)
        Dim DelRequest As EventsResource.DeleteRequest
        Dim currentPage As Integer

        Do

            With ListRequest
                ' Nothing on the first pass requests the first page; each later pass uses the
                ' token returned with the previous page.
                .PageToken = pageToken
                Events = .Execute()
            End With

            For Each e In Events.Items
                ' Counts deleted events across all pages for the progress message.
                currentPage += 1
                _mainView.UpdateUI(String.Format("Clearing old events from Google Calendar... {1} {0}", currentPage, PractitionerName))
                DelRequest = New EventsResource.DeleteRequest(Service, GCalId, e.Id)
                DelRequest.Execute()
            Next

            pageToken = Events.NextPageToken

        Loop While Not IsNothing(pageToken)

        ' The local map is cleared only after the remote deletes; if a delete above throws, this
        ' line is not reached and the map is unchanged.
        Uow.ExecuteQuery(String.Format("DELETE FROM GEvent WHERE AppointmentGUID IN (SELECT AppointmentGUID FROM Appointments WHERE PractitionerID = {0})", _user.UserID))

    End Sub

    ''' <summary>
    ''' All locations are loaded once into locationList and reused; Lookup finds the one whose key
    ''' equals the appointment's LabelID.
    ''' </summary>
    Private Function GetLocation(ByVal locationID As Integer) As String

        If IsNothing(locationList) Then
            locationList = New XPCollection(Of Locations)(Uow)
        End If

        Return locationList.Lookup(locationID).Location

    End Function


    Property GLogin() As String = ""
    Property GPwd() As String = ""

#Region "Properties"

    Public Property GSyncEnabled() As Boolean
    Public Property GLastSync() As Date = Nothing
    Public Property GLastEvent() As Date = Nothing
    Public Property GDaysPrev() As Integer = 14
    Public Property GDaysFwd() As Integer = 60
    Public Property gAuthToken As String
    Public Property GCalId() As String
    Public Property GUri() As String

    ''' <summary>Create calendar service if it doesnt already exist
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Service() As CalendarService
        Get
            ' The first read builds the service through CreateGCalService, which may throw; later
            ' reads return the cached instance.
            If IsNothing(_service) Then
                CreateGCalService()
            End If
            Return _service
        End Get
        Set(ByVal value As CalendarService)
            _service = value
        End Set
    End Property

    ''' <summary>
    ''' Create UOW if it does not exist
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Uow() As UnitOfWork
        Get
            ' Created on first use against the default XPO data layer. The user, appointments and
            ' GEvent rows of this instance all live in this one UnitOfWork.
            If IsNothing(_uow) Then
                _uow = New UnitOfWork(XpoDefault.DataLayer)
            End If
            Return _uow
        End Get
        Set(ByVal value As UnitOfWork)
            _uow = value
        End Set
    End Property

    Public Property UserID() As Integer
    Public Property ErrorMsg() As String

#End Region

#Region "Background thread for processing"
    ''' <summary>
    ''' Runs on a worker thread. e.Argument is the [action, payload] array built by ProcessCal,
    ''' AddOrUpdateAppointment or DeleteAppointment.
    ''' </summary>
    Private Sub bgw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw.DoWork

        Dim Action As Object

        ' Every exception ends here. RunWorkerCompleted still runs, and reports a failure when
        ' ErrorMsg is set.
        Try

            Action = e.Argument(0)

            If Action = "D" Then

                ' The single-appointment paths commit here, after their one appointment; the full
                ' run commits inside ProcessMPAppts.
                DeleteAppointment_bgw(e.Argument(1))
                Uow.CommitChanges()

            ElseIf Action = "I" OrElse Action = "U" Then

                AddUpdateAppointment_bgw(e.Argument(1))
                Uow.CommitChanges()

            ElseIf Action = "ALL" Then

                ProcessCal_bgw(e.Argument(1))

            End If

        Catch ex As Exception

            ErrorMsg = ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' Loads the appointment by GUID and lets ProcessAppointment choose between insert and update.
    ''' </summary>
    Private Function AddUpdateAppointment_bgw(ByVal apptGuid As Guid) As Integer

        Try

            Dim appt As Appointments = Uow.GetObjectByKey(Of Appointments)(apptGuid)

            Return ProcessAppointment(appt)

        Catch ex As Exception

            ErrorMsg = ex.Message
            Return -1

        End Try

    End Function

    ''' <summary>
    ''' Returns 0 when no GEvent row exists or the delete goes through, and -1 after recording
    ''' ErrorMsg.
    ''' </summary>
    Private Function DeleteAppointment_bgw(ByVal apptGuid As Guid) As Integer

        Dim g As GEvent = Nothing

        Try

            g = Uow.FindObject(Of GEvent)(New BinaryOperator("AppointmentGUID", apptGuid))

            If Not IsNothing(g) Then

                ' The event is fetched before deleting. Only when it comes back are the remote
                ' delete sent and the local GEvent row removed and committed.
                Dim eGetRequest As EventsResource.GetRequest = Service.Events.Get(GCalId, g.GEventID)
                Dim calEntry As [Event] = eGetRequest.Execute

                If Not IsNothing(calEntry) Then

                    Dim delRequest As EventsResource.DeleteRequest = Service.Events.Delete(GCalId, g.GEventID)
                    Dim delevent As String = delRequest.Execute

                    g.Delete()
                    Uow.CommitChanges()

                End If

            End If

        Catch ex As Exception

            ErrorMsg = ex.Message
            Return -1
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Full run: optional clear, then the appointment query, then the insert/update loop. Returns 1
    ''' when no appointment matches and 0 after processing.
    ''' </summary>
    Private Function ProcessCal_bgw(ByVal ClearBeforeLoad As Boolean)

        If ClearBeforeLoad Then
            ClearAllEvents()
        End If

        GetAppts(ClearBeforeLoad)

        If _apptList.Count = 0 Then Return 1

        ProcessMPAppts()

        Return 0

    End Function

    ''' <summary>
    ''' Standard dispose pattern: releases the worker, the UnitOfWork and the cached collections,
    ''' and suppresses finalisation.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        If disposing Then
            ' Each field is set to Nothing after disposal, so a second Dispose skips it and a
            ' later Uow read creates a new UnitOfWork.
            If Not IsNothing(bgw) Then
                bgw.Dispose()
                bgw = Nothing
            End If
            If Not IsNothing(_uow) Then
                _uow.Dispose()
                _uow = Nothing
            End If
            If Not IsNothing(_apptList) Then
                _apptList.Dispose()
                _apptList = Nothing
            End If
            If Not IsNothing(_gEvents) Then
                _gEvents.Dispose()
                _gEvents = Nothing
            End If
            If Not IsNothing(locationList) Then
                locationList.Dispose()
                locationList = Nothing
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' BackgroundWorker raises this on the starting thread when that thread has a synchronisation
    ''' context, such as the UI thread. A non-empty ErrorMsg from any step marks the run as failed.
    ''' </summary>
    Private Sub bgw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw.RunWorkerCompleted
        If Not String.IsNullOrEmpty(ErrorMsg) Then
            _mainView.UpdateUI(String.Format("Google update failed {0}: {1}", Now.ToString, ErrorMsg))
        Else
            _mainView.UpdateUI(String.Format("Google update completed {0}", Now.ToString))
        End If
        ' Clears the in-progress flag on the view whether the run succeeded or failed.
        _mainView.SetGoogleSyncInProgress(False)
    End Sub

End Class
