' Part of the main MDI ribbon window: it turns navigation-bar and toolbar clicks into the opening
' of report and view forms, and it keeps the expanded navigation group and the visible ribbon
' pages in step. It also reloads letter templates when the template folder changes, loads the
' spell-check dictionaries, and runs a background update check that reports through a tray
' balloon. For the sync component it acts as the view: it receives status text and the next
' scheduled check and sync times, keeps the previous times as the "last" ones, and colours the
' sync indicator.
Imports System.ComponentModel
Imports MPBF, MPBFSQLCE
Imports DeKlaritLibrary
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors.Controls
Imports vellaLix.MPPresenter
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.Ribbon
Imports System.IO
Imports MPSync
Imports MPGCal
Imports DevExpress.XtraScheduler.Outlook
Imports DevExpress.XtraScheduler.Outlook.Native


Partial Public Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements MPPresenter.IMain, MPSync.ISyncView, MPGCal.IGCal

#Region "View Events"

#Region "Toolbar"

#Region "Reports"

    ''' <summary>
    ''' Opens the form referred to by OutstandingInvoices as a REPORT-tagged MDI child, after the
    ''' permission check. The wait cursor is restored in the Finally block, so it is reset even if
    ''' showing the form throws.
    ''' </summary>
    Private Sub GetOutstandingInvoices()

        If PermittedToRun(MPPresenter.MPEvents.EventIDs.Get_OutstandingInvoices, False) = False Then Exit Sub

        Dim oldCursor As Cursor = Cursor.Current

        Try
            Cursor.Current = Cursors.WaitCursor
            With OutstandingInvoices
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With
        Finally
            Cursor.Current = oldCursor
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as GetOutstandingInvoices: permission check first, then the form referred to by
    ''' PaymentSummary is shown as a REPORT child under a temporary wait cursor.
    ''' </summary>
    Private Sub GetPaymentSummary()
        If PermittedToRun(MPPresenter.MPEvents.EventIDs.Get_PaymentSummary, False) = False Then Exit Sub

        Dim oldCursor As Cursor = Cursor.Current

        Try
            Cursor.Current = Cursors.WaitCursor
            With PaymentSummary
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With
        Finally
            Cursor.Current = oldCursor
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern for the form referred to by ReferralReport; the cursor is reset in Finally even
    ''' on failure.
    ''' </summary>
    Private Sub GetReferralReport()
        If PermittedToRun(MPPresenter.MPEvents.EventIDs.Get_ReferralReport, False) = False Then Exit Sub

        Dim oldCursor As Cursor = Cursor.Current

        Try
            Cursor.Current = Cursors.WaitCursor
            With ReferralReport
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With
        Finally
            Cursor.Current = oldCursor
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other report openers, this builds a new TransactionReport on every call, so
    ''' repeated clicks give separate windows, and it does not switch the cursor.
    ''' </summary>
    Private Sub GetTransactionSummary()
        If PermittedToRun(MPPresenter.MPEvents.EventIDs.Get_TransactionSummary, False) = False Then Exit Sub

        Dim r As New TransactionReport()
        r.Tag = "REPORT"
        r.MdiParent = Me
        r.Show()

    End Sub
#End Region

#Region "NavBars"

    Private Sub navbaritmApptNotInvoiced_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmApptNotInvoiced.LinkClicked
        GetAppointmentsNotInvoiced()
    End Sub

    Private Sub navbaritmBanking_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmBanking.LinkClicked
        GetPaymentSummary()
    End Sub

    Private Sub navbaritmClientBirthdays_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmClientBirthdays.LinkClicked
        GetClientBirthdayList()
    End Sub

    ''' <summary>
    ''' Opens a fresh DashboardViewer on each click, with no permission check and no REPORT tag,
    ''' unlike the report links.
    ''' </summary>
    Private Sub navbaritmDashbaord_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmDashbaord.LinkClicked
        With New DashboardViewer
            .MdiParent = Me
            .Show()
            .BringToFront()
        End With
    End Sub

    Private Sub navbaritmClientStatistics_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmClientStatistics.LinkClicked
        GetClientStats()
    End Sub

    Private Sub navbaritmContactDetailsExport_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmContactDetailsExport.LinkClicked
        GetContactDetailsExport()
    End Sub


    Private Sub navbaritmFullClientList_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmFullClientList.LinkClicked
        GetFullClientList()
    End Sub

    Private Sub navbaritmItemSalesReport_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmItemSalesReport.LinkClicked
        GetItemSalesReport()
    End Sub

    Private Sub navbaritmOpenInvoices_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmOpenInvoices.LinkClicked
        GetOpenInvoices()
    End Sub

    Private Sub navbaritmOutstandingInvoices_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmOutstandingInvoices.LinkClicked
        GetOutstandingInvoices()
    End Sub

    Private Sub navbaritmReferralReport_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmReferralReport.LinkClicked
        GetReferralReport()
    End Sub

    Private Sub navbaritmReferralValueReport_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmReferralValueReport.LinkClicked
        ' Opens a new ReferralValueReport for each click rather than reusing one instance.
        With New ReferralValueReport
            .Tag = "REPORT"
            .MdiParent = Me
            .Show()
            .BringToFront()
        End With
    End Sub

    Private Sub navbaritmTransactionSummary_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmTransactionSummary.LinkClicked
        GetTransactionSummary()
    End Sub

    Private Sub navbaritmOutstandingBalance_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmOutstandingBalance.LinkClicked
        GetOutstandingBalanceReport()
    End Sub

#End Region


#End Region

#End Region

#Region "Navigation"

    Private Sub CreateNewLetterEditor()

    End Sub
    ''' <summary>
    ''' Opens the view for the chosen group, expands its navigation group and shows the matching
    ''' ribbon pages. When IsMDITabClicked is True, the view is already on screen from its tab, so
    ''' only the navigation group and ribbon are brought in line.
    ''' </summary>
    Private Sub UpdateNavigation(ByVal GroupName As String, Optional ByVal IsMDITabClicked As Boolean = False)


        ' Only these four names open a view; any other name skips straight to the group and ribbon
        ' update.
        Select Case GroupName
            Case "Appointments"
                If IsMDITabClicked = False Then
                    GetAppointmentBook()
                End If

            Case "Clients"
                If IsMDITabClicked = False Then
                    GetClientView(Guid.Empty, False)
                End If

            Case "Invoices"
                If IsMDITabClicked = False Then
                    GetInvoiceView()
                End If

            Case "Reminders"
                If IsMDITabClicked = False Then
                    GetReminderView()
                End If

        End Select

        'Expands Nav Bar Group and Selects RibbonPage
        If GroupName.ToLower = "configure buttons" Then Exit Sub

        ' The group key is "navgrp" plus the name with its spaces removed. For example,
        ' "Appointments" becomes "navgrpAppointments", and the ribbon is then matched on
        ' "Appointments".
        With NavBarControlMain

            .Groups.Item(String.Format("navgrp{0}", Replace(GroupName, " ", ""))).Expanded = True

        End With


        UpdateRibbonPages(Replace(GroupName, " ", ""))
    End Sub

    ''' <summary>
    ''' Each page whose Tag equals GroupName is shown and selected, so if several match, the last
    ''' one stays selected. Pages tagged "NoAssociatedNavGroup" keep their current visibility, and
    ''' all others are hidden. Every page needs a non-null Tag, because Tag.ToString is called on
    ''' each one.
    ''' </summary>
    Private Sub UpdateRibbonPages(ByVal GroupName As String)


        With RibbonControl1

            Dim currentPage As RibbonPage

            For Each currentPage In .Pages
                If currentPage.Tag.ToString.Equals(GroupName) Then
                    currentPage.Visible = True
                    .SelectedPage = currentPage
                Else
                    If currentPage.Tag.ToString.Equals("NoAssociatedNavGroup") Then
                        'leave visible
                    Else
                        currentPage.Visible = False
                    End If
                End If
            Next

        End With
    End Sub

