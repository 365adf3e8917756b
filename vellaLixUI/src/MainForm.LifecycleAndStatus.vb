' Handles the main window's life-cycle and status chores: it backs up the database, documents and
' settings, refreshes the network-mode indicator and notifications, starts syncs, and runs the
' close and shutdown sequence. Closing goes through FormClosing, which may show the shutdown
' dialog, call CloseApplication with the dialog's BackupDocs choice and set ShutDownOnClose.
' FormClosed then powers off Windows if that flag is set, and the backup routine reads the same
' flag to skip its completion message. OKToClose is shared by ExitApplication and FormClosing and
' decides whether the form really closes. Tab events map each MDI child's Name to a tab icon and a
' navigation section, and the SMS and help handlers start checks or external tools.
#Region " Imports "

Imports vellaLix.BF
Imports System.Runtime.InteropServices
Imports Vintasoft.Twain
Imports System.Threading

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.XtraTabbedMdi
Imports vellaLix.MPPresenter
Imports System.IO
Imports Microsoft.Win32
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraCharts
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraReports
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports MPSync

#End Region

Partial Public Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements MPGCal.IGCal
    Implements IMain
    Implements ISyncView

#Region " Backup database "

    ''' <summary>
    ''' Backs up the database and, when BackupDocs is True, also the documents and user settings.
    ''' IsClosing is passed through to the presenter. Quiet, or a pending PC shutdown, suppresses
    ''' the "Backup completed" box so closing is not held up by a prompt.
    ''' </summary>
    Public Sub BackupLocalOrNetworkDb( _
        ByVal IsClosing As Boolean, _
        ByVal BackupDocs As Boolean, _
        Optional ByVal Quiet As Boolean = False)

        Try

            ' The wait dialog, status text and cursor are all reset on both the success and error
            ' paths, because the backup calls can take a while and may throw.
            ShowNewWaitDialog("Backing up data...")
            Me.statBarLeft.Caption = "Backing up data... please wait..."
            Me.Cursor = Cursors.WaitCursor

            Dim pres As New vellaLix.MPPresenter.OptionsPresenter()
            pres.DatabaseBackup( _
                My.MyApplication.LANNEVEL.DatabaseBackupLocation, _
                My.MyApplication.LANNEVEL.VersionType,
                False,
                IsClosing)

            If BackupDocs = True Then
                'Backup docs
                pres.DocumentBackup(My.MyApplication.LANNEVEL.LocalDocumentFolder, My.MyApplication.LANNEVEL.VersionType)
                ' The settings are exported into UserFiles\<UserID> before SettingsBackup runs on
                ' UserFiles, so the backup picks up the settings as they are now. Swapping these
                ' two calls would back up the previous export.
                presenter.ExportSettings(IO.Path.Combine(My.MyApplication.LANNEVEL.UserFiles, My.MyApplication.UserID), My.MyApplication.LANNEVEL)
                pres.SettingsBackup(My.MyApplication.LANNEVEL.UserFiles)
            End If

            ' Stored as text in the current culture's date format. It is only written after every
            ' requested backup step has returned without throwing.
            My.MyApplication.LANNEVEL.LastBackupDateTime = Now.ToString
            Me.statBarLeft.Caption = "Ready"

            ' A pending shutdown and Quiet both skip the message. In that case the dialog is
            ' hidden only by the Finally block.
            If Not ShutDownOnClose And Not Quiet Then
                Me.HideNewWaitDialog()
                XtraMessageBox.Show("Backup completed", "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' On failure, the UI is put back to its idle state before the error box appears, so
            ' the user is not left looking at a wait cursor behind a modal message.
            Me.HideNewWaitDialog()
            Me.Cursor = Cursors.Default
            Me.statBarLeft.Caption = "Ready"
            XtraMessageBox.Show("Error when backing up database - Message:" & vbNewLine + ex.Message, "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            ' Runs on every path, so hiding the dialog a second time after the success or error
            ' branch has to be harmless.
            Me.HideNewWaitDialog()
        End Try

    End Sub

#End Region

#Region "Update Check"

    ''' <summary>
    ''' Runs update check silently in the background
    ''' </summary>
    Private WithEvents _bgwUpdateCheck As BackgroundWorker
    ''' <summary>
    ''' Runs the update check - and if updates are available the user is prompted to install updates
    ''' </summary>
    Private Sub UpdateCheckTimer_Tick(sender As Object, e As EventArgs) Handles UpdateCheckTimer.Tick
        ' Stopping and disposing the timer on its first tick makes the update check run only once
        ' per session.
        UpdateCheckTimer.Stop()
        UpdateCheckTimer.Dispose()

        'Start background THREADS here
        _bgwUpdateCheck = New BackgroundWorker()
        ' RunWorkerAsync raises DoWork on a thread-pool thread, so the check does not block the UI
        ' thread. A new worker is created on each tick, but the timer fires only once.
        _bgwUpdateCheck.RunWorkerAsync()

    End Sub

#End Region

#Region "Network status"

    ''' <summary>
    ''' Only touches the SQL Server mode while the form is visible. Errors are written to the
    ''' application log with a timestamp instead of being shown to the user.
    ''' </summary>
    Private Sub UpdateStatusAndNotes()
        Try
            If Me.Visible Then
                My.Application.SetSQLServerMode()
            End If
        Catch ex As Exception
            My.Application.Log.WriteEntry(Now.ToString() & ": " & ex.Message, TraceEventType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the status bar and notification bar
    ''' </summary>
    Public Sub UpdateStatusAndNotesPostSQLCheck()

        ' Called outside the Try, so an exception from SetNetwork reaches the caller instead of
        ' being reported silently here.
        SetNetwork()

        Try

            If My.Application.Online Then

                ' Appointments and notifications are only fetched while online. When offline, this
                ' method only refreshes the network indicator.
                CheckForNewAppointments()


                If AlertFormShowing = False Then  'Alert form showing so dont show new messages yet.
                    ' Skipped while an alert form is open, so new notifications wait until the
                    ' next call once the alert is closed.
                    presenter.GetNotification(My.Application.UserID)
                End If

            End If

        Catch ex As Exception
            If My.Application.LANNEVEL.SendErrorReport Then
                ' The inner empty Catch keeps a failure while sending the report from escaping
                ' this status refresh.
                Try
                    HandledExceptionManager.ReportBug("UpdateStatusAndNotes: Silent report:" & ex.Message, True)
                Catch
                End Try
            End If
        End Try
    End Sub

