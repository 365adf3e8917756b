' Hosts a client-details view inside a toolbar form and keeps three things in step: the client
' picked in the lookup editor, the record loaded into the embedded ClientView, and the form's
' title and button states. Every switch of client goes through the view's SaveClient first, and
' the switch is abandoned if that returns False. Loading runs through LoadClientDetailsProcess,
' which turns off the editor's change handler while it sets the value and clears or restores the
' view. It also adds each successful load to the main form's recent-client list. Closing follows
' the same path: save, unlock the record if needed, store the grid layout, then dispose the view.
Imports System.IO
Imports DevExpress.XtraEditors
Imports vellaLix.MPBF

Public Class ClientForm

    ''' <summary>
    ''' Data adapter that LoadClients uses to fill the client list bound to the lookup editor.
    ''' </summary>
    Dim daClients As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter
    ''' <summary>
    ''' Set only by EnableControls, and read by the genogram button, so it reflects the client as of
    ''' the last EnableControls call.
    ''' </summary>
    Dim _clientGUIDIsValid As Boolean = False
    ''' <summary>
    ''' Created in the constructor only at run time; declared WithEvents so ShowSavePopup can handle
    ''' its ClientSaveSuccessful event.
    ''' </summary>
    Friend WithEvents cControl As ClientView


    ''' <summary>
    ''' Holds the client to roll back to when LoadClientDetailsProcess fails; callers reset it to
    ''' Guid.Empty once a switch is finished.
    ''' </summary>
    Dim _oldClientGUID As Guid
    Public _customiseConsultFormEnabled As Boolean

    Private Property DpClientListDataSet As dpClientListDataSet

    Dim _clientName As String
    Dim _clientGUID As Guid

#Region "Form Rendering"

#Region "ClientForm Events"

    ''' <summary>
    ''' Re-entry guard for LoadClientDetailsProcess; while it is True, a change in the editor
    ''' updates ClientGUID but loads nothing.
    ''' </summary>
    Dim LoadingCLient As Boolean = False

    ''' <summary>
    ''' Attached and detached in code instead of with Handles, so other methods can remove it while
    ''' they set baritmClient.EditValue without starting another save-and-load cycle.
    ''' </summary>
    Private Sub baritmClient_EditValueChanged(sender As Object, e As EventArgs)
        ''need to remove value changed handler when we reset value.

        _oldClientGUID = ClientGUID
        ' Saves with a prompt before switching; False means the user chose to stay, so the editor
        ' is set back to the current client with the handler detached.
        Dim saved As Boolean = SaveClient(False, True)
        If Not saved Then
            RemoveHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            baritmClient.EditValue = ClientGUID
            AddHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            _oldClientGUID = Guid.Empty
            Exit Sub
        End If
        ' A cleared editor leaves the current client loaded.
        If baritmClient.EditValue Is Nothing Then
            _oldClientGUID = Guid.Empty
            Exit Sub
        End If
        ClientGUID = baritmClient.EditValue
        If LoadingCLient = False Then
            ClientName = ddClient.GetDisplayValueByKeyValue(_clientGUID)
            LoadClientDetails(ClientGUID)
        End If
        _oldClientGUID = Guid.Empty
    End Sub

    Public Property ClientName() As String
        Get
            ' Resolved lazily from the lookup's display text; setting the name to Nothing (as
            ' delete does) makes the next read resolve it again.
            If IsNothing(_clientName) Then
                _clientName = ddClient.GetDisplayValueByKeyValue(_clientGUID)
            End If
            Return _clientName
        End Get
        Set(value As String)
            _clientName = value
        End Set
    End Property

    Public Property ClientGUID() As Guid
        Get
            ' An empty ID falls back to whatever the editor currently holds, so the editor can
            ' supply the ID before any load has set it.
            If _clientGUID.Equals(Guid.Empty) Then
                _clientGUID = baritmClient.EditValue
            End If
            Return _clientGUID
        End Get
        Set(value As Guid)

            _clientGUID = value
        End Set

    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not Me.DesignMode Then
            ' The view is built in code and docked into the panel, so it exists before
            ' EnableControls, which reads cControl.
            cControl = New ClientView
            cControl.Name = "ClientView1"
            cControl.Dock = DockStyle.Fill
            PanelControl2.Controls.Add(cControl)
            EnableControls()
            AddHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            ddClient.ShowHeader = False
        End If
      

    End Sub

    Private Sub btnNewClient_Click(sender As Object, e As EventArgs)
        AddClient()
    End Sub

    ''' <summary>
    ''' Shows the new-client dialog. On OK it reloads the list first, so the new ID exists in the
    ''' lookup before it is selected and loaded.
    ''' </summary>
    Public Sub AddClient()

        Dim frm As New ClientNew
        frm.StartPosition = FormStartPosition.CenterParent
        Dim result As DialogResult = frm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then


            '' Catch newGUID Value and comfrim it
            Me.ClientGUID = frm.ClientGUID

            LoadClients()

            ''select the new client
            baritmClient.EditValue = ClientGUID

            LoadClientDetails(ClientGUID)

            ''enable Controls
            cControl.Enabled = True
        End If
    End Sub

    Private Sub barbtnitmNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmNew.ItemClick
        AddClient()
    End Sub

    ''' <summary>
    ''' Both overloads run the same load. The appointment overload goes on to open that appointment
    ''' only when the client load succeeds.
    ''' </summary>
    Public Sub LoadClientDetails(ByVal ClientGUID As Guid)
        LoadClientDetailsProcess(ClientGUID)
    End Sub

    Public Sub LoadAppointment(ByVal AppointmentGUID As Guid)
        cControl.LoadAppointment(AppointmentGUID)
    End Sub

    Public Sub LoadClientDetails(ByVal ClientGUID As Guid, ByVal Appointment As vellaLix.MPBF.AppointmentsDataSet.AppointmentsRow)

        If Not LoadClientDetailsProcess(ClientGUID) Then Exit Sub
        cControl.LoadAppointment(Appointment.AppointmentGUID)
    End Sub

    Public Property GenogramButton As DevExpress.XtraBars.BarButtonItem
        Get
            Return bbiGenogram
        End Get
        Set(value As DevExpress.XtraBars.BarButtonItem)
            bbiGenogram = value
        End Set
    End Property

    ''' <summary>
    ''' The parameter ClientGUID shadows the property here, so Me.ClientGUID means the form's
    ''' current client and the bare name means the requested one. The result is held in the
    ''' function-name variable. It stays False when the call is re-entered, because the guard exits
    ''' before anything assigns it.
    ''' </summary>
    Private Function LoadClientDetailsProcess(ByVal ClientGUID As Guid) As Boolean

        If Me.DesignMode Then Return True
        If LoadingCLient Then Exit Function

        LoadingCLient = True


        If Not ClientGUID = Guid.Empty Then
            ' Remembers the current client so a failed view load can put the editor, ID and name
            ' back.
            _oldClientGUID = Me.ClientGUID
            Me.ClientGUID = ClientGUID
            ' The handler is detached while the editor is set, so this programmatic change does
            ' not trigger another save and load.
            RemoveHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            baritmClient.EditValue = ClientGUID
            ClientName = ddClient.GetDisplayText(baritmClient.EditValue)
            AddHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            ''Loads Client Details to Form.

            LoadClientDetailsProcess = cControl.LoadClient(ClientGUID)
            If LoadClientDetailsProcess = False Then
                'reset edit value 
                RemoveHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
                Me.ClientGUID = _oldClientGUID
                baritmClient.EditValue = _oldClientGUID
                ClientName = ddClient.GetDisplayText(baritmClient.EditValue)
                AddHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged

            End If
            ' The title uses the editor's display text, so after a rollback it names the restored
            ' client, not the requested one.
            Me.Text = String.Format("Client Details - {0}", ddClient.GetDisplayText(baritmClient.EditValue))


            ''Setting load client complete flag (used for unlocking)

            EnableControls()
        Else
            ' An empty request clears the view only when no client is current. The getter reads
            ' the editor as a fallback, so a selected editor value also counts as current.
            If Me.ClientGUID = Guid.Empty Then
                ''reload default view layout.
                RemoveHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
                baritmClient.EditValue = ClientGUID
                cControl.grdDocuments.DataSource = Nothing
                cControl.grdContacts.DataSource = Nothing
                AddHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged

                EnableControls()
                If Not IsNothing(cControl.ClientDataset) Then cControl.ClientDataset.Clear()

                Me.Text = "No Client Selected"
            End If
            ' Asking for no client is treated as success, so callers go on as normal.
            LoadClientDetailsProcess = True
        End If
        LoadingCLient = False

        ' Only real client loads reach the recent list. For example, ID 3f2a… and name "Smith,
        ' Ann" give the entry "3f2a…|Smith, Ann", written to the main form's client list.
        If LoadClientDetailsProcess AndAlso Not ClientGUID.Equals(Guid.Empty) Then

            Dim MRUString As String = ClientGUID.ToString() & "|" & ClientName
            DirectCast(My.Application.OpenForms("MainForm"), MainForm).AddToMostRecentList(MRUString, DirectCast(My.Application.OpenForms("MainForm"), MainForm).arMRUClientList)
        End If

        Return LoadClientDetailsProcess
    End Function

    ''' <summary>
    ''' Rebuilds the lookup's data from a new dataset each time, then applies the name order from
    ''' the saved setting. Any order chosen from the menu is therefore replaced on reload.
    ''' </summary>
    Public Sub LoadClients()

        ''load Client list into ClientList object
        DpClientListDataSet = New dpClientListDataSet

        daClients.Fill(DpClientListDataSet, 1, 0, MPLicense.Config.IncludeInactiveClientsInClientList, False)

        SetClientSortOrder(My.MyApplication.LANNEVEL.ClientNameLastFirst)

    End Sub

    ''' <summary>
    ''' Switches display, visible column and sort together, so the shown text, the column and the
    ''' order always match. ForceInitialize applies the new source at once. The current ID is then
    ''' set again because rebinding the data source can lose the selection.
    ''' </summary>
    Private Sub SetClientSortOrder(ByVal boolClientNameLastFirst As Boolean)
        Dim dvClientList As DataView = DpClientListDataSet.Client.DefaultView
        With Me.ddClient
            .DataSource = dvClientList
            .ValueMember = "ClientGUID"

            If boolClientNameLastFirst Then
                .DisplayMember = "ClientLastFirstName"
                .Columns.Item("ClientFirstLastName").Visible = False
                .Columns.Item("ClientLastFirstName").Visible = True
                dvClientList.Sort = "ClientLastFirstName"
            Else
                .DisplayMember = "ClientFirstLastName"
                .Columns.Item("ClientLastFirstName").Visible = False
                .Columns.Item("ClientFirstLastName").Visible = True
                dvClientList.Sort = "ClientFirstLastName"
            End If

            .ForceInitialize()
        End With
        baritmClient.EditValue = ClientGUID
    End Sub

    ''' <summary>
    ''' Points the main form's appointment grid at this form's past appointments whenever it becomes
    ''' active, or clears the grid when there is no client or no data.
    ''' </summary>
    Private Sub ClientForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ClientGUID = Guid.Empty OrElse IsNothing(cControl.ClientAppointments_Past) Then
            DirectCast(My.Application.OpenForms("MainForm"), MainForm).grdClientAppt.DataSource = Nothing
        Else
            DirectCast(My.Application.OpenForms("MainForm"), MainForm).grdClientAppt.DataSource = cControl.ClientAppointments_Past
        End If

    End Sub

    Private Sub ClientForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    Private Sub ClientForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Closing is cancelled when the prompted save returns False. That keeps the form open with the
    ''' unsaved work.
    ''' </summary>
    Private Sub ClientForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim beforeClose As Boolean = SaveClient(False, True)
        If Not beforeClose Then 'the user wants to postpone the closing of the app and fix somehting first
            e.Cancel = True
            Exit Sub
        End If
        ' Record locks are released only in networked setups, meaning not syncing computers and
        ' not the Solo version, and only when this computer holds the lock.
        If Not My.MyApplication.LANNEVEL.ComputerSyncs AndAlso Not My.MyApplication.LANNEVEL.VersionType = "Solo" Then
            If cControl.IsClientLockedByMe(Me.ClientGUID) Then
                'unlocks client if locked by this pc
                cControl.SetClientRecordLock(ClientGUID, ClientView.ClientRecordLock.Unlock)
            End If
        End If
        ' Detaches the main form's grid from this form's data before the view is disposed.
        DirectCast(My.Application.OpenForms("MainForm"), MainForm).grdClientAppt.DataSource = Nothing

        'save that UI (column locations/width)

        cControl.SaveGridLayout()
        ' Layout and spelling mode are saved while the view still exists; it is disposed on the
        ' next line.
        cControl.SaveSpellingMode()

        cControl.Dispose()
    End Sub

