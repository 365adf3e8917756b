' Presenter for the appointment book view. It loads appointments, available calendars, notes,
' tasks, incoming SMS replies, locations, phones, the waiting list and per-client flags from the
' database, and pushes each result into the IAppointmentBook view. Construction runs Init, which
' fills each list once. GetAppointments later refreshes phones, tasks, SMS replies and
' incomplete-task counts before reloading appointments. Editable lists live in XPO units of work
' held in fields, so an Update or Save call commits the unit of work that the matching Get call
' created, then usually reloads. Red flags, incomplete-task counts and outstanding balances are
' cached in dictionaries keyed by client GUID; balances are filled on a background thread. The
' presenter also builds appointment-change e-mails, keeps referral usage counts in step with
' appointments, and adds consultation, phone, e-mail and reminder rows.
Imports System.ComponentModel
Imports Config = MPLicense.Config
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.Drawing
Imports vellaLix
Imports vellaLix.Data

<Serializable()> _
Public Class AppointmentBookPresenter
#Region "Constants"
    ''' <summary>
    ''' Sums GLAmount per client for transaction type 2 as Invoices and for type 1 as Payments, and
    ''' reports Invoices minus Payments as Outstanding. COALESCE turns a missing Payments row into
    ''' 0. In the WHERE clause AND binds tighter than OR, so a client is kept when the difference is
    ''' positive, or when it has no payments and its invoices exceed zero. For example, invoices 150
    ''' and payments 100 give 50 and are kept; invoices 80 with no payments give 80 and are kept;
    ''' invoices 100 and payments 100 are dropped.
    ''' </summary>
    Private Const STR_OutstandingBalanceQuery As String = "SELECT a.ClientGUID, a.Invoices - COALESCE (b.Payments, 0) " & _
                                  "AS Outstanding FROM " & _
                                  "(SELECT ClientGUID, SUM(GLAmount) AS Invoices " & _
                                  "FROM GeneralLedger GROUP BY ClientGUID, GLTransactionTypeID " & _
                                  "HAVING (GLTransactionTypeID = 2)) AS a " & _
                                  "LEFT OUTER JOIN (SELECT ClientGUID, SUM(GLAmount) AS Payments " & _
                                  "FROM GeneralLedger AS GeneralLedger_1 WHERE " & _
                                  "(GLTransactionTypeID = 1) GROUP BY ClientGUID) " & _
                                  "AS b ON a.ClientGUID = b.ClientGUID " & _
                                  "WHERE (a.Invoices - b.Payments > 0) OR (b.ClientGUID IS NULL) AND (a.Invoices > 0)"