#End Region

#Region "UserConfiguration"

    ''' <summary>
    ''' AddHandler attaches one more handler on each call, so this must run only once or each event
    ''' would fire its handler several times. The message boxes appear only when the startup-debug
    ''' flag is set.
    ''' </summary>
    Private Sub AddNavHandlers()
        If My.Application._debugStartup Then
            MsgBox("ANH1")
        End If
        'these events cater for the user dragging & dropping the Tabbed form to outside of the MDI container
        'and setting focus to the MDI child when the vellaLix MDI Form is clicked
        AddHandler XtraTabbedMdiManager1.SelectedPageChanged, AddressOf XtraTabbedMdiManager1_SelectedPageChanged
        AddHandler NavBarControlMain.MouseUp, AddressOf NavBarControlMain_MouseUp
        If My.Application._debugStartup Then
            MsgBox("ANH2")
        End If
    End Sub

#End Region

#Region "Check For Updates"

    ''' <summary>
    ''' One handler serves the Deleted, Created and Renamed events. A FileSystemWatcher raises its
    ''' events off the UI thread, so the reload is marshalled with Invoke, which blocks until
    ''' LoadLetterTemplates has finished on the UI thread.
    ''' </summary>
    Private Sub tfw_Created(sender As System.Object, e As System.IO.FileSystemEventArgs) Handles _
        templateFolderWatcher.Deleted, templateFolderWatcher.Created, templateFolderWatcher.Renamed

        ' Paths containing a tilde, such as the temporary owner files written while a document is
        ' open, do not trigger a reload.
        If e.FullPath.Contains("~") Then Exit Sub

        ' The nested tests let through only paths ending in doc, docx or rtf. "letter.docx" fails
        ' the first test and passes the second, while "notes.txt" fails all three and exits. The
        ' tests carry no leading dot, so they match the raw path ending.
        If Not e.FullPath.ToLower.EndsWith("doc") Then

            If Not e.FullPath.ToLower.EndsWith("docx") Then
                If Not e.FullPath.ToLower.EndsWith("rtf") Then
                    Exit Sub
                End If
            End If

        End If

        Dim d As ReloadTemplates = New ReloadTemplates(AddressOf LoadLetterTemplates)
        Invoke(d)

    End Sub

