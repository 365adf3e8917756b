' Acts as the presenter behind a letter template editor view. At construction it fills the view
' with the client list, the template files on disk, the merge-field lists and the saved snippets,
' unless the caller says these are already loaded. It then pulls client and appointment data into
' the view for merging, records finished letters as client documents through a
' ClientDocumentAddPresenter, and emails documents through uEmail. The view's TemplateLocation and
' LayoutFilePath must be set before construction, because Init reads them. A second class,
' AuthorisePresenter, stores a new password for the user named by its view.
Imports System
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports LumiSoft.Net.SMTP.Client
Imports LumiSoft.Net.MIME

Imports vellaLix.MPBF
Imports vellaLix
Imports vellaLix.Data

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel

Imports System.Configuration
Imports System.IO

''' <summary>
''' Implements IClientDocumentAdd so that the ClientDocumentAddPresenter, which is built with this
''' object, can reach the Document and ClientList it exposes.
''' </summary>
Public Class TemplateEditorDXPresenter
    Implements IClientDocumentAdd

    ''' <summary>
    ''' Opened on the default XPO data layer in the constructor; callers can swap it through
    ''' Session.
    ''' </summary>
    Private _session As UnitOfWork
    ''' <summary>
    ''' Set only by GetSnippetList and reused by AddSnippet, so AddSnippet needs the snippet list to
    ''' have been loaded first.
    ''' </summary>
    Private _snippetDA As ISnippetsDataAdapter
    Private _snippetList As SnippetsDataSet
    Private _view As ITemplateEditorTX
    ''' <summary>
    ''' Built by GetLetterTemplateList with the columns ID, Report (the file name without extension)
    ''' and ReportPath (the full path).
    ''' </summary>
    Private _letterTemplateList As DataTable
    Private _FieldList As DataTable
    Private _clientAppointmentList As dpClientAppointmentsDataSet
    Private docPresenter As ClientDocumentAddPresenter
    ''' <summary>
    ''' Returns one row per appointment with practitioner, title, location, postcode and state
    ''' columns; {0} takes the appointment GUID. Inner joins require a client, practitioner and
    ''' location, while the outer joins keep the row when the title, postcode or state is missing.
    ''' GetFieldLists formats it with Guid.Empty only to read the column schema, and GetLetterData
    ''' formats it with the real appointment GUID.
    ''' </summary>
    Private _strSQL_ApptBase As String = "SELECT        TM1.AppointmentGUID, TM1.AppointmentStartTime, TM1.AppointmentDate, DATEDIFF(mi, TM1.AppointmentStartTime, TM1.AppointmentEndTime) AS AppointmentDuration, " & _
                            "T5.UserFirstname AS PractitionerFirstName,  T5.UserLastName AS PractitionerLastName,  " & _
                            "T5.UserFirstname + ' ' + T5.UserLastName AS PractitionerFullName, T5.UserTitleGUID AS PractitionerTitleGUID, T4.Title AS PractitionerTitle, TM1.LabelID, T6.Location, T6.LocationAddressLine1,  " & _
                            "T6.LocationAddressLine2, T6.PostcodeGUID, " & _
                            "T7.Postcode AS LocationPostcode, T6.LocationPhone, T6.LocationEmail, T6.LocationFax,  " & _
                            "T7.Suburb AS LocationSuburb, TM1.ClientGUID, T2.ClientLastUpdatedBy, TM1.PractitionerID, " & _
                            "T8.StateRegion AS LocationState FROM  " & _
                            "StateRegion AS T8 RIGHT OUTER JOIN Postcode AS T7 ON T8.StateID = T7.StateID RIGHT OUTER JOIN " & _
                            "Appointments AS TM1 INNER JOIN Client AS T2 ON T2.ClientGUID = TM1.ClientGUID INNER JOIN " & _
                            "Users AS T5 ON T5.UserID = TM1.PractitionerID INNER JOIN " & _
                            "Locations AS T6 ON T6.LocationID = TM1.LabelID LEFT OUTER JOIN " & _
                            "Titles AS T4 ON T5.UserTitleGUID = T4.TitleGUID ON T7.PostcodeGUID = T6.PostcodeGUID " & _
                            "WHERE TM1.AppointmentGUID = '{0}'"

    Public Property EditorView() As ITemplateEditorTX
        Get
            Return _view
        End Get
        Set(ByVal value As ITemplateEditorTX)
            _view = value
        End Set
    End Property

    Public Property Session() As UnitOfWork
        Get
            Return _session
        End Get
        Set(ByVal value As UnitOfWork)
            _session = value
        End Set
    End Property

    Public Sub New(ByVal view As ITemplateEditorTX)
        Me.New(view, False)
    End Sub

    ''' <summary>
    ''' Passing True for IsAlreadyLoaded skips every database and file lookup in Init, but the
    ''' document-add presenter is still created.
    ''' </summary>
    Public Sub New(ByVal view As ITemplateEditorTX, ByVal IsAlreadyLoaded As Boolean)
        _view = view
        _session = New UnitOfWork(XpoDefault.DataLayer)
        Init(IsAlreadyLoaded)
    End Sub

    ''' <summary>
    ''' When IsAlreadyLoaded is True, _snippetList and _snippetDA stay unset, so AddSnippet cannot
    ''' be used until GetSnippetList runs.
    ''' </summary>
    Public Sub Init(ByVal IsAlreadyLoaded As Boolean)
        docPresenter = New ClientDocumentAddPresenter(Me)
        If Not IsAlreadyLoaded Then
            GetFieldLists()
            GetLetterTemplateList()
            GetClientList()
            GetSnippetList()
        End If

    End Sub

    Dim _clientList As XPCollection(Of Client)
    ''' <summary>
    ''' The config flag decides whether inactive clients are included; the same collection is kept
    ''' in _clientList and handed to the view.
    ''' </summary>
    Public Sub GetClientList()
        _clientList = Client.GetClientList(Nothing, Nothing, _
        MPLicense.Config.IncludeInactiveClientsInClientList, True)
        _view.ClientList = _clientList
    End Sub

    Public Sub GetClientAppointmentList(ByVal ClientGUID As Guid)
        ' A new dataset is built on each call, so the view always gets only the chosen client's
        ' appointments.
        _clientAppointmentList = New dpClientAppointmentsDataSet
        Dim clientApptDA As IdpClientAppointmentsDataAdapter = vellaLix.MPBF.DataAdapterFactory.GetdpClientAppointmentsDataAdapter
        clientApptDA.Fill(_clientAppointmentList, ClientGUID)
        _view.ClientAppointmentList = _clientAppointmentList
    End Sub

    Public Function GetClientDetailsDS(ByVal clientGUID As Guid) As ClientDetailsDataSet
        Dim cds As New ClientDetailsDataSet
        Dim cdDA As IClientDetailsDataAdapter
        cdDA = DataAdapterFactory.GetClientDetailsDataAdapter()
        cdDA.FillByClientGUID(cds, clientGUID)
        Return cds
    End Function

    ''' <summary>
    ''' Uses its own unit of work rather than _session; a Nothing FriendlyClientID comes back as an
    ''' empty string.
    ''' </summary>
    Public Function GetFriendlyClientID(ByVal clientGUID As Guid) As String
        Dim lookupSession As New UnitOfWork(XpoDefault.DataLayer)
        Dim retStr As Object = lookupSession.FindObject(Of Client)(CriteriaOperator.Parse("ClientGUID = ?", clientGUID)).FriendlyClientID
        If retStr Is Nothing Then
            Return String.Empty
        Else
            Return retStr.ToString
        End If
    End Function

    ''' <summary>
    ''' This getter and the ones below it each pass the view's current ClientGUID to a list view, so
    ''' the view must already hold the selected client.
    ''' </summary>
    Public Function GetClientMedicalConditions() As XPView
        Return vwClientMedicalConditions.GetList(_view.ClientGUID)
    End Function

    Public Function GetClientMedications() As XPView
        Return vwClientMedications.GetList(_view.ClientGUID)
    End Function

    Public Function GetBenefitType() As String
        Return vwClientBenefitType.GetBT(_view.ClientGUID)
    End Function

    Public Function GetClientSupplements() As XPView
        Return vwClientSupplements.GetList(_view.ClientGUID)
    End Function

    Public Function GetClientMedicalConditionsCurrent() As XPView
        Return vwClientMedicalConditionsCurrent.GetList(_view.ClientGUID)
    End Function

    Public Function GetClientMedicationsCurrent() As XPView
        Return vwClientMedicationsCurrent.GetList(_view.ClientGUID)
    End Function

    ''' <summary>
    ''' Write-only: it replaces _clientList without pushing the new list to the view, unlike
    ''' GetClientList.
    ''' </summary>
    Public WriteOnly Property ClientList() As XPCollection(Of Client) Implements IClientDocumentAdd.ClientList
        Set(ByVal value As XPCollection(Of Client))
            _clientList = value
        End Set
    End Property
    ''' <summary>
    ''' Lists the top-level .doc, .docx and .rtf files in the template folder, matching extensions
    ''' case-insensitively. IDs count only the files that match, starting at 0: for a.docx, b.txt
    ''' and c.RTF the rows are (0, a) and (1, c). An empty location shows a message and returns
    ''' without touching the view's list, while a missing folder gives the view an empty table.
    ''' </summary>
    Public Sub GetLetterTemplateList()
        _letterTemplateList = New DataTable
        Dim id As New DataColumn("ID", Type.GetType("System.Int32"))
        Dim report As New DataColumn("Report", Type.GetType("System.String"))
        Dim reportPath As New DataColumn("ReportPath", Type.GetType("System.String"))
        _letterTemplateList.Columns.Add(id)
        _letterTemplateList.Columns.Add(report)
        _letterTemplateList.Columns.Add(reportPath)

        Dim templateDirectoryPath = _view.TemplateLocation

        Dim CanCheckTemplateDir As Boolean

        If templateDirectoryPath <> String.Empty Then
            CanCheckTemplateDir = My.Computer.FileSystem.DirectoryExists(templateDirectoryPath)
        Else
            CanCheckTemplateDir = False
            XtraMessageBox.Show("No Template Location set - Please set your Template Location via the Options window before opening the Letter Editor.", "No Template Location set", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim i As Integer = 0

        If CanCheckTemplateDir Then

            ' GetFiles does not promise any order, so IDs follow whatever order the file system
            ' returns.
            Dim fileList As String() = System.IO.Directory.GetFiles(templateDirectoryPath, "*.*", SearchOption.TopDirectoryOnly)

            For Each fileName As String In fileList
                If fileName.EndsWith(".doc", StringComparison.OrdinalIgnoreCase) Or _
                fileName.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Or _
                fileName.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase) Then

                    Dim actualFileName As String = System.IO.Path.GetFileNameWithoutExtension(fileName)
                    Dim row As DataRow = _letterTemplateList.NewRow

                    row(id) = i
                    row(report) = actualFileName
                    row(reportPath) = fileName
                    _letterTemplateList.Rows.Add(row)

                    i += 1
                End If

            Next

        End If

        _view.LetterTemplateList = _letterTemplateList

    End Sub

    ''' <summary>
    ''' Sorting the DefaultView by description orders the snippets the view binds to without
    ''' reordering the table's rows.
    ''' </summary>
    Private Sub GetSnippetList()
        _snippetList = New SnippetsDataSet
        _snippetDA = DataAdapterFactory.GetSnippetsDataAdapter
        _snippetDA.Fill(_snippetList)
        _snippetList.Snippets.DefaultView.Sort = _snippetList.Snippets.SnippetDescriptionColumn.ColumnName
        _view.SnippetItems = _snippetList.Snippets
    End Sub

    Public Function SplitCamelCase(ByVal InputString As String) As String
        Dim _processor As New LayoutProcessor
        Return _processor.SplitCamelCase(InputString)
    End Function

    ''' <summary>
    ''' Builds the merge-field lists for each data source. Appointment fields come from the schema
    ''' of a live query, consultation and client history fields come from the layout file, and
    ''' referral and client fields come from the columns of empty typed datasets.
    ''' </summary>
    Public Sub GetFieldLists()
        Dim _processor As New LayoutProcessor

        Dim sql As String

        'Get a list of fields depending on the data source
        '-------------------------------------------------------------------------------------------
        Dim ad As DataTable

        Dim dtb As New DataTableBuilder
        ' The empty GUID is only there to give a runnable query; just the returned table's columns
        ' are used.
        sql = String.Format(_strSQL_ApptBase, Guid.Empty.ToString)
        ad = dtb.GetDataTable(sql)
        ad.TableName = "Appointments"
        _view.AppointmentItems = _processor.GetFieldList(ad)

        'Consultation Fields
        Dim layoutFilePath As String = _view.LayoutFilePath
        _view.ConsultationItems = _processor.GetFieldListFromLayoutFile(ApplicationEnums.ClientDetailsSection.Consultation, layoutFilePath, True)

        'Referrer fields
        Dim refParentList As New InvoicePrint1DataSet
        ' This dataset is never filled; only the Referral table's column definitions matter here.
        _view.ReferrerItems = _processor.GetFieldList(refParentList.Referral)

        'Client History Fields from the layout file
        _view.ClientHistoryItems = _processor.GetFieldListFromLayoutFile(ApplicationEnums.ClientDetailsSection.ClientHistory, layoutFilePath, True)

        Dim _clientList As New vellaLix.MPBF.dpClientLetterDataDataSet
        _view.ClientItems = _processor.GetFieldList(_clientList.Client)
        _view.ClientAddressItems = _processor.GetFieldList(_clientList.Address)
        _view.ClientPhoneItems = _processor.GetFieldList(_clientList.Phone)
        _view.ClientEmailItems = _processor.GetFieldList(_clientList.Email)
        _view.ClientTables = _processor.GetFieldListOfTables
    End Sub

    ''' <summary>
    ''' Gives the earliest appointment date that is not cancelled. With no such appointment it
    ''' returns Nothing, which VB turns into DateTime.MinValue for a Date return type.
    ''' </summary>
    Public Function GetFirstAppointmentDate() As DateTime

        'Client Appointment Fields
        Dim aDbCommand As IDbCommand = MPLicense.Config.getDBCommand()

        With aDbCommand
            .CommandType = CommandType.Text
            .CommandText = String.Format("SELECT MIN(AppointmentDate) FROM Appointments WHERE AppointmentCancelled = 0 AND ClientGUID = '{0}'", _view.ClientGUID)
            .Connection.Open()
            Dim io_result = .ExecuteScalar()
            .Connection.Close()
            ' MIN() over no rows gives one row holding DBNull.
            If IsNothing(io_result) OrElse IsDBNull(io_result) Then
                Return Nothing
            Else
                Return CDate(io_result)
            End If
        End With
    End Function

    ''' <summary>
    ''' Gives the earliest uncancelled appointment dated after the database server's current time.
    ''' TOP (1) over no rows makes ExecuteScalar return Nothing, which becomes DateTime.MinValue.
    ''' </summary>
    Public Function GetNextAppointmentDate() As DateTime

        'Client Appointment Fields
        Dim aDbCommand As IDbCommand = MPLicense.Config.getDBCommand()

        With aDbCommand
            .CommandType = CommandType.Text
            .CommandText = String.Format("SELECT TOP (1) (AppointmentDate) FROM Appointments WHERE AppointmentCancelled = 0 AND ClientGUID = '{0}' AND AppointmentDate > GETDATE() ORDER BY AppointmentDate", _view.ClientGUID)
            .Connection.Open()
            Dim io_result = .ExecuteScalar()
            .Connection.Close()
            If IsNothing(io_result) Then
                Return Nothing
            Else
                Return CDate(io_result)
            End If
        End With

    End Function

    ''' <summary>
    ''' RecordLetterSent fills this before calling SaveDocument on the presenter that was given this
    ''' object.
    ''' </summary>
    Dim _document As Document
    Public Property Document() As Document Implements IClientDocumentAdd.Document
        Get
            Return _document
        End Get
        Set(ByVal value As Document)
            _document = value
        End Set
    End Property

    ''' <summary>
    ''' Records the file at its current path as a client document, described by its file name
    ''' without extension. It compares the client's contact record count before and after
    ''' SaveDocument to decide whether to show the success message. It returns whatever SaveDocument
    ''' returns.
    ''' </summary>
    Public Function RecordLetterSent(ByVal ClientGUID As Guid, ByVal FilePath As String, ByVal DocumentTypeExt As String) As String
        _document = New Document()
        Dim documentDesc = System.IO.Path.GetFileNameWithoutExtension(FilePath)
        With _document
            .ClientGUID = ClientGUID
            .DocumentDescription = documentDesc
            .DocumentLocation = FilePath
        End With
        ' For example, a count of 4 before and 5 after shows the message, while 4 after shows
        ' nothing.
        Dim recorded As Integer = DataAdapterFactory.GetContactsDataAdapter.GetRecordCountByClientGUID(ClientGUID)
        Dim retStr = docPresenter.SaveDocument()
        ' A failed save has shown its own message and recorded nothing.
        If DataAdapterFactory.GetContactsDataAdapter.GetRecordCountByClientGUID(ClientGUID) > recorded Then
            XtraMessageBox.Show(documentDesc & " saved to the Clients record.", "vellaLix - Document saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Copies the file to the temp folder under a timestamped name and records that copy. For
    ''' "Follow up letter" the description becomes "Follow up letter &lt;yyyyMMdd_HHmmss&gt;" and
    ''' the temp file becomes "Follow_up_letter_&lt;yyyyMMdd_HHmmss&gt;" with the extension for
    ''' DocType. A DocType outside the four cases gets no extension.
    ''' </summary>
    Public Function RecordLetterSent(ByVal ClientGUID As Guid, ByVal FilePath As String, ByVal DocType As ApplicationEnums.DocumentType) As String
        _document = New Document()
        Dim documentDesc = System.IO.Path.GetFileNameWithoutExtension(FilePath)
        Dim tempFilePath As String
        With _document
            .ClientGUID = ClientGUID
            .DocumentDescription = documentDesc & " " & Format(Now, "yyyyMMdd_HHmmss")

            'Construct temp file to copy to
            tempFilePath = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, .DocumentDescription.Replace(" ", "_"))

            Select Case DocType
                Case ApplicationEnums.DocumentType.PDF
                    tempFilePath &= ".pdf"
                Case ApplicationEnums.DocumentType.WordDoc
                    tempFilePath &= ".doc"
                Case ApplicationEnums.DocumentType.WordDocx
                    tempFilePath &= ".docx"
                Case ApplicationEnums.DocumentType.RTF
                    tempFilePath &= ".rtf"
            End Select

            'Copy existing file to location
            My.Computer.FileSystem.CopyFile(FilePath, tempFilePath)

            .DocumentLocation = tempFilePath
        End With

        Dim recorded As Integer = DataAdapterFactory.GetContactsDataAdapter.GetRecordCountByClientGUID(ClientGUID)
        Dim retStr = docPresenter.SaveDocument()

        ' The temp copy is deleted as soon as SaveDocument returns, so anything SaveDocument does
        ' with DocumentLocation has to finish within that call.
        My.Computer.FileSystem.DeleteFile(tempFilePath)

        ' A failed save has shown its own message and recorded nothing.
        If DataAdapterFactory.GetContactsDataAdapter.GetRecordCountByClientGUID(ClientGUID) > recorded Then
            XtraMessageBox.Show(documentDesc & " saved to the Clients record.", "vellaLix - Document saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Return retStr
    End Function

    Dim _clientHasEMailAddress As Boolean

    ''' <summary>
    ''' The count is re-queried on every call; the field only keeps the latest answer.
    ''' </summary>
    Public Function ClientHasEMailAddress(ByVal _clientGUID As Guid) As Boolean
        Dim eDA As IEmailDataAdapter = DataAdapterFactory.GetEmailDataAdapter

        If eDA.GetRecordCountByClientGUID(_clientGUID) > 0 Then
            _clientHasEMailAddress = True
        Else
            _clientHasEMailAddress = False
        End If
        Return _clientHasEMailAddress
    End Function

    ''' <summary>
    ''' Returns every address on the client. It returns Nothing, not an empty array, when the client
    ''' isn't found or has no emails, so callers must check for Nothing.
    ''' </summary>
    Public Function GetClientEmail(ByVal _clientGUID As Guid) As String()

        Dim currentSession As New UnitOfWork(XpoDefault.DataLayer)
        Dim criteria = CriteriaOperator.Parse("ClientGUID = ?", _clientGUID.ToString())
        Dim theClient = currentSession.FindObject(Of Client)(criteria)
        'Get list of Email Addresses instead of first one
        Dim retListStr As New List(Of String)

        If Not theClient Is Nothing AndAlso theClient.Emails.Count >= 1 Then
            For Each clientemail As Data.Email In theClient.Emails
                retListStr.Add(clientemail.EmailAddress)
            Next
            Return retListStr.ToArray
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Copied onto the uEmail object before each send; GetEMailSettings is the only code here that
    ''' fills them.
    ''' </summary>
    Dim _smtpServer As String, _smtpSendFromName As String, _smtpSendFromAddress As String

    ''' <summary>
    ''' Sends one email to the view's recipients, adding the client's address when SendToClient is
    ''' set. Attachments are the view's FileAttachment, if any, followed by the FileName of each
    ''' AttachmentList row. Send errors are shown and swallowed. Any splash form is closed before
    ''' either message so the message is not left behind it.
    ''' </summary>
    Public Sub EMailWithMultipleAttachments(ByVal MessageBody As String, _
                                            ByVal AttachmentList As DataTable, _
                                            ByVal SendToClient As Boolean, ByVal LANNEVEL As QuadaLia)
        Dim userEmail As New uEmail(LANNEVEL)
        Dim emailRecipientsList As New List(Of String)
        For Each recipient As String In _view.Recipients
            emailRecipientsList.Add(recipient)
        Next

        ' Returns silently when the uEmail settings check fails.
        If Not userEmail.GetEMailSettings() Then
            Exit Sub
        End If

        With userEmail

            ' The view may have put the client's addresses among the recipients already.
            If SendToClient Then
                Dim clientEMailAddress = .GetEmailAddress(_view.ClientGUID)

                If Not String.IsNullOrEmpty(clientEMailAddress) AndAlso Not emailRecipientsList.Contains(clientEMailAddress) Then emailRecipientsList.Add(clientEMailAddress)
            End If

            .ClientGUID = _view.ClientGUID
            .MessageBody = MessageBody
            .SMTPServer = _smtpServer
            .SMTPSendFromName = _smtpSendFromName
            .SMTPSendFromAddress = _smtpSendFromAddress
            .AdhocEmailSubjectLine = _view.EmailSubject

            Dim attachList As New List(Of String)

            If Not String.IsNullOrEmpty(_view.FileAttachment) Then attachList.Add(_view.FileAttachment)

            ' The rows are read outside the Try block, so an AttachmentList without a FileName
            ' column throws to the caller instead of showing the error message.
            For i = 0 To AttachmentList.Rows.Count - 1
                Dim r As DataRow = AttachmentList.Rows(i)
                attachList.Add(r("FileName").ToString)
            Next

            Try
                .SendEmailEx(emailRecipientsList, MessageBody, _
                      uEmail.EmailMessageType.Adhoc, _
                      attachList, False, False, "")

            Catch ex As Exception
                If Not SplashScreenManager.Default Is Nothing Then
                    If SplashScreenManager.Default.IsSplashFormVisible Then
                        SplashScreenManager.CloseForm(True)
                    End If
                End If
                XtraMessageBox.Show("Error sending email" & vbNewLine & ex.Message, "vellaLix", MessageBoxButtons.OK)
                Exit Sub
            End Try

            If Not SplashScreenManager.Default Is Nothing Then
                If SplashScreenManager.Default.IsSplashFormVisible Then
                    SplashScreenManager.CloseForm(True)
                End If
            End If
            XtraMessageBox.Show("Email successfully Sent", "vellaLix", MessageBoxButtons.OK)
        End With

    End Sub

    ''' <summary>
    ''' Works like EMailWithMultipleAttachments, but empty recipient strings are skipped and the
    ''' view's FileAttachment is the only possible attachment. The settings are checked before any
    ''' recipients are gathered.
    ''' </summary>
    Public Sub EMailDoco(ByVal MessageBody As String, ByVal SendToClient As Boolean, ByVal LANNEVEL As QuadaLia)
        Dim userEmail As New uEmail(LANNEVEL)
        Dim emailRecipientsList As New List(Of String)

        If Not userEmail.GetEMailSettings() Then
            Exit Sub
        End If
        With userEmail

            For Each recipient As String In _view.Recipients
                If recipient <> "" Then
                    emailRecipientsList.Add(recipient)
                End If
            Next

            ' The view may have put the client's addresses among the recipients already.
            If SendToClient Then
                Dim clientEMailAddress = .GetEmailAddress(_view.ClientGUID)

                If Not String.IsNullOrEmpty(clientEMailAddress) AndAlso Not emailRecipientsList.Contains(clientEMailAddress) Then
                    emailRecipientsList.Add(clientEMailAddress)
                End If
            End If

            .ClientGUID = _view.ClientGUID
            .MessageBody = MessageBody
            .SMTPServer = _smtpServer
            .SMTPSendFromName = _smtpSendFromName
            .SMTPSendFromAddress = _smtpSendFromAddress
            .AdhocEmailSubjectLine = _view.EmailSubject

            Dim attachList As New List(Of String)

            If Not String.IsNullOrEmpty(_view.FileAttachment) Then attachList.Add(_view.FileAttachment)

            Try
                .SendEmailEx(emailRecipientsList, MessageBody, _
                      uEmail.EmailMessageType.Adhoc, _
                      attachList, False, False, "")

            Catch ex As Exception
                If Not SplashScreenManager.Default Is Nothing Then
                    If SplashScreenManager.Default.IsSplashFormVisible Then
                        SplashScreenManager.CloseForm(True)
                    End If
                End If
                XtraMessageBox.Show("Error sending email" & vbNewLine & ex.Message, "vellaLix", MessageBoxButtons.OK)
                Exit Sub
            End Try

            If Not SplashScreenManager.Default Is Nothing Then
                If SplashScreenManager.Default.IsSplashFormVisible Then
                    SplashScreenManager.CloseForm(True)
                End If
            End If
            XtraMessageBox.Show("Email successfully Sent", "vellaLix", MessageBoxButtons.OK)
        End With
    End Sub

    ''' <summary>
    ''' Reads the SMTP server, practice name and sender address from the user settings section as
    ''' raw ValueXml text. It succeeds only when all three are non-empty; otherwise it shows a
    ''' warning and returns False.
    ''' </summary>
    Private Function GetEMailSettings() As Boolean

        Dim xdc As ClientSettingsSection
        Dim elem As SettingElement
        Dim eleName As String = Nothing

        xdc = DirectCast(ConfigurationManager.GetSection("userSettings/vellaLix.UI.My.MySettings"), ClientSettingsSection)

        Dim settingColl As SettingElementCollection
        settingColl = xdc.Settings

        elem = settingColl.Get("SMTPServer")
        _smtpServer = elem.Value.ValueXml.InnerText

        elem = settingColl.Get("PracticeName")
        _smtpSendFromName = elem.Value.ValueXml.InnerText

        elem = settingColl.Get("UserEmailAddress")
        _smtpSendFromAddress = elem.Value.ValueXml.InnerText

        If _smtpServer <> String.Empty AndAlso _smtpSendFromName <> String.Empty AndAlso _smtpSendFromAddress <> String.Empty Then
            Return True
        Else
            XtraMessageBox.Show("Please ensure that your Email details - Outgoing Email server, " & _
            "'Send from' email address and Practice Name are all filled in the Options " & _
            "screen before attempting to send an email.", "Email settings incomplete", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Loads the merge data for the view's current client and, if one is chosen, appointment. The
    ''' appointment branch sets the appointment, consultation and appointment-referral values, while
    ''' the client parts always run. The referral table is then cut down to the appointment's own
    ''' referral or, failing that, to the client's current referrals.
    ''' </summary>
    Public Sub GetLetterData()

        Dim _data As Object = Nothing

        Dim _appointmentGUID As Guid = _view.AppointmentGUID

        'Appointment data
        If _appointmentGUID <> Guid.Empty Then
            Dim _strSQL As String = String.Empty
            _strSQL = String.Format(_strSQL_ApptBase, _appointmentGUID.ToString)

            Dim rvDtb As New DataTableBuilder()
            Dim apptData As DataTable = rvDtb.GetDataTable(_strSQL)
            apptData.TableName = "Appointments"
            _view.AppointmentData = apptData

            'Consultation data
            Dim _consultationDA As IConsultationDataAdapter = DataAdapterFactory.GetConsultationDataAdapter()
            Dim ds As New ConsultationDataSet
            _consultationDA.FillByAppointmentGUID(ds, _appointmentGUID)
            _view.ConsultationData = ds.Tables(0)

            'Referrer data
            Dim _command As IDbCommand = MPLicense.Config.getDBCommand()
            Dim _sql As String = String.Format("SELECT AppointmentReferralGUID FROM Appointments WHERE AppointmentGUID = '{0}'", _appointmentGUID.ToString)
            _command.CommandText = _sql
            _command.Connection.Open()
            ' Holds the appointment's AppointmentReferralGUID, or DBNull when the column is empty;
            ' it stays Nothing when no appointment is chosen.
            _data = _command.ExecuteScalar()
            _command.Connection.Close()
        End If

        'Client Referral Fields
        Dim refDA As IInvoicePrint1DataAdapter = DataAdapterFactory.GetInvoicePrint1DataAdapter()
        Dim refCurrentList As New InvoicePrint1DataSet

        ' For a Guid, Nothing is Guid.Empty, so both tests check the same thing; with no client
        ' the Referral table stays empty.
        If _view.ClientGUID <> Nothing And _view.ClientGUID <> Guid.Empty Then
            refDA.Fill(refCurrentList, _view.ClientGUID)
        End If

        ' AppointmentData is not cleared when no appointment is chosen, but _data is then Nothing,
        ' so the current-referral branch runs either way.
        If Not _view.AppointmentData Is Nothing Then
            If Not IsNothing(_data) AndAlso Not IsDBNull(_data) Then
                Dim i As Integer = refCurrentList.Referral.Rows.Count
                ' Walking from the last row down keeps the indexes valid while rows are deleted.
                ' With 3 rows where only index 1 matches, indexes 2 and 0 are marked deleted and
                ' AcceptChanges leaves one row.
                Do While i >= 1
                    ' Guid.Equals(Object) is True only when _data is a boxed Guid with the same
                    ' value.
                    If Not refCurrentList.Referral(i - 1).ReferralGUID.Equals(_data) Then
                        refCurrentList.Referral(i - 1).Delete()
                    End If
                    i -= 1
                Loop
            Else
                refCurrentList = GetCurrentReferral(refCurrentList)
            End If
        Else
            refCurrentList = GetCurrentReferral(refCurrentList)
        End If

        ' Removes the rows marked Deleted, so the view gets only the referrals that were kept.
        refCurrentList.AcceptChanges()
        _view.ReferrerData = refCurrentList.Tables(0)

        'Client History data
        Dim _clientHistoryDA As IClientHistoryDataAdapter = DataAdapterFactory.GetClientHistoryDataAdapter
        Dim ds_history As New ClientHistoryDataSet
        Dim _clientGUID As Guid = _view.ClientGUID
        _clientHistoryDA.FillByClientGUID(ds_history, _clientGUID)
        _view.ClientHistory = ds_history.Tables(0)

        Dim clientLetterDA As IdpClientLetterDataDataAdapter = MPBF.DataAdapterFactory.GetdpClientLetterDataDataAdapter()
        Dim clientLetterData As New dpClientLetterDataDataSet
        clientLetterDA.Fill(clientLetterData, _clientGUID)
        _view.ClientData = clientLetterData.Client
        _view.ClientAddressData = clientLetterData.Address
        _view.ClientEmailData = clientLetterData.Email
        _view.ClientPhoneData = clientLetterData.Phone

    End Sub

    ''' <summary>
    ''' Marks every non-current referral as deleted and returns the same dataset; the rows leave the
    ''' table only when AcceptChanges runs afterwards.
    ''' </summary>
    Private Function GetCurrentReferral(ByVal _referralFields As InvoicePrint1DataSet) As InvoicePrint1DataSet
        Dim i As Integer = _referralFields.Referral.Rows.Count
        Do While i >= 1
            If _referralFields.Referral(i - 1).IsCurrentReferral.Equals(False) Then
                _referralFields.Referral(i - 1).Delete()
            End If
            i -= 1
        Loop
        Return _referralFields
    End Function

    ''' <summary>
    ''' Returns the ReferrerGUID of the first current referral that has one, or Guid.Empty. The
    ''' count check skips the fill when the client has no referrals.
    ''' </summary>
    Public Function GetCLientReferrer() As Guid
        Dim rDA As IReferralDataAdapter = DataAdapterFactory.GetReferralDataAdapter
        Dim rDS As New ReferralDataSet
        If rDA.GetRecordCountByClientGUID(_view.ClientGUID) > 0 Then
            rDA.FillByClientGUID(rDS, _view.ClientGUID)

            For Each r As ReferralDataSet.ReferralRow In rDS.Referral
                If r.IsCurrentReferral AndAlso Not r.IsReferrerGUIDNull Then
                    Return r.ReferrerGUID
                End If
            Next
        End If
        Return Guid.Empty
    End Function

    ''' <summary>
    ''' Adds the row, writes it through the same adapter that loaded the list, and hands the table
    ''' back to the view so the new snippet shows up.
    ''' </summary>
    Public Sub AddSnippet(ByVal snippetName As String, ByVal selection As String)
        _snippetList.Snippets.AddSnippetsRow(snippetName, selection)
        _snippetDA.Update(_snippetList)
        _view.SnippetItems = _snippetList.Snippets
    End Sub
End Class


'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
' CLASS:    AuthorisePresenter
'
' PURPOSE:  Controls interaction between View and Model
'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
Public Class AuthorisePresenter
    Private _view As IAuthorise

    Public Sub New(ByVal view As IAuthorise)
        _view = view
    End Sub

    ''' <summary>
    ''' Loads the user named by the view's UserID, stores the encrypted password and clears
    ''' MustChangePasswordAtLogin in one update. If there is no such user, Users(0) throws; Throw
    ''' passes that or any other error up with its stack trace intact.
    ''' </summary>
    Public Sub SetPassword(ByVal NewPassword As String)
        Dim _usersDA As IUsersDataAdapter
        Dim _usersDS As New UsersDataSet

        _usersDA = DataAdapterFactory.GetUsersDataAdapter

        Try
            _usersDA.FillByUserID(_usersDS, _view.UserID)
            _usersDS.Users(0).UserPassword = MPLicense.Config.Encrypt(NewPassword, True)
            _usersDS.Users(0).MustChangePasswordAtLogin = False
            _usersDA.Update(_usersDS)
        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