#End Region

#Region "Shared and Init"

    ''' <summary>
    ''' Delete is enabled here from admin rights alone, but the next EnableControls call also
    ''' requires a valid client.
    ''' </summary>
    Private Sub ClientForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            LoadClients()
            barbtnitmDelete.Enabled = My.MyApplication.IsAdmin
            PopulateLetterTemplates()
        End If
    End Sub

    ''' <summary>
    ''' Attached only in ClientForm_Shown, after the initial value is set, so setting the starting
    ''' state does not call back into the view.
    ''' </summary>
    Private Sub chkCheckAsYouType_EditValueChanged(sender As Object, e As EventArgs)
        cControl.SetCheckAsYouType(chkCheckAsYouType.EditValue)
    End Sub

    ''' <summary>
    ''' Refreshes both the client list and the view's own lookups. Delete and the lookup's refresh
    ''' button use it.
    ''' </summary>
    Private Sub RefreshClientDetailsLookups()
        LoadClients()
        cControl.LoadClientViewLookups()
    End Sub

    ''' <summary>
    ''' Does the same save-then-load as an editor change, but loads the ID held in the field. For a
    ''' Guid, Nothing means Guid.Empty, so both tests let only a non-empty ID through.
    ''' </summary>
    Private Sub barbtnitmGo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmGo.ItemClick
        _oldClientGUID = ClientGUID
        Dim saved As Boolean = SaveClient(False, True)
        If Not saved Then
            RemoveHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            baritmClient.EditValue = ClientGUID
            AddHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            _oldClientGUID = Guid.Empty
            Exit Sub
        End If
        If Not _clientGUID = Nothing AndAlso Not _clientGUID = Guid.Empty Then
            ClientName = ddClient.GetDisplayValueByKeyValue(_clientGUID)
            LoadClientDetails(_clientGUID)
        End If
        _oldClientGUID = Guid.Empty
    End Sub