#End Region

#Region "Sub/Functions"
    Private Sub LoadDictionaries()

        Try
            'Set up Spell Checker

            Dim diDictionary As String

            ' On the first run the dictionary folder defaults to a Dict folder under UserFiles and
            ' is stored back in the settings. An empty template location is defaulted to UserFiles
            ' at the same time.
            If My.Application.LANNEVEL.DictionaryLocation = String.Empty Then
                If My.Application.LANNEVEL.TemplateLocation = String.Empty Then
                    My.Application.LANNEVEL.TemplateLocation = My.Application.LANNEVEL.UserFiles
                End If
                diDictionary = Path.Combine(My.Application.LANNEVEL.UserFiles, "Dict")
                My.Application.LANNEVEL.DictionaryLocation = diDictionary
            Else
                diDictionary = My.Application.LANNEVEL.DictionaryLocation
            End If

            ' The Hunspell-style dictionary takes the .dic word list and the .aff rules file, and
            ' the custom dictionary holds the words the user adds. Both share the alphabet file
            ' and the en-AU culture.
            With SharedDict
                'Create open office dictionary
                Dim dictOpenOffice As New SpellCheckerOpenOfficeDictionary()
                dictOpenOffice.DictionaryPath = Path.Combine(diDictionary, "en_AU.dic")
                dictOpenOffice.Culture = New System.Globalization.CultureInfo("en-AU")
                dictOpenOffice.AlphabetPath = Path.Combine(diDictionary, "EnglishAlphabet.txt")
                dictOpenOffice.GrammarPath = Path.Combine(diDictionary, "en_AU.aff")
                .Dictionaries.Add(dictOpenOffice)

                ' Create custom dictionary
                Dim dictCustom As New SpellCheckerCustomDictionary()
                dictCustom.DictionaryPath = Path.Combine(diDictionary, "dic_custom.dic")
                dictCustom.Culture = New System.Globalization.CultureInfo("en-AU")
                dictCustom.AlphabetPath = Path.Combine(diDictionary, "EnglishAlphabet.txt")
                .Dictionaries.Add(dictCustom)

                'Load Dictionaries
                .Dictionaries(0).Load()
                .Dictionaries(1).Load()
            End With

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error loading Spell Checker Dictionaries", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Shared because it uses no instance state. It starts the companion executable from the
    ''' start-up folder with the argument "update" and returns without waiting for it.
    ''' </summary>
    Private Shared Sub CheckForUpdate()
        Const tmp = "update"

        Try
            System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "MPLicenseManager.exe"), tmp)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error starting the vellaLix Updater")
        End Try
    End Sub

    Private Sub CheckForUpdatesHyperlink_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles CheckForUpdatesHyperlink.OpenLink

        Call CheckForUpdate()
    End Sub

    ''' <summary>
    ''' Runs on the BackgroundWorker thread, so it only sets UpdateCheckResult and touches no
    ''' controls. The result starts at -1 and keeps that value when the checker cannot be started, a
    ''' case Process.Start reports as Win32Exception, or when it runs past the limit. Any other
    ''' exception is handed by the BackgroundWorker to RunWorkerCompleted.
    ''' </summary>
    Private Sub _bgwUpdateCheck_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles _bgwUpdateCheck.DoWork

        UpdateCheckResult = -1

        Try
            Using upgradeCheckProcess = Process.Start(System.IO.Path.Combine(Application.StartupPath, "vellaLixUpdater.exe"), " -upGradeCheckOK -quickcheck -justcheck -noerr")
                ' Waits at most 60000 ms, which is one minute. A checker still running after that
                ' is killed, and its exit code is never read.
                upgradeCheckProcess.WaitForExit(60000)
                If Not upgradeCheckProcess.HasExited Then
                    upgradeCheckProcess.Kill()
                Else
                    UpdateCheckResult = upgradeCheckProcess.ExitCode
                End If
            End Using
        Catch ex As Win32Exception

        End Try

    End Sub

    ''' <summary>
    ''' Declared WithEvents so that its Handles methods attach whenever a new NotifyIcon is assigned
    ''' and detach when the field is set to Nothing.
    ''' </summary>
    WithEvents notifyicon1 As NotifyIcon

    ''' <summary>
    ''' Runs back on the UI thread. Only exit code 2 leads to the highlighted caption and the tray
    ''' balloon. Every other value, including -1, leaves the caption as it was.
    ''' </summary>
    Private Sub _bgwUpdateCheck_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _bgwUpdateCheck.RunWorkerCompleted
        If UpdateCheckResult = 2 Then
            'WE need to make the toolbar item for checking for updates stand out from the others
            CheckForUpdatesHyperlink.Caption = "Update available"
            ' DoEvents lets the new caption paint before the tray icon is created.
            Application.DoEvents()

            notifyicon1 = New System.Windows.Forms.NotifyIcon
            notifyicon1.Icon = My.Resources.mp16
            notifyicon1.Visible = True
            notifyicon1.ShowBalloonTip(60000, "vellaLix", "Update Available - click here to update", ToolTipIcon.Info)

        End If
        ' Because the field is declared WithEvents (Handles needs that), setting it to Nothing
        ' unhooks both worker handlers.
        _bgwUpdateCheck = Nothing
    End Sub


    Private Sub notifyicon1_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles notifyicon1.BalloonTipClicked
        CheckForUpdate()

    End Sub

    ''' <summary>
    ''' Hiding the icon before releasing it takes it out of the notification area at once. Setting
    ''' it to Nothing detaches the balloon handlers.
    ''' </summary>
    Private Sub notifyicon1_BalloonTipClosed(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles notifyicon1.BalloonTipClosed
        notifyicon1.Visible = False
        notifyicon1 = Nothing
    End Sub
#End Region

#Region "IMain Implementation"

    ''' <summary>
    ''' Serves both the sync and calendar interfaces, which can call it from worker threads. Off the
    ''' UI thread the text is passed to UpdateSB through Invoke; on it, the caption is set directly.
    ''' Nothing is done when the ribbon has no form yet. Errors are swallowed, and DoEvents in
    ''' Finally repaints in both cases.
    ''' </summary>
    Private Sub UpdateUI(ByVal message As String) Implements MPSync.ISyncView.UpdateUI, MPGCal.IGCal.UpdateUI

        Try

            If Not IsNothing(RibbonControl1.FindForm) Then
                If RibbonControl1.FindForm.InvokeRequired Then
                    Dim d As New UpdateStatusBar(AddressOf UpdateSB)
                    Invoke(d, New Object() {message})

                Else
                    statBarLeft.Caption = message
                End If
            End If
        Catch
            ' doing nothing here.. just trying to keep things in sync
        Finally
            Application.DoEvents()
        End Try

    End Sub
    Private Sub UpdateSB(ByVal message As String)
        statBarLeft.Caption = message
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hands the sync component the application's shared settings object.
    ''' </summary>
    Public ReadOnly Property Settings() As MPPresenter.QuadaLia Implements MPSync.ISyncView.Settings
        Get
            Return My.Application.LANNEVEL
        End Get
    End Property

    Private Sub barbtnitmSyncFiles_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSyncFiles.ItemClick
        ' The button does nothing until the sync component has been created.
        If Not IsNothing(_mPSync) Then
            _mPSync.SyncFiles()
        End If

    End Sub
#End Region

#Region "MPSync"

    ''' <summary>
    ''' Gives the countdown to the next appointment-book check. It returns an empty string during a
    ''' sync, and a start-up text while the next time is still the default Date. The seconds are
    ''' clamped at zero once the time has passed. For example, 30 seconds before the check, DateDiff
    ''' gives -30, so the text shows 30 sec.
    ''' </summary>
    Private Function GetNextApptBookCheck() As String

        If syncInProgress = True Then Return ""

        Dim d As Date = Nothing
        If d.Equals(nextApptCheckStartTime) Then
            Return "Appt Book Check: Starting up"
        End If

        Dim s As Long = DateDiff(DateInterval.Second, nextApptCheckStartTime, Now)
        If s > 0 Then
            s = 0
        End If
        Return String.Format("Next Appt Book check in {0} sec.", (0 - s))


    End Function

    ''' <summary>
    ''' Besides building the text, this enables or disables the sync-now button, so each tooltip
    ''' refresh also updates that button. For example, with 125 seconds to go, s = -125, giving 125
    ''' \ 60 = 2 minutes and 125 Mod 60 = 5 shown as "05", so the text is "Next Full Sync in 2m
    ''' 05s".
    ''' </summary>
    Private Function GetNextFullSync() As String

        If syncInProgress = True Then
            barbtnitmSyncDBNow.Enabled = False
            Return "Sync In Progress"
        Else
            barbtnitmSyncDBNow.Enabled = True

        End If

        Dim d As Date = Nothing
        If d.Equals(nextFullSyncStartTime) Then
            Return "Full Sync: Starting up"
        End If

        Dim s As Long = DateDiff(DateInterval.Second, nextFullSyncStartTime, Now)
        If s > 0 Then
            s = 0
        End If
        Dim mins As String = (0 - s) \ 60
        Dim secs As String = Format((0 - s) Mod 60, "00")
        Return String.Format("Next Full Sync in {0}m {1}s", mins, secs)

    End Function

    ''' <summary>
    ''' Each assignment moves the previous next time into lastApptCheckStartTime. After the first
    ''' assignment, the last time is still the default Date and shows as N/A; it becomes real from
    ''' the second assignment on.
    ''' </summary>
    Public Property nextApptCheckStartTime() As Date Implements MPSync.ISyncView.nextApptCheckStartTime
        Get
            Return _nextApptCheckStartTime

        End Get
        Set(ByVal value As Date)
            lastApptCheckStartTime = _nextApptCheckStartTime
            _nextApptCheckStartTime = value
        End Set
    End Property

    ''' <summary>
    ''' Works like nextApptCheckStartTime: each new next time moves the previous one into
    ''' lastFullSyncStartTime.
    ''' </summary>
    Public Property nextFullSyncStartTime() As Date Implements MPSync.ISyncView.nextFullSyncStartTime
        Get
            Return _nextFullSyncStartTime

        End Get
        Set(ByVal value As Date)
            lastFullSyncStartTime = _nextFullSyncStartTime
            _nextFullSyncStartTime = value
        End Set
    End Property

    Public Property syncInProgress() As Boolean Implements MPSync.ISyncView.syncInProgress
        Get
            Return _SyncInProgress
        End Get
        Set(ByVal value As Boolean)
            _SyncInProgress = value
        End Set
    End Property

    ''' <summary>
    ''' Shuts the sync component down only if it was created.
    ''' </summary>
    Private Sub StopSync()
        If Not IsNothing(_mPSync) Then
            _mPSync.Shutdown()
        End If
    End Sub

    Private Function GetSyncInfo() As String
        ' {1} is the line break, so the tip has four lines: last check, last full sync, next check
        ' and next full sync. During a sync the next-check line is empty.
        GetSyncInfo = String.Format("Appt last checked: {0}{1}Last Full Sync: {2}{1}{3}{1}{4}", GetLastApptCheck(), vbNewLine, GetLastFullSync(), GetNextApptBookCheck(), GetNextFullSync())
    End Function

    ''' <summary>
    ''' The sync status's tip: when the appointment book and the full sync last ran and when they run next.
    ''' </summary>
    Private Sub DefaultToolTipController1_BeforeShow(sender As Object, e As DevExpress.Utils.ToolTipControllerShowEventArgs) Handles DefaultToolTipController1.BeforeShow
        Dim link As BarItemLink = TryCast(e.SelectedObject, BarItemLink)
        ' Only the last-update status item gets this tip; other links keep their own.
        If link IsNot Nothing AndAlso link.Item Is statBarLastUpdate1 Then e.ToolTip = GetSyncInfo()
    End Sub

    ''' <summary>
    ''' The default Date means no check has been recorded yet, so it is shown as N/A rather than as
    ''' the default date.
    ''' </summary>
    Private Function GetLastApptCheck() As String

        Dim d As Date = Nothing
        If d.Equals(lastApptCheckStartTime) Then
            Return "N/A"
        End If

        Return lastApptCheckStartTime.ToString

    End Function

    Private Function GetLastFullSync() As String

        Dim d As Date = Nothing
        If d.Equals(lastFullSyncStartTime) Then
            Return "N/A"
        End If

        Return lastFullSyncStartTime.ToString

    End Function

    Private Sub UpdateLastSyncDateTime()
        UpdateStatusAndNotes()
    End Sub

    Public ReadOnly Property isOnline() As Boolean Implements MPSync.ISyncView.isOnline
        Get
            Return My.Application.Online

        End Get
    End Property

    ''' <summary>
    ''' Always marshals through Invoke, so the sync component can call it from any thread.
    ''' Exceptions, such as the window being disposed during shutdown, are swallowed.
    ''' </summary>
    Public Sub UpdateSyncUI(SyncRequired As Boolean) Implements MPSync.ISyncView.UpdateSyncUI
        Try
            Dim d As UpdateSyncUIDelegate = New UpdateSyncUIDelegate(AddressOf UpdateSyncUI_1)
            Invoke(d, New Object() {SyncRequired})

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A required sync shows the last stored sync time in red and leaves the stored time unchanged.
    ''' A completed sync stamps the current time into My.Settings first and then shows it in green.
    ''' The appointment book's sync button is recoloured only if that book is open.
    ''' </summary>
    Private Sub UpdateSyncUI_1(SyncRequired As Boolean)
        If SyncRequired Then
            statBarLastUpdate1.EditValue = "Sync Req : " & My.Settings.LastSyncDateTime
            txtLastUpdate.Appearance.BackColor = Color.PaleVioletRed
            If Not IsNothing(ApptBook) Then
                ApptBook.barbtnitmSyncAppts.Appearance.ForeColor = Color.Red
            End If

        Else
            My.Settings.LastSyncDateTime = Date.Now.ToString
            statBarLastUpdate1.EditValue = "Last Sync: " & My.Settings.LastSyncDateTime

            txtLastUpdate.Appearance.BackColor = Color.LightGreen
            If Not IsNothing(ApptBook) Then
                ApptBook.barbtnitmSyncAppts.Appearance.ForeColor = Color.Green
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the question straight to the sync component.
    ''' </summary>
    Public Function CanConnectToWebSyncDB() As Boolean

        Return _mPSync.CanConnectToWebSyncDB

    End Function

    Public Sub SetAppointmentsLastUpdated()
        ' Records the last appointment update through the notifier only if it exists, passing the
        ' current online state.
        If Not IsNothing(apptRefreshRequiredNotifier) Then
            apptRefreshRequiredNotifier.UpdateRegistryWithLastAppointmentUpdateTime(My.Application.Online)
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to the left button. It reads the hit twice: once cast to navigation-pane hit
    ''' info for the group and overflow details, and once as general hit info for the hit-test kind.
    ''' </summary>
    Private Sub NavBarControlMain_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)

        If e.Button <> MouseButtons.Left Then Exit Sub

        If My.Application._debugStartup Then
            MsgBox("MU1")
        End If

        Dim NavBarControl1 As NavBarControl = CType(sender, NavBarControl)

        Dim hitInfo As DevExpress.XtraNavBar.ViewInfo.NavBarNavigagationPaneHitInfo = CType(NavBarControl1.CalcHitInfo(New Point(e.X, e.Y)), DevExpress.XtraNavBar.ViewInfo.NavBarNavigagationPaneHitInfo)
        Dim itemHitInfo As DevExpress.XtraNavBar.ViewInfo.NavigationPaneOverflowPanelObjectInfo

        Dim navBarHitInfo As DevExpress.XtraNavBar.NavBarHitInfo = NavBarControl1.CalcHitInfo(New Point(e.X, e.Y))

        If My.Application._debugStartup Then
            MsgBox("MU2")
        End If
        Dim args As DevExpress.Utils.DXMouseEventArgs = CType(e, DevExpress.Utils.DXMouseEventArgs)
        ' Clicking the header button of the Letters group also opens the letter view before the
        ' normal navigation update below.
        If navBarHitInfo.HitTest = NavBarHitTest.HeaderButton Then
            Select Case hitInfo.Group.Caption
                Case = "Letters"
                    GetLetterView(True)


            End Select
        End If
        ' Any click on a group navigates to it, using its caption with the spaces removed.
        If Not (hitInfo.Group Is Nothing) Then
            If My.Application._debugStartup Then
                MsgBox("MU3")
            End If

            UpdateNavigation(Replace(hitInfo.Group.Caption, " ", ""), False)
        End If

        If My.Application._debugStartup Then
            MsgBox("MU4")
        End If

        ' Overflow buttons carry no group in the hit info. The button is read from the control's
        ' non-public ViewInfo property by reflection, and its hint text is used as the group name.
        ' This depends on internal members of the navigation control.
        If hitInfo.HitTest = NavBarHitTest.OverflowPanelButton Then
            If My.Application._debugStartup Then
                MsgBox("MUO1")
            End If
            itemHitInfo = Nothing
            itemHitInfo = CType(CType(NavBarControl1.GetType().GetProperty("ViewInfo", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).GetValue(NavBarControl1, Nothing), DevExpress.XtraNavBar.ViewInfo.NavigationPaneViewInfo).OverflowInfo.Buttons.Item(hitInfo.OverflowPanelButtonIndex), DevExpress.XtraNavBar.ViewInfo.NavigationPaneOverflowPanelObjectInfo)
            UpdateNavigation(itemHitInfo.HintText, False)
            If My.Application._debugStartup Then
                MsgBox("MUO2")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changes made while the mouse is held down are skipped here; DateNavigator1_MouseUp loads the
    ''' notes once the drag ends. The reload happens only when the appointment book is open.
    ''' </summary>
    Private Sub DateNavigator1_EditDateModified(sender As System.Object, e As System.EventArgs) Handles DateNavigator1.EditDateModified

        If Not IsNothing(ApptBook) Then
            If _dateNavigatorProcessing = False Then
                ApptBook.LoadNotes()
            End If
        End If

    End Sub

    ''' <summary>
    ''' While the mouse is down on the navigator (a drag across days) its changes reload no notes; they are
    ''' loaded once, when it is let go.
    ''' </summary>
    Private Sub DateNavigator1_MouseDown(sender As Object, e As MouseEventArgs) Handles DateNavigator1.MouseDown
        _dateNavigatorProcessing = True
    End Sub

    ''' <summary>
    ''' Clears the drag flag first, so later edits reload notes again, then loads the notes once for
    ''' the final selection.
    ''' </summary>
    Private Sub DateNavigator1_MouseUp(sender As Object, e As MouseEventArgs) Handles DateNavigator1.MouseUp
        _dateNavigatorProcessing = False
        LoadNotes()
    End Sub

    Private Sub DateNavigator1_TodayButtonClick(sender As System.Object, e As System.EventArgs)

        DateNavigator1.DateTime = Date.Today

    End Sub

    ''' <summary>
    ''' Opens the sync log with whatever program the shell associates with that file. Nothing
    ''' happens when no log path is set.
    ''' </summary>
    Private Sub txtLastUpdate_DoubleClick(sender As System.Object, e As System.EventArgs) Handles txtLastUpdate.DoubleClick

        If Not String.IsNullOrEmpty(My.Application.LANNEVEL.SyncLog) Then

            Try
                System.Diagnostics.Process.Start(My.Application.LANNEVEL.SyncLog)
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Error opening the sync log")
            End Try

        End If

    End Sub

    Private Sub navbaritmTasksMaster_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmTasksMaster.LinkClicked
        GetTaskMasterReport()
    End Sub

    ''' <summary>
    ''' Negative row handles, such as group rows, do not denote data rows and are ignored. For a
    ''' data row, the client form is fetched with GetNextClientForm using the row's client GUID, and
    ''' the row's appointment is then loaded into it.
    ''' </summary>
    Private Sub gvClientAppts_DoubleClick(sender As System.Object, e As System.EventArgs) Handles gvClientAppts.DoubleClick

        Dim appointmentGuid As Guid
        Dim cf As ClientForm
        If Not IsNothing(gvClientAppts.FocusedRowHandle) Then
            If gvClientAppts.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            appointmentGuid = gvClientAppts.GetFocusedRowCellValue(colAppointmentGUID)
            cf = GetNextClientForm(gvClientAppts.GetFocusedRowCellValue(colClientGUID))
            cf.LoadAppointment(appointmentGuid)
        End If
    End Sub

#End Region


#Region "Report Methods"

    ''' <summary>
    ''' The wait dialog is hidden in Finally, so it closes whether the report opens or an error
    ''' message is shown.
    ''' </summary>
    Private Sub GetExpensesReport()

        If PermittedToRun(MPPresenter.MPEvents.EventIDs.GetExpenses, False) = False Then Exit Sub

        Try
            ShowNewWaitDialog("Generating report...")
            Dim r As New ExpensesMasterReport()

            r.MdiParent = Me
            r.Tag = "REPORT"
            r.Show()
        Catch ex As Exception
            XtraMessageBox.Show(String.Format("Error retrieving Expenses data.{0}{1}", vbNewLine, ex.Message), "Expenses Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            HideNewWaitDialog()
        End Try


    End Sub

    Private Sub navbaritmExpensesReport_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmExpensesReport.LinkClicked
        GetExpensesReport()
    End Sub

    Private Sub navbaritmMYOBExports_LinkClicked(sender As System.Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmMYOBExports.LinkClicked
        GetMYOBExports()
    End Sub


#End Region

End Class
