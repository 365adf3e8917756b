' Main-form code that rebuilds the local appointment table, shows note alert popups, displays the
' SMS balance, keeps the recent-client and recent-transaction lists, applies the skin and opens
' the invoice and report windows. For alerts, ShowNotifier stores the note's GUID in
' _NotificationID and shows a popup. The click, button and closing handlers hand that ID to the
' presenter through AcknowledgePopup, which then clears it, and notes are then resynced or
' reloaded. The _alertFormShowing flag records whether a popup is up and is exposed to the
' presenter through AlertFormShowing. Each launcher first checks PermittedToRun with a numeric
' permission ID, and most then open an MDI child under a wait cursor.
Imports System.IO
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter

Partial Public Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Panels "

#Region " appointment Panel"


    ''' <summary>
    ''' Rebuilds the appointment data in a fixed order: back up, close the appointment windows, wait
    ''' for any running sync, sync to push local changes, drop the local table, then sync again to
    ''' rebuild it. Any exception after the backup is logged rather than shown.
    ''' </summary>
    Private Sub RecreateAppointmentsTable()

        'Check to see if the Server is being run on this PC and deny if it is.
        If Not My.Application.LANNEVEL.ComputerSyncs OrElse My.Settings.Mode <> "Online" OrElse My.Application.LANNEVEL.IsNetworkServer Then
            XtraMessageBox.Show("To recreate the Appointments table, this computer must " + _
                                "be connected to your Network Server and cannot 'be' your " + _
                                "Network Server", "Check failed",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim response As Windows.Forms.DialogResult = XtraMessageBox.Show("Delete and recreate your Appointment list?" + vbCrLf + vbCrLf +
                                                                         "This process deletes your Appointment list on your computer and downloads a fresh copy from the Server." + vbCrLf + vbCrLf +
                                                                         "Click OK to continue, Cancel to abort", "Recreate Appointment List",
                                                                         MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

        ' Any answer other than OK, including closing the box, aborts before anything is backed up
        ' or deleted.
        If response <> Windows.Forms.DialogResult.OK Then Exit Sub
        statusBarRight.Caption = "Backing up database before re-creation... please wait..."
        ' DoEvents lets the status bar repaint with the new caption before the blocking backup
        ' call starts.
        Application.DoEvents()

        ' Backup the database first to local or network path
        BackupLocalOrNetworkDb(False, False, False)

        statusBarRight.Caption = "Ready..."
        Application.DoEvents()

        Dim myGUID As Guid
        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Remembered so the completion message is shown only when the appointment book had
            ' been open and was closed by this routine.
            Dim blnApptBookWasOpen As Boolean = False
            If Not IsNothing(My.Application.OpenForms(AppointmentBookView.Name)) Then
                My.Application.OpenForms(AppointmentBookView.Name).Close()
                blnApptBookWasOpen = True
            End If
            If Not IsNothing(My.Application.OpenForms(Reminders.Name)) Then
                My.Application.OpenForms(Reminders.Name).Close()
            End If

            ShowNewWaitDialog("Waiting for current sync process to end...")
            ' Polls the shared syncInProgress flag. SpinWait busy-waits only briefly, and DoEvents
            ' keeps the form responsive and processes pending messages between checks.
            Do Until syncInProgress = False
                Threading.Thread.SpinWait(500)
                Application.DoEvents()
            Loop

            ShowNewWaitDialog("Synchronising any changes before re-creation...")
            statusBarRight.Caption = "Synchronising any changes before re-creation... please wait..."

            ' Syncing before the delete sends local appointment changes to the server, so they are
            ' not lost when the local table is dropped.
            CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.AppointmentBook)

            'Pause until sync is complete
            Do Until syncInProgress = False
                Threading.Thread.SpinWait(500)
                Application.DoEvents()
            Loop

            ShowNewWaitDialog("Backing up database...")
            statusBarRight.Caption = "Backing up database... please wait..."

            Try
                ' A failure here is logged, and the rebuild sync still runs afterwards.
                MPLicense.Config.DeleteAppointmentsTable()

            Catch ex As Exception
                MPBF.Logger.Log("Appts Recreate", "U", myGUID, "Error removing table/SP's during Recreate Appt Book")

            End Try

            ShowNewWaitDialog("Recreating Appointment Book...")
            statusBarRight.Caption = "Recreating Appointment Book... please wait..."

            ' Now sync the AppointmentBook (which deletes the server and client tables, and bulk recreates them locally)
            CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.AppointmentBook)

            'Pause until sync is complete
            Do Until syncInProgress = False
                Threading.Thread.SpinWait(500)
                Application.DoEvents()
            Loop

            ' HideNewWaitDialog is called again in Finally, so the dialog also closes when an
            ' exception skips this line.
            HideNewWaitDialog()

            If blnApptBookWasOpen Then XtraMessageBox.Show("Process completed", "Appointment List Re-creation", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MPBF.Logger.Log("Appointments", "R", myGUID, ex.Message + vbCrLf + ex.StackTrace)

        Finally
            HideNewWaitDialog()
            Cursor.Current = previousCursor

        End Try

    End Sub

#End Region

#End Region

#Region " Notes and SMS functions "

    ''' <summary>
    ''' Computers that sync pull notes through the NotesCriteria sync group. All other computers
    ''' only reload the notes already held by the appointment book.
    ''' </summary>
    Private Sub SyncNotes()

        If My.Application.LANNEVEL.ComputerSyncs Then
            SyncGroup(MPSync.MPSync.ScopeGroup.NotesCriteria)
        Else
            LoadNotes()
        End If
    End Sub


#End Region

#Region " SMS balance handlers "
    ''' <summary>
    ''' Runs on the BackgroundWorker thread, so the balance lookup does not block the UI. The result
    ''' is left in _mysmsBalance for RunWorkerCompleted to read on the UI thread.
    ''' </summary>
    Private Sub smsbgworker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles smsbgworker.DoWork
        Dim smsReturnText = New uSMS(New SMSHelper)
        _mysmsBalance = smsReturnText.GetSMSBalance()
    End Sub

    Private Sub smsbgworker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles smsbgworker.RunWorkerCompleted
        SMSBalance.EditValue = "SMS Balance : " & _mysmsBalance
        ' "Not Available" is the one non-numeric value handled. Returning here keeps the item's
        ' current visibility and skips the CInt conversion below.
        If _mysmsBalance = "Not Available" Then Exit Sub
        SMSBalance.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Dim SMSThreshold As Integer = My.Application.LANNEVEL.SMSBalanceThreshold
        Dim CurrentSMSBalance As Integer = CInt(_mysmsBalance)

        ' The threshold itself counts as healthy. With a threshold of 50, a balance of 49 turns
        ' the item red and a balance of 50 turns it green.
        If CurrentSMSBalance < SMSThreshold Then
            SMSBalance.Edit.Appearance.BackColor = Color.MediumVioletRed
        ElseIf CurrentSMSBalance >= SMSThreshold Then
            SMSBalance.Edit.Appearance.BackColor = Color.LightSeaGreen
        End If
    End Sub
#End Region

#Region " Alert Popups and Screens   "

    ''' <summary>
    ''' Guid.Empty means no popup is pending. Clearing the ID after the update makes later calls,
    ''' such as from FormClosing, do nothing until ShowNotifier sets a new ID. Discard is passed to
    ''' the presenter as given: True for the discard buttons, False for plain acknowledge.
    ''' </summary>
    Private Sub AcknowledgePopup(ByVal Discard As Boolean)
        If _NotificationID = Guid.Empty Then
            Exit Sub
        End If

        presenter.UpdateNotification(_NotificationID, Discard)
        _NotificationID = Guid.Empty

        SyncNotes()

    End Sub

    ''' <summary>
    ''' Shared, so it uses only the ApptBook reference. It does nothing when the appointment book
    ''' does not exist.
    ''' </summary>
    Private Shared Sub LoadNotes()
        If Not IsNothing(ApptBook) Then ApptBook.LoadNotes()
    End Sub

    Private Sub AlertControl1_AlertClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Alerter.AlertClickEventArgs) Handles AlertControl1.AlertClick

        If _NotificationID = Guid.Empty Then
            Exit Sub
        End If

        ' Opens the pending note in a modal editor before acknowledging it. Using disposes the
        ' dialog once it closes.
        Using NewNote As New NewNoteView(_NotificationID, True)
            NewNote.ShowDialog()
        End Using

        ' Acknowledge and save the Activity when clicked.
        AcknowledgePopup(False)
        _alertFormShowing = False

        SyncNotes()

    End Sub

    Private Sub AlertControl1_BeforeFormShow(ByVal sender As System.Object, ByVal e As AlertFormEventArgs) Handles AlertControl1.BeforeFormShow

        _alertFormShowing = True
        ' When the first alert button is hidden, the popup goes at a point half the main form's
        ' width and height. Width / 2 is a Double that is rounded to an Integer, so a width of
        ' 1025 gives 512.
        If Not AlertControl1.Buttons.Item(0).Visible Then e.Location = New Point(Me.Size.Width / 2, Me.Size.Height / 2)

        ' Play audio if enabled and a file is selected
        If My.Application.LANNEVEL.PlayNotificationSound Then
            If My.Application.LANNEVEL.NotificationSound <> String.Empty Then
                If My.Computer.FileSystem.FileExists(My.Application.LANNEVEL.NotificationSound) Then
                    My.Computer.Audio.Play(My.Application.LANNEVEL.NotificationSound, AudioPlayMode.Background)
                End If
            End If
        End If

    End Sub

    Private Sub AlertControl1_ButtonClick(ByVal sender As System.Object, ByVal e As AlertButtonClickEventArgs) Handles AlertControl1.ButtonClick

        ' ToLower makes the button-name match case-insensitive. An unmatched name still falls
        ' through to the reload, close and sync steps below.
        Select Case e.ButtonName.ToLower

            Case "alertbtnack"
                ' Simple acknowledge and save the Activity when clicked.
                AcknowledgePopup(False)

            Case "alertbtnackdiscardall"
                Dim response As Windows.Forms.DialogResult = XtraMessageBox.Show("Acknowledge and Discard all outstanding popup messages?", "Acknowledge & Discard All", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                ' True discards every outstanding notification. The "alertbtnackall" case passes
                ' False to save them instead. Both ask for confirmation first.
                If response = Windows.Forms.DialogResult.OK Then presenter.AcknowledgeAllNotifications(True)


            Case "alertbtnackdiscard"
                ' Simple acknowledge and discard the Activity when clicked.
                AcknowledgePopup(True)

            Case "alertbtnackall"
                Dim response As Windows.Forms.DialogResult = XtraMessageBox.Show("Acknowledge and Save all outstanding popup messages?", "Acknowledge & Save All", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                If response = Windows.Forms.DialogResult.OK Then presenter.AcknowledgeAllNotifications(False)
        End Select

        LoadNotes()

        ' The popup is closed here for every button, after the acknowledgement has already cleared
        ' _NotificationID.
        e.AlertForm.Close()
        _alertFormShowing = False

        SyncNotes()

    End Sub

    Private Sub AlertControl1_FormClosing(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertFormClosingEventArgs) Handles AlertControl1.FormClosing
        AcknowledgePopup(False)
        _alertFormShowing = False
    End Sub

    ''' <summary>
    ''' Lets the presenter, through IMain, read or set whether an alert popup is currently showing.
    ''' </summary>
    Public Property AlertFormShowing() As Boolean Implements MPPresenter.IMain.AlertFormShowing
        Get
            Return _alertFormShowing
        End Get
        Set(ByVal Value As Boolean)
            _alertFormShowing = Value
        End Set
    End Property

    Private Sub NotificationTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotificationTimer.Tick
        UpdateStatusAndNotes()
    End Sub

    Private Sub ShowAlertControl(ByVal title As String, ByVal message As String)

        ' AllowHtmlText is False, so note text that contains markup is shown literally.
        ' AutoFormDelay is in milliseconds: 3 * 60 * 60000 = 10,800,000.
        Dim myAlertInfo As New AlertInfo(title, message)

        With AlertControl1
            .AutoFormDelay = 3 * 60 * 60000 ' 3 hours
            .AllowHtmlText = False
            .Show(Me, myAlertInfo)
        End With

    End Sub
    ''' <summary>
    ''' Only one pending notification is tracked. A second call before acknowledgement overwrites
    ''' _NotificationID, so later clicks act on the newer note.
    ''' </summary>
    Public Sub ShowNotifier(Note As Data.Notes) Implements MPPresenter.IMain.ShowNotifier

        ' Set the _NotificationID so can be updated when clicked.
        _NotificationID = Note.NoteGUID

        Dim message As String
        ' The title is the note's creation date and time as text. The fallbacks below replace
        ' empty or null values.
        Dim title As String = Note.NoteCreated.ToString
        message = Note.NoteText

        If String.IsNullOrEmpty(message) Then message = "No message body set"
        If String.IsNullOrEmpty(title) Then title = "No Title"

        ShowAlertControl(title, message)

    End Sub

#End Region

#Region " Invoice handlers "
    Private Sub barbtnitemInvoices_ItemClick(ByVal sender As System.Object, _
                                             ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmInvoices.ItemClick
        GetInvoiceView()
    End Sub

    ''' <summary>
    ''' Returns False only when permission is denied, which lets callers such as OpenTransaction
    ''' stop early. Otherwise it reuses the open InvoiceMasterForm, found by name, or creates one as
    ''' an MDI child. This keeps a single invoice window.
    ''' </summary>
    Public Function GetInvoiceView() As Boolean
        If Not PermittedToRun(1014) Then Return False

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            ' Find an open GL Entry Form
            Dim tf As InvoiceMasterForm

            If IsNothing(My.Application.OpenForms("InvoiceMasterForm")) Then
                tf = New InvoiceMasterForm()
                With tf
                    .MdiParent = Me
                    .Show()
                    .BringToFront()
                End With
            Else
                tf = CType(My.Application.OpenForms("InvoiceMasterForm"), InvoiceMasterForm)
                tf.Show()
                tf.BringToFront()
            End If

        Finally
            Cursor.Current = previousCursor

        End Try

        Return True

    End Function

#End Region

#Region " Recent Clients and Transactions code "

    ''' <summary>
    ''' Insertion order, duplicates and trimming are left to MRUArrayList.InsertElement.
    ''' </summary>
    Friend Sub AddToMostRecentList(ByVal name As String, ByVal arList As MRUArrayList)
        arList.InsertElement(name)

    End Sub
    'Note: ordering is from least-recently used to most-recently used
    Private Sub InitMostRecentList(ByVal arList As MRUArrayList, ByVal fileName As String)
        ' A missing file leaves the list unchanged. Lines are inserted in file order, one entry
        ' per line.
        If Not System.IO.File.Exists(fileName) Then Exit Sub

        Dim line As String
        Dim infile As StreamReader
        infile = File.OpenText(fileName)
        line = infile.ReadLine()
        Do While Not line Is Nothing
            AddToMostRecentList(line, arList)
            line = infile.ReadLine()
        Loop
        infile.Close()

    End Sub
    'Note: ordering is from least-recently used to most-recently used
    Private Sub SaveMostRecentList(ByVal arList As MRUArrayList, ByVal fileName As String)
        Try
            Dim outfile As StreamWriter
            Dim i As Integer
            outfile = File.CreateText(fileName)
            ' Walks from the last index down to 0. Each entry is written as
            ' GUID|text|checked|transaction type, using MRUArrayList lookups keyed by the item's
            ' text.
            For i = arList.Count - 1 To 0 Step -1

                Dim st As String = arList.GetLabelGUID(arList.Item(i).ToString)
                ' Entries whose GUID lookup is empty are left out of the file. Any exception
                ' during the save is swallowed, so a failed save shows no error.
                If Not st.Equals(String.Empty) Then outfile.WriteLine(String.Format("{0}|{1}|{2}|{3}", st, arList.Item(i).ToString, arList.GetLabelChecked(arList.Item(i).ToString), arList.GetTransactionType(arList.Item(i).ToString)))

            Next i
            outfile.Close()
        Catch

        End Try
    End Sub


    Private Sub OnClientLabelClicked(ByVal sender As Object, ByVal e As EventArgs)
        OpenClient(sender)

    End Sub
    Private Sub OnTransactionLabelClicked(ByVal sender As Object, ByVal e As EventArgs)
        OpenTransaction(sender)

    End Sub
    Private Sub OpenClient(ByVal sender As Object)

        ' The label's Tag holds the client ID. The stored recent-list label combines that ID and
        ' the caption as "id|text".
        Dim clientID As String = CType(sender, AppMenuFileLabel).Tag.ToString

        Dim label As String = clientID + "|" + CType(sender, AppMenuFileLabel).Text

        If String.IsNullOrEmpty(clientID) Then
            XtraMessageBox.Show("Invalid Client ID - please select the Client from the dropdown list.", "Invalid Client ID recorded", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' An entry with an empty ID is removed from the recent list so it is not offered
            ' again.
            arMRUClientList.RemoveElement(clientID)
            Exit Sub
        End If

        ' The client view opens only if the presenter confirms the client exists. The entry is
        ' then added to the recent list again; otherwise it is removed.
        If presenter.ClientExists(clientID) Then
            GetClientView(New Guid(clientID), False)

            AddToMostRecentList(label, arMRUClientList)
        Else
            XtraMessageBox.Show("Client " & CType(sender, AppMenuFileLabel).Text & " is not in the system.", "Client not found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            arMRUClientList.RemoveElement(clientID)
        End If

    End Sub
    Private Sub OpenTransaction(ByVal sender As Object)

        ' sender('Tag') will hold the GUID
        If Not GetInvoiceView() Then Exit Sub
        Dim tf As InvoiceMasterForm

        Dim strGUID As String = CType(sender, AppMenuFileLabel).Tag.ToString
        If strGUID.Equals(String.Empty) Then
            XtraMessageBox.Show("Invoice ID not recognised. Please open the Invoice screen and select the Client to navigate to your record", "Invoice not recognised", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Find an open GL Entry Form
        tf = CType(My.Application.OpenForms("InvoiceMasterForm"), InvoiceMasterForm)
        Dim strTransactionGUID As String = ""
        ' Keeps the last 7 characters of the tooltip. For a 20-character tooltip, Mid starts at
        ' position 20 - 6 = 14 and returns characters 14 to 20. Tooltips shorter than 7 characters
        ' give an empty string.
        Dim l As Integer = Len(CType(sender, AppMenuFileLabel).ToolTip)
        If l >= (7) Then
            strTransactionGUID = Mid(CType(sender, AppMenuFileLabel).ToolTip, l - (7 - 1))
        End If
        ' The label has four pipe-separated fields, with the third left empty: GUID|text||last
        ' seven tooltip characters.
        Dim label As String = strGUID + "|" + CType(sender, AppMenuFileLabel).Text + "||" + strTransactionGUID

        ' The entry stays in the recent list only if the invoice form can load the record;
        ' otherwise it is removed by its GUID.
        If tf.LoadGLRecord(strGUID) Then
            AddToMostRecentList(label, arMRUTransactionList)
        Else
            arMRUTransactionList.RemoveElement(strGUID)
        End If

    End Sub
#End Region

#Region " Skin Setting "
    Private Sub SetSkin(ByVal skinName As String)
        ' A hosted install forces "<None>" and disables the skin picker, which sends control into
        ' the plain-style branch below.
        If My.Settings.MPLiveHosted Then
            skinName = "<None>"
            baredtitmSkin.EditValue = "<None>"
            baredtitmSkin.Enabled = False
        End If
        ' The plain-style branch turns off form skins, animations, shadows and visual styles and
        ' switches to a 3D style. The ribbon settings are skipped when RibbonControl1 is Nothing.
        If Not baredtitmSkin.Enabled OrElse String.IsNullOrEmpty(skinName) OrElse skinName.Equals("<None>") Then

            ' Disable the extra form features so small screen desktops don't look weird.
            Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.False
            DevExpress.XtraBars.Controls.Animator.AllowFadeAnimation = False
            DevExpress.Skins.SkinManager.DisableFormSkins()
            DevExpress.Skins.SkinManager.DisableMdiFormSkins()
            DevExpress.XtraBars.BarAndDockingController.Default.PropertiesBar.MenuAnimationType = DevExpress.XtraBars.AnimationType.None

            DevExpress.XtraBars.BarAndDockingController.Default.PropertiesBar.SubmenuHasShadow = False
            DevExpress.XtraBars.BarAndDockingController.Default.PropertiesBar.AllowLinkLighting = False
            System.Windows.Forms.Application.VisualStyleState = Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle3D()
            If Not Me.RibbonControl1 Is Nothing Then
                Me.RibbonControl1.ItemAnimationLength = 0
                Me.RibbonControl1.GroupAnimationLength = 0
                Me.RibbonControl1.PageAnimationLength = 0
                Me.RibbonControl1.ApplicationButtonAnimationLength = 0
                Me.RibbonControl1.GalleryAnimationLength = 0
                Me.RibbonControl1.TransparentEditors = False
                Me.RibbonControl1.Manager.AllowItemAnimatedHighlighting = False
            End If

        Else
            ' Use standard DevEx skins.
            DevExpress.Skins.SkinManager.EnableFormSkins()
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(skinName)
            DevExpress.LookAndFeel.UserLookAndFeel.Default.UseDefaultLookAndFeel = True
            DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin

        End If

    End Sub
#End Region

#Region " Report start procedures "

#Region " Analysis group "

    Private Sub barbtnItmClientAnalysis_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnItmClientAnalysis.ItemClick

        GetClientAnalysis()

    End Sub
    ''' <summary>
    ''' Reuses the ClientReports reference rather than creating a new window. It opens as an MDI
    ''' child under a wait cursor that is restored in Finally.
    ''' </summary>
    Private Sub GetClientAnalysis()
        If Not PermittedToRun(1013) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With ClientReports
                .MdiParent = Me
                .Tag = "REPORT"
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub

    ''' <summary>
    ''' Checks the current user against the permission ID through the presenter. Silent defaults to
    ''' False and is passed through unchanged.
    ''' </summary>
    Friend Function PermittedToRun(ByVal PermissionID As Integer, Optional ByVal Silent As Boolean = False) As Boolean
        Return presenter.PermittedToRun(My.Application.UserID, PermissionID, Silent)
    End Function


#End Region

#Region " Financials group "

    ''' <summary>
    ''' Each ribbon handler only forwards to its Get method, which does its own permission check.
    ''' </summary>
    Private Sub barbtnitemOpenInvoices_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitemOpenInvoices.ItemClick
        GetOpenInvoices()
    End Sub

    Private Sub barbtnitmApptNotInvoiced_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmApptNotInvoiced.ItemClick
        GetAppointmentsNotInvoiced()
    End Sub

#End Region

#Region " Report Start methods "

    Private Sub barbtnitmApptSummary_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmApptSummary.ItemClick
        GetAppointmentSummaryReport()
    End Sub

    Private Sub barbtnitmClientBirthdays_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmClientBirthdays.ItemClick
        GetClientBirthdayList()
    End Sub

    Private Sub barbtnitmClientExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmClientExport.ItemClick
        GetContactDetailsExport()
    End Sub

    Private Sub barbtnitmClientStats_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmClientStats.ItemClick
        GetClientStats()
    End Sub

    Private Sub barbtnitmItemSalesReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmItemSalesReport.ItemClick
        GetItemSalesReport()
    End Sub

    Private Sub barbtnitmOutstandingBalance_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmOutstandingBalance.ItemClick
        GetOutstandingBalanceReport()
    End Sub

    Private Sub barbtnitmOutstandingInvoices_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmOutstandingInvoices.ItemClick
        GetOutstandingInvoices()
    End Sub

    Private Sub barbtnitmPaymentDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmPaymentDetails.ItemClick
        GetPaymentSummary()
    End Sub

    Private Sub barbtnitmReferralReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmReferralReport.ItemClick
        GetReferralReport()
    End Sub

    Private Sub barbtnitmTransactionSummary_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmTransactionSummary.ItemClick
        GetTransactionSummary()
    End Sub
#End Region

    ''' <summary>
    ''' Same launch pattern with permission 1006. It reuses the ClientStats reference, so repeated
    ''' clicks bring the same window to the front.
    ''' </summary>
    Private Sub GetClientStats()
        If Not PermittedToRun(1006) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With ClientStats
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub

    ''' <summary>
    ''' Permission 1001 guards the OpenInvoices window, which is reused rather than recreated.
    ''' </summary>
    Private Sub GetOpenInvoices()
        If Not PermittedToRun(1001) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With OpenInvoices
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub

    ''' <summary>
    ''' The wait dialog opens before the try block and is hidden in Finally, so it closes even if
    ''' showing the form throws.
    ''' </summary>
    Private Sub GetFullClientList()
        If Not PermittedToRun(1012) Then Exit Sub
        ShowNewWaitDialog("Loading Client List...")

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With ClientExportExtended
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor
            HideNewWaitDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the export form modally, centred on screen, with Nothing as its constructor argument.
    ''' Using disposes it when the dialog closes.
    ''' </summary>
    Private Sub GetContactDetailsExport()
        If Not PermittedToRun(1003) Then Exit Sub
        Using Exporter As New ContactDetailExportForm(Nothing)
            Exporter.StartPosition = FormStartPosition.CenterScreen
            Exporter.ShowDialog()
        End Using

    End Sub
    ''' <summary>
    ''' Unlike the reused report windows, With New creates a separate TasksMasterReport on every
    ''' call.
    ''' </summary>
    Private Sub GetTaskMasterReport()
        If Not PermittedToRun(1023) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With New TasksMasterReport

                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub
    ''' <summary>
    ''' Creates a new AppointmentSummaryReport each time, so several summaries can be open at once.
    ''' </summary>
    Private Sub GetAppointmentSummaryReport()
        If Not PermittedToRun(1002) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With New AppointmentSummaryReport

                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub

    ''' <summary>
    ''' Permission 1000 guards the AppointmentsNotInvoiced window, which is reused rather than
    ''' recreated.
    ''' </summary>
    Private Sub GetAppointmentsNotInvoiced()
        If Not PermittedToRun(1000) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With AppointmentsNotInvoiced
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub
    ''' <summary>
    ''' A new ClientBirthdaysView is created on each call, and the cursor is restored in Finally.
    ''' </summary>
    Private Sub GetClientBirthdayList()
        If Not PermittedToRun(1005) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With New ClientBirthdaysView

                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub


    ''' <summary>
    ''' Reuses the ItemSalesReport reference under permission 1004.
    ''' </summary>
    Private Sub GetItemSalesReport()
        If Not PermittedToRun(1004) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With ItemSalesReport
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub

    ''' <summary>
    ''' Reuses the OutstandingBalance reference under permission 1007. It follows the same
    ''' wait-cursor and MDI pattern as the other launchers.
    ''' </summary>
    Private Sub GetOutstandingBalanceReport()
        If Not PermittedToRun(1007) Then Exit Sub

        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            With OutstandingBalance
                .Tag = "REPORT"
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With

        Finally
            Cursor.Current = previousCursor

        End Try

    End Sub

#End Region

End Class
