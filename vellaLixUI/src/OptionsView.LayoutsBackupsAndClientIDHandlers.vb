' Event handlers and interface members for the options form, covering tab headers, field
' validation, backup files, folder and file pickers, Client Details layouts, calendars, locations,
' client ID allocation and SMS settings. Most handlers read an editor and write the value into a
' form field, an application setting on My.MyApplication.LANNEVEL, or through the presenter. After
' a dialog changes shared data, the presenter is refreshed first and the form's lists are reloaded
' afterwards. Client ID allocation works in three steps: it queries clients through one
' UnitOfWork, builds a list of proposed IDs, and only then shows the allocation dialog with that
' list.
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Partial Public Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.IOptions

    ''' <summary>
    ''' Matches the page by control name, not by reference, to choose the group's caption icon. A
    ''' page with no matching case keeps whatever icon was set before, but the group's caption text
    ''' always follows the page's text.
    ''' </summary>
    Private Sub SetTabControlHeader(ByVal tab As DevExpress.XtraTab.XtraTabPage)
        Select Case tab.Name
            Case tbpPractice.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.location_info_16
            Case tbpUserAdmin.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.user_config_16
            Case tbpProviders.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.provider_16
            Case tbpCalendars.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.calendar_16
            Case tbpApptPrefs.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.calendar_month_16
            Case tbpClientPrefs.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.clients_16
            Case tbpEmailSMS.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.time_frame_16
            Case tbpInvoiceOptions.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.taxes_16
            Case tbpBackup.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.backup_server_16
            Case tbpErrorHandling.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.spread_sheet_close_16
            Case tbpOutlook.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.OutlookExport_16
            Case tbpLive.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.network_ok_16
            Case tbpDocuments.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.document_16
            Case tbpSecureMessaging.Name
                OptionsLayoutGroup.CaptionImage = My.Resources.mail_lock_16
        End Select
        OptionsLayoutGroup.Text = tab.Text
    End Sub

    ''' <summary>
    ''' Passes the editor to the shared empty-string rule, which reports through
    ''' OptionsErrorProvider. e.Cancel is never set here, so focus is free to leave the editor.
    ''' </summary>
    Private Sub LocationTextEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles LocationTextEdit.Validating
        Call Validate_EmptyStringRule(LocationTextEdit, OptionsErrorProvider)
    End Sub
    Private Sub PostcodeIDLookUpEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PostcodeIDLookUpEdit.Validating
        Call Validate_EmptyStringRule(PostcodeIDLookUpEdit, OptionsErrorProvider)
    End Sub

    ''' <summary>
    ''' Read-only for the presenter, and always read live from the application-level setting rather
    ''' than from the backup location text box on this form.
    ''' </summary>
    Public ReadOnly Property BackupLocation() As String Implements MPPresenter.IOptions.BackupLocation
        Get
            Return My.MyApplication.LANNEVEL.DatabaseBackupLocation
        End Get
    End Property

    ''' <summary>
    ''' The Delete key does the same as the Delete button, so both paths share DeleteBackupFile.
    ''' </summary>
    Private Sub tlBackupFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tlBackupFiles.KeyDown

        If e.KeyCode = Keys.Delete Then
            DeleteBackupFile()
        End If

    End Sub

    ''' <summary>
    ''' Writes into the left status bar item of the open form named "MainForm". DoEvents then lets
    ''' that caption repaint while a long presenter operation is still running on the UI thread.
    ''' </summary>
    Public WriteOnly Property StatusBarText() As String Implements MPPresenter.IOptions.StatusBarText
        Set(ByVal value As String)
            CType(My.Application.OpenForms("MainForm"), MainForm).statBarLeft.Caption = value
            System.Windows.Forms.Application.DoEvents()
        End Set
    End Property

    ''' <summary>
    ''' Works only on the first selected node, and does nothing when there is no selection or the
    ''' path cell is DBNull.
    ''' </summary>
    Private Sub DeleteBackupFile()

        If tlBackupFiles.Selection Is Nothing OrElse tlBackupFiles.Selection.Count = 0 Then Exit Sub
        If Information.IsDBNull(tlBackupFiles.Selection.Item(0).GetValue(colBackupFilePath)) Then Exit Sub
        Dim filepath As String = CStr(tlBackupFiles.Selection.Item(0).GetValue(colBackupFilePath))
        ' AllDialogs shows the shell's confirmation and progress dialogs, and the file goes to the
        ' Recycle Bin. UICancelOption.DoNothing means a user cancel returns quietly instead of
        ' raising OperationCanceledException.
        My.Computer.FileSystem.DeleteFile(filepath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
        ' Reloads the list whether or not the delete happened, so the tree matches the folder's
        ' contents.
        GetBackupFiles()

    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteBackupFile()
    End Sub

    Private Sub btnDocumentStorageNetwork_Click(sender As System.Object, e As System.EventArgs) Handles btnDocumentStorageNetwork.Click
        txtDocumentStorageNetwork.Text = GetFileLocation("your Network (Shared) Client documents", txtDocumentStorageNetwork.Text)
    End Sub

    Private Sub btnDocumentStorageLocal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDocumentStorageLocal.Click
        txtDocumentStorageLocal.Text = GetFileLocation("for Client documents stored on this computer", txtDocumentStorageLocal.Text)
    End Sub

    Private Sub btnDBBackupLocationSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDBBackupLocationSelect.Click
        DBBackupLocationTextEdit.Text = GetFileLocation("for your backup files", DBBackupLocationTextEdit.Text)
    End Sub

    ''' <summary>
    ''' Shared folder picker for every location button. ForWhat completes the sentence "Select the
    ''' location ...". Cancelling returns CurrentPath unchanged, so the caller's text box keeps its
    ''' old value.
    ''' </summary>
    Private Function GetFileLocation(ForWhat As String, CurrentPath As String) As String
        Dim fbndlg As New FolderBrowserDialog
        With fbndlg
            .Description = String.Format("Select the location {0}", ForWhat)
            If .ShowDialog() = DialogResult.OK Then
                Return .SelectedPath
            Else
                Return CurrentPath
            End If
        End With
    End Function
    ''' <summary>
    ''' The chosen .WAV path goes straight into the application-level NotificationSound setting
    ''' rather than into an editor. Cancelling leaves the setting as it was.
    ''' </summary>
    Private Sub btnNotificationSound_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnNotificationSound.ButtonClick
        Dim ofdlg As New OpenFileDialog

        With ofdlg
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Multiselect = False
            .FileName = ""
            .Filter = "Wave (Audio) files (*.WAV)|*.WAV"
            .Title = "Please select a file..."
            .SupportMultiDottedExtensions = False
            .ShowReadOnly = False
            .ShowHelp = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK And .FileName <> "" Then
                My.MyApplication.LANNEVEL.NotificationSound = .FileName
            End If
        End With

    End Sub
    ''' <summary>
    ''' Reloads users through the presenter every time the combo gains focus, so users added since
    ''' the form opened appear in the list.
    ''' </summary>
    Private Sub cboUsers_MyCalendar_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUsers_MyCalendar.Enter
        presenter.RefreshUsers()
        GetUsers()
    End Sub

    Private Sub AppointmentStatusEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppointmentStatusEdit1.EditValueChanged
        ' Stores the selected index, not the status value, under "StatusIDDefault".
        MPPresenter.QuadaLia.SetRegistryValue("StatusIDDefault", AppointmentStatusEdit1.SelectedIndex.ToString, True)
    End Sub
    ''' <summary>
    ''' Resets the layout only when a form named "ClientForm" is open; if it is not, confirming has
    ''' no effect here.
    ''' </summary>
    Private Sub btnResetLayoutToDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetLayoutToDefault.Click

        Dim result As System.Windows.Forms.DialogResult
        result = XtraMessageBox.Show("This will reset your Client Details layout back to the original layout." & ControlChars.NewLine & ControlChars.NewLine & _
                                     "ALL CUSTOMISATIONS MADE SINCE THEN WILL BE LOST" & ControlChars.NewLine & ControlChars.NewLine & _
                                     "Do you wish to continue and lose any Customisations you may have made?", _
                                     "Restore Layout To Original", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If (result = Windows.Forms.DialogResult.Yes) Then
            If Not IsNothing(My.Application.OpenForms("ClientForm")) Then
                CType(My.Application.OpenForms("ClientForm"), ClientForm).cControl.ResetLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The layout file is overwritten only after the user confirms the question below, and an open
    ''' Client form then reloads it.
    ''' </summary>
    Private Sub btnRestoreLayoutFromFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestoreLayoutFromFile.Click
        ' Cancelling the file dialog or choosing no file exits before the confirmation question is
        ' asked.
        Dim ofdlg As New OpenFileDialog
        With ofdlg
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Multiselect = False
            .FileName = ""
            .Filter = "Client Details Layout files (*.XML)|*.XML"
            .Title = "Please select a file..."
            .SupportMultiDottedExtensions = False
            .ShowReadOnly = False
            .ShowHelp = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK And .FileName <> "" Then
                ' The chosen file is copied once the user confirms below.
            Else
                Exit Sub
            End If
        End With

        Dim result As System.Windows.Forms.DialogResult
        result = XtraMessageBox.Show("This will reset your Client Details layout back to the layout in this file." & ControlChars.NewLine & ControlChars.NewLine & _
                                     "ALL CUSTOMISATIONS MADE SINCE THIS FILE WAS SAVED WILL BE LOST" & ControlChars.NewLine & ControlChars.NewLine & _
                                     "Do you wish to continue and lose any Customisations you may have made?", _
                                     "Restore Layout To Saved Version", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If (result = Windows.Forms.DialogResult.Yes) Then
            ' The layout file is replaced first, and only then does an open ClientForm reload it,
            ' so LoadLayout reads the restored copy.
            ClientLayoutHelper.OverwriteLayoutFile(ofdlg.FileName)

            If Not IsNothing(My.Application.OpenForms("ClientForm")) Then
                CType(My.Application.OpenForms("ClientForm"), ClientForm).cControl.LoadLayout()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The dialog is modal, so the refresh below runs only after it closes. The presenter's
    ''' calendar list is refreshed before GetCalendars and GetMyCalendarViewers repopulate the
    ''' editors, so both see the admin changes.
    ''' </summary>
    Private Sub btnCalendarAdmin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendarAdmin.Click
        ' Calendar Admin Button clicked
        Dim frm As New CalendarManagement
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog()
        frm.Dispose()

        presenter.RefreshCalendarList()

        GetCalendars()
        GetMyCalendarViewers()
    End Sub

    ''' <summary>
    ''' Appends seven fixed colour integers to colourArray on each call and returns that same list.
    ''' </summary>
    Private Function GetColours() As ArrayList
        With colourArray
            .Add(-4128832)
            .Add(-64)
            .Add(-4128769)
            .Add(-4144897)
            .Add(-16129)
            .Add(-16192)
            .Add(-2039584)
            Return colourArray
        End With
    End Function

    ''' <summary>
    ''' Only indexes 1 through 5 are read from colourArray. Any other index, including 0 and 6,
    ''' returns -4128832, the same value GetColours adds first. For example, GetColour(2) returns
    ''' -4128769 once GetColours has run.
    ''' </summary>
    Private Function GetColour(ByVal indx As Integer) As Integer
        If indx > 0 And indx < 6 Then
            Return CInt(colourArray(indx))
        End If
        Return -4128832
    End Function

    Private Sub chkAllPractitionersCanSeeAllClientDetails_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllPractitionersCanSeeAllClientDetails.EditValueChanged, chkShowClientImage.EditValueChanged
        ' Keeps the field in step with the checkbox on every change, whichever of the two handled
        ' editors raised the event.
        _allPractitionersCanViewAllClients = chkAllPractitionersCanSeeAllClientDetails.Checked
    End Sub

    ''' <summary>
    ''' Only the Append button is taken over; every other navigator button keeps its default
    ''' behaviour.
    ''' </summary>
    Private Sub LocationsDataNavigator_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles LocationsDataNavigator.ButtonClick
        ' Add a Location

        If e.Button.ButtonType <> DevExpress.XtraEditors.NavigatorButtonType.Append Then Exit Sub

        ' AddNew returns a DataRowView, and defaults are written to its underlying row. The ID
        ' comes from the presenter, with "TMP" as a placeholder abbreviation.
        Dim newrow As DataRow = TryCast(LocationsBindingSource.AddNew(), DataRowView).Row

        newrow("LocationID") = presenter.GetNextLocationID
        newrow("LocationInactive") = False
        newrow("LocationAbbreviation") = "TMP"
        newrow("LocationColour") = -64
        ' A BindingSource's AddNew makes the new row (a data view's last) the current one; Mono's leaves the position where it was (moved once the values are set, the editors show them).
        LocationsBindingSource.Position = LocationsBindingSource.Count - 1
        LocationsBindingSource.ResetCurrentItem()
        ' Marking the click handled stops the navigator from running its own append, which would
        ' add a second row.
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Process.Start opens the link in the default browser. Any exception is caught and shown as a
    ''' warning instead of ending the handler with an error.
    ''' </summary>
    Private Sub lnkRequestRegistration_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles lnkRequestRegistration.OpenLink
        Try
            System.Diagnostics.Process.Start("http://www.smsglobal.com/?aff=AFFILIATE_ID")
        Catch ex As Exception
            MessageBox.Show("vellaLix was unable to start your web browser to get to http://www.smsglobal.com" _
                        , "Unable to initiate browser", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the registration link: launch the default browser, and show a warning if
    ''' that fails.
    ''' </summary>
    Private Sub lnkReplyInformation_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles lnkReplyInformation.OpenLink
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/SMSReplies")
        Catch ex As Exception
            MessageBox.Show("vellaLix was unable to start your web browser to get to http://www.vendor.example/SMSReplies" _
                        , "Unable to initiate browser", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnSavePracticeLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavePracticeLayout.Click
        ' TopMost is switched off before the authorisation dialog opens and is not restored
        ' afterwards.
        Me.TopMost = False

        Dim frm As New OptionsAdminAuthorise
        Dim res As DialogResult
        res = frm.ShowDialog(Me)
        frm.Dispose()

        ' The practice layout is saved to the file system only when the authorisation dialog
        ' returns OK.
        If res = Windows.Forms.DialogResult.OK Then
            ClientLayoutHelper.SavePracticeLayoutToFileSystem()
        End If

    End Sub

    Private Sub rgrpLayoutSource_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Saving a practice layout is allowed only when option 0 is chosen. The new choice takes
        ' effect only after a restart, as the message says.
        btnSavePracticeLayout.Enabled = (CInt(rgrpLayoutSource.EditValue) = 0)
        XtraMessageBox.Show("Please restart vellaLix for your Client Details Layout selection to take effect", _
                            "Restart required", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

    End Sub

    Private Sub btnDefaultDocumentSaveLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefaultDocumentSaveLocation.Click
        txtDefaultFileSaveLocation.Text = GetFileLocation("for the default document 'save' location", txtDefaultFileSaveLocation.Text)
    End Sub

    ''' <summary>
    ''' Setting Allow to False keeps focus on the current row until a Health Fund is chosen, so no
    ''' provider number row is left without a fund.
    ''' </summary>
    Private Sub gvPractitionerProviders_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvPractitionerProviders.BeforeLeaveRow
        If Information.IsDBNull(gvPractitionerProviders.GetFocusedRowCellValue(colHealthFundGUID)) Then
            XtraMessageBox.Show("Please select a Health Fund before adding a record." & ControlChars.NewLine & ControlChars.NewLine & _
                                "If your Provider Numbers are the same for all Health Funds, please press Escape twice to cancel the input and add a new Health Fund called 'ALL' to the list of Funds in the Data Maintenance section.", _
                                "Missing information", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Allow = False
        End If

    End Sub

    ''' <summary>
    ''' Typing in txtDivisionOfGP also writes the backing field, but setting this property does not
    ''' update the text box.
    ''' </summary>
    Public Property DivisionOfGeneralPractice As String Implements MPPresenter.IOptions.DivisionOfGeneralPractice
        Get
            Return _divisionOfGeneralPractice
        End Get
        Set(value As String)
            _divisionOfGeneralPractice = value
        End Set
    End Property

    Private Sub txtDivisionOfGP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDivisionOfGP.TextChanged
        _divisionOfGeneralPractice = txtDivisionOfGP.Text
    End Sub

    ''' <summary>
    ''' Any change to the last number, the format or the digit count rebuilds the client ID preview.
    ''' </summary>
    Private Sub OnClientIDParameterChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles teLastClientIDNumber.EditValueChanged, teFormat.EditValueChanged, seDigits.EditValueChanged
        UpdateClientIDPreview()
    End Sub
    Private Sub cbeDefaultDateFormat_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles cbeDefaultDateFormat.EditValueChanged
        ' Builds a composite format from the typed pattern. For example, "dd/MM/yyyy" becomes
        ' "(e.g.     {0:dd/MM/yyyy})", which shows today's date in that pattern.
        labelDateFormatExample.Text = String.Format("(e.g.     {0:" & CType(sender, ComboBoxEdit).Text & "})", Date.Today)
    End Sub
    Private Sub teFormat_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles teFormat.Validating
        Call Validate_NotContainsRule(teFormat, OptionsErrorProvider)
    End Sub

    Private Sub sbAllocateClientIDs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAllocateClientIDs.Click

        MainForm.ShowNewWaitDialog("Generating ID's ...")

        ' Both client queries and the allocation dialog share this one UnitOfWork, which is
        ' disposed only after the dialog closes.
        Dim uowClients As New UnitOfWork(XpoDefault.DataLayer)

        Dim frmAllocate As New AllocateClientForm(uowClients)

        ' Clients of entry type 1 or 3 whose FriendlyClientID is empty or null: these are the ones
        ' that receive new IDs.
        Dim filterClients As DevExpress.Xpo.XPCollection(Of Data.Client) = New XPCollection(Of Data.Client)(uowClients _
                                                            , CriteriaOperator.Parse("(ClientEntryTypeID = 1 OR ClientEntryTypeID = 3) AND (FriendlyClientID = ? OR IsNull(FriendlyClientID) = ?)", String.Empty, True))

        ' Clients of entry type 1 or 3 whose FriendlyClientID is non-empty or not null; proposed
        ' IDs are checked against this list.
        Dim allClients As DevExpress.Xpo.XPCollection(Of Data.Client) = New XPCollection(Of Data.Client)(uowClients _
                                                            , CriteriaOperator.Parse("(ClientEntryTypeID = 1 OR ClientEntryTypeID = 3) AND (FriendlyClientID <> ? OR IsNull(FriendlyClientID) = ?)", String.Empty, False))

        ' Convert.ToInt64 throws a FormatException if the editor's text is not a whole number.
        Dim lastClientNumber As Long = Convert.ToInt64(teLastClientIDNumber.Text)


        frmAllocate.OrignalLastNumber = lastClientNumber
        frmAllocate.AllocatedClientList = New Generic.List(Of AllocateClientForm.AllocatedClient)

        Dim newClientID As String = ""

        For Each clnt As Data.Client In filterClients

            Dim newClnt As New AllocateClientForm.AllocatedClient

            newClnt.ClientGUID = clnt.ClientGUID.ToString
            newClnt.Name = clnt.ClientFirstLastName


            ' Starts from the current counter and steps past every number whose formatted ID
            ' already exists. For example, if the counter is 100 and the IDs for 100 and 101 are
            ' taken, this client gets the ID for 102.
            newClientID = FormatClientID(lastClientNumber.ToString)
            If IsIDAlreadyTaken(newClientID, allClients) = True Then
                While IsIDAlreadyTaken(newClientID, allClients) = True
                    lastClientNumber += 1
                    newClientID = FormatClientID(lastClientNumber.ToString)
                End While
            End If

            ' The proposed ID is only recorded in the list here; the client object itself is not
            ' changed in this loop.
            newClnt.NewClientID = newClientID
            newClnt.IsProcessed = False

            frmAllocate.AllocatedClientList.Add(newClnt)


            ' Moves the counter past the number just used, so the next client's proposal starts
            ' one higher. allClients is never updated, so this increment alone stops two clients
            ' in the list from being given the same number.
            lastClientNumber += 1

        Next

        ' The wait dialog is hidden before the modal allocation form opens.
        MainForm.HideNewWaitDialog()

        frmAllocate.ShowDialog()
        frmAllocate.Dispose()
        uowClients.Dispose()

        ' Reloads the last number from the stored "LastGeneratedClientID" option rather than from
        ' the local counter, then refreshes the preview to match.
        teLastClientIDNumber.Text = MPLicense.Config.getDBOptionValue("LastGeneratedClientID")

        UpdateClientIDPreview()

    End Sub

    ''' <summary>
    ''' Linear scan that compares trimmed values exactly, so case and inner spacing must match. An
    ''' empty collection returns False.
    ''' </summary>
    Private Function IsIDAlreadyTaken(ByVal NewID As String, ByVal ListWithID As DevExpress.Xpo.XPCollection(Of Data.Client)) As Boolean

        For Each clnt As Data.Client In ListWithID
            If clnt.FriendlyClientID.Trim.Equals(NewID.Trim) Then
                Return True
            End If
        Next
        Return False

    End Function
    Private Sub SMSHeaderTextEdit_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles SMSHeaderTextEdit.EditValueChanged
        ' Only spaces are checked here, and the value is not rejected. The message appears on
        ' every edit while a space is present.
        If SMSHeaderTextEdit.Text.Contains(" ") Then
            XtraMessageBox.Show("The SMS Header is limited to 11 characters and cannot contain any spaces", "SMS Header Text", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub rgrpSMSGlobalReplies_EditValueChanged(sender As System.Object, e As System.EventArgs)
        ' The scheduler warning is shown only when option 3 is selected.
        If rgrpSMSGlobalReplies.EditValue.Equals(3) Then
            XtraMessageBox.Show("Important: for replies to be retrieved to vellaLix, the vellaLix Scheduler must be installed on one (1) Network computer in your Practice and configured to collect replies" & ControlChars.NewLine & _
                               "Please see the 'More information about Reply Options link'", "Reply information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the reminder tabs whenever the checkbox changes.
    ''' </summary>
    Private Sub chkRemindersViaScheduler_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRemindersViaScheduler.CheckedChanged
        SetReminderTabVisibility()
    End Sub

    ''' <summary>
    ''' The dialog opens in the application's user files folder. The chosen image is written both to
    ''' the button editor and to the DefaultBodyChart setting; cancelling changes neither.
    ''' </summary>
    Private Sub btnBodyChart_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnBodyChart.ButtonClick
        Dim ofdlg As New OpenFileDialog
        With ofdlg
            .InitialDirectory = My.MyApplication.LANNEVEL.UserFiles
            .Multiselect = False
            .FileName = ""
            .Filter = "Image files (*.jpg;*.jpeg;*.png;*.bmp)|*.JPG;*.JPEG;*.PNG;*.BMP"
            .Title = "Please select a file..."
            .SupportMultiDottedExtensions = False
            .ShowReadOnly = False
            .ShowHelp = False
            If .ShowDialog() = DialogResult.OK And .FileName <> "" Then
                btnBodyChart.EditValue = .FileName
                My.MyApplication.LANNEVEL.DefaultBodyChart = .FileName
            End If
        End With

    End Sub
End Class
