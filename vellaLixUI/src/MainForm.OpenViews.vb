' This partial MainForm opens and reuses the application's MDI child windows from ribbon, menu and
' navigation-bar clicks: the appointment book, client windows, letter and template editors,
' reminders, maintenance and options. It also handles the location picker and sync status
' reporting. The ApptBook field is created lazily and reused, and frmActiveEditor tracks the
' current letter editor between calls. Client and editor windows are found by scanning
' My.Application.OpenForms by form name and caption, so captions such as "New [Untitled]", "No
' Client Selected" and a "*" for unsaved changes act as state. Sync callbacks from other threads
' are passed to the UI thread with Invoke before the status bar is touched.
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums
Imports vellaLix.MPPresenter.ApplicationCommands
Imports System.Data.SqlClient
Imports DevExpress.XtraRichEdit
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports DevExpress.XtraBars.Helpers
Imports System.Threading
Imports System.IO
Imports MPSync.MPSync
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter.MainEnums
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon

Partial Public Class MainForm
    Inherits RibbonForm
    Implements IMain, MPSync.ISyncView, MPGCal.IGCal

#Region "Help"

    ''' <summary>
    ''' Opens the help site in the default browser through Process.Start. Any failure, such as no
    ''' browser being registered, is caught and shown as a warning instead of propagating.
    ''' </summary>
    Private Shared Sub GetHelp()
        Dim StartPath As String = Application.StartupPath


        Try
            Process.Start("http://help.vendorsite.example")
        Catch ex As Exception
            MessageBox.Show("vellaLix was Unable to start your web browser to visit the site http://help.vendorsite.example" & vbNewLine & "Please open your browser and enter the address manually", "Unable to initiate browser", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "New Appointment"

    ''' <summary>
    ''' Shared handler for the ribbon and menu New Appointment buttons.
    ''' </summary>
    Private Sub barbtnitmAppointmentNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmNewAppointment.ItemClick, barbtnitmMenuNewAppointment.ItemClick
        ' "TypeOf ... Is ClientForm" matches any client window. The appointment is prefilled, and
        ' flagged as created remotely, only when a client window is active and holds a client.
        If Not IsNothing(ActiveMdiChild) AndAlso TypeOf ActiveMdiChild Is ClientForm Then
            ' Guid.Empty here means the client window is open but has no client loaded.
            If CType(ActiveMdiChild, ClientForm).ClientGUID <> Guid.Empty Then
                CreateNewAppointment(CType(ActiveMdiChild, ClientForm).ClientGUID, True)
            Else
                CreateNewAppointment()
            End If
        Else
            CreateNewAppointment()
        End If
    End Sub

    ''' <summary>
    ''' Runs only on the network version when this computer does not sync itself. It asks the
    ''' notifier whether appointments are current and colours the last-update box and the
    ''' appointment book's sync button green or red. VB's Or evaluates both operands before
    ''' deciding.
    ''' </summary>
    Public Sub CheckForNewAppointments()
        If (Not My.Application.NetworkVersion) Or My.Application.LANNEVEL.ComputerSyncs Then Exit Sub

        ' The notifier is created on the first call and kept in the field, so later checks reuse
        ' the same instance.
        If IsNothing(apptRefreshRequiredNotifier) Then
            apptRefreshRequiredNotifier = New AppointmentRefreshRequiredNotifier
        End If

        Dim upToDate As Boolean = apptRefreshRequiredNotifier.IsUpToDate

        If upToDate Then
            txtLastUpdate.Appearance.BackColor = Color.Green
            ' ApptBook is Nothing until the book has been opened once, so the button is only
            ' recoloured when it exists.
            If Not IsNothing(ApptBook) Then ApptBook.barbtnitmSyncAppts.Appearance.ForeColor = Color.Green
        Else
            ' Only the red case changes the text; the green case keeps whatever LastSynch last
            ' wrote.
            statBarLastUpdate1.EditValue = "Refresh Required"
            txtLastUpdate.Appearance.BackColor = Color.Red
            If Not IsNothing(ApptBook) Then ApptBook.barbtnitmSyncAppts.Appearance.ForeColor = Color.Red
        End If

        ' The timer starts only while its field is Nothing, so repeated checks never start a
        ' second timer.
        If IsNothing(NotificationTimer) Then
            StartNotificationTimer()
        End If
    End Sub

    ''' <summary>
    ''' Passes Guid.Empty and False, so the book creates an appointment with no client prefilled.
    ''' </summary>
    Private Sub CreateNewAppointment()
        Dim ClientGUID As Guid = Guid.Empty
        CreateNewAppointment(ClientGUID, False)
    End Sub

    Private Sub CreateNewAppointment(ByVal ClientGUID As Guid, ByVal CreatedRemotely As Boolean)
        ' The cursor is saved here and restored in Finally, even when creating the appointment
        ' throws.
        Dim cur As Cursor = cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Ensures ApptBook exists and is shown before delegating; without this call ApptBook
            ' could still be Nothing.
            GetAppointmentBook()
            ApptBook.CreateNewAppointment(ClientGUID, CreatedRemotely)
        Finally
            Cursor.Current = cur
        End Try
    End Sub

#End Region

#Region "Appointment Book"

    Private Sub barbtnitmAppointments_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmAppointments.ItemClick
        GetAppointmentBook()
    End Sub

    ''' <summary>
    ''' ApptBook is constructed only while the field is Nothing, and the wait dialog is shown only
    ''' then. Every call re-parents, shows and raises the book. If its start date is in the past,
    ''' the call moves it to today: a book left on last week reopens at today, while a future date
    ''' is kept.
    ''' </summary>
    Friend Sub GetAppointmentBook()
        Dim cur As Cursor = Cursor.Current
        Try
            If IsNothing(ApptBook) Then
                Cursor.Current = Cursors.WaitCursor
                ShowNewWaitDialog("Loading Appointment Book...")
                ApptBook = New AppointmentBookView

            End If
            With ApptBook
                .MdiParent = Me
                .Show()
                .Visible = True
                .BringToFront()
                If .schAppointments.Start < Today Then .schAppointments.Start = Today
            End With
        Finally
            Cursor.Current = cur
            ' Runs on every call, including when the book already existed and no wait dialog was
            ' shown.
            HideNewWaitDialog()
        End Try
    End Sub

#End Region

#Region "Client Contact"

    ''' <summary>
    ''' If a client window is open, GetClientForm returns it and its current client is used.
    ''' Otherwise Nothing is passed, which for a Guid is Guid.Empty.
    ''' </summary>
    Private Sub barbtnitmClientDocument_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmClientDocument.ItemClick
        Dim CC As New ClientContact
        If Not IsNothing(My.Application.OpenForms("ClientForm")) Then
            CC.AddDocument(GetClientForm.cControl.ClientGUID)
        Else
            CC.AddDocument(Nothing)
        End If
        CC = Nothing
    End Sub

    ''' <summary>
    ''' The OpenForms string indexer finds the first open form named "ClientForm". When none is
    ''' open, a new ClientForm is returned that is neither shown nor parented.
    ''' </summary>
    Public Shared Function GetClientForm() As ClientForm
        If IsNothing(My.Application.OpenForms("ClientForm")) Then
            Return New ClientForm
        Else
            Return DirectCast(My.Application.OpenForms("ClientForm"), ClientForm)
        End If
    End Function

    Private Sub barbtnitmClientEmail_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmClientEmail.ItemClick
        Dim CC As New ClientContact
        If Not IsNothing(My.Application.OpenForms("ClientForm")) Then
            CC.AddEmail(GetClientForm.cControl.ClientGUID)
        Else
            CC.AddEmail(Nothing)
        End If
        CC = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the document and email handlers, this passes the client's full name as well, or an
    ''' empty name when no client window is open.
    ''' </summary>
    Private Sub barbtnitmClientPhoneCall_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmClientPhoneCall.ItemClick
        Dim CC As New ClientContact
        If Not IsNothing(My.Application.OpenForms("ClientForm")) Then
            CC.ProcessPhoneCall(GetClientForm.cControl.ClientGUID, GetClientForm.cControl.ClientFullName)
        Else
            CC.ProcessPhoneCall(Nothing, "")
        End If
    End Sub

#End Region

#Region "Clients"

    ''' <summary>
    ''' Guid.Empty opens or reuses a client window without selecting a client.
    ''' </summary>
    Private Sub barbtnitmClients_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmClients.ItemClick
        GetClientView(Guid.Empty)
    End Sub

    Private Sub barbtnitmFindClient_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmFindClient.ItemClick
        FindClient()
    End Sub

    Private Sub barbtnitmFullClientExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmFullClientExport.ItemClick
        GetFullClientList()
    End Sub

    Private Sub barbtnitmMenuNewClient_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmNewClient.ItemClick, barbtnitmMenuNewPatient.ItemClick
        CreateNewClient()
    End Sub

    Private Sub barbtnitmMergeClientRecords_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmMergeClientRecords.ItemClick
        ' Using disposes the merge dialog as soon as its modal session ends.
        Using frmMerge As New ClientMergeView
            frmMerge.StartPosition = FormStartPosition.CenterScreen
            frmMerge.ShowDialog()
        End Using
    End Sub

    Private Sub barbtnitmNewClientWindow_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmNewClientWindow.ItemClick
        GetClientView(Guid.Empty, True)
    End Sub

    ''' <summary>
    ''' Only an OK result reads the new client's GUID and opens a client view on it; cancelling the
    ''' dialog opens nothing.
    ''' </summary>
    Private Sub CreateNewClient()
        Using frmClientNew As New ClientNew
            frmClientNew.StartPosition = FormStartPosition.CenterScreen
            If frmClientNew.ShowDialog() = DialogResult.OK Then
                Dim ClientGUID As Guid
                Dim cur As Cursor = Cursor.Current
                Try
                    Cursor.Current = Cursors.WaitCursor
                    ClientGUID = frmClientNew.ClientGUID
                Finally
                    Cursor.Current = cur
                End Try
                GetClientView(ClientGUID)
            End If
        End Using

    End Sub

    Private Sub FindClient()
        Using frmFind As New ClientSearch
            ' Making the main form the owner keeps the search dialog above it while it is open.
            frmFind.Owner = Me
            frmFind.StartPosition = FormStartPosition.CenterScreen
            frmFind.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Returns Nothing when no client window is open. The first pass finds a window already showing
    ''' the requested client. The second pass falls back to any open form captioned "No Client
    ''' Selected", so an empty window gets reused. For example, with windows for clients A and B and
    ''' no empty window, asking for A returns A's window and asking for C returns Nothing.
    ''' </summary>
    Public Function GetNextClientForm(ByVal Client As Guid) As ClientForm
        Dim openClientForm As ClientForm = Nothing
        If IsNothing(My.Application.OpenForms("ClientForm")) Then Return openClientForm
        For Each aForm As Form In My.Application.OpenForms
            If aForm.Name = "ClientForm" AndAlso CType(aForm, ClientForm).ClientGUID = Client Then
                Return CType(aForm, ClientForm)
            End If
        Next
        For Each aForm As Form In My.Application.OpenForms
            If aForm.Text = "No Client Selected" Then
                Return CType(aForm, ClientForm)
            End If
        Next
        Return openClientForm
    End Function

    ''' <summary>
    ''' With newWindow False, an existing window is reused: the first ClientForm is created if none
    ''' is open, otherwise GetNextClientForm picks a match. Failing that, the first open ClientForm
    ''' is used after reloading its client list. With newWindow True, a fresh window is always
    ''' built. Cursor and wait dialog are restored in Finally on both paths.
    ''' </summary>
    Friend Sub GetClientView(ByVal clientGUID As Guid, Optional ByVal newWindow As Boolean = False)

        Dim ClientForm As ClientForm
        Dim startTime As DateTime
        Dim elapsedTime As Double
        Dim cur As Cursor

        startTime = Now
        cur = Cursor.Current
        ShowNewWaitDialog("Loading Client data...")

        Try
            Cursor.Current = Cursors.WaitCursor

            Select Case newWindow
                Case False
                    If IsNothing(My.Application.OpenForms("ClientForm")) Then
                        ClientForm = New ClientForm
                    Else
                        ClientForm = GetNextClientForm(clientGUID)
                        If IsNothing(ClientForm) Then
                            ClientForm = CType(My.Application.OpenForms("ClientForm"), ClientForm)
                            ' The fallback window is being switched from another client, so its
                            ' client list is reloaded before LoadClientDetails runs.
                            ClientForm.LoadClients()
                        End If
                    End If
                    With ClientForm
                        ' The MDI parent is the open form named "MainForm", looked up by name
                        ' rather than taken from Me.
                        .MdiParent = CType(My.Application.OpenForms("MainForm"), MainForm)
                        .Show()
                        ' On the reuse path the window is shown first and then loaded; the
                        ' new-window path below loads details before the window becomes visible.
                        .LoadClientDetails(clientGUID)
                        .Visible = True
                        .BringToFront()
                    End With
                Case True
                    Dim newClientForm As New ClientForm
                    With newClientForm
                        .MdiParent = CType(My.Application.OpenForms("MainForm"), MainForm)
                        ' A newly constructed form is not yet visible, so details always load here
                        ' before Show.
                        If Not .Visible Then
                            .LoadClientDetails(clientGUID)
                            .Visible = True
                        End If
                        .Show()
                        .BringToFront()
                    End With
            End Select
        Finally
            Cursor.Current = cur
            HideNewWaitDialog()
        End Try

        elapsedTime = DateDiff(DateInterval.Second, startTime, Now())

    End Sub

    ''' <summary>
    ''' Same action as the New Client buttons: the modal new-client dialog.
    ''' </summary>
    Private Sub navbaritmNewClient_LinkClicked(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)
        CreateNewClient()

    End Sub


#End Region

#Region "Create Letters"

    ''' <summary>
    ''' Always opens a fresh editor from the parameterless constructor, without looking for one that
    ''' is already open.
    ''' </summary>
    Private Sub baritmTemplateEditor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles baritmTemplateEditor.ItemClick
        Dim frm As New TemplateEditorDX

        frm.MdiParent = Me
        frm.Show()

    End Sub

    ''' <summary>
    ''' Finds the blank editor, the one whose caption contains "New [Untitled]", or returns Nothing.
    ''' </summary>
    Public Shared Function GetTemplateEditorWindow() As TemplateEditorDX
        Return GetTemplateEditorWindow("New [Untitled]")
    End Function

    ''' <summary>
    ''' Matches by form Name and then by caption substring, so a caption with a trailing "*" for
    ''' unsaved changes still matches. The first match in OpenForms order is returned.
    ''' </summary>
    Private Shared Function GetTemplateEditorWindow(ByVal TemplateName As String) As TemplateEditorDX

        For Each aForm As Form In My.Application.OpenForms
            If aForm.Name.Equals("TemplateEditorDX") Then
                If aForm.Text.Contains(TemplateName) Then
                    'We have found the instance, return it.
                    Return CType(aForm, TemplateEditorDX)
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' newClientGUID is never assigned, so it stays Guid.Empty; this form is used as the parent.
    ''' </summary>
    Private Function GetLetterView(ByVal IsNewEditor As Boolean) As TemplateEditorDX
        Dim newClientGUID As Guid
        Return GetLetterView(IsNewEditor, newClientGUID, Me, frmActiveEditor)
    End Function

    ''' <summary>
    ''' With IsNewEditor True, a new "Blank" editor is always constructed for the client. With
    ''' False, an open blank editor is reused, or one is created if none is open. Either way the
    ''' editor is shown as an MDI child of TheParentForm and returned.
    ''' </summary>
    Public Shared Function GetLetterView(ByVal IsNewEditor As Boolean, ByVal ClientGUID As Guid, ByVal TheParentForm As Form, ByVal ActiveEditorForm As TemplateEditorDX) As TemplateEditorDX

        ''Get the one instance of the template editor
        Dim TE As TemplateEditorDX
        Dim cur As Cursor = cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            If IsNewEditor Then
                TE = New TemplateEditorDX("Blank", ClientGUID)
            Else
                TE = GetTemplateEditorWindow()
                If TE Is Nothing Then
                    TE = New TemplateEditorDX("Blank", ClientGUID)
                End If
            End If
            ActiveEditorForm = TE
            With TE
                .MdiParent = TheParentForm
                .Show()
                .BringToFront()
            End With
        Finally
            Cursor.Current = cur
        End Try
        Return TE

    End Function

    Public Sub LoadLetter(ByVal fileToLoad As String, ByVal ClientGuid As Guid)

        ' Always opens a separate editor, so loading a file never replaces the content of an
        ' existing one.
        Dim TE As TemplateEditorDX = GetLetterView(True, ClientGuid, Me, frmActiveEditor)
        TE.LoadFileMain(fileToLoad, False, False)

    End Sub


#End Region

#Region "Template Editor"

    ''' <summary>
    ''' Uses exact caption equality, so an untitled editor whose caption carries "*" is not counted
    ''' as blank, unlike the substring match in GetTemplateEditorWindow.
    ''' </summary>
    Public Function IsBlankEditor(ByVal TemplateForm As TemplateEditorDX) As Boolean
        If TemplateForm.Text = "New [Untitled]" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Unsaved state is read from a "*" in the caption. A Nothing editor returns False, so callers
    ''' can pass frmActiveEditor before it is set.
    ''' </summary>
    Private Function HasUnSavedChanges(ByVal TemplateEditor As TemplateEditorDX) As Boolean
        If TemplateEditor Is Nothing Then Return False
        Return TemplateEditor.Text.Contains("*")
    End Function

    ''' <summary>
    ''' Overload that loads the file as an ordinary document rather than a label document.
    ''' </summary>
    Public Sub GetLetter(ByVal FileName As String, ByVal clientGUID As Guid)
        GetLetter(FileName, clientGUID, False)
    End Sub

    ''' <summary>
    ''' Chooses which editor receives the template and whether LoadTemplate gets NewEditor. For
    ''' "Blank", an open blank editor is reused and flagged when it has unsaved changes; otherwise a
    ''' new one opens. For any other file, an open blank editor is reused. Failing that,
    ''' frmActiveEditor is used, with a prompt first if it has unsaved changes.
    ''' </summary>
    Public Sub GetLetter(ByVal FileName As String, ByVal clientGUID As Guid, ByVal IsLabelDocument As Boolean)
        Dim TE As TemplateEditorDX
        Dim NewEditor As Boolean = False
        Dim frmDialogResult As DialogResult

        If FileName = "Blank" Then
            TE = GetTemplateEditorWindow()
            If TE IsNot Nothing Then
                If HasUnSavedChanges(TE) Then
                    NewEditor = True
                End If
            Else
                TE = GetLetterView(True)
            End If

        Else 'We are loading a template
            TE = GetTemplateEditorWindow()
            If TE Is Nothing Then
                If frmActiveEditor Is Nothing Then
                    TE = GetLetterView(True, clientGUID, Me, frmActiveEditor)
                Else
                    If HasUnSavedChanges(frmActiveEditor) Then
                        ' Yes opens a new window, No reuses the current editor with NewEditor set,
                        ' and Cancel leaves without changing frmActiveEditor.
                        frmDialogResult = XtraMessageBox.Show("Open in a new window?", "Unsaved changes detected", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If frmDialogResult = System.Windows.Forms.DialogResult.No Then
                            TE = frmActiveEditor
                            NewEditor = True
                        ElseIf frmDialogResult = System.Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        Else
                            TE = GetLetterView(True, clientGUID, Me, frmActiveEditor)
                        End If
                    Else
                        TE = frmActiveEditor
                    End If
                End If
            Else
                If HasUnSavedChanges(TE) Then
                    NewEditor = True
                End If
            End If
        End If

        ' Recorded before loading, so later calls treat this editor as the current one.
        frmActiveEditor = TE
        frmActiveEditor.LoadTemplate(FileName, NewEditor, IsLabelDocument)

        With frmActiveEditor
            .MdiParent = Me
            .Show()
            .BringToFront()
        End With

    End Sub

    Private Sub navbaritmStandardLetter_LinkClicked(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)
        ' The link caption is the file name, so a link captioned "Blank" takes the blank path;
        ' Nothing becomes Guid.Empty.
        GetLetter(e.Link.Caption, Nothing)

    End Sub

    ''' <summary>
    ''' Reuses the open blank editor or opens a new one, and records it as the active editor.
    ''' </summary>
    Private Sub barbtnitmLetters_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmLetters.ItemClick
        frmActiveEditor = GetTemplateEditorWindow()
        If frmActiveEditor Is Nothing Then
            frmActiveEditor = GetLetterView(True)
        Else
            frmActiveEditor.Show()
            frmActiveEditor.BringToFront()
        End If

        ' This runs for a reused editor too. After unsaved changes are confirmed for discard, its
        ' text and document variables are cleared, and read-only is switched off.
        If HasUnSavedChanges(frmActiveEditor) AndAlso XtraMessageBox.Show("Discard unsaved changes?", "Unsaved changes detected", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        frmActiveEditor.RichEditControl.ResetText()
        frmActiveEditor.RichEditControl.Document.Variables.Clear()
        frmActiveEditor.RichEditControl.ReadOnly = False

    End Sub

#End Region

#Region "Reminders"

    Private Sub barbtnitmReminders_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmReminders.ItemClick, barbtnitmRemindersSmall.ItemClick
        GetReminderView()
    End Sub

    ''' <summary>
    ''' My.Forms.Reminders is the default instance, so the same reminders window is raised on every
    ''' click; My.Forms builds a new one after it has been disposed.
    ''' </summary>
    Private Sub GetReminderView()
        Dim cur As Cursor = cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            With My.Forms.Reminders
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With
        Finally
            Cursor.Current = cur
        End Try
    End Sub

#End Region

#Region "Options"

    ''' <summary>
    ''' These read-only IMain members return the form's fields, except UserID, which comes from the
    ''' application-wide value.
    ''' </summary>
    Public ReadOnly Property CountryCode As Integer Implements IMain.CountryCode
        Get
            Return _countryCode
        End Get
    End Property

    Public ReadOnly Property PracticeName As String Implements IMain.PracticeName
        Get
            Return _practiceName
        End Get
    End Property

    Public ReadOnly Property UserID As Integer Implements IMain.UserID
        Get
            Return My.Application.UserID
        End Get
    End Property

    Public ReadOnly Property AccessLevel As Integer Implements IMain.AccessLevel
        Get
            Return _accessLevel
        End Get
    End Property

    Public ReadOnly Property UserName As String Implements IMain.UserName
        Get
            Return _userName
        End Get
    End Property

#Region "Actions"

    ''' <summary>
    ''' Opens Options modally on the Appointments tab, kept TopMost and centred; Using disposes it
    ''' when it closes.
    ''' </summary>
    Private Sub GetOptionsView()
        Using frmOptions As New OptionsView(OptionsTab.Appointments)
            frmOptions.TopMost = True
            frmOptions.StartPosition = FormStartPosition.CenterScreen
            frmOptions.ShowDialog()
        End Using
    End Sub

    Private Sub OptionsView_Open(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmOptions.ItemClick, barbtnmnuOptions.ItemClick

        GetOptionsView()

    End Sub

    Private Sub navbaritmOptions_LinkClicked(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)
        GetOptionsView()
    End Sub

#End Region


#End Region

#Region "Maintenance"
    ''' <summary>
    ''' These buttons open no form; they only expand the data-maintenance group in the navigation
    ''' bar.
    ''' </summary>
    Private Sub barbtnitmMaintenance_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmMaintenance.ItemClick, barbtnitmDataMaintenance.ItemClick
        navgrpDataMaintenance.Expanded = True
    End Sub

    ''' <summary>
    ''' Uses the My.Forms default instance, so only one maintenance window exists. A non-Nothing tag
    ''' is passed to SetControl after Show.
    ''' </summary>
    Private Sub GetMaintenanceView(Optional ByVal lTag As Object = Nothing)

        Dim BCM As BaseMaintenance

        BCM = My.Forms.BaseMaintenance

        'Show only one instance of the form
        With BCM
            .MdiParent = Me
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
            If Not IsNothing(lTag) Then .SetControl(lTag)
            .BringToFront()
        End With

    End Sub

#End Region

#Region "Location"

    Private Sub baritmLocation_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Brutal hack to set the backcolour of the contained control items
        'Once found, this object/property should be moved out to a real bar item
        'and handled accordingly
        LocationColourUpdate()

        ' Stores the chosen location ID application-wide after the lookup has been recoloured for
        ' it.
        My.Application.LANNEVEL.UserCurrentLocation = baritmLocation.EditValue
    End Sub

    ''' <summary>
    ''' The setter binds the lookup to the Locations table, showing location names and storing IDs.
    ''' Inactive rows are deleted next. Delete only marks each row, and AcceptChanges then removes
    ''' the marked rows from the table, so the list offers only active locations.
    ''' </summary>
    Public Property LocationList() As MPBF.LocationsDataSet Implements IMain.LocationList
        Get
            Return _locationList
        End Get
        Set(ByVal value As MPBF.LocationsDataSet)
            With LocationLookupEdit
                _locationList = value

                .DataSource = _locationList.Locations
                .DisplayMember = _locationList.Locations.LocationColumn.ColumnName
                .ValueMember = _locationList.Locations.LocationIDColumn.ColumnName
                .ShowHeader = False
                For Each aRow As MPBF.LocationsDataSet.LocationsRow In _locationList.Locations
                    If aRow.LocationInactive Then aRow.Delete()
                Next
                _locationList.AcceptChanges()
            End With
        End Set
    End Property

    ''' <summary>
    ''' A Nothing selection leaves the colour unchanged. LocationColour holds an ARGB integer that
    ''' is turned back into a Color. If no row matches the selected ID, for example an inactive
    ''' location removed above, the lookup yields Nothing, the property access throws, and AliceBlue
    ''' is used instead.
    ''' </summary>
    Private Sub LocationColourUpdate()
        Dim locationColour As Integer
        Try
            If baritmLocation.EditValue Is Nothing Then Exit Sub
            locationColour = _locationList.Locations.FindByLocationID(baritmLocation.EditValue).LocationColour
        Catch ex As Exception
            locationColour = Color.AliceBlue.ToArgb

        End Try
        LocationLookupEdit.Appearance.BackColor = Color.FromArgb(locationColour)
    End Sub

    ''' <summary>
    ''' Refills the list through the presenter, then recolours the lookup for the current selection.
    ''' </summary>
    Public Sub UpdateLocations()
        presenter.FillLocations()
        LocationColourUpdate()
    End Sub


#End Region

#Region "Sync"

    ''' <summary>
    ''' Same signature as SetSyncUpdateDetails, so the call can be passed to the UI thread through
    ''' Invoke.
    ''' </summary>
    Private Delegate Sub SetTextCallback(ByVal [message] As String, ByVal CurrentSyncTable As String, ByVal TablePercentComplete As Integer, ByVal OverallPercentComplete As Integer)

    ''' <summary>
    ''' Returns early once the ribbon is disposed. Off the UI thread, the call is handed to
    ''' SetSyncUpdateDetails through Invoke, which blocks until it runs. On the UI thread the same
    ''' text rewrite is done here, so "Gathering changes" for table X shows as "Checking for changes
    ''' - X".
    ''' </summary>
    Private Sub SyncProgressUpdate(ByVal message As String, ByVal CurrentSyncTable As String, ByVal TablePercentComplete As Integer, ByVal OverallPercentComplete As Integer)

        Try
            If RibbonControl1.IsDisposed Then
                Exit Sub
            End If

            If RibbonControl1.FindForm.InvokeRequired Then

                Dim d As New SetTextCallback(AddressOf SetSyncUpdateDetails)
                Me.Invoke(d, New Object() {[message], CurrentSyncTable, TablePercentComplete, OverallPercentComplete})
            Else
                If message = "Gathering changes" Then
                    message = "Checking for changes - " & CurrentSyncTable
                    TablePercentComplete = 100
                End If
                statBarLeft.Caption = message
            End If
        Finally
            ' Runs on every path, including the early exit, so the UI keeps repainting while a
            ' long sync reports progress.
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' UI-thread copy of the rewrite in SyncProgressUpdate; the two must change together to keep
    ''' the status text the same.
    ''' </summary>
    Private Sub SetSyncUpdateDetails(ByVal message As String, ByVal CurrentSyncTable As String, ByVal TablePercentComplete As Integer, ByVal OverallPercentComplete As Integer)
        If message = "Gathering changes" Then
            message = "Checking for changes - " & CurrentSyncTable
            TablePercentComplete = 100
        End If
        statBarLeft.Caption = message
        Application.DoEvents()
    End Sub

    Private Sub barbtnitmSync_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSync.ItemClick
        SyncAll()
    End Sub

    Private Delegate Sub ShowFileSyncCompletedAlert(ByVal message As String, ByVal success As Boolean)

    ''' <summary>
    ''' Always passed through Invoke, with no InvokeRequired check, so the sync caller waits until
    ''' the alert has been shown.
    ''' </summary>
    Private Sub FileSyncCompleted(ByVal message As String, ByVal success As Boolean) Implements MPSync.ISyncView.FileSyncCompleted

        Me.Invoke(New ShowFileSyncCompletedAlert(AddressOf FileSyncCompletedAlert), New Object() {message, success})

    End Sub

    Private Sub FileSyncCompletedAlert(ByVal message As String, ByVal success As Boolean)

        ' The alert title includes the current time, and the status bar then returns to
        ' "Ready...".
        ShowAlertControl("Network File Sync - " & Now.ToString, message)
        statBarLeft.Caption = "Ready..."

    End Sub

    Public Sub SyncAll()
        ' Runs a sync across every scope group.
        SyncGroup(MPSync.MPSync.ScopeGroup.all)
    End Sub

    ''' <summary>
    ''' In Online mode, the current time is written to the status bar and saved to the
    ''' LastSyncDateTime setting, then appointments are checked again. Otherwise the saved time is
    ''' shown. Any exception is caught and the status bar is left as it was.
    ''' </summary>
    Public Sub LastSynch()
        Try
            If My.Settings.Mode = "Online" Then
                Dim newDate As String = Date.Now.ToString
                statBarLastUpdate1.EditValue = "Last Sync: " & newDate
                My.Settings.LastSyncDateTime = newDate
                CheckForNewAppointments()

            Else
                statBarLastUpdate1.EditValue = "Last Sync: " & My.Settings.LastSyncDateTime
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub baritmSyncEverything_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles baritmSyncEverything.ItemClick
        SyncAll()
    End Sub

    ''' <summary>
    ''' Menu entry for rebuilding the appointments table.
    ''' </summary>
    Private Sub barbtnitmRecreateAppointments_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmRecreateAppointments.ItemClick
        RecreateAppointmentsTable()
    End Sub


#End Region

End Class