#Region "Save Functions and Vars"

    Dim mousePosi As Point
    ''' <summary>
    ''' Records the cursor position as the spot where the timer's hint appears; the wait cursor
    ''' covers the save.
    ''' </summary>
    Private Sub barbtnitmSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSave.ItemClick
        mousePosi = Cursor.Position
        Me.Cursor = Cursors.WaitCursor
        SaveClient(False, False)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Delegates to the view. The result is True when the caller may go on, and False when the user
    ''' wants to stay and finish editing.
    ''' </summary>
    Private Function SaveClient(ByVal IsAutosave As Boolean, ByVal PromptUser As Boolean) As Boolean

        Return cControl.SaveClient(IsAutosave, PromptUser)

    End Function

#End Region

    Private Sub barbtnitmDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmDelete.ItemClick
        ' Once the view reports the delete, the editor is cleared without firing its handler. The
        ' ID and name are reset, lists refreshed, and the empty load clears the grids and sets the
        ' title to "No Client Selected".
        If cControl.DeleteClient Then
            RemoveHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            baritmClient.EditValue = Guid.Empty
            AddHandler baritmClient.EditValueChanged, AddressOf baritmClient_EditValueChanged
            Me.ClientGUID = Guid.Empty
            ClientName = Nothing
            RefreshClientDetailsLookups()
            EnableControls()
            LoadClientDetails(Guid.Empty)
        End If
    End Sub

    Private Sub EnableControls()
        ' Every client-dependent button keys off a non-empty ID; delete also needs admin rights.
        _clientGUIDIsValid = (Not Me.ClientGUID = Guid.Empty)
        cControl.Enabled = _clientGUIDIsValid
        barbtnitmSave.Enabled = _clientGUIDIsValid
        barbtnitmDelete.Enabled = (_clientGUIDIsValid AndAlso My.MyApplication.IsAdmin)

        ' Print permissions come from the view's presenter, and these buttons keep their previous
        ' state while no presenter exists.
        If Not IsNothing(cControl.presenter) Then
            Dim perm As Boolean = cControl.presenter.AllowedToViewClientHistoryDetails
            barbtnitmPrintConsultations.Enabled = perm
            barbtnItmPrintHistory.Enabled = perm
        End If

        ' The genogram needs both a valid client and FamilyShow.exe in the application's startup
        ' folder.
        If File.Exists(String.Format("{0}\FamilyShow.exe", Application.StartupPath)) = False Or _clientGUIDIsValid = False Then
            bbiGenogram.Enabled = False
        Else
            bbiGenogram.Enabled = True
        End If
    End Sub

    Private Sub barbtnitmResetClient_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmResetClient.ItemClick, barbtnitmResetConsult.ItemClick
        cControl.ResetLayout()
    End Sub

    Private Sub barsubitmCustomise_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barsubitmCustomise.ItemClick

        cControl.ShowCustomiseForm()

    End Sub

