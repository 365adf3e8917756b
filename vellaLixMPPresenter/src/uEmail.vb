' Sends plain-text email through System.Net.Mail and logs each real send against a client.
' GetEMailSettings copies server, sender, credentials, port, timeout and SSL from the QuadaLia
' object into fields. SendEmailEx calls it first, builds a MailMessage, sends it and then hands it
' to AddToContactHistoryEx. ClientGUID and MessageBody are shared state. ClientGUID must be set
' before sending, either directly or through GetEmailAddress, because the history methods read it.
' MessageBody holds the text of the last message passed to SendEmailEx. CheckInternet stands apart
' and only probes a web address.
Imports LumiSoft.Net.Mime
Imports LumiSoft.Net.SMTP.Client
Imports LumiSoft.Net.SMTP
Imports System
Imports System.Net
Imports System.Net.Mail

''' <summary>
''' Sends client emails over SMTP using the practice settings held in QuadaLia, and records sent
''' mail in the client's contact history.
''' </summary>
Public Class uEmail
    ''' <summary>
    ''' Settings source: GetEMailSettings reads it, and SendEmailEx reads its SMTPTimeout directly
    ''' on each send.
    ''' </summary>
    Private _lanneVel As QuadaLia
    Private _adhocEmailSubjectLine As String
    Private _clientGUID As Guid
    Private _computerName As String
    Private _emailAddress As String
    Private _messageBody As String
    Private _sendername As String
    Private _sMTPConfirmationSubjectLine As String
    Private _sMTPJobEmailSubjectLine As String
    ''' <summary>
    ''' This is the default port until GetEMailSettings runs; a configured port of 0 also resets it
    ''' to 25.
    ''' </summary>
    Private _sMTPPort As Int32 = 25
    Private _sMTPSendFromAddress As String
    Private _sMTPSendFromName As String
    ''' <summary>
    ''' Milliseconds, not seconds: 10000 is 10 s. SendEmailEx sets the client timeout from the
    ''' settings object rather than from this field.
    ''' </summary>
    Private _sMTPTimeout As Integer = 10000
    Private _smtpServer As String
    Private _useSSL As Boolean
    ''' <summary>
    ''' An empty username makes SendEmailEx send without credentials, so SMTPPassword is then not
    ''' used.
    ''' </summary>
    Private _smtpUsername As String = ""
    Private _smtpPassword As String = ""
    Private _attachment As System.Net.Mail.Attachment
    Private _sessionID As String

    ''' <summary>
    ''' Values are Job 0, Confirmation 1, Adhoc 2, AppointmentChange 3 and General 4. SMSReminder
    ''' shares 1, so every Select Case treats it exactly like Confirmation. General gets no default
    ''' subject but still gets a contact-history row.
    ''' </summary>
    Public Enum EmailMessageType As Integer
        Job
        Confirmation
        Adhoc
        AppointmentChange
        General
        ' SMS reminders go out as Confirmation messages.
        SMSReminder = Confirmation
    End Enum


    ''' <summary>
    ''' Only stores the settings object; no setting is read until GetEMailSettings or SendEmailEx
    ''' runs.
    ''' </summary>
    Public Sub New(ByVal LANNEVEL As QuadaLia)
        _lanneVel = LANNEVEL
    End Sub

    ''' <summary>
    ''' Loads the send settings and reports whether the three values needed to send are present. The
    ''' fields are overwritten before the check, so even a False result leaves the loaded values in
    ''' place.
    ''' </summary>
    Public Function GetEMailSettings() As Boolean
        Dim port As Integer

        _smtpServer = _lanneVel.SMTPServer
        _sMTPSendFromName = _lanneVel.PracticeName
        _sMTPSendFromAddress = _lanneVel.UserEmailAddress
        _smtpUsername = _lanneVel.SMTPUsername
        _smtpPassword = _lanneVel.SMTPPassword

        port = _lanneVel.SMTPPort
        ' A stored port of 0 means unset: 0 becomes 25, while 465 stays 465.
        If port = 0 Then
            _sMTPPort = 25
        Else
            _sMTPPort = _lanneVel.SMTPPort
        End If

        If IsNothing(_lanneVel.SMTPTimeout) Then
            _sMTPTimeout = 10000
        Else
            ' Settings hold seconds, so 30 becomes 30000 ms.
            _sMTPTimeout = _lanneVel.SMTPTimeout * 1000
        End If

        If _lanneVel.SMTPUseSSL = True Then
            _useSSL = True
        Else
            _useSSL = False
        End If


        ' In VB a Nothing string equals String.Empty under =, so unset values fail this check too.
        If _smtpServer = String.Empty OrElse _
           _sMTPSendFromName = String.Empty OrElse _
           _sMTPSendFromAddress = String.Empty Then

            ' The message box blocks until it is dismissed; the caller then receives False.
            DevExpress.XtraEditors.XtraMessageBox.Show("Please ensure that your Email details - Outgoing Email server, 'Send from' email address and Practice Name are all filled in the Options screen before attempting to send an email.", "Email settings incomplete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    Public Property Attachment() As System.Net.Mail.Attachment
        Get
            Return _attachment
        End Get
        Set(ByVal Value As System.Net.Mail.Attachment)
            _attachment = Value
        End Set

    End Property

    Public Property AdhocEmailSubjectLine() As String
        Get
            Return _adhocEmailSubjectLine
        End Get
        Set(ByVal Value As String)
            _adhocEmailSubjectLine = Value
        End Set
    End Property

    Public Property ClientGUID() As Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal Value As Guid)
            _clientGUID = Value
        End Set
    End Property

    Public Property ComputerName() As String
        Get
            Return _computerName
        End Get
        Set(ByVal Value As String)
            _computerName = Value
        End Set
    End Property

    Public Property EmailAddress() As String
        Get
            Return _emailAddress
        End Get
        Set(ByVal Value As String)
            _emailAddress = Value
        End Set
    End Property

    Public Property MessageBody() As String
        Get
            Return _messageBody
        End Get
        Set(ByVal Value As String)
            _messageBody = Value
        End Set
    End Property

    Public Property Sendername() As String
        Get
            Return _sendername
        End Get
        Set(ByVal Value As String)
            _sendername = Value
        End Set
    End Property

    Public Property SMTPConfirmationSubjectLine() As String
        Get
            Return _sMTPConfirmationSubjectLine
        End Get
        Set(ByVal Value As String)
            _sMTPConfirmationSubjectLine = Value
        End Set
    End Property

    Public Property SMTPServer() As String
        Get
            Return _smtpServer
        End Get
        Set(ByVal Value As String)
            _smtpServer = Value
        End Set
    End Property

    Public Property SMTPJobEmailSubjectLine() As String
        Get
            Return _sMTPJobEmailSubjectLine
        End Get
        Set(ByVal Value As String)
            _sMTPJobEmailSubjectLine = Value
        End Set
    End Property

    Public Property SMTPPort() As Int32
        Get
            Return _sMTPPort
        End Get
        Set(ByVal Value As Int32)
            _sMTPPort = Value
        End Set
    End Property

    Public Property SMTPSendFromAddress() As String
        Get
            Return _sMTPSendFromAddress
        End Get
        Set(ByVal Value As String)
            _sMTPSendFromAddress = Value
        End Set
    End Property

    Public Property SMTPSendFromName() As String
        Get
            Return _sMTPSendFromName
        End Get
        Set(ByVal Value As String)
            _sMTPSendFromName = Value
        End Set
    End Property

    Public Property SMTPTimeout() As Int32
        Get
            Return _sMTPTimeout
        End Get
        Set(ByVal Value As Int32)
            _sMTPTimeout = Value
        End Set
    End Property

    Public Property SMTPPassword() As String
        Get
            Return _smtpPassword
        End Get
        Set(ByVal Value As String)
            _smtpPassword = Value
        End Set
    End Property

    Public Property SMTPUsername() As String
        Get
            Return _smtpUsername
        End Get
        Set(ByVal Value As String)
            _smtpUsername = Value
        End Set
    End Property

    Public Property SessionID() As String
        Get
            Return _sessionID
        End Get
        Set(ByVal Value As String)
            _sessionID = Value
        End Set
    End Property

    Public Property UseSSL() As Boolean
        Get
            Return _useSSL
        End Get
        Set(ByVal Value As Boolean)
            _useSSL = Value
        End Set
    End Property

    ''' <summary>
    ''' Reports whether a web request to the address in the InternetCheckUrl registry value, or a
    ''' default address when that value is absent, gets a response. Any exception yields False,
    ''' including DNS failure, a timeout, or an HTTP error status that GetResponse throws on.
    ''' </summary>
    Public Function CheckInternet() As Boolean
        Dim myUri As New Uri(MPLicense.Config.GetRegistryValue("InternetCheckUrl", "http://www.google.com/"))
        Dim myWebRequest As WebRequest = WebRequest.Create(myUri)
        Dim myWebResponse As WebResponse

        Try
            myWebResponse = myWebRequest.GetResponse

            ' Closing the response releases its connection for later requests.
            myWebResponse.Close()
            myWebRequest = Nothing
            Return True

        Catch ex As Exception
            myWebRequest = Nothing
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Saves the LumiSoft MIME message for ClientGUID through ClientEmailSave, then adds a Contacts
    ''' row of type Email. Set ClientGUID and MessageBody beforehand, because both feed the new row.
    ''' </summary>
    Public Sub AddToContactHistory(ByVal _email As LumiSoft.Net.Mime.Mime, ByVal _EmailMessageType As EmailMessageType)
        Dim cES As New ClientEmailSave
        cES.SaveEmail(ClientGUID, _email)

        Dim ds As New MPBF.ContactsDataSet
        Dim da As MPBF.IContactsDataAdapter = MPBF.DataAdapterFactory.GetContactsDataAdapter
        Dim row As MPBF.ContactsDataSet.ContactsRow = ds.Contacts.NewContactsRow
        With row
            .MessageDetail = MessageBody
            ' ContactDate keeps only the day; ContactTime gets the full current date and time.
            .ContactDate = Date.Today
            .ContactTime = Date.Now

            .ContactTypeID = ApplicationEnums.ContactType.Email
            .ClientGUID = ClientGUID
        End With
        ds.Contacts.AddContactsRow(row)
        ' The row exists only in the local dataset until Update writes it.
        da.Update(ds)
    End Sub

    ''' <summary>
    ''' Returns a client's email address and, as a side effect, sets ClientGUID to that client, so
    ''' later history rows go to them. The first primary address wins; without one, the last row's
    ''' address is kept. Example: rows a (not primary), b (primary), c give b; rows a and c with no
    ''' primary give c; no rows give an empty string.
    ''' </summary>
    Public Function GetEmailAddress(ByVal _ClientGUID As Guid) As String
        Dim EmailAddress As String = String.Empty

        Dim ds As New MPBF.EmailDataSet
        Dim da As MPBF.IEmailDataAdapter = MPBF.DataAdapterFactory.GetEmailDataAdapter
        ClientGUID = _ClientGUID
        da.FillByClientGUID(ds, ClientGUID)

        For Each row As MPBF.EmailDataSet.EmailRow In ds.Email
            If row.PrimaryEmail Then
                EmailAddress = row.EmailAddress
                ' GoTo leaves the loop at the first primary address so later rows cannot overwrite
                ' it.
                GoTo ExitGetEmailAddress
            Else
                EmailAddress = row.EmailAddress
            End If
        Next
ExitGetEmailAddress:
        Return EmailAddress

    End Function

    ''' <summary>
    ''' Sends one message to every address in the list and returns True; any failure is rethrown, so
    ''' it never returns False. A subject passed by the caller always wins; otherwise the message
    ''' type picks one. Sends that are neither tests nor Email2SMS are then logged through
    ''' AddToContactHistoryEx.
    ''' </summary>
    Public Function SendEmailEx(ByVal _EmailAddress As List(Of String), _
                                ByVal _Message As String, _
                                ByVal _EmailMessageType As EmailMessageType, _
                                Optional ByVal _attachments As List(Of String) = Nothing, _
                                Optional ByVal TestMessage As Boolean = False, _
                                Optional ByVal IsEmail2SMS As Boolean = False, _
                                Optional ByVal _Subject As String = "") As Boolean
        Try
            ' A test message goes out with the server and sender its caller set (the Options screen's unsaved values); one
            ' whose caller set none (the daily list's) with the saved settings.
            If Not TestMessage OrElse String.IsNullOrEmpty(SMTPServer) Then GetEMailSettings()
            MessageBody = _Message

            Dim _From As String = SMTPSendFromName

            If String.IsNullOrEmpty(_Subject) Then
                Select Case _EmailMessageType
                    Case EmailMessageType.Job
                        _Subject = SMTPJobEmailSubjectLine
                    Case EmailMessageType.Confirmation
                        ' Only Confirmation, and so SMSReminder, checks IsEmail2SMS when picking
                        ' the subject; other types ignore the flag here.
                        If IsEmail2SMS Then
                            _Subject = "Email2SMS"
                        Else
                            _Subject = SMTPConfirmationSubjectLine
                        End If
                    Case EmailMessageType.Adhoc
                        _Subject = AdhocEmailSubjectLine
                    Case Else
                        _Subject = String.Empty
                End Select
            End If
            Dim msg As New MailMessage
            For Each Email As String In _EmailAddress
                ' MailAddressCollection.Add throws FormatException for a malformed address, which
                ' aborts the whole send.
                msg.To.Add(Email)
            Next
            ' With a blank SMTPSendFromAddress the MailAddress constructor throws, and that
            ' surfaces as this method's exception.
            msg.From = New MailAddress(SMTPSendFromAddress, SMTPSendFromName)

            msg.Subject = _Subject
            msg.Body = _Message
            msg.IsBodyHtml = False
            ' This local string hides the _attachment field and only collects file names for
            ' history: a.pdf and b.doc give "a.pdf b.doc " with a trailing space.
            Dim _attachment As String = ""
            If Not IsNothing(_attachments) AndAlso _attachments.Count > 0 Then
                For Each _file As String In _attachments
                    msg.Attachments.Add(New Attachment(_file))
                    _attachment &= My.Computer.FileSystem.GetFileInfo(_file).Name & " "
                Next
            End If
            Dim smtp As New SmtpClient
            'Smpt settings
            smtp.Host = SMTPServer
            ' Gmail is matched case-insensitively and always uses port 587 with SSL, overriding
            ' the stored port and SSL flag.
            If SMTPServer.ToLower.Equals("smtp.gmail.com") Then
                smtp.Port = 587
                smtp.EnableSsl = True

            Else
                smtp.Port = SMTPPort
                smtp.EnableSsl = UseSSL
            End If

            'Credentials
            If Not String.IsNullOrEmpty(SMTPUsername) Then
                smtp.Credentials = New NetworkCredential(SMTPUsername, SMTPPassword)
            Else
                smtp.Credentials = Nothing
            End If

            ' Settings hold seconds and SmtpClient.Timeout takes milliseconds, so 10 becomes
            ' 10000.
            smtp.Timeout = _lanneVel.SMTPTimeout * 1000

            smtp.Send(msg)
            ' Test sends and Email2SMS sends are not written to any client's history.
            If Not TestMessage AndAlso Not IsEmail2SMS Then
                For Each _attach As Attachment In msg.Attachments
                    ' Sending reads each attachment stream to its end; rewinding to 0 lets the
                    ' history save read the files again.
                    _attach.ContentStream.Position = 0
                Next
                AddToContactHistoryEx(msg, _EmailMessageType, _attachment)
            End If
            ' Disposing releases the attachment file streams, so it has to come after the history
            ' save that still reads them.
            msg.Attachments.Dispose()
            msg.Dispose()
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Routes a sent message to history by type. Adhoc is stored whole through
    ''' ClientEmailSave.SaveEmailEx together with the attachment names. AppointmentChange is not
    ''' recorded. Every other type (Job, Confirmation, SMSReminder, General) gets a Contacts row of
    ''' type Email holding MessageBody for ClientGUID.
    ''' </summary>
    Public Sub AddToContactHistoryEx(ByVal _email As System.Net.Mail.MailMessage, ByVal _EmailMessageType As EmailMessageType, ByVal _attachment As String)
        Select Case _EmailMessageType
            Case EmailMessageType.Adhoc
                Dim cES As New ClientEmailSave
                cES.SaveEmailEx(ClientGUID, _email, _attachment)
            Case EmailMessageType.AppointmentChange
                Exit Sub
            ' This branch reads MessageBody, which SendEmailEx set to the sent text before calling
            ' here.
            Case Else
                Dim ds As New MPBF.ContactsDataSet
                Dim da As MPBF.IContactsDataAdapter = MPBF.DataAdapterFactory.GetContactsDataAdapter
                Dim row As MPBF.ContactsDataSet.ContactsRow = ds.Contacts.NewContactsRow
                With row
                    .MessageDetail = MessageBody
                    .ContactDate = Date.Today
                    .ContactTime = Date.Now

                    .ContactTypeID = ApplicationEnums.ContactType.Email
                    .ClientGUID = ClientGUID
                End With
                ds.Contacts.AddContactsRow(row)
                da.Update(ds)
        End Select
    End Sub
End Class
