' Builds the practice options dialog, loads its data and writes the user's changes back. The
' constructor sets the tab icons and remembers which tab to open. The Load handler then creates
' the embedded option controls and the presenter, applies admin and Solo-edition limits, and binds
' the grids and lists to presenter models. It finishes by selecting the initial tab and calling
' LoadSettings. OK and Apply both go through ApplyChanges, which commits pending grid edits, saves
' through the presenter and the embedded controls, refreshes the appointment book and syncs the
' practice scope group.
Imports System.Windows.Forms
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports vellaLix.UI.UI_Utilities
Imports vellaLix.MPBF
Imports DevExpress.XtraEditors.DXErrorProvider
Imports MPSync
Imports vellaLix.MPPresenter.ApplicationEnums
Partial Public Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.IOptions

    Private _invoicesLoaded As Boolean = False
    Private colourArray As New ArrayList

    ''' <summary>
    ''' Embedded user-administration control, created in Load. ApplyChanges stops before the
    ''' remaining saves when its Save returns False.
    ''' </summary>
    Private WithEvents usersview1 As vellaLix.UI.UsersView
    ''' <summary>
    ''' TabToOpen defaults to 0, the first page. It is only stored here and applied near the end of
    ''' Load, after pages have been shown or hidden.
    ''' </summary>
    Public Sub New(Optional ByVal TabToOpen As MPPresenter.ApplicationEnums.OptionsTab = 0)
        ' This call is required by the Form Designer.
        InitializeComponent()
        tbpPractice.Image = My.Resources.location_info_16
        tbpUserAdmin.Image = My.Resources.user_config_16
        tbpProviders.Image = My.Resources.provider_16
        tbpCalendars.Image = My.Resources.calendar_16
        tbpApptPrefs.Image = My.Resources.calendar_month_16
        tbpClientPrefs.Image = My.Resources.clients_16
        tbpEmailSMS.Image = My.Resources.time_frame_16
        tbpInvoiceOptions.Image = My.Resources.taxes_16
        tbpBackup.Image = My.Resources.backup_server_16
        tbpErrorHandling.Image = My.Resources.spread_sheet_close_16
        tbpOutlook.Image = My.Resources.OutlookExport_16
        tbpLive.Image = My.Resources.network_ok_16
        tbpDocuments.Image = My.Resources.document_16
        tbpSecureMessaging.Image = My.Resources.mail_lock_16
        tbpOfflineOnline.Image = My.Resources.network_monitor_16
        tbpMailChimp.Image = My.Resources.MailChimp16
        ' Add any initialization after the InitializeComponent() call.
        InitialTab = TabToOpen

    End Sub

    ''' <summary>
    ''' Returning early in design mode keeps the designer from creating the presenter and running
    ''' data-loading code.
    ''' </summary>
    Private Sub OptionsView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then
            Exit Sub
        End If

        ' The invoice control receives this form and fills the whole page through Dock Fill. Its
        ' templates are loaded later, by LoadInvoiceOptions.
        invoiceOptions = New InvoiceOptions(Me)
        tbpInvoiceOptions.Controls.Add(invoiceOptions)
        tbpInvoiceOptions.Name = "tbpInvoiceOptions"
        tbpInvoiceOptions.Size = New System.Drawing.Size(477, 483)
        tbpInvoiceOptions.Text = "Invoices"

        invoiceOptions.Dock = DockStyle.Fill
        invoiceOptions.Location = New System.Drawing.Point(0, 0)
        invoiceOptions.Name = "InvoiceOptions1"
        invoiceOptions.Size = New System.Drawing.Size(477, 483)
        invoiceOptions.TabIndex = 0

        ' Me.DesignMode is always False at this point, because Load has already returned in design
        ' mode.
        usersview1 = New UsersView(Me.DesignMode)
        tbpUserAdmin.Controls.Add(usersview1)
        usersview1.Dock = DockStyle.Fill

        ' The presenter must exist before the Get calls below, which all read its model properties
        ' or bind to them.
        presenter = New MPPresenter.OptionsPresenter(Me)


        ' ShowUserAdmin only switches the backup restore, calendar admin and scheduler reminder
        ' controls. The user admin page is made visible in both branches.
        If ShowUserAdmin Then

            tlBackupFiles.Enabled = True
            btnRestore.Enabled = True
            tbpUserAdmin.PageVisible = True
            btnCalendarAdmin.Enabled = True
            chkRemindersViaScheduler.Enabled = True
        Else
            tbpUserAdmin.PageVisible = True
            tlBackupFiles.Enabled = False
            btnRestore.Enabled = False
            btnCalendarAdmin.Enabled = False
            ' Non-admin users also lose this checkbox in GetAllPractitionersAllClients, which runs
            ' later.
            chkAllPractitionersCanSeeAllClientDetails.Enabled = False
            chkRemindersViaScheduler.Enabled = False

        End If
        ' Client ID allocation follows IsAdmin, not ShowUserAdmin.
        sbAllocateClientIDs.Enabled = IsAdmin

        errorOptions = New ErrorReportingOptions
        errorOptions.Dock = DockStyle.Fill
        tbpErrorHandling.Controls.Add(errorOptions)

        ' The Solo edition hides calendar sharing and offline/online sync, and disables network
        ' storage, notification sound and the user admin flags. It also disables the second layout
        ' source option, the fourth SMS reply option (index 3), auto sync and the practice layout
        ' save. Other editions enable the layout save only when UsePersonalClientLayout equals 1.
        If My.MyApplication.VersionType = STR_Solo Then
            tbpCalendars.PageVisible = False
            tbpOfflineOnline.PageVisible = False
            txtDocumentStorageNetwork.Enabled = False
            btnDocumentStorageNetwork.Enabled = False
            LabelControl10.Enabled = False
            chkNotifySound.Enabled = False
            btnNotificationSound.Enabled = False
            chkUploadFilesOnly.Enabled = False
            usersview1.chkIsAdmin.Enabled = False
            usersview1.chkEnabled.Enabled = False
            usersview1.MustChangePasswordAtLoginCheckEdit.Enabled = False
            rgrpLayoutSource.Properties.Items.Item(1).Enabled = False
            grpAutoSync.Enabled = False
            btnSavePracticeLayout.Enabled = False
            rgrpSMSGlobalReplies.Properties.Items.Item(3).Enabled = False
        Else
            btnSavePracticeLayout.Enabled = My.MyApplication.LANNEVEL.UsePersonalClientLayout = 1
        End If

        ' The Outlook tab is shown only when the OUTLOOK.EXE App Paths key exists under HKLM.
        ' Finally sets the page visibility even if the registry read throws, but that exception
        ' still leaves Load.
        Dim PermitOutlookSync As Boolean = False
        Try
            Dim outlookKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE")
            If outlookKey IsNot Nothing Then
                PermitOutlookSync = True
                outlookKey.Close()
            End If
        Finally
            My.Computer.Registry.LocalMachine.Close()
            tbpOutlook.PageVisible = PermitOutlookSync
        End Try

        secureMessaging = New SecureMessaging
        secureMessaging.Dock = DockStyle.Fill
        tbpSecureMessaging.Controls.Add(secureMessaging)

        ' The Live page is hidden regardless of edition or permissions.
        tbpLive.PageVisible = False
        ' Binds every grid and list before LoadSettings runs at the end of Load.
        GetCalendars()
        GetMyCalendarViewers()
        GetUsers()
        GetProviders()
        GetLocations()
        GetPractitionerProviders()
        GetPostcodes()
        GetAllPractitionersAllClients()
        GetDivisionOfGeneralPractice()
        PopulateDefaultFormatList()

        ' The status editor needs the scheduler storage of an open appointment book. Without one
        ' it is disabled.
        If Not IsNothing(MainForm.ApptBook) Then
            AppointmentStatusEdit1.Storage = MainForm.ApptBook.SchedulerStorage1
        Else
            AppointmentStatusEdit1.Enabled = False
        End If
        LoadInvoiceOptions()


        ' The MailChimp control is created only when permission is granted. Otherwise its page is
        ' hidden.
        If MainForm.PermittedToRun(GlobalPermissions.MP_MailChimp, True) Then
            mailChimpOptions = New MailChimp
            mailChimpOptions.Dock = DockStyle.Fill
            tbpMailChimp.Controls.Add(mailChimpOptions)
        Else
            tbpMailChimp.PageVisible = False
        End If

        ' The enum value is used directly as the page index, so its numbering must match the page
        ' order in tbcOptions.
        If IsNothing(InitialTab) Then
            tbcOptions.SelectedTabPageIndex = 0
        Else
            tbcOptions.SelectedTabPageIndex = InitialTab
        End If

        ' Runs last, after the date format list and all bindings are filled.
        LoadSettings()

        ' Clearing TopMost stops the dialog from staying above other windows. BringToFront still
        ' shows it on top when it opens.
        Me.TopMost = False
        Me.BringToFront()

    End Sub
    ''' <summary>
    ''' Chooses a day-first or month-first list from the current culture. A short date pattern such
    ''' as "dd/MM/yyyy" starts with "d" and gives the day-first list, while "M/d/yyyy" gives the
    ''' month-first one. Items are only added, never cleared, and Load calls this once.
    ''' </summary>
    Private Sub PopulateDefaultFormatList()

        If Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.StartsWith("d") Then
            cbeDefaultDateFormat.Properties.Items.Add("d/M/yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("d/MM/yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("dd/MM/yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("MM/dd/yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("ddd, d MMM yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("dddd, d MMMM yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("d/M/yy")
            cbeDefaultDateFormat.Properties.Items.Add("d/MM/yy")
            cbeDefaultDateFormat.Properties.Items.Add("dd/MM/yy")
            cbeDefaultDateFormat.Properties.Items.Add("ddd, d MMM yy")
            cbeDefaultDateFormat.Properties.Items.Add("dddd, d MMMM yy")
        Else
            cbeDefaultDateFormat.Properties.Items.Add("M/d/yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("MM/d/yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("MM/dd/yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("ddd, MMM d, yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("dddd, MMMM d, yyyy")
            cbeDefaultDateFormat.Properties.Items.Add("M/d/yy")
            cbeDefaultDateFormat.Properties.Items.Add("MM/d/yy")
            cbeDefaultDateFormat.Properties.Items.Add("MM/dd/yy")
            cbeDefaultDateFormat.Properties.Items.Add("ddd, MMM d, yy")
            cbeDefaultDateFormat.Properties.Items.Add("dddd, MMMM d, yy")
        End If


    End Sub

    Private Sub LoadInvoiceOptions()

        invoiceOptions.LoadInvoiceTemplates()

    End Sub


    Private Sub GetPostcodes()

        Me.PostcodeList = presenter.ModelPostcodes

    End Sub

    Public Sub GetCalendars()

        ' Public, so it can be called again to rebind the shared calendar visibility table from
        ' the presenter.
        CalendarVisibilityBindingSource.DataSource = presenter.ModelCalendars.CalendarVisibility

    End Sub

    Public Sub GetMyCalendarViewers()

        ' This list comes from MyCalendarViewerList rather than from the presenter.
        CalendarVisibilityBindingSource_My.DataSource = MyCalendarViewerList.CalendarVisibility

    End Sub

    ''' <summary>
    ''' Binding is suspended while the data source and combo members change, so bound controls do
    ''' not react to a half-configured source. The combo stores UserID and displays the full name.
    ''' </summary>
    Public Sub GetUsers()

        ' Because the combo binds to UsersBindingSource, its selection follows the same current
        ' position as other controls bound to that source.
        UsersBindingSource.SuspendBinding()

        Dim usersDT = presenter.ModelUsers
        UsersBindingSource.DataSource = usersDT
        cboUsers.DataSource = UsersBindingSource
        cboUsers.ValueMember = usersDT.UserIDColumn.ColumnName
        cboUsers.DisplayMember = usersDT.UserFullNameColumn.ColumnName

        UsersBindingSource.ResumeBinding()
    End Sub


    Private Sub GetProviders()

        HealthFundBindingSource.SuspendBinding()
        HealthFundBindingSource.DataSource = presenter.ModelHealthFunds
        HealthFundBindingSource.ResumeBinding()


    End Sub

    Private Sub GetLocations()
        LocationsBindingSource.SuspendBinding()
        LocationsBindingSource.DataSource = presenter.ModelLocations
        LocationsBindingSource.ResumeBinding()
    End Sub

    Private Sub GetPractitionerProviders()
        ProviderDetailsBindingSource.SuspendBinding()
        ProviderDetailsBindingSource.DataSource = PractitionerProviders

        ProviderDetailsBindingSource.ResumeBinding()
    End Sub

    ''' <summary>
    ''' Exposes the value to the presenter through IOptions. GetAllPractitionersAllClients loads it.
    ''' </summary>
    Public Property AllPractitionersCanViewAllClients() As Boolean Implements MPPresenter.IOptions.AllPractitionersCanViewAllClients
        Get
            Return _allPractitionersCanViewAllClients
        End Get
        Set(ByVal Value As Boolean)
            _allPractitionersCanViewAllClients = Value
        End Set
    End Property

    ''' <summary>
    ''' In Solo the checkbox is hidden and the stored option is not read.
    ''' </summary>
    Private Sub GetAllPractitionersAllClients()

        If My.MyApplication.VersionType = STR_Solo Then

            chkAllPractitionersCanSeeAllClientDetails.Visible = False
            Exit Sub

        End If
        If presenter.ModelDBOptionsAllPractitionersAllClients.DBOptions.Rows.Count > 0 Then
            ' Only an exact "True" in the first option row gives True. With no rows the setting
            ' defaults to True.
            _allPractitionersCanViewAllClients = CBool(presenter.ModelDBOptionsAllPractitionersAllClients.DBOptions(0).DBOptionValue = "True")
        Else
            _allPractitionersCanViewAllClients = True
        End If

        If Not IsAdmin Then
            chkAllPractitionersCanSeeAllClientDetails.Enabled = False
        End If

        chkAllPractitionersCanSeeAllClientDetails.Checked = _allPractitionersCanViewAllClients
    End Sub

    ''' <summary>
    ''' With no option row the division is an empty string. Non-admins see it read-only.
    ''' </summary>
    Private Sub GetDivisionOfGeneralPractice()

        If presenter.ModelDBOptionsDivisionOfGP.DBOptions.Rows.Count > 0 Then
            _divisionOfGeneralPractice = presenter.ModelDBOptionsDivisionOfGP.DBOptions(0).DBOptionValue
        Else
            _divisionOfGeneralPractice = ""
        End If

        If Not IsAdmin Then
            txtDivisionOfGP.Enabled = False
        End If

        txtDivisionOfGP.Text = _divisionOfGeneralPractice
    End Sub

    ''' <summary>
    ''' The Delete key removes the selected viewer rows and saves at once, unless the focused row
    ''' belongs to the current user.
    ''' </summary>
    Private Sub gvMyCalendar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvMyCalendar.KeyDown

        If e.KeyCode = Keys.Delete Then
            If gvMyCalendar.GetFocusedRowCellValue(colUserID_My).Equals(My.MyApplication.UserID) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("You cannot remove your own Calendar. If you do not want it visible, please set the 'Show' checkbox in 'Calendars I can see' to 'unchecked'",
                     "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Exit Sub
            End If
            gvMyCalendar.DeleteSelectedRows()
            ' EndEdit pushes the deletion into the data table before the presenter saves it.
            CalendarVisibilityBindingSource_My.EndEdit()
            presenter.Update_MyCalendarViewers()
        End If
    End Sub


    ''' <summary>
    ''' EndEdit on both binding sources commits pending cell edits to the tables before saving. Only
    ''' the "my calendar viewers" update is called here.
    ''' </summary>
    Public Sub UpdateCalendars()
        CalendarVisibilityBindingSource_My.EndEdit()

        CalendarVisibilityBindingSource.EndEdit()
        presenter.Update_MyCalendarViewers()
        Dim apptBook As AppointmentBookView = MainForm.ApptBook

        ' The appointment book refreshes only when it exists and is visible.
        If Not IsNothing(apptBook) Then
            If apptBook.Visible Then apptBook.CalendarsUpdated()
        End If

    End Sub

    ''' <summary>
    ''' New viewer rows default to the current user as practitioner, with a light-yellow background
    ''' stored as an ARGB integer.
    ''' </summary>
    Private Sub gvMyCalendar_InitNewRow(ByVal sender As Object, ByVal e As InitNewRowEventArgs) Handles gvMyCalendar.InitNewRow
        Dim row As DataRow = gvMyCalendar.GetDataRow(e.RowHandle)
        row(colCalendarVisibilityPractitionerID.FieldName) = UserID
        row(colCalendarBackColour_My.FieldName) = Color.LightYellow.ToArgb
    End Sub

    Private Sub UpdatePractitionerProviders()
        presenter.Update_PractitionerProviders()
    End Sub

    Private Sub UpdateDivisionOfGP()
        presenter.Update_DivisionOfGP()
    End Sub

    Private Sub gvPractitionerProviders_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvPractitionerProviders.KeyDown
        DeleteRecord(sender, e)
    End Sub

    ''' <summary>
    ''' Shared by any grid view passed as sender. Only the Delete key with an OK confirmation
    ''' removes the focused row, and other keys are ignored.
    ''' </summary>
    Private Sub DeleteRecord(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            Dim result As DialogResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            If result = Windows.Forms.DialogResult.OK Then
                Dim gv As GridView = CType(sender, GridView)
                gv.DeleteRow(gv.FocusedRowHandle)
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each committed row edit in the provider grid is saved at once. ApplyChanges saves the
    ''' providers again.
    ''' </summary>
    Private Sub gvPractitionerProviders_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles gvPractitionerProviders.RowUpdated
        UpdatePractitionerProviders()
    End Sub

    ''' <summary>
    ''' The form closes only when applying succeeds. On a validation, user save or location save
    ''' failure it stays open so the user can correct the problem.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The form is disposed after closing, so it must not be reused after OK.
        If ApplyChanges() Then
            Me.Close()
            Me.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' The result is ignored, so the form stays open whether applying succeeds or fails.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        ApplyChanges()

    End Sub

    ''' <summary>
    ''' Returns False when there are validation errors or the users or the locations fail to save. Calendars,
    ''' practitioner providers and the division are written before the users, so they are already
    ''' saved when a user save fails.
    ''' </summary>
    Private Function ApplyChanges() As Boolean
        ' Nothing is written while any control has an error set on OptionsErrorProvider.
        If OptionsErrorProvider.HasErrors Then

            XtraMessageBox.Show("Please correct all errors before Applying your changes. - Practice Options", "Practice Options", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        End If

        UpdateCalendars()

        UpdatePractitionerProviders()
        UpdateDivisionOfGP()
        ' Commits the pending user edit before the users view saves.
        UsersBindingSource.EndEdit()

        If usersview1.Save() = False Then
            Return False
        End If

        ' Only admins write the all-practitioners setting.
        If IsAdmin Then
            presenter.UpdateAllPractitionersAllClients()
        End If

        ' An exception from saving locations is caught here and reported, so the remaining settings
        ' below are still saved and the form stays open so the user can correct the problem.
        Dim locationsSaved As Boolean = True
        Try
            UpdateLocations()
        Catch ex As Exception
            XtraMessageBox.Show("The locations could not be saved. " & ex.Message, "Practice Options", MessageBoxButtons.OK, MessageBoxIcon.Error)
            locationsSaved = False
        End Try

        ' Settings are saved even when locations failed: first the form, then each embedded
        ' control, then the LAN-level settings.
        SaveSettings()
        errorOptions.SaveSettings()
        invoiceOptions.SaveSettings()
        If Not outlookOptions Is Nothing Then outlookOptions.SaveSettings()
        secureMessaging.SaveSettings()
        My.MyApplication.LANNEVEL.SaveSettings()

        ' The Outlook calendar path is copied only when the Outlook options control exists and a
        ' folder value is set.
        If Not outlookOptions Is Nothing AndAlso Not IsDBNull(outlookOptions.cbCalendarFolderPaths.EditValue) Then
            My.MyApplication.LANNEVEL.OutlookCalendarPath = CStr(outlookOptions.cbCalendarFolderPaths.EditValue)
        End If
        My.MyApplication.LANNEVEL.DefaultFileSaveLocation = txtDefaultFileSaveLocation.Text
        My.MyApplication.LANNEVEL.DefaultDateFormat = cbeDefaultDateFormat.Text

        ' Reloads My.Settings from storage after the saves above.
        My.Settings.Reload()

        UpdateAppointmentBook()
        ' A location failure returns False after the appointment book has been refreshed, so the
        ' practice sync is skipped.
        If Not locationsSaved Then Return False
        ' MainForm is looked up by name among the open forms. The cast throws if no form has that
        ' name.
        CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.Practice)
        Return True
    End Function

End Class