#End Region

#End Region

    Private WithEvents ttTimer As Timer

    ''' <summary>
    ''' Shows the save time in the Save button's caption; for example, a save at 3:07:45 PM reads
    ''' "Last Save (3:07:45 PM)".
    ''' </summary>
    Private Sub ShowSavePopup() Handles cControl.ClientSaveSuccessful
        barbtnitmSave.Caption = "Last Save (" & Format(DateTime.Now, "h:mm:ss tt") & ")"
    End Sub

    Dim eshow As New DevExpress.Utils.ToolTipControllerShowEventArgs

    ''' <summary>
    ''' Ticks alternate between the two states: the first shows the hint at the position saved by
    ''' the Save click, and the next hides it, then stops and disposes the timer.
    ''' </summary>
    Private Sub ttTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ttTimer.Tick
        If IsTTShowing = True Then
            ToolTipController1.HideHint()
            IsTTShowing = False
            ttTimer.Stop()
            ttTimer.Dispose()
        Else
            ToolTipController1.AutoPopDelay = 10
            ToolTipController1.ShowHint(eshow, mousePosi)
            IsTTShowing = True
        End If
    End Sub

    Dim IsTTShowing As Boolean = False


    Private Sub barbtnitmAuditLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmAuditLog.ItemClick
        ' For a Guid, Nothing compares equal to Guid.Empty, so the audit log opens only when a
        ' client is selected.
        If Not ClientGUID = Nothing Then
            Dim f As New AuditLog(Me.ClientGUID, Me.ClientName)
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()
        End If
    End Sub