#End Region

    '' appointments
    Private _view As IAppointmentBook
    ''' <summary>
    ''' Starts as the dataset handed in by the constructor. GetAppointments replaces it with a
    ''' freshly filled dataset and gives that dataset to the view.
    ''' </summary>
    Private _appointmentsList As MPBF.AppointmentsDataSet
    Private _practitionerList As vwAvailableCalendarsDataSet
    Private _practitionerListDataReader As MPBF.IvwAvailableCalendarsDataReader
    Private _userList As XPCollection(Of Users)
    Private _notesList As XPCollection(Of Notes)
    Private _taskList As XPCollection(Of Task)
    Private _phoneList As XPCollection(Of Phone)
    Private _incomingSMSList As XPCollection(Of Task)
    ''' <summary>
    ''' The first adapter only saves changes (UpdateAppointments). The second only reads
    ''' appointments between two dates (GetAppointments).
    ''' </summary>
    Private _appointmentsDataAdapter As MPBF.IAppointmentsDataAdapter1 = MPBF.DataReaderFactory.GetAppointmentsDataAdapter
    Private _limitedAppointmentsDataAdapter As MPBF.IdpAppointmentsDataAdapter = MPBF.DataAdapterFactory.GetdpAppointmentsDataAdapter
    ' notes
    Private _notesDataAdapter As MPBF.INotesDataAdapter = MPBF.DataAdapterFactory.GetNotesDataAdapter
    ''' <summary>
    ''' Each unit of work belongs to the Get method that creates it. Its collection is bound to it,
    ''' so the Update, Save or Delete methods must commit through this same instance for the edits
    ''' the view made to reach the database.
    ''' </summary>
    Private _uowNotes As UnitOfWork
    Private _uowTasks As UnitOfWork
    Private _uowPhone As UnitOfWork
    Private _uowIncomingSMS As UnitOfWork
    Private _uowAppointmentReminders As UnitOfWork
    ' redflags
    ' incomplete tasks
    ' outstanding balance
    Private _phoneTypes As New MPBF.PhoneTypeDataSet
    ''' <summary>
    ''' Both dictionaries are rebuilt by LoadRedFlags and hold only clients whose RedFlag is 1, so
    ''' being a key is what marks a red-flagged client.
    ''' </summary>
    Private _clientRedFlags As Dictionary(Of System.Guid, Boolean)
    Private _clientRedFlagNotess As Dictionary(Of System.Guid, String)
    ''' <summary>
    ''' Starts empty and is replaced as a whole by bgw_DoWork once the balance query finishes;
    ''' lookups made before then find no client.
    ''' </summary>
    Private _outstandingBalance As New Dictionary(Of System.Guid, Decimal)
    ''' <summary>
    ''' Despite the name, this holds the count of incomplete tasks per client (see
    ''' LoadIncompleteTasks).
    ''' </summary>
    Private _overdueTasks As Dictionary(Of System.Guid, Integer)
    ''' <summary>
    ''' Set while GetAppointments runs, so a call that arrives during a refresh returns at once
    ''' instead of reloading again.
    ''' </summary>
    Private GetAppointmentsIsRunning As Boolean
    Private _debug As Boolean

    ''' <summary>
    ''' Checks to see if the practitioner has been changed as part of editing an appointment.
    ''' </summary>
    Private Function IsPractitionerChange(ByVal OriginalPractitioner As Integer, ByVal CurrentPractitioner As Integer) As Boolean
        ' An original of -1 counts as "no original practitioner", so it never reports a change.
        ' For example, (-1, 5) and (5, 5) give False and (3, 5) gives True.
        If OriginalPractitioner = -1 Or OriginalPractitioner = CurrentPractitioner Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks to see if the Practitioner is same as user making the change.
    ''' Do not send e-mail notification if user changed their own appointments.
    ''' </summary>
    Private Function IsPractitionerSameAsUser(ByVal PractitionerID As Integer, ByVal CurrentUserID As Integer) As Boolean
        Return PractitionerID = CurrentUserID
    End Function

    Public Enum AppointmentChangeType
        Inserted = 0
        Edited = 1
        Deleted = 2
        Cancelled = 3
    End Enum

    Private _appointmentGLGUID As System.Guid
    Private _uowWaitingList As UnitOfWork

    ''' <summary>
    ''' Returns "" when nothing is sent (solo application, no practitioner, notifications off, or no
    ''' recipient left). Otherwise it returns a pipe-separated text of status, title and message:
    ''' "not sent" when the practitioner has no address, then "succeeded" or "failed" after sending.
    ''' On success the subject follows as a third part.
    ''' </summary>
    Public Function Send_Email_On_AppointmentChange(ByVal LANNEVEL As QuadaLia, ByVal Type As AppointmentChangeType,
                                                    ByVal Practitioner As Users,
                                                    ByVal StartedOn As String,
                                                    ByVal EndedOn As String,
                                                    ByVal ClientName As String,
                                                    ByVal Location As String,
                                                    ByVal SentViaUserName As String,
                                                    ByVal SentViaUserID As Integer,
                                                    ByVal OriginalPractitionerID As Integer,
                                                    ByVal ApplicationType As String) As String

        ' The comparison is case-insensitive, so "Solo" and "SOLO" also skip e-mail entirely.
        If ApplicationType.ToLower = "solo" Then
            Return ""
        End If
        Dim oPractitionerByOriginalID As Users = Nothing
        Dim UOW As Session = Nothing

        If Practitioner Is Nothing Then Return ""
        If Not Practitioner.IsAllowSendEmailOnAppointmentChanges Then Return ""
        ' Trim catches addresses made only of spaces as well as empty ones.
        If Trim(Practitioner.UserEmailAddress) = "" Then
            Return "not sent|Appoinment Update|E-Mail notifications were not sent because there was no e-mail address provided."
        End If

        Dim _emailBody As New System.Text.StringBuilder
        Dim _emailSubject As New System.Text.StringBuilder
        Dim PractitionerName As String = Practitioner.UserFirstLastName
        Dim PractitionerEmail As String = Practitioner.UserEmailAddress
        Dim ret As String

        _emailBody.Length = 0
        _emailSubject.Length = 0

        Dim _toEmailList As New List(Of String)
        ' The user who made the change is left off the recipients, so editing your own appointment
        ' sends nothing to you.
        If IsPractitionerSameAsUser(Practitioner.UserID, SentViaUserID) Then
        Else
            _toEmailList.Add(PractitionerEmail)
        End If

        ' The transfer path applies only to edits whose practitioner really changed, per
        ' IsPractitionerChange. Inserts, deletes, cancels and same-practitioner edits use the
        ' single greeting below.
        If (Type = AppointmentChangeType.Edited) AndAlso
           (IsPractitionerChange(OriginalPractitionerID, Practitioner.UserID)) Then
            ' -----------------------------------------------------------------------------------
            ' the practitioner has been changed. send e-mail notifications to both practitioners
            ' -----------------------------------------------------------------------------------
            UOW = New Session(XpoDefault.DataLayer)

            ' The Session opened here is disposed either on the empty-recipient return or just
            ' before the final return.
            oPractitionerByOriginalID = UOW.FindObject(Of Users)(CriteriaOperator.Parse("[UserID] = ?", OriginalPractitionerID))

            Dim greetLine As String = String.Empty

            ' we don't want to send an e-mail to the user who is changing the appointment he/she enters.
            If Not IsPractitionerSameAsUser(OriginalPractitionerID, SentViaUserID) Then
                ' The greeting names whichever of the two practitioners is not the sender. With
                ' original A, new B and sender C it reads "Dear A and B, " followed by a line
                ' break; if only A qualifies it is "Dear A"; if only B qualifies it is "Dear B,"
                ' with a line break.
                greetLine = String.Format("Dear {0}", oPractitionerByOriginalID.UserFirstLastName)
            End If

            If Not IsPractitionerSameAsUser(Practitioner.UserID, SentViaUserID) Then
                If greetLine.Equals(String.Empty) Then
                    greetLine = String.Format("Dear {0},{1}", PractitionerName, vbNewLine)
                Else
                    greetLine = greetLine + String.Format(" and {0}, {1}", PractitionerName, vbNewLine)
                End If
            End If
            _emailBody.Append(greetLine)

            ' we don't want to send an e-mail to the user who is changing the appointment he/she enters.
            If oPractitionerByOriginalID.IsAllowSendEmailOnAppointmentChanges AndAlso
                    Trim(oPractitionerByOriginalID.UserEmailAddress) <> "" Then
                ' The original practitioner is added only if they allow these e-mails, have a
                ' non-blank address and are not the sender. This mirrors the checks made on the
                ' current practitioner above.
                If Not IsPractitionerSameAsUser(OriginalPractitionerID, SentViaUserID) Then
                    _toEmailList.Add(oPractitionerByOriginalID.UserEmailAddress)
                End If
            End If

        Else
            ' -----------------------------------------------------------------------------------
            ' building the e-mail body
            ' -----------------------------------------------------------------------------------
            _emailBody.Append(String.Format("Dear {0},{1}", PractitionerName, vbNewLine))
        End If

        ' Every candidate may have been the sender, which leaves no recipients, so nothing is sent
        ' and "" is returned.
        If _toEmailList.Count = 0 Then
            If UOW IsNot Nothing Then UOW.Dispose()
            Return ""
        End If
        _emailBody.Append(String.Format("{0}", vbNewLine))
        ' Subjects put the client before the start text. For example, an insert for client X
        ' starting at S gives "New Appointment - X on S".
        Select Case Type
            Case AppointmentChangeType.Inserted
                ' -----------------------------------------------------------------------------------
                ' building subject line
                ' -----------------------------------------------------------------------------------
                _emailSubject.Append(String.Format("New Appointment - {1} on {0}", StartedOn, ClientName))
                _emailBody.Append(String.Format("A NEW appointment has been created for your client:{0}{1}.", vbNewLine & vbNewLine, ClientName))
            Case AppointmentChangeType.Edited
                ' -----------------------------------------------------------------------------------
                ' building subject line
                ' -----------------------------------------------------------------------------------
                _emailSubject.Append(String.Format("Modified Appointment - {1} on {0}", StartedOn, ClientName))

                ' A transfer names both practitioners in the body. A plain edit says the
                ' appointment was altered.
                If IsPractitionerChange(OriginalPractitionerID, Practitioner.UserID) Then
                    _emailBody.Append(String.Format("This appointment has been transferred from   {0}   to   {1}.{2}",
                                                    oPractitionerByOriginalID.UserFirstLastName, Practitioner.UserFirstLastName, vbNewLine))
                Else
                    _emailBody.Append(String.Format("Your appointment with {0} has been ALTERED.{1}", ClientName, vbNewLine))
                End If

            Case AppointmentChangeType.Deleted
                ' -----------------------------------------------------------------------------------
                ' building subject line
                ' -----------------------------------------------------------------------------------
                _emailSubject.Append(String.Format("Deleted Appointment - {1} on {0}", StartedOn, ClientName))
                _emailBody.Append(String.Format("Your appointment with {0} has been DELETED.{1}", ClientName, vbNewLine))

            Case AppointmentChangeType.Cancelled
                ' -----------------------------------------------------------------------------------
                ' building subject line
                ' -----------------------------------------------------------------------------------
                _emailSubject.Append(String.Format("Cancelled Appointment - {1} on {0}", StartedOn, ClientName))
                _emailBody.Append(String.Format("Your appointment with {0} has been CANCELLED.{1}", ClientName, vbNewLine))
        End Select
        ' -----------------------------------------------------------------------------------
        ' building the e-mail body
        ' -----------------------------------------------------------------------------------
        _emailBody.Append(String.Format("{0}{0}", vbNewLine))
        _emailBody.Append(String.Format("Appointment Details:{0}", vbNewLine))
        _emailBody.Append(String.Format("{0}", vbNewLine))
        _emailBody.Append(String.Format("     When: {0} to {1}{2}", StartedOn, EndedOn, vbNewLine))
        _emailBody.Append(String.Format("     Where: {0}{1}", Location, vbNewLine))
        _emailBody.Append(String.Format("{0}{0}", vbNewLine))
        _emailBody.Append(String.Format("Sent via vellaLix - Triggered by User {0}", SentViaUserName))
        _emailBody.Append(String.Format("{0}{0}{0}", vbNewLine))
        _emailBody.Append(String.Format("Notes:{1}", PractitionerName, vbNewLine))
        _emailBody.Append(String.Format("You are receiving this message because you enabled notifications on appointment changes to be sent to your e-mail address.{0}", vbNewLine))
        _emailBody.Append(String.Format("You can disable e-mail notifications on appointment changes in the Option under User Administration. On the User Details tab, uncheck <Allow e-mail notification on Appointment changes>.{0}", vbNewLine))

        ' -----------------------------------------------------------------------------------
        ' sending the e-mail
        ' -----------------------------------------------------------------------------------
        Dim Email As New uEmail(LANNEVEL)

        ' -----------------------------------------------------------------------------------
        ' display a message indicating if e-mail was sent succesfully
        ' or not
        ' -----------------------------------------------------------------------------------
        ret = ""
        ' Only the overall result of SendEmailEx is used, so one status covers every recipient in
        ' the list.
        If Email.SendEmailEx(_toEmailList, _emailBody.ToString, uEmail.EmailMessageType.AppointmentChange, Nothing, False, False, _emailSubject.ToString) Then
            Dim EmailList As String = ""
            For Each _email As String In _toEmailList
                EmailList = EmailList & _email & " "
            Next
            ' On success the recipients are joined with spaces into the message part, and the
            ' subject becomes the third pipe-separated field.
            ret = String.Format("succeeded|{1}Appoinment Update (E-Mail) has been successfully sent to:{1}{1}{2}{1}{1}|{0}", _emailSubject.ToString, vbNewLine, EmailList)
        Else
            ret = String.Format("failed|{0}Error Sending E-mail Notification|This may be caused by a slow internet connection. Please contact your Administrator for assistance.", vbNewLine)
        End If

        ' return if e-mail was or was not sent successfully
        If UOW IsNot Nothing Then UOW.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' The appointment book opens its presenter with the appointments it already holds. The parentheses
    ''' pass them by value, so the view's property is not written back. The notes are the presenter's own
    ''' (the view's NotesList reads them from it), which Init loads.
    ''' </summary>
    Public Sub New(ByVal view As IAppointmentBook, ByVal Debug As Boolean)
        Me.New(view, (view.AppointmentList), Nothing, Debug)
    End Sub

    ''' <summary>
    ''' The public constructor passes Nothing for notes, and Init then replaces it through GetNotes.
    ''' </summary>
    Private Sub New(ByVal view As IAppointmentBook, ByRef appointments As MPBF.AppointmentsDataSet, ByVal notes As XPCollection(Of Notes), ByVal Debug As Boolean)
        _view = view
        _appointmentsList = appointments
        _notesList = notes
        _debug = Debug
        ' With Debug on, construction and every Init stage show a modal message box with the time,
        ' so start-up pauses at each step.
        If _debug Then MsgBox("AptInit - Start")
        Init()
        If _debug Then MsgBox("AptInit - End")
    End Sub

    ''' <summary>
    ''' Each step loads one list and hands it to the view. GetNotes and GetPractitioners read the
    ''' view's UserID and SelectedDate, so the view must supply these before the presenter is built.
    ''' </summary>
    Private Sub Init()

        If _debug Then MsgBox("AptInit1 - GetPractitioners" & Date.Now.ToLongTimeString())

        GetPractitioners()

        If _debug Then MsgBox("AptInit2 - GetNotes" & Date.Now.ToLongTimeString())

        GetNotes()

        GetTasks()

        GetIncomingSMS()

        If _debug Then MsgBox("AptInit3 - GetLocations" & Date.Now.ToLongTimeString())
        GetLocations()

        If _debug Then MsgBox("AptInit4 - GetPhoneTypes" & Date.Now.ToLongTimeString())
        GetPhoneTypes()

        If _debug Then MsgBox("AptInit5 - GetConsultColours" & Date.Now.ToLongTimeString())
        GetConsultColours()

        If _debug Then MsgBox("AptInit6 - GetWaitingList" & Date.Now.ToLongTimeString())
        GetWaitingList()

        If _debug Then MsgBox("AptInit7 - LoadRedFlags" & Date.Now.ToLongTimeString())
        LoadRedFlags()

        If _debug Then MsgBox("AptInit8 - LoadOutstandingBalance" & Date.Now.ToLongTimeString())
        ' This only starts the background query and returns, so the steps after it do not wait for
        ' balances.
        LoadOutstandingBalance()

        If _debug Then MsgBox("AptInit9 - GetUserList" & Date.Now.ToLongTimeString())
        GetUserList()

        If _debug Then MsgBox("AptInit10 - LoadIncompleteTasks" & Date.Now.ToLongTimeString())
        LoadIncompleteTasks()

        GetPhones()

    End Sub

    ''' <summary>
    ''' Replaces the phone collection with one on a new unit of work. The list is read later,
    ''' filtered per client, by GetPhoneNos.
    ''' </summary>
    Private Sub GetPhones()
        Dim oldUow As UnitOfWork = _uowPhone
        _uowPhone = New UnitOfWork(XpoDefault.DataLayer)

        _phoneList = New XPCollection(Of Phone)(_uowPhone)
        ' The old unit of work is disposed only after the new collection exists, so the field
        ' never points to a collection on a disposed session.
        If oldUow IsNot Nothing Then oldUow.Dispose()

    End Sub

    ''' <summary>
    ''' Enumerates the list of consultation type that have been coloured in Setup->
    ''' In Setup->, invoice and consultation items can be assigned a color. This is the color
    ''' which is then displayed in the LHS of the appointment book - agnecy specific place planner.
    ''' 
    ''' This code will popular a dictionary list of the relevant items so that the colours can be applied
    ''' to the correct appointmnets when entered. To speed up performance, it is only called at the start of the
    ''' program
    ''' </summary>
    Private Sub GetConsultColours()
        ' Builds a map from consultation item GUID to its colour value and hands it to the view.
        ' Rows whose colour is null are skipped, so uncoloured items are simply absent from the
        ' map.
        Dim ConsultColourList As New Dictionary(Of System.Guid, Integer)
        Dim dpDR As MPBF.IdpConsultationItemsDataReader = MPBF.DataReaderFactory.GetdpConsultationItemsDataReader
        Dim rs As IDataReader = dpDR.Open

        While rs.Read
            If IsDBNull(rs("ConsultationTypeColour")) Then
                Continue While
            Else
                ' Dictionary.Add throws if the same ItemGUID appears twice in the reader.
                ConsultColourList.Add(rs("ItemGUID"), rs("ConsultationTypeColour"))
            End If
        End While
        rs.Close()

        _view.ConsultColourList = ConsultColourList
    End Sub


    Private Sub GetPhoneTypes()
        Dim da As MPBF.IPhoneTypeDataAdapter = MPBF.DataAdapterFactory.GetPhoneTypeDataAdapter
        da.Fill(_phoneTypes)
    End Sub

    ''' <summary>
    ''' Refreshes the lists that depend on client data (phones, tasks, SMS replies, incomplete-task
    ''' counts), then reloads appointments into a new dataset. It is the reload that DeleteTask and
    ''' UpdateTasks rely on.
    ''' </summary>
    Public Sub GetAppointments()
        Try
            If GetAppointmentsIsRunning Then Return

            GetAppointmentsIsRunning = True
            GetPhones()
            GetTasks()
            GetIncomingSMS()
            LoadIncompleteTasks()

            _appointmentsList = Nothing
            _appointmentsList = New MPBF.AppointmentsDataSet

            ' Reloads the range the view last fetched, using whole dates from Start.Date to
            ' End.Date. If the view has fetched nothing yet, the range runs from one month before
            ' now to two months after now.
            If _view.lastFetchedInterval IsNot Nothing Then
                _limitedAppointmentsDataAdapter.Fill(_appointmentsList,
                                                     _view.lastFetchedInterval.Start.Date,
                                                     _view.lastFetchedInterval.End.Date)
            Else
                _limitedAppointmentsDataAdapter.Fill(_appointmentsList,
                                                         DateAdd(DateInterval.Month, -1, Date.Now),
                                                         DateAdd(DateInterval.Month, 2, Date.Now))
            End If

            _view.AppointmentList = _appointmentsList
            GetAppointmentsIsRunning = False
        Catch ex As Exception
            ' The guard is cleared before rethrowing, so one failed load does not block every
            ' later refresh.
            GetAppointmentsIsRunning = False
            Throw ex
        End Try

    End Sub

    Private Sub GetUserList()
        Dim uow As New UnitOfWork(XpoDefault.DataLayer)
        ' Only enabled users are listed, sorted by their full name in ascending order.
        _userList = New XPCollection(Of Users)(uow, CriteriaOperator.Parse("[UserEnabled] = 1"), New SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
        _view.UserList = _userList
    End Sub
    ''' <summary>
    ''' Adds a consult record to the DB
    ''' </summary>
    ''' <param name="ApptGUID">The guid of the consult row</param>
    Public Sub AddConsultation(ByVal ApptGUID As System.Guid)
        Dim da As MPBF.IConsultationDataAdapter = MPBF.DataAdapterFactory.GetConsultationDataAdapter
        ' Inserts a row only when the appointment has no consultation yet, so calling again for
        ' the same appointment adds nothing.
        If da.GetRecordCountByAppointmentGUID(ApptGUID) = 0 Then
            Dim ds As New MPBF.ConsultationDataSet
            Dim row As MPBF.ConsultationDataSet.ConsultationRow

            row = ds.Consultation.NewConsultationRow
            row.ConsultationGUID = Guid.NewGuid
            row.AppointmentGUID = ApptGUID
            ds.Consultation.AddConsultationRow(row)
            da.Update(ds)
        End If
    End Sub

    ''' <summary>
    ''' Deletes a consult record from the DB
    ''' </summary>
    Public Sub DeleteConsultation()

        Dim da As MPBF.IConsultationDataAdapter = MPBF.DataAdapterFactory.GetConsultationDataAdapter

        Try
            ' Works on the view's current appointment and deletes only the first consultation row
            ' found for it. Any exception is caught and ignored, so the caller gets no signal
            ' whether the delete happened.
            If da.GetRecordCountByAppointmentGUID(_view.AppointmentGUID) > 0 Then
                Dim ds As New MPBF.ConsultationDataSet
                da.FillByAppointmentGUID(ds, _view.AppointmentGUID)
                ds.Consultation(0).Delete()
                da.Update(ds)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Public Sub DeleteInvoice(ByVal AppointmentGUID As System.Guid)
        ' IsAppointmentInvoiced sets AppointmentGLGUID as a side effect, and the next line reads
        ' it, so the check must run first.
        If IsAppointmentInvoiced(AppointmentGUID) Then
            Dim pr As New InvoicePresenter(AppointmentGLGUID)
            pr.DeleteInvoice(False)
        End If
    End Sub

#Region "Appointment Reminders"


    Public Function GetAppointmentReminder(ByVal AppointmentGUID As System.Guid) As AppointmentReminder
        ' The reminder returned belongs to this unit of work, kept in the field, so edits made to
        ' it are saved only by a later SaveAppointmentReminder. GetObjectByKey gives Nothing when
        ' no reminder exists for the GUID.
        _uowAppointmentReminders = New UnitOfWork(XpoDefault.DataLayer)
        Return _uowAppointmentReminders.GetObjectByKey(Of AppointmentReminder)(AppointmentGUID)
    End Function

    ''' <summary>
    ''' Must follow GetAppointmentReminder: it commits and disposes the unit of work that call
    ''' created.
    ''' </summary>
    Public Sub SaveAppointmentReminder()
        _uowAppointmentReminders.CommitChanges()
        _uowAppointmentReminders.Dispose()
    End Sub

    Public Sub DeleteAppointmentReminder()
        _uowAppointmentReminders = New UnitOfWork(XpoDefault.DataLayer)
        ' Deletes by the view's current AppointmentGUID through raw SQL on a short-lived unit of
        ' work, independent of any reminder fetched earlier.
        _uowAppointmentReminders.ExecuteNonQuery(String.Format("DELETE FROM AppointmentReminder WHERE AppointmentGUID = '{0}'", _view.AppointmentGUID.ToString))
        _uowAppointmentReminders.Dispose()
    End Sub

    ''' <summary>
    ''' A DBNull current referral does nothing. Otherwise each affected referral is recounted: a new
    ''' one when added, the old one when removed, both when switched, and the unchanged one after a
    ''' plain edit.
    ''' </summary>
    Public Sub CheckAppointmentReferral(ByVal InitialReferralGUID As Guid, ByVal ReferralGUID As Object)
        If Not IsDBNull(ReferralGUID) Then
            Dim ReferralGUIDCurrent As System.Guid = ReferralGUID
            If ReferralGUIDCurrent <> InitialReferralGUID Then
                ' referralguid has been changed or...
                ' referralguid (null) has been added
                If InitialReferralGUID = System.Guid.Empty Then
                    ' referralguid has been added.
                    UpdateReferral(ReferralGUIDCurrent)
                ElseIf ReferralGUIDCurrent = System.Guid.Empty Then
                    ' referralguid has been removed.
                    UpdateReferral(InitialReferralGUID)
                Else
                    ' Both referrals are recounted when the appointment moves between them. For
                    ' example, if it moves from R1 to R2, R1's used count drops by one and R2's
                    ' rises by one.
                    UpdateReferral(ReferralGUIDCurrent)
                    UpdateReferral(InitialReferralGUID)

                End If
            Else
                ' user has edited the appointment - possibly not the referralguid
                UpdateReferral(InitialReferralGUID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared so callers can use it without a presenter. Nothing and Guid.Empty are ignored. The
    ''' used quantity is recounted from the appointments rather than incremented, so repeated calls
    ''' leave the same value.
    ''' </summary>
    Public Shared Sub UpdateReferral(ByVal ReferralGUID As Object)
        If Not IsNothing(ReferralGUID) Then
            If CType(ReferralGUID, Guid) = System.Guid.Empty Then Return
            Dim cmd As IDbCommand = Config.getDBCommand
            Dim qty As Integer
            Try
                With cmd
                    ' ----------------------------------------------
                    ' retrieve number of appts with relevant referral
                    ' ----------------------------------------------
                    .Connection.Open()
                    ' Cancelled appointments are excluded from the count, so cancelling an
                    ' appointment frees its referral slot at the next recount.
                    .CommandText = String.Format("SELECT COUNT(AppointmentGUID) FROM Appointments WHERE AppointmentReferralGUID = '{0}' AND AppointmentCancelled = 0", CType(ReferralGUID, Guid))
                    qty = .ExecuteScalar
                    ' ----------------------------------------------
                    ' update qty used in referral table.
                    ' ----------------------------------------------
                    .CommandText = String.Format("UPDATE Referral SET EAPReferralQtyUsed = {0} WHERE ReferralGUID = '{1}'", qty, CType(ReferralGUID, Guid))
                    .ExecuteNonQuery()
                End With
            Finally
                ' The connection is closed even if either command throws; the exception still
                ' propagates.
                If cmd.Connection.State <> ConnectionState.Closed Then cmd.Connection.Close()
            End Try
        End If
    End Sub

#End Region

    Public Sub GetNotes()
        ' -----------------------------------------------------------------------------------------------
        ' Notes
        ' -----------------------------------------------------------------------------------------------
        Try
            _uowNotes = New UnitOfWork(XpoDefault.DataLayer)

            Dim criteria As CriteriaOperator
            Dim sdate As DateTime
            Dim edate As DateTime

            ' The time of day is dropped from the selected date. For example, a selection at 14:30
            ' gives a range from that day's midnight up to, but not including, the next midnight.
            sdate = New DateTime(_view.SelectedDate.Year, _view.SelectedDate.Month, _view.SelectedDate.Day)
            edate = DateAdd(DateInterval.Day, 1, sdate)

            ' Keeps public notes plus notes addressed to the current user. Any failure is caught
            ' and ignored, which leaves the previous notes list in place.
            criteria = CriteriaOperator.Parse("(IsPublic = 1 OR SendToUserID = ?) AND NoteDate >= ? AND NoteDate < ?",
                                              _view.UserID, sdate, edate)

            _notesList = New XPCollection(Of Notes)(_uowNotes, criteria)
            _view.NotesList = _notesList
        Catch ex As Exception
        End Try

    End Sub
    Public Sub GetTasks()
        ' -----------------------------------------------------------------------------------------------
        ' Tasks
        ' -----------------------------------------------------------------------------------------------
        Dim oldUow As UnitOfWork = _uowTasks
        ' Loads every task whose Completed is 0. The old unit of work is disposed only after the
        ' view holds the new list.
        _uowTasks = New UnitOfWork(XpoDefault.DataLayer)

        _taskList = New XPCollection(Of Task)(_uowTasks, New BinaryOperator("Completed", 0, BinaryOperatorType.Equal))

        _view.TaskList = _taskList
        If oldUow IsNot Nothing Then oldUow.Dispose()
    End Sub

    Public Sub GetIncomingSMS()
        Dim oldUow As UnitOfWork = _uowIncomingSMS
        _uowIncomingSMS = New UnitOfWork(XpoDefault.DataLayer)

        ' Incoming SMS replies are incomplete tasks flagged IsSMSReply, newest first by
        ' DateCreated.
        _incomingSMSList = New XPCollection(Of Task)(_uowIncomingSMS, CriteriaOperator.Parse("Completed = 0 AND IsSMSReply = 1"), New SortProperty("DateCreated", DevExpress.Xpo.DB.SortingDirection.Descending))
        _view.IncomingSMSList = _incomingSMSList
        If oldUow IsNot Nothing Then oldUow.Dispose()

    End Sub

    Private Sub GetLocations()
        Dim DS As New MPBF.LocationsDataSet
        Dim da As MPBF.ILocationsDataAdapter = MPBF.DataAdapterFactory.GetLocationsDataAdapter

        da.Fill(DS)
        _view.LocationList = DS
    End Sub


    ''' <summary>
    ''' Changes only the current user's visibility row for that practitioner. If no such row exists,
    ''' Update saves nothing new.
    ''' </summary>
    Public Sub SavePractitioner(ByVal PractitionerID As Integer, ByVal IsVisible As Boolean)
        Dim da As MPBF.ICalendarVisibilityDataAdapter
        Dim ds As MPBF.CalendarVisibilityDataSet = New MPBF.CalendarVisibilityDataSet
        da = MPBF.DataAdapterFactory.GetCalendarVisibilityDataAdapter
        da.FillByUserID(ds, _view.UserID)
        For Each row As MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow In ds.CalendarVisibility
            If row.PractitionerID = PractitionerID Then
                row.ShowCalendar = IsVisible
            End If
        Next
        da.Update(ds)
    End Sub

    Public Sub SaveWaitList()
        ' Commits the unit of work made by GetWaitingList. Because DeleteObjectOnRemove is set
        ' there, rows removed from the view's list are deleted by this commit too.
        _uowWaitingList.CommitChanges()
    End Sub

    Public Sub GetPractitioners()
        _practitionerListDataReader = MPBF.DataReaderFactory.GetvwAvailableCalendarsDataReader


        ' Loads the calendars the current user can see, by the view's UserID.
        Dim rs As IDataReader = _practitionerListDataReader.OpenByUserID(_view.UserID)
        _practitionerList = New vwAvailableCalendarsDataSet
        _practitionerList.vwAvailableCalendars.Load(rs)
        _view.Practitioners = _practitionerList
    End Sub

    Private Sub LoadRedFlags()
        _clientRedFlags = New Dictionary(Of System.Guid, Boolean)
        _clientRedFlagNotess = New Dictionary(Of System.Guid, String)

        Dim dtb As New DataTableBuilder
        Dim table As DataTable
        ' The query returns only flagged clients, so RedFlag is always true here and the note
        ' defaults to "" when null.
        table = dtb.GetDataTable("SELECT ClientGUID, RedFlag, RedFlagNote FROM Client WHERE RedFlag = 1")
        If Not IsNothing(table) Then
            For Each row As DataRow In table.Rows
                _clientRedFlags.Add(row("ClientGUID"), IIf(IsDBNull(row("RedFlag")), False, row("RedFlag")))
                _clientRedFlagNotess.Add(row("ClientGUID"), IIf(IsDBNull(row("RedFlagNote")), "", row("RedFlagNote")))
            Next
        End If
    End Sub

    Private Sub LoadIncompleteTasks()
        _overdueTasks = New Dictionary(Of System.Guid, Integer)
        Dim uow As New UnitOfWork(XpoDefault.DataLayer)
        ' Counts tasks per client where Completed is 0 or null, ignoring tasks with no client.
        ' Each client appears once because of the GROUP BY.
        Dim results As DevExpress.Xpo.DB.SelectedData = uow.ExecuteQuery("SELECT Client, COUNT(TaskGUID) FROM Task WHERE Client IS NOT NULL AND (Completed = 0 OR Completed IS NULL) GROUP BY Client")

        If Not IsNothing(results) Then
            Dim result As DevExpress.Xpo.DB.SelectStatementResultRow
            For Each result In results.ResultSet(0).Rows
                _overdueTasks.Add(result.Values(0), result.Values(1))
            Next
        End If
        uow.Dispose()
    End Sub

    Private WithEvents bgw As BackgroundWorker

    ''' <summary>
    ''' bgw is never set back to Nothing, so balances load once per presenter and later calls
    ''' return at once. The filled dictionary is built inside bgw_DoWork on the worker thread and
    ''' is published only once that work has finished; until then it is empty.
    ''' </summary>
    Public Sub LoadOutstandingBalance()
        If Not IsNothing(bgw) Then Return
        ' -----------------------------------------------------------------------------------
        ' use a background thread to retrieve client outstanding balances.
        ' -----------------------------------------------------------------------------------
        bgw = New BackgroundWorker
        bgw.RunWorkerAsync()
    End Sub

    Public Function ClientHasRedFlag(ByVal cGuid As System.Guid) As Boolean
        ' Membership alone decides the flag, since only flagged clients are loaded.
        Return _clientRedFlags.ContainsKey(cGuid)
    End Function

    Public Function GetClientRedFlagNote(ByVal cGuid As System.Guid) As String
        ' Indexes the dictionary directly, so a client without a red flag throws
        ' KeyNotFoundException; check ClientHasRedFlag first.
        If IsDBNull(_clientRedFlagNotess(cGuid)) Then Return ""
        Return _clientRedFlagNotess(cGuid).ToString
    End Function

    Public Function GetIncompleteTasks(ByVal clientGUID As System.Guid) As Integer

        ' Clients with no incomplete tasks are absent from the map and report 0.
        Return If(_overdueTasks.ContainsKey(clientGUID), _overdueTasks(clientGUID), 0)
    End Function

    Public Function ClientHasOutstandingBalance(ByVal cGuid As System.Guid) As Boolean
        Return _outstandingBalance.ContainsKey(cGuid)
    End Function

    Public Function GetOutstandingBalance(ByVal cGuid As Guid) As Decimal
        ' Indexes directly, so an unknown client throws KeyNotFoundException; check
        ' ClientHasOutstandingBalance first. Before the background load finishes, every client is
        ' unknown.
        Return _outstandingBalance(cGuid)
    End Function

    Public Function GetPhoneNos(ByVal ClientGUID As System.Guid, ByVal IsTooltip As Boolean) As String
        Dim phone As Phone
        Dim PhoneType As String
        Dim _phones As String = ""

        ' The shared phone collection is re-filtered for each client, so it reflects only the last
        ' client asked for.
        _phoneList.Filter = Nothing
        _phoneList.Filter = CriteriaOperator.Parse("Client.ClientGUID = ?", ClientGUID)
        For Each phone In _phoneList
            ' Each phone adds "Type Number", a "*" if primary, and a space, plus its notes and a
            ' space when building a tooltip. For example, a primary phone of type Mobile with
            ' number 555 and notes "evenings" gives "Mobile 555* evenings " as a tooltip and
            ' "Mobile 555* " otherwise.
            If Not phone.PhoneType Is Nothing And Not (phone.PhoneNo Is Nothing) Then
                PhoneType = phone.PhoneType.PhoneType_
                _phones = _phones & String.Format("{0} {1}", Trim(PhoneType), phone.PhoneNo)
                If phone.PrimaryPhone Then
                    _phones = _phones & "*"
                End If
                _phones = _phones & " "
                If IsTooltip Then
                    If phone.PhoneNotes IsNot Nothing Then _phones = _phones & phone.PhoneNotes & " "
                End If

            Else
                ' A phone missing its type or number adds a fixed warning instead, once per such
                ' phone. A client with no phones gets "".
                _phones = _phones & "Check Client Details - Phone number or Phone Type not entered. "
            End If
        Next
        Return _phones
    End Function

    Public Sub UpdateAppointments()
        ' Saves whatever changes the view's dataset holds.
        _appointmentsDataAdapter.Update_Override(_view.AppointmentList)
    End Sub

    Public Sub DeleteNote(ByVal NoteGUID As System.Guid)
        ' Deletes through the notes unit of work, so the note must be in the current notes list;
        ' the list is then reloaded for the selected date.
        _uowNotes.Delete(_notesList.Lookup(NoteGUID))
        _uowNotes.CommitChanges()
        GetNotes()
    End Sub

    Public Sub DeleteTask(ByVal taskGUID As System.Guid)
        _uowTasks.Delete(_taskList.Lookup(taskGUID))
        _uowTasks.CommitChanges()

        ' GetAppointments rebuilds the task list as part of its refresh, but skips it if a refresh
        ' is already running.
        GetAppointments()

    End Sub
    Public Sub UpdateNotes()
        _uowNotes.CommitChanges()
        GetNotes()
    End Sub
    Public Sub UpdateTasks()
        _uowTasks.CommitChanges()
        GetAppointments()
    End Sub
    Public Sub UpdateIncomingSMS()
        _uowIncomingSMS.CommitChanges()
        GetIncomingSMS()
    End Sub

    Public Function PractitionerIsReadonly(ByVal PractitionerID As Integer) As Boolean
        Dim dpDR As MPBF.ICalendarVisibilityDataReader = MPBF.DataReaderFactory.GetCalendarVisibilityDataReader
        ' Defaults to read-only, so a practitioner with no visibility row for the current user is
        ' treated as read-only. The first matching row's CalendarReadOnly decides otherwise.
        PractitionerIsReadonly = True
        Dim da As IDataReader = dpDR.OpenByUserID(_view.UserID)
        Dim loop_PractitionerID As Integer
        While da.Read
            loop_PractitionerID = da("PractitionerID")
            If loop_PractitionerID = PractitionerID Then
                PractitionerIsReadonly = da("CalendarReadOnly")
                Exit While
            End If
        End While
        dpDR.Close()
        da.Dispose()


    End Function

    Public Shared Function IsFirstAppointment(ByVal ClientGUID As System.Guid) As Boolean
        Dim cmd As IDbCommand
        Dim theQuery As String
        Dim result As Integer

        ' Counts every appointment of the client, cancelled ones included.
        theQuery = String.Format("SELECT COUNT(AppointmentGUID) FROM Appointments WHERE ClientGUID = '{0}'", ClientGUID)
        cmd = Config.getDBCommand
        Try
            With cmd
                .CommandText = theQuery
                .Connection.Open()
                result = .ExecuteScalar
            End With
        Catch
            Throw
        Finally
            cmd.Connection.Close()
        End Try

        ' True only when exactly one appointment exists. Zero gives False, so the appointment
        ' being checked must already be saved for its own row to be counted.
        Return (result = 1)
    End Function

    Public Function IsAppointmentInvoiced(ByVal AppointmentGUID As System.Guid) As Boolean
        ' --------------------------------------------------------
        ' Check to see if the appointment has an invoice against it.
        ' Also, tie up invoices to the appointment.
        ' --------------------------------------------------------
        Dim da As MPBF.IInvoicesItemsDataAdapter = MPBF.DataAdapterFactory.GetInvoicesItemsDataAdapter
        Dim ds As New MPBF.InvoicesItemsDataSet

        ' Looks up invoice items linked to the appointment and uses only the first item's GLGUID.
        da.FillByInvoiceItemAppointmentGUID(ds, AppointmentGUID)

        If ds.InvoicesItems.Count > 0 Then
            ' --------------------------------------------------------
            ' check to see if the invoice has actually been deleted now
            ' --------------------------------------------------------
            Dim da2 As MPBF.IGeneralLedgerDataAdapter1 = MPBF.DataReaderFactory.GetInvoicesDataAdapter
            Dim ds2 As New MPBF.GeneralLedgerDataSet
            ' The item can outlive its ledger entry, so the ledger row is checked too.
            ' AppointmentGLGUID is set to the ledger GUID when found and to Guid.Empty otherwise.
            da2.FillByGLGUID(ds2, ds.InvoicesItems(0).GLGUID)

            If ds2.GeneralLedger.Count = 0 Then
                AppointmentGLGUID = System.Guid.Empty
                Return False
            End If
            AppointmentGLGUID = ds2.GeneralLedger(0).GLGUID
            Return True
        Else
            AppointmentGLGUID = System.Guid.Empty
            Return False
        End If
    End Function

    ''' <summary>
    ''' Written by IsAppointmentInvoiced and read by DeleteInvoice to pick the invoice to remove.
    ''' </summary>
    Public Property AppointmentGLGUID() As System.Guid
        Get
            Return _appointmentGLGUID
        End Get
        Set(ByVal Value As System.Guid)
            _appointmentGLGUID = Value
        End Set
    End Property

    Public ReadOnly Property AppointmentList() As MPBF.AppointmentsDataSet
        Get
            Return _appointmentsList
        End Get
    End Property
    Public ReadOnly Property PractitionerList() As vwAvailableCalendarsDataSet
        Get
            Return _practitionerList
        End Get
    End Property

    Public ReadOnly Property NotesList() As XPCollection(Of Notes)
        Get
            Return _notesList
        End Get
    End Property
    Public ReadOnly Property TaskList() As XPCollection(Of Task)
        Get
            Return _taskList
        End Get
    End Property
    Public ReadOnly Property IncomingSMSList() As XPCollection(Of Task)
        Get
            Return _incomingSMSList
        End Get
    End Property


    Public Sub AddMobileNumber(ByVal ClientGUID As System.Guid, ByVal MobileNo As String)
        Dim da As MPBF.IPhoneDataAdapter = MPBF.DataAdapterFactory.GetPhoneDataAdapter
        Dim ds As New MPBF.PhoneDataSet
        Dim row As MPBF.PhoneDataSet.PhoneRow

        row = ds.Phone.NewPhoneRow
        With row
            .ClientGUID = ClientGUID
            .PhoneNo = MobileNo
            ' Uses the first phone type flagged as mobile, or Guid.Empty when none is flagged. The
            ' new number is marked primary without touching the client's other phones.
            .PhoneTypeGUID = GetMobilePhoneType()
            .PrimaryPhone = True
        End With
        ds.Phone.AddPhoneRow(row)
        da.Update(ds)
        ds.Dispose()
    End Sub

    Private Shared Function GetMobilePhoneType() As System.Guid
        Dim da As MPBF.IPhoneTypeDataAdapter = MPBF.DataAdapterFactory.GetPhoneTypeDataAdapter
        Dim ds As New MPBF.PhoneTypeDataSet

        da.Fill(ds)
        For Each row As MPBF.PhoneTypeDataSet.PhoneTypeRow In ds.PhoneType
            If row.IsMobilePhoneType Then
                Return row.PhoneTypeGUID
            End If
        Next
        ds.Dispose()
        Return System.Guid.Empty
    End Function

    ' ------------------------------------------------------
    ' This is called from the appointmentbook smsreminder panel. 
    ' It assumes no email address exists on the clients record and creates a new primary one
    ' ------------------------------------------------------
    Public Sub AddEmailAddress(ByVal ClientGUID As System.Guid, ByVal Email As String)
        Dim da As MPBF.IEmailDataAdapter = MPBF.DataAdapterFactory.GetEmailDataAdapter
        Dim ds As New MPBF.EmailDataSet
        Dim row As MPBF.EmailDataSet.EmailRow


        row = ds.Email.NewEmailRow
        With row
            .ClientGUID = ClientGUID
            .EmailAddress = Email
            ' Flags the new address as primary without changing any existing e-mail rows.
            .PrimaryEmail = True
        End With
        ds.Email.AddEmailRow(row)
        da.Update(ds)
        ds.Dispose()

    End Sub

    Public Sub GetWaitingList()

        Dim dc As XPCollection(Of WaitingList)

        _uowWaitingList = Nothing
        _uowWaitingList = New UnitOfWork(XpoDefault.DataLayer)
        dc = New XPCollection(Of WaitingList)(_uowWaitingList)
        ' Removing an item from this collection marks it for deletion in the unit of work, which
        ' SaveWaitList then commits.
        dc.DeleteObjectOnRemove = True
        _view.WaitingList = dc
    End Sub

    Public Sub LoadRedFlagData()
        LoadRedFlags()
    End Sub

    Public Sub LoadIncompleteTaskData()
        LoadIncompleteTasks()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. A missing registry value counts as "True", so balances load
    ''' unless the setting is explicitly false, in which case an empty map is published.
    ''' </summary>
    Private Sub bgw_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgw.DoWork
        Dim balances As New Dictionary(Of System.Guid, Decimal)
        ' this is seting not available in registry earlier version, but is in current version
        Dim ShowOutstandingBalance As String = Config.GetRegistryValue("ShowOutstandingBalance")
        If String.IsNullOrEmpty(ShowOutstandingBalance) Then ShowOutstandingBalance = "True"
        If CBool(ShowOutstandingBalance) Then
            Dim dtb As New DataTableBuilder
            Dim table As DataTable
            table = dtb.GetDataTable(STR_OutstandingBalanceQuery)
            If Not IsNothing(table) Then
                For Each row As DataRow In table.Rows
                    balances.Add(row("ClientGUID"), row("Outstanding"))
                Next
            End If
        End If
        ' The map is filled locally and assigned in one step, so readers of the field meet either
        ' the earlier empty map or the finished one, never one still being filled.
        _outstandingBalance = balances
    End Sub

    ' ------------------------------------------------------
    ' This is called from the appointmentbook smsreminder panel. 
    ' It is called if the user manually sends an SMS from the Send SMS option 
    ' from the client context menu - as opposed to sending from an appt.
    ' ------------------------------------------------------
    Public Shared Sub AddAppointmentReminder(ByVal appointmentGuid As System.Guid, ByVal SMS As Boolean, ByVal Email As Boolean, ByVal Phone As Boolean)
        Dim uow As New UnitOfWork(XpoDefault.DataLayer)
        ' Creates a reminder for the given appointment in its own unit of work and commits it at
        ' once. GetAppointmentReminder later finds it by the same appointment GUID.
        Dim remind As New AppointmentReminder(uow)
        remind.AppointmentGUID = appointmentGuid
        remind.AppointmentEmailReminder = Email
        remind.AppointmentPhoneReminder = Phone
        remind.AppointmentSMSReminder = SMS
        uow.CommitChanges()
        uow.Dispose()

    End Sub

    ''' <summary>
    ''' Serializable holder for a single splitter position.
    ''' </summary>
    <Serializable()> _
    Public Class SplitterSettings
        Public SplitterPosition As Integer
    End Class
End Class