#End Region

#Region "Sync"

    Private Sub barbtnitmSyncDBNow_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSyncDBNow.ItemClick
        SyncDatabaseNow()
    End Sub

    ''' <summary>
    ''' All three conditions must hold: network edition, a computer set to sync, and online.
    ''' Otherwise the click does nothing and the user sees no message.
    ''' </summary>
    Private Sub SyncDatabaseNow()
        If My.Application.NetworkVersion Then
            If My.Application.LANNEVEL.ComputerSyncs Then
                If My.Application.Online Then
                    _mPSync.SyncDB()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same three checks as SyncDatabaseNow, but syncs only the given scope group.
    ''' </summary>
    Public Sub SyncGroup(Group As MPSync.MPSync.ScopeGroup)
        If My.Application.NetworkVersion Then
            If My.Application.LANNEVEL.ComputerSyncs Then
                If My.Application.Online Then
                    _mPSync.SyncGroup(Group)
                End If
            End If
        End If
    End Sub
#End Region

#Region " TEMP menu option "


    Private Sub barbtnitmActivateLicense_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmActivateLicense.ItemClick
        ' The Tag is set by SetHyperlinkTextBasedOnLicenseType. "Release" starts the license
        ' manager in release mode, and any other tag starts it with no arguments, which activates
        ' a license.
        If e.Item.Tag.ToString = "Release" Then
            System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "MPLicenseManager.exe"), "release")
        Else
            System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "MPLicenseManager.exe"))
        End If

    End Sub

#End Region

#Region "Remote Support"

    Private Sub RemoteSupportHyperlink_Click(sender As Object, e As EventArgs) Handles RemoteSupportHyperlink.OpenLink
        RemoteSupportLoad()
    End Sub

#End Region

#Region "Various methods"

    Private Sub barbtnitmTestForm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmTestForm.ItemClick

        ' Combines two flags and then shows the combined value and whether each of four flags
        ' tests as set.
        Dim syncIncludes As MPLicense.Config.GoogleSyncIncludes = MPLicense.Config.GoogleSyncIncludes.EmailSchedule + MPLicense.Config.GoogleSyncIncludes.PractitionerSpecificAppointments

        MsgBox(syncIncludes.ToString)
        MsgBox(syncIncludes.HasFlag(MPLicense.Config.GoogleSyncIncludes.EmailSchedule))
        MsgBox(syncIncludes.HasFlag(MPLicense.Config.GoogleSyncIncludes.Appointments))
        MsgBox(syncIncludes.HasFlag(MPLicense.Config.GoogleSyncIncludes.PractitionerSpecificAppointments))
        MsgBox(syncIncludes.HasFlag(MPLicense.Config.GoogleSyncIncludes.AllAppointments))

    End Sub

    Private Sub barbtnitmSetupWizard_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSetupWizard.ItemClick
        ' Non-modal and TopMost, so the wizard stays above the main window while the user keeps
        ' working. Unlike ShowGettingStarted, its start position is not set here.
        Dim gs As New GettingStarted

        gs.TopMost = True
        gs.Show()
    End Sub

#End Region

#Region "Startup and Shutdown"

    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Hosted installs never see the shutdown prompt and may always close.
        If My.Settings.MPLiveHosted = False Then
            If My.Application.LANNEVEL.DoNotPromptOnShutdown Then
                OKToClose = True
            Else
                Dim shutdownfrm As New Shutdown
                shutdownfrm.StartPosition = FormStartPosition.CenterParent
                shutdownfrm.ShowDialog()

                ' Cancel keeps the application open. Any other result saves the "do not prompt"
                ' tick box, if it is checked.
                If shutdownfrm.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                    shutdownfrm.Dispose()
                    Exit Sub
                ElseIf shutdownfrm.chkDoNotPromptOnShutdown.EditValue.Equals(True) Then
                    My.Application.LANNEVEL.DoNotPromptOnShutdown = True
                End If

                ' Only Yes runs CloseApplication. It also records the PC-shutdown choice so
                ' FormClosed can power off once the form has actually closed.
                If shutdownfrm.DialogResult = Windows.Forms.DialogResult.Yes Then
                    If shutdownfrm.ShutdownPC Then ShutDownOnClose = True

                    CloseApplication(True, shutdownfrm.BackupDocs)

                End If
                shutdownfrm.Dispose()
            End If
        Else
            OKToClose = True
        End If

        'Ok so do we have permission to exit?
        If OKToClose = False Then
            e.Cancel = True
        Else
            ' Background activity is stopped first: the notification timer, a running SMS balance
            ' worker (cancellation is requested, not awaited) and sync. This keeps none of them
            ' firing against a form that is going away.
            If Not IsNothing(NotificationTimer) Then
                NotificationTimer.Stop()
            End If

            If smsbgworker IsNot Nothing Then
                If smsbgworker.IsBusy Then smsbgworker.CancelAsync()
            End If

            StopSync()

            ' The recent-client and recent-transaction lists and the selected client tab are
            ' saved, so the next session can restore them.
            SaveMostRecentList(arMRUClientList, Path.Combine(_userDir, mrClientsFileName))
            SaveMostRecentList(arMRUTransactionList, Path.Combine(_userDir, mrTransactionsFileName))

            My.Computer.Registry.CurrentUser.SetValue(regKeyMainClientTab, Me.tbpClientNav.SelectedTabPage.Name)

            If Not IsNothing(notifyicon1) Then
                ' Hiding the tray icon before dropping the reference removes it from the
                ' notification area right away.
                notifyicon1.Visible = False
                notifyicon1 = Nothing
            End If

            My.Application.WriteToEventLog("Closing")
        End If
    End Sub

    ''' <summary>
    ''' Once the window shows, the screens the settings ask for at startup: the appointment book (which the
    ''' other screens then find as ApptBook), the client details, and the getting-started page.
    ''' </summary>
    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If My.Application.LANNEVEL.ShowAppointmentBookOnStartup Then GetAppointmentBook()
        If My.Application.LANNEVEL.ShowClientDetailsOnStartup Then GetClientView(Guid.Empty)
        If My.Application.LANNEVEL.RunStartupWizard Then ShowGettingStarted()
    End Sub

    Private Sub MainForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If ShutDownOnClose = True Then
            ' Runs only after the form has closed, so the closing cleanup and any backup have
            ' already finished before Windows is powered off.
            WindowsController.ExitWindows(RestartOptions.PowerOff, False)
        End If
    End Sub

#End Region

#Region "Network starters"

    Private Sub btnRefreshSMSBalance_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnRefreshSMSBalance.ButtonClick
        CheckSMSBalance()
    End Sub

    ''' <summary>
    ''' Set network and controls depending on network mode
    ''' </summary>
    Public Sub SetNetwork()
        ' Only the network edition has a network mode. In other editions the status bar is left
        ' untouched.
        If My.Application.NetworkVersion Then
            ' Accessing ApptBook is only allowed when it exists and is visible. Every later access
            ' to its sync button depends on this flag.
            Dim isAppointmentBookLoaded As Boolean = IIf(Not IsNothing(ApptBook) AndAlso ApptBook.Visible, 1, 0)

            If My.Application.LANNEVEL.ComputerSyncs = True Then

                ' Only the exact mode "Online" counts as connected. Any other value, including an
                ' empty one, shows the offline state and disables the sync and
                ' recreate-appointment commands.
                Select Case My.Settings.Mode
                    Case "Online"
                        statBarNetworkMode.Glyph = My.Resources.network_ok_16
                        txtNetworkMode.Appearance.BackColor = Color.LightGreen
                        barbtnitmDataMaintenance.Enabled = True
                        barbtnitmMaintenance.Enabled = True
                        Try
                            statBarLastUpdate1.Enabled = True
                            barbtnitmRecreateAppointments.Enabled = True
                            baritmSyncEverything.Enabled = True
                            barbtnitmSync.Enabled = True
                            If isAppointmentBookLoaded Then ApptBook.barbtnitmSyncAppts.Enabled = True
                        Catch ex As Exception
                            HandledExceptionManager.ReportBug("SN1 - " & ex.Message, True)
                        End Try

                        statBarNetworkMode.EditValue = "Connected - Working Online"

                    ' The maintenance buttons are left unchanged in this branch. Only the
                    ' sync-related commands are disabled.
                    Case Else
                        statBarNetworkMode.Glyph = My.Resources.network_delete_16
                        txtNetworkMode.Appearance.BackColor = Color.PaleVioletRed
                        barbtnitmSync.Enabled = False
                        baritmSyncEverything.Enabled = False
                        barbtnitmRecreateAppointments.Enabled = False

                        statBarLastUpdate1.Enabled = False

                        Try
                            If isAppointmentBookLoaded Then ApptBook.barbtnitmSyncAppts.Enabled = False
                        Catch ex As Exception
                            HandledExceptionManager.ReportBug("SN2 - " & ex.Message, True)
                        End Try

                        statBarNetworkMode.EditValue = "Disconnected - Working Offline"
                End Select
            Else
                ' Network computers that do not sync always show as connected, because they are
                ' not tied to a sync mode.
                statBarNetworkMode.Glyph = My.Resources.network_ok_16
                txtNetworkMode.Appearance.BackColor = Color.LightGreen
                barbtnitmDataMaintenance.Enabled = True
                barbtnitmMaintenance.Enabled = True
                Try
                    statBarLastUpdate1.Enabled = True
                    If isAppointmentBookLoaded Then ApptBook.barbtnitmSyncAppts.Enabled = True
                Catch ex As Exception
                    HandledExceptionManager.ReportBug("SN1a - " & ex.Message, True)
                End Try
                statBarNetworkMode.EditValue = "Connected - Working Online"
            End If

            statBarNetworkMode.Refresh()
            ' Refresh followed by DoEvents repaints the indicator right away, even when this
            ' method is called in the middle of other work on the UI thread.
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' The header's "Getting started? Click here!" link and Help's "Getting Started?" button.
    ''' </summary>
    Private Sub GettingStarted_Open(ByVal sender As Object, ByVal e As EventArgs) Handles GettingStartedHyperLinkEdit.OpenLink, barbtnitmGettingStarted.ItemClick
        ShowGettingStarted()
    End Sub

    Private Sub ShowGettingStarted()
        ' Non-modal, topmost and centred on the screen. Both the header link and the Help button
        ' open a new instance on each click.
        Dim gs As New GettingStarted
        gs.TopMost = True
        gs.StartPosition = FormStartPosition.CenterScreen
        gs.Show()
    End Sub

    Private Sub StartNotificationTimer()
        If (MPLicense.Config.getIsNetworkVersion()) Then
            ' 30000 ms means the timer fires every 30 seconds. The timer is only created for the
            ' network edition.
            Dim checkInterval As Integer = 30000
            NotificationTimer = New System.Windows.Forms.Timer()
            With NotificationTimer
                .Interval = checkInterval
                .Start()
            End With
        End If
    End Sub

#End Region

#Region "Exit"

    Private Sub ExitApplication(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmExit.ItemClick, barbtnitmExitSmall.ItemClick, barbtnExitApp.ItemClick
        ' Set before closing the children. OKToClose is checked again after the loop, so anything
        ' that clears it while a child is closing stops the main form from closing.
        OKToClose = True
        'As the shutdown handles and checks if it is OK to exit
        For i As Integer = XtraTabbedMdiManager1.Pages.Count - 1 To 0 Step -1
            If XtraTabbedMdiManager1.Pages(i).PageVisible Then
                XtraTabbedMdiManager1.Pages(i).MdiChild.Close()
            End If
        Next
        If OKToClose Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "Set Activate / Deactivate text"

    Private Sub SetHyperlinkTextBasedOnLicenseType()
        barbtnitmActivateLicense.Visibility = BarItemVisibility.Always

        ' The button reads "Deactivate" only outside trial mode and with a full or subscription
        ' license. Every other case shows "Activate" and keeps the getting-started item visible.
        If My.Application._trialMode = False And (MPLicense.MPLicense.HasFullLicense() Or MPLicense.MPLicense.IsSubscription()) Then
            barbtnitmActivateLicense.Caption = "Deactivate license..."
            barbtnitmActivateLicense.Tag = "Release"

            baredtitmGettingStarted.Visibility = BarItemVisibility.Never
        Else
            barbtnitmActivateLicense.Caption = "Activate license..."
            barbtnitmActivateLicense.Tag = "Activate"
            baredtitmGettingStarted.Visibility = BarItemVisibility.Always
        End If

        ' Hosted installs keep the button visible but disabled, whatever the license type.
        If My.Settings.MPLiveHosted = True Then
            barbtnitmActivateLicense.Enabled = False
        End If
    End Sub

#End Region

#Region "Hyperlinks"

    Private Sub SuggestionsHyperLinkEdit1_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles SuggestionsHyperLinkEdit1.OpenLink
        ' Any failure to open the support page in the browser is ignored.
        Try
            System.Diagnostics.Process.Start("http://support.example")
        Catch ex As System.Exception

        End Try
    End Sub

#End Region

#Region "TabManager"

#Region "Icons for tab"

    Private Sub XtraTabbedMdiManager1_PageAdded(sender As Object, e As MdiTabPageEventArgs) Handles XtraTabbedMdiManager1.PageAdded
        ' Chooses the tab icon from the child form's Name. Names not listed here leave the page
        ' image as it was.
        Select Case e.Page.MdiChild.Name
            Case "InvoiceMasterForm"
                e.Page.Image = My.Resources.invoice_16
            Case "AppointmentBookView"
                e.Page.Image = My.Resources.calendar_month16
            Case "ClientForm"
                e.Page.Image = My.Resources.clients_16
            Case "Reminders"
                e.Page.Image = My.Resources.time_frame_16
            Case "TemplateEditorDX"
                e.Page.Image = My.Resources.document_16

            Case "ClientExportExtended"
                e.Page.Image = My.Resources.clients_down_16
            Case "OutstandingInvoices"
                e.Page.Image = My.Resources.invoice_clock_16
            Case "PaymentSummary"
                e.Page.Image = My.Resources.deposit_16
            Case "ClientExportExtended"
                e.Page.Image = My.Resources.user_config_16
            Case "TransactionReport"
                e.Page.Image = My.Resources.taxes_info_16
            Case "ItemSalesReport"
                e.Page.Image = My.Resources.sign_dollar_info_16
            Case "ReferralReport"
                e.Page.Image = My.Resources.user_info_16
            Case "Preview"
                e.Page.Image = My.Resources.preview_16
            Case "OutstandingBalance"
                e.Page.Image = My.Resources.balance_info_16
            Case "Referrals"
                e.Page.Image = My.Resources.execute_info_16
            Case "ClientBirthdaysView"
                e.Page.Image = My.Resources.clients_fav_16
            Case "ClientStats"
                e.Page.Image = My.Resources.network_monitor_16
            Case "AppointmentsNotInvoiced"
                e.Page.Image = My.Resources.calendar_month_cancel_16
            Case "AppointmentSummaryReport"
                e.Page.Image = My.Resources.calendar_month_write_16
            Case "ClientReports"
                e.Page.Image = My.Resources.role_zoom_16
            Case "OpenInvoices"
                e.Page.Image = My.Resources.invoice_add_16

            Case "BaseMaintenance"
                e.Page.Image = My.Resources.ftp_site_config_16
            Case "DeletionRelatedRecords"
                e.Page.Image = My.Resources.delete_16

            Case "ClientImport"
                e.Page.Image = My.Resources.clients_next_16
        End Select
    End Sub

#End Region

#Region "Set nav bar according to form currently focused"

    Private Sub XtraTabbedMdiManager1_SelectedPageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XtraTabbedMdiManager1.SelectedPageChanged
        ' Cleared first, so frmActiveEditor only refers to an editor while a template editor tab
        ' is selected.
        frmActiveEditor = Nothing
        ' There is no selected page after the last tab closes, so there is nothing to navigate to.
        If XtraTabbedMdiManager1.SelectedPage Is Nothing Then
            Exit Sub
        End If
        Dim ReportName As Object

        Select Case (XtraTabbedMdiManager1.SelectedPage.MdiChild.Name)
            Case "AppointmentBookView"
                UpdateNavigation("Appointments", True)
            Case "ClientForm"
                UpdateNavigation("Clients", True)
            Case "TemplateEditorDX"
                frmActiveEditor = CType(XtraTabbedMdiManager1.SelectedPage.MdiChild, TemplateEditorDX)
                UpdateNavigation("Letters", False)
                ' Label templates also switch the ribbon to its "Labels" page.
                If frmActiveEditor.IsLabelTemplate Then
                    Me.RibbonControl1.SelectedPage = Me.RibbonControl1.TotalPageCategory.GetPageByText("Labels")
                End If
            Case "InvoiceMasterForm"
                UpdateNavigation("Invoices", True)
            Case "BaseMaintenance"
                UpdateNavigation("DataMaintenance", True)
            Case "Reminders"
                UpdateNavigation("Reminders", True)
            Case Else
                ' Other forms are treated as reports when their Tag begins with "REPORT". For
                ' example, a Tag of "REPORT_SALES" selects Reports, while a missing Tag or any
                ' other text leaves the navigation unchanged.
                ReportName = XtraTabbedMdiManager1.SelectedPage.MdiChild.Tag
                If Not IsNothing(ReportName) Then
                    If Mid(ReportName.ToString, 1, 6) = "REPORT" Then
                        UpdateNavigation("Reports", True)
                    End If
                End If
        End Select

    End Sub


#End Region

#End Region

#Region "Help Sources"

    Private Sub barbtnitmOnlineHelp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmOnlineHelp.ItemClick
        RemoteSupportLoad()
    End Sub

    ''' <summary>
    ''' Shared, so it can use only application-level user details. The remote support client is
    ''' started through the license manager's "support" command.
    ''' </summary>
    Private Shared Sub RemoteSupportLoad()
        Try
            Dim runstring As String
            ' The e: part is added only when an email address is stored. For example, a user with
            ' first name A, last name B and no email gives "support f:A l:B".
            If Not My.Application.UserDetails.IsUserEmailAddressNull Then
                runstring = String.Format("support f:{0} l:{1} e:{2}",
                                             My.Application.UserDetails.UserFirstname,
                                             My.Application.UserDetails.UserLastName,
                                             My.Application.UserDetails.UserEmailAddress
                )
            Else
                runstring = String.Format("support f:{0} l:{1}",
                                            My.Application.UserDetails.UserFirstname,
                                            My.Application.UserDetails.UserLastName
                )
            End If

            System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "MPLicenseManager.exe"), runstring)
        Catch ex As Exception
            ' The error is shown to the user, because this only runs from explicit clicks.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error starting the Remote Support Client")
        End Try
    End Sub

#End Region

#Region "Client Import"

    Private Sub barbtnitemClientImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitemClientImport.ItemClick
        ' Each click opens a new import window as an MDI child, so it gets a tab and an icon from
        ' PageAdded.
        With New ClientImport
            .MdiParent = Me
            .Show()
            .BringToFront()
        End With
    End Sub

#End Region

#Region "About and DevExpress links"

    Private Sub barbtnitmAbout_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmAbout.ItemClick
        ' Using disposes the About box once its modal dialog returns.
        Using frm As New AboutBox
            frm.ShowDialog()
        End Using
    End Sub

#End Region

#Region "SMS Checks and Threads"

    ''' <summary>
    ''' Check SMS Balance
    ''' </summary>
    Public Sub CheckSMSBalance()

        ' The current cursor is saved so the Finally block can restore it whatever happens in the
        ' lookup.
        Dim formCursor As Cursor = Cursor.Current

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim msp As New MPPresenter.uSMS(New SMSHelper)
            Dim SMSBal As String = msp.GetSMSBalance

            SMSBalance.EditValue = "SMS Balance : " & SMSBal

            ' The text "Not Available" leaves the balance item hidden and uncoloured. Any other
            ' text that is not a number makes CInt throw, and the Finally block still restores the
            ' cursor before the exception reaches the caller.
            If SMSBal = "Not Available" Then
                Exit Sub
            End If

            SMSBalance.Visibility = BarItemVisibility.Always

            Dim SMSLimit As Integer = My.Application.LANNEVEL.SMSBalanceThreshold
            ' Below the threshold shows red, and at or above it shows green. For example, with a
            ' threshold of 50, a balance of "30" is red and "50" is green.
            If CInt(SMSBal) < SMSLimit Then
                SMSBalance.Edit.Appearance.BackColor = Color.MediumVioletRed
            ElseIf CInt(SMSBal) >= SMSLimit Then
                SMSBalance.Edit.Appearance.BackColor = Color.LightSeaGreen
            End If

        Finally
            Cursor.Current = formCursor
        End Try

    End Sub


    ''' <summary>
    ''' Runs SMS balance check in the background
    ''' </summary>
    Private WithEvents smsbgworker As BackgroundWorker

    Private Sub CheckSMSBalanceBackground()
        ' A new worker replaces the field on each call. WorkerSupportsCancellation must be True
        ' for FormClosing's CancelAsync call to be accepted.
        smsbgworker = New BackgroundWorker()
        smsbgworker.WorkerSupportsCancellation = True
        smsbgworker.RunWorkerAsync()

    End Sub

#End Region


#Region "Help"

    Private Sub mnuSearchHelp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmHelpSmall.ItemClick, barbtnitmHelp.ItemClick
        ' The small and full Help buttons both go through GetHelp.
        GetHelp()
    End Sub

#End Region
End Class