#Region "Client Letters"

    ''' <summary>
    ''' Rebuilds the letter submenu from the template folder each time it runs.
    ''' </summary>
    Public Sub PopulateLetterTemplates()

        'Setting the call for setting the letter types

        'Letters
        'Delete current letters to avoid duplicates on reload etc


        For index As Integer = barSubItemDocumentPrint.ItemLinks.Count - 1 To 0 Step -1
            ' Removes links from the last index down to zero, so no removal shifts an index still
            ' to be visited.
            barSubItemDocumentPrint.ItemLinks.Remove(barSubItemDocumentPrint.ItemLinks(index))
        Next

        Dim fileList() As String
        ' Store results in the file array
        ' Get the list of files
        Dim LetterFolder As String = My.MyApplication.LANNEVEL.TemplateLocation
        ' An empty template location gets a message. A folder that does not exist leaves the menu
        ' empty without a message.
        If LetterFolder = String.Empty Then
            XtraMessageBox.Show("Letter Template location not set - Please select the location of your vellaLix Letter Templates in the Options window", "Template Location not set", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not IO.Directory.Exists(LetterFolder) Then Exit Sub
        fileList = IO.Directory.GetFiles(LetterFolder, "*.*", SearchOption.TopDirectoryOnly)

        For Each FileName As String In fileList
            ' Matching ignores case, so "Meal Plan.DOCX" is kept and shows as "Meal Plan" with the
            ' folder icons. Any name not listed below gets the generic document icon.
            If FileName.EndsWith(".doc", System.StringComparison.OrdinalIgnoreCase) Or FileName.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Then

                Dim LetterName As String = IO.Path.GetFileNameWithoutExtension(FileName)

                'add consult letter to toolstrip for quick send

                Dim bIntrLetter As New DevExpress.XtraBars.BarButtonItem

                With bIntrLetter
                    .Caption = LetterName
                    .Name = LetterName
                    Select Case LetterName
                        Case "Appointment Letter"
                            .Glyph = My.Resources.document_clock_16
                            .LargeGlyph = My.Resources.document_clock_24
                        Case "Meal Plan"
                            .Glyph = My.Resources.black_folder_16
                            .LargeGlyph = My.Resources.black_folder_24
                        Case "Action Plan"
                            .Glyph = My.Resources.folder_next_16
                            .LargeGlyph = My.Resources.folder_next_24
                        Case "Intro Letter"
                            .Glyph = My.Resources.conciliation_info_16
                            .LargeGlyph = My.Resources.conciliation_info_24
                        Case "Doctors Letter"
                            .Glyph = My.Resources.nurse_write_16
                            .LargeGlyph = My.Resources.nurse_write_24
                        Case Else
                            .Glyph = My.Resources.document_write_16
                            .LargeGlyph = My.Resources.document_write_24
                    End Select


                End With
                barSubItemDocumentPrint.ItemLinks.Add(bIntrLetter)
                ' Each button's caption is the template name that the click handler passes on.
                AddHandler bIntrLetter.ItemClick, AddressOf navbaritmStandardLetter_LinkClicked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Serves both the fixed designer buttons and the buttons built from templates. The caption
    ''' names the letter the main form builds for the current client.
    ''' </summary>
    Private Sub navbaritmStandardLetter_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmDoctorLetter.ItemClick, barbtnitmMealPlan.ItemClick,
        barbtnitmActionPlan.ItemClick, barbtnitmApptReminderLetter.ItemClick, barbtnitmIntroLetter.ItemClick
        With DirectCast(My.Application.OpenForms("MainForm"), MainForm)
            .GetLetter(e.Item.Caption, Me.ClientGUID)
        End With
    End Sub

#End Region
    ''' <summary>
    ''' Binds the view's third-party biller lookup to a list the caller supplies, applying the same
    ''' name-order setting as the client list but no sort.
    ''' </summary>
    Public Sub LoadThirdPartyBillers(ClientList As dpClientListDataSet)

        ''Setup 3rd Party Billers ublook up on appointment detials section
        With cControl.ThirdPartyBillLookupEdit.Properties
            .DataSource = ClientList.Client
            If My.MyApplication.LANNEVEL.ClientNameLastFirst Then
                .DisplayMember = ClientList.Client.ClientLastFirstNameColumn.ColumnName
                .Columns.Item("ClientFirstLastName").Visible = False
                .Columns.Item("ClientLastFirstName").Visible = True
            Else
                .DisplayMember = ClientList.Client.ClientFirstLastNameColumn.ColumnName
                .Columns.Item("ClientFirstLastName").Visible = True
                .Columns.Item("ClientLastFirstName").Visible = False
            End If
            .ValueMember = ClientList.Client.ClientGUIDColumn.ColumnName
        End With

    End Sub

    Private Sub barbtnitmSpellCheck_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSpellCheck.ItemClick
        ' A NullReferenceException raised by the check is caught and dropped, so the button then
        ' does nothing.
        Try
            cControl.SpellChecker1.CheckContainer(cControl)
        Catch ex As NullReferenceException
        End Try
    End Sub

    ''' <summary>
    ''' These order handlers change only this form's display. The saved setting is untouched, so the
    ''' next LoadClients goes back to it.
    ''' </summary>
    Private Sub FirstNameLastNameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FirstNameLastNameToolStripMenuItem.Click, barchkitmFirstLast.ItemClick
        SetClientSortOrder(False)
    End Sub

    Private Sub LastNameFirstNameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LastNameFirstNameToolStripMenuItem.Click, barchkitmLastFirst.ItemClick
        SetClientSortOrder(True)
    End Sub

    Private Sub ClientForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Starts the checkbox from the view's current state before the change handler is attached.
        chkCheckAsYouType.EditValue = cControl._checkAsYouType
        AddHandler chkCheckAsYouType.EditValueChanged, AddressOf chkCheckAsYouType_EditValueChanged

    End Sub

    Private Sub barbtnItmPrintHistory_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnItmPrintHistory.ItemClick
        cControl.PrintClientHistory()
    End Sub

    Private Sub barbtnitmPrintConsultations_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmPrintConsultations.ItemClick
        cControl.PrintConsultationNotes()
    End Sub

    Private Sub barbtnitmPrintClientDetails_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmPrintClientDetails.ItemClick
        cControl.PrintClientDetails()

    End Sub

    Private Sub ddClient_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddClient.ButtonClick
        ' Only the lookup button at index 1 reloads the lists.
        If e.Button.Index = 1 Then
            RefreshClientDetailsLookups()
        End If
    End Sub

    Private Sub bbiGenogram_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGenogram.ItemClick
        If _clientGUIDIsValid Then
            ' Reads the client from its own unit of work. An Exit Sub inside the Using block still
            ' disposes it.
            Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim client As Data.Client = uow.FindObject(Of Data.Client)(DevExpress.Data.Filtering.CriteriaOperator.Parse("ClientGUID = ?", _clientGUID))

            If client Is Nothing Then
                XtraMessageBox.Show("Cannot load selected client's genealogy data.", "Missing Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(My.MyApplication.LANNEVEL.LocalDocumentFolder) Or Not Directory.Exists(My.MyApplication.LANNEVEL.LocalDocumentFolder) Then
                XtraMessageBox.Show("Unable to find genealogy data location. Please contact your administrator to verify your settings.", "Data location not set", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The data file is "<LocalDocumentFolder>\<client GUID>\client.familyx", one folder
            ' per client.
            Dim filePath As String = String.Format("{0}\{1}\client.familyx", My.MyApplication.LANNEVEL.LocalDocumentFolder, client.ClientGUID)
            ' Double quotes are stripped from the names, so each value stays inside its own quoted
            ' switch argument.
            Process.Start("FamilyShow.exe", String.Format("/F ""{0}"" /CF ""{1}"" /CL ""{2}"" /CB ""{3}"" /CG ""{4}"" /G ""{5}""", filePath, Replace(client.FirstName, """", ""), Replace(client.LastName, """", ""), client.DateOfBirth.ToShortDateString, client.Gender, client.ClientGUID))
            End Using
        End If
    End Sub

End Class
