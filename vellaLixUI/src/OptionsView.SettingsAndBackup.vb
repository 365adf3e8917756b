' Options form logic that moves settings between the form's editors, the shared
' My.MyApplication.LANNEVEL settings object and per-database option values, and that lists and
' creates backups. SaveSettings and LoadSettings mirror each other: most values go through
' LANNEVEL, while the bank details, client ID numbering and the scheduler flag go through
' MPLicense.Config as strings. LoadSettings also fills the client ID preview, has the error,
' invoice, Outlook and secure messaging panels load their own settings, and attaches the SMS
' replies handler last. GetBackupFiles rebuilds a two-level table of fixed group rows and backup
' files found in the backup folder. Backup runs the chosen backup steps in a fixed order and then
' rebuilds that list.
Imports System.Data.SqlClient
Imports System.IO
Imports vellaLix.MPPresenter
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class OptionsView
    Inherits XtraForm

    Private Sub SaveSettings()
        With My.MyApplication.LANNEVEL

            .PracticeName = PracticeNameTextEdit.EditValue
            .WorkHoursStart = PracticeHoursStartTime.EditValue
            .WorkHoursEnd = PracticeHoursEndTime.EditValue
            .WorkWeekIncSunday = chkWorkWeekIncSunday.Checked
            .WorkWeekIncSaturday = chkWorkWeekIncSaturday.Checked
            .SMSAUUsername = SMSGlobalUsernameUnEncryptedTextEdit.Text
            .SMSAUPassword = SMSGlobalPasswordUnencryptedTextEdit.Text
            .ABN = txtABN.Text
            .AllowConflictingAppointments = chkAllowApptConflicts.EditValue
            .AllowAppointmentChangeConfirmation = chkAllowAppointmentChangeConfirmation.EditValue
            .AllowPostDatedAppointments = chkAllowPostDatedAppointments.EditValue
            .AppointmentDefaultDuration = AppointmentDefaultDuration.EditValue
            .CancelledAppointmentColor = ddCancelledAppointmentColor.EditValue
            .ClientNameLastFirst = chkLastFirstName.EditValue
            .ClientNotesDateTimeInsertion = txtDateTimeInsertionTemplate.EditValue
            .DatabaseBackupLocation = DBBackupLocationTextEdit.EditValue
            .DoNotPromptOnShutdown = chkDoNotPromptOnShutdown.EditValue
            .IncludeInactiveClientsInClientList = chkIncludeInactiveClientsInClientList.EditValue
            .GSTRate = txtGSTRate.EditValue
            .ShowApptNotesInApptBook = chkShowAppointmentNotes.EditValue
            .ShowAppointmentBookOnStartup = chkShowAppointmentBookOnStartup.EditValue
            .ShowClientDetailsOnStartup = chkShowClientDetailsOnStart.EditValue
            .ShowClientImages = chkShowClientImage.EditValue
            .ShowClientPhonesInApptBook = chkShowClientPhonesInApptBook.EditValue
            .ShowImagesInApptBook = chkShowIconsInApptBook.EditValue
            .ShowOutstandingBalance = chkShowOutstandingBalance.EditValue
            .ShowReferralCount = chkShowReferralCount.EditValue
            .SMSBalanceThreshold = SMSWarningBalance.EditValue
            .SMSGlobalReplies = rgrpSMSGlobalReplies.EditValue
            .SMSHeader = SMSHeaderTextEdit.EditValue
            .SMTPPassword = txtSMTPPassword.EditValue
            .SMTPPort = txtSMTPPort.EditValue
            .SMTPServer = txtSMTPServer.EditValue
            .SMTPTimeout = txtSMTPTimeout.EditValue
            .SMTPUsername = txtSMTPUsername.EditValue
            .SMTPUseSSL = chkUseSSL.EditValue
            ' StatusIDDefault stores the list position, not a status id, and LoadSettings restores
            ' it through SelectedIndex, so the saved default only round-trips while the status
            ' list keeps the same order.
            .StatusIDDefault = AppointmentStatusEdit1.SelectedIndex
            .TemplateLocation = txtTemplateLocation.EditValue
            .TimeRulerScale = cboTimeScale.EditValue
            .TimeRulerScaleShowMinutes = chkTimeScaleShowMinutes.EditValue
            .UseConsultTypeColours = ConsultTypeColoursCheckBox.EditValue
            .UsePersonalClientLayout = rgrpLayoutSource.EditValue
            .UserEmailAddress = SendFromEmailAddressTextEdit.EditValue
            .LocalDocumentFolder = txtDocumentStorageLocal.EditValue
            .RemoteDocumentPath = txtDocumentStorageNetwork.EditValue
            .DefaultFileSaveLocation = txtDefaultFileSaveLocation.EditValue
            .DefaultDateFormat = cbeDefaultDateFormat.EditValue
            .FileUploadOnly = chkUploadFilesOnly.EditValue
            .PreferredDocType = cbPreferredDocType.EditValue
            .PreferredExcelSaveType = cbePreferredExcelSaveType.EditValue
            .DailyDocSync = chkSyncDocs.EditValue
            ' The sync time is stored as 24-hour text, so a picker value of 7:05 PM is saved as
            ' "19:05".
            .DailyDocSyncTime = Format(CDate(tmeSyncDocs.EditValue), "HH:mm")
            .TemplateLocation = txtTemplateLocation.EditValue
            .DictionaryLocation = txtSpellCheckDictionaryLocation.EditValue
            .CountryCode = txtCountryCode.EditValue
            .DisplayWorkHoursOnly = chkPracticeHrsOnly.Checked
            .ShowAllDayAppointmentsInTimeCells = chkShowAllDayAppointmentsInTimeCells.Checked
            .DefaultBodyChart = btnBodyChart.EditValue
            .ShowBodyChart = chkShowBodyChart.EditValue

        End With

        ' The ABN is written both to LANNEVEL above and to the Bank_ABN database option;
        ' LoadSettings reads the database option first and falls back to LANNEVEL only when it is
        ' empty.
        MPLicense.Config.setDBOptionValue("Bank_ABN", txtABN.Text)
        MPLicense.Config.setDBOptionValue("Bank_Name", teBankName.Text)
        MPLicense.Config.setDBOptionValue("Bank_Suburb", teBankSuburb.Text)
        MPLicense.Config.setDBOptionValue("Bank_BSB", teBSBNumber.Text)
        MPLicense.Config.setDBOptionValue("Bank_Account_Number", teBankAccountNumber.Text)
        MPLicense.Config.setDBOptionValue("Bank_Account_Name", teBankAccountName.Text)
        ' String.Format with "{0}" turns the editor text into a plain string, giving an empty
        ' string where the text is Nothing.
        MPLicense.Config.setDBOptionValue("ClientIDFormat", String.Format("{0}", teFormat.Text))
        MPLicense.Config.setDBOptionValue("ClientIDNumberLength", String.Format("{0}", seDigits.Text))
        MPLicense.Config.setDBOptionValue("LastGeneratedClientID", String.Format("{0}", teLastClientIDNumber.Text))
        ' The Boolean is stored as the text "True" or "False", which LoadSettings turns back into
        ' a Boolean with CBool.
        MPLicense.Config.setDBOptionValue("RemindersViaScheduler", String.Format("{0}", chkRemindersViaScheduler.Checked))


    End Sub

    Private Sub LoadSettings()

        With My.MyApplication.LANNEVEL

            PracticeNameTextEdit.EditValue = .PracticeName
            PracticeHoursStartTime.EditValue = .WorkHoursStart
            PracticeHoursEndTime.EditValue = .WorkHoursEnd
            SMSGlobalUsernameUnEncryptedTextEdit.EditValue = .SMSAUUsername
            SMSGlobalPasswordUnencryptedTextEdit.EditValue = .SMSAUPassword
            txtABN.Text = .ABN
            txtGSTRate.EditValue = .GSTRate
            chkAllowApptConflicts.EditValue = .AllowConflictingAppointments
            chkAllowAppointmentChangeConfirmation.EditValue = _
                .AllowAppointmentChangeConfirmation
            chkAllowPostDatedAppointments.EditValue = .AllowPostDatedAppointments
            AppointmentDefaultDuration.EditValue = .AppointmentDefaultDuration
            ddCancelledAppointmentColor.EditValue = .CancelledAppointmentColor
            chkLastFirstName.EditValue = .ClientNameLastFirst
            txtDateTimeInsertionTemplate.EditValue = .ClientNotesDateTimeInsertion
            chkIncludeInactiveClientsInClientList.EditValue = .IncludeInactiveClientsInClientList
            chkShowAppointmentNotes.EditValue = .ShowApptNotesInApptBook
            chkShowAppointmentBookOnStartup.EditValue = .ShowAppointmentBookOnStartup
            chkShowClientDetailsOnStart.EditValue = .ShowClientDetailsOnStartup
            chkShowClientImage.EditValue = .ShowClientImages
            chkShowClientPhonesInApptBook.EditValue = .ShowClientPhonesInApptBook
            chkShowIconsInApptBook.EditValue = .ShowImagesInApptBook
            chkShowOutstandingBalance.EditValue = .ShowOutstandingBalance
            chkShowReferralCount.EditValue = .ShowReferralCount
            SMSWarningBalance.EditValue = .SMSBalanceThreshold
            DBBackupLocationTextEdit.EditValue = .DatabaseBackupLocation
            chkDoNotPromptOnShutdown.EditValue = .DoNotPromptOnShutdown
            rgrpSMSGlobalReplies.EditValue = .SMSGlobalReplies
            SMSHeaderTextEdit.EditValue = .SMSHeader
            txtSMTPPassword.EditValue = .SMTPPassword
            txtSMTPPort.EditValue = .SMTPPort
            txtSMTPServer.EditValue = .SMTPServer
            txtSMTPTimeout.EditValue = .SMTPTimeout
            txtSMTPUsername.EditValue = .SMTPUsername
            chkUseSSL.EditValue = .SMTPUseSSL
            AppointmentStatusEdit1.SelectedIndex = .StatusIDDefault
            txtTemplateLocation.EditValue = .TemplateLocation
            cboTimeScale.EditValue = .TimeRulerScale
            chkTimeScaleShowMinutes.EditValue = .TimeRulerScaleShowMinutes
            ConsultTypeColoursCheckBox.EditValue = .UseConsultTypeColours
            rgrpLayoutSource.EditValue = .UsePersonalClientLayout
            SendFromEmailAddressTextEdit.EditValue = .UserEmailAddress
            txtDocumentStorageLocal.EditValue = .LocalDocumentFolder
            txtDocumentStorageNetwork.EditValue = .RemoteDocumentPath
            txtDefaultFileSaveLocation.EditValue = .DefaultFileSaveLocation
            cbeDefaultDateFormat.EditValue = .DefaultDateFormat
            chkUploadFilesOnly.EditValue = .FileUploadOnly
            cbPreferredDocType.EditValue = .PreferredDocType
            cbePreferredExcelSaveType.EditValue = .PreferredExcelSaveType
            chkSyncDocs.EditValue = .DailyDocSync
            tmeSyncDocs.EditValue = .DailyDocSyncTime
            txtTemplateLocation.EditValue = .TemplateLocation
            txtSpellCheckDictionaryLocation.EditValue = .DictionaryLocation
            txtCountryCode.EditValue = .CountryCode
            chkWorkWeekIncSaturday.Checked = .WorkWeekIncSaturday
            chkWorkWeekIncSunday.Checked = .WorkWeekIncSunday
            chkPracticeHrsOnly.Checked = .DisplayWorkHoursOnly
            chkShowAllDayAppointmentsInTimeCells.Checked = .ShowAllDayAppointmentsInTimeCells
            btnBodyChart.EditValue = .DefaultBodyChart
            chkShowBodyChart.EditValue = .ShowBodyChart

        End With

        ' Runs before the client ID options below are read, so those reads happen only after this
        ' call has finished.
        ApplicationEnums.CheckDefaultIDGenerationOptions()

        txtABN.Text = MPLicense.Config.getDBOptionValue("Bank_ABN")
        ' An empty Bank_ABN option keeps the ABN already held in LANNEVEL and shown in the editor.
        If String.IsNullOrEmpty(txtABN.Text) Then txtABN.Text = My.MyApplication.LANNEVEL.ABN
        teBankName.Text = MPLicense.Config.getDBOptionValue("Bank_Name")
        teBankSuburb.Text = MPLicense.Config.getDBOptionValue("Bank_Suburb")
        teBSBNumber.Text = MPLicense.Config.getDBOptionValue("Bank_BSB")
        teBankAccountNumber.Text = MPLicense.Config.getDBOptionValue("Bank_Account_Number")
        teBankAccountName.Text = MPLicense.Config.getDBOptionValue("Bank_Account_Name")
        teFormat.Text = MPLicense.Config.getDBOptionValue("ClientIDFormat")
        seDigits.Text = MPLicense.Config.getDBOptionValue("ClientIDNumberLength")
        teLastClientIDNumber.Text = MPLicense.Config.getDBOptionValue("LastGeneratedClientID")
        ' FormatClientID reads teFormat and seDigits directly, so the preview can only be built
        ' after all three client ID fields above are filled.
        UpdateClientIDPreview()

        Dim strVal As String = MPLicense.Config.getDBOptionValue("RemindersViaScheduler")

        ' CBool throws on an empty string, so a missing option is treated as "False" (reminders
        ' not via the scheduler).
        If String.IsNullOrEmpty(strVal) Then strVal = "False"

        chkRemindersViaScheduler.Checked = CBool(strVal)

        ' Each options panel loads its own values; this method only triggers them after the form's
        ' own fields are set.
        errorOptions.LoadSettings()
        invoiceOptions.LoadSettings()
        outlookOptions.LoadSettings()
        secureMessaging.LoadSettings()

        ' The handler is attached after rgrpSMSGlobalReplies.EditValue is assigned above, so
        ' loading the saved value does not raise it.
        AddHandler rgrpSMSGlobalReplies.EditValueChanged, AddressOf rgrpSMSGlobalReplies_EditValueChanged

    End Sub

    Private Sub SetReminderTabVisibility()
        ' bViaScheduler holds the opposite of the check box: ticking "reminders via scheduler"
        ' disables the reminders tab and the manual SMS and email reminder and test controls
        ' listed below.
        Dim bViaScheduler As Boolean = Not chkRemindersViaScheduler.Checked

        tbcReminders.Enabled = bViaScheduler
        btnCheckSMSBalance.Enabled = bViaScheduler
        btnEmailReminder.Enabled = bViaScheduler
        btnEmailTest.Enabled = bViaScheduler
        btnSMSReminder.Enabled = bViaScheduler
        btnSMSTest.Enabled = bViaScheduler
        lblSMSWarning.Enabled = bViaScheduler
        SMSWarningBalance.Enabled = bViaScheduler
    End Sub

    ''' <summary>
    ''' Pads LastID with zeros to the width in seDigits, then inserts it into the teFormat pattern.
    ''' Example: digits "5" gives the format "{0:00000}", LastID "42" becomes "00042", and a pattern
    ''' "C{0}" yields "C00042". A width of 0 still gives at least one digit, because "0".PadLeft(0)
    ''' is "0". CInt throws on empty or non-numeric input, and String.Format throws when the pattern
    ''' has an invalid placeholder; callers must handle this.
    ''' </summary>
    Private Function FormatClientID(ByVal LastID As String) As String
        Dim sFormat As String = teFormat.Text
        Dim sDigits As String = seDigits.Text
        Dim IDAsString As String = String.Format("{0:" & "0".PadLeft(CInt(sDigits), "0"c) & "}", CInt(LastID))
        Return String.Format(sFormat, IDAsString)
    End Function

    Private Sub UpdateClientIDPreview()
        Try
            ' Any failure from half-typed ID settings is ignored, so the preview keeps its
            ' previous text until the inputs format correctly.
            Dim value As String = FormatClientID(teLastClientIDNumber.Text)
            tePreview.Text = value
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Pending calendar updates are cancelled before the form closes; nothing on the form is
        ' saved on this path.
        Presenter.CancelCalendarUpdates()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub UpdateAppointmentBook()
        ' The ruler interval is only refreshed when the appointment book form currently exists.
        If Not IsNothing(MainForm.ApptBook) Then MainForm.ApptBook.SetRulerTimeInterval()
    End Sub

    Private Function EncryptText(ByVal strToBeEncrypted As String) As String
        Return MPLicense.Config.Encrypt(strToBeEncrypted, True)
    End Function

    Private Sub GetBackupFiles()

        ' These are set before the early exits, so the tree list and Restore button are enabled
        ' even when there is no backup folder to list.
        tlBackupFiles.OptionsBehavior.Editable = False
        btnRestore.Enabled = True
        tlBackupFiles.Enabled = True

        ' An empty backup location returns before the dataset is cleared, so any rows already
        ' shown stay in place.
        If My.MyApplication.LANNEVEL.DatabaseBackupLocation = "" Then Exit Sub

        dsBackupFiles.Clear()

        Dim dirString As String = My.MyApplication.LANNEVEL.DatabaseBackupLocation

        ' A missing folder returns after the clear, leaving an empty list.
        If Not My.Computer.FileSystem.DirectoryExists(dirString) Then Exit Sub

        Dim rw As DataRow
        ' cnt2 numbers the seven fixed group rows 1 to 7. file_cnt starts at 8 so file rows never
        ' reuse a group id, and it advances for every file, skipped ones included, so file ids can
        ' have gaps.
        Dim cnt2 As Integer = 1
        Dim file_cnt As Integer = 8

        While cnt2 <= 7
            rw = tblBackupFiles.NewRow
            With rw
                .Item(0) = cnt2
                ' Column 1 refers to column 0 of the row it sits under: 0 for the three top
                ' groups, 1 (Databases) for the datastore groups and 2 (Documents) for the
                ' document groups. Column 2 is set to a different number for each kind of row.
                .Item(1) = 0

                Select Case cnt2
                    Case 1
                        .Item(1) = 0
                        .Item(2) = 13
                        .Item(3) = STR_Databases
                    Case 2
                        .Item(1) = 0
                        .Item(2) = 12
                        .Item(3) = STR_Documents
                    Case 3
                        .Item(1) = 0
                        .Item(2) = 14
                        .Item(3) = STR_Settings
                    Case 4
                        .Item(1) = 1
                        .Item(2) = 16
                        .Item(3) = "Local Datastore"
                    Case 5
                        ' The network groups (ids 5 and 7) are only filled when NetworkDBIsLocal
                        ' is true; the check on the Rows.Add line keeps them out of the table
                        ' otherwise.
                        If NetworkDBIsLocal() Then
                            .Item(1) = 1
                            .Item(2) = 15
                            .Item(3) = "Network Database"
                        End If
                    Case 6
                        .Item(1) = 2
                        .Item(2) = 19
                        .Item(3) = "Local Documents"
                    Case 7
                        If NetworkDBIsLocal() Then
                            .Item(1) = 2
                            .Item(2) = 18
                            .Item(3) = "Network Documents"
                        End If
                End Select

            End With

            If (cnt2 <> 5 AndAlso cnt2 <> 7) OrElse NetworkDBIsLocal() Then dsBackupFiles.Tables(0).Rows.Add(rw)
            cnt2 += 1
        End While

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(dirString)

            Dim file As String
            ' This drops the folder path, leaving the bare file name.
            file = Path.GetFileName(foundFile)

            Dim rwFileDetail As DataRow
            rwFileDetail = tblBackupFiles.NewRow

            Dim strType As String
            Dim strDBDocSet As String
            Dim strDocType As String

            ' Backup files are recognised by the first four letters of their name, ignoring case.
            ' Anything else leaves the row empty, and it is not added.
            strType = Mid(file, 1, 4).ToLower

            Select Case strType
                Case "mpdb"
                    ' For database backups, characters 6 to 10 pick the group: a name such as
                    ' "MPDB_Local_..." gives "local" and goes under row 4 (Local Datastore), while
                    ' "netwo" goes under row 5.
                    strDBDocSet = Mid(file, 6, 5).ToLower

                    Select Case strDBDocSet
                        Case "local"
                            rwFileDetail.Item(0) = file_cnt
                            rwFileDetail.Item(1) = 4
                            rwFileDetail.Item(2) = 3
                            rwFileDetail.Item(3) = file
                            rwFileDetail.Item(4) = foundFile
                            rwFileDetail.Item(5) = My.Computer.FileSystem.GetFileInfo(foundFile).CreationTime
                        Case "netwo"
                            If NetworkDBIsLocal() Then
                                rwFileDetail.Item(0) = file_cnt
                                rwFileDetail.Item(1) = 5
                                rwFileDetail.Item(2) = 4
                                rwFileDetail.Item(3) = file
                                rwFileDetail.Item(4) = foundFile
                                rwFileDetail.Item(5) = My.Computer.FileSystem.GetFileInfo(foundFile).CreationTime
                            End If
                    End Select

                Case "mpdo"
                    ' Document backups are checked at characters 8 to 12 instead: a name such as
                    ' "MPDocs_Local..." gives "local" and goes under row 6, while "netwo" goes
                    ' under row 7 only when the network database is local.
                    strDocType = Mid(file, 8, 5).ToLower

                    Select Case strDocType
                        Case "local"
                            rwFileDetail.Item(0) = file_cnt
                            rwFileDetail.Item(1) = 6
                            rwFileDetail.Item(2) = 0
                            rwFileDetail.Item(3) = file
                            rwFileDetail.Item(4) = foundFile
                            rwFileDetail.Item(5) = My.Computer.FileSystem.GetFileInfo(foundFile).CreationTime
                        Case "netwo"
                            If NetworkDBIsLocal() Then
                                rwFileDetail.Item(0) = file_cnt
                                rwFileDetail.Item(1) = 7
                                rwFileDetail.Item(2) = 1
                                rwFileDetail.Item(3) = file
                                rwFileDetail.Item(4) = foundFile
                                rwFileDetail.Item(5) = My.Computer.FileSystem.GetFileInfo(foundFile).CreationTime
                            End If
                    End Select

                Case "mpse"
                    rwFileDetail.Item(0) = file_cnt
                    ' Files starting "mpse" go under row 3 (Settings) with no local or network
                    ' split.
                    rwFileDetail.Item(1) = 3
                    rwFileDetail.Item(2) = 2
                    rwFileDetail.Item(3) = file
                    rwFileDetail.Item(4) = foundFile
                    rwFileDetail.Item(5) = My.Computer.FileSystem.GetFileInfo(foundFile).CreationTime

            End Select

            ' Only rows whose id column was set by one of the cases above are added; unrecognised
            ' files and network files skipped when the database is not local are dropped here.
            If Not IsDBNull(rwFileDetail.Item(0)) Then tblBackupFiles.Rows.Add(rwFileDetail)

            file_cnt += 1
        Next

        ' The tree is rebound to the table's default view each time, so it shows the freshly
        ' rebuilt rows, fully expanded.
        tlBackupFiles.DataMember = ""
        tlBackupFiles.DataSource = dsBackupFiles.Tables(0).DefaultView
        tlBackupFiles.ExpandAll()

    End Sub

    ''' <summary>
    ''' Runs the selected steps in a fixed order, database first, then documents, then templates and
    ''' settings, changing the wait dialog text before each one, and then rebuilds the backup list.
    ''' </summary>
    Private Sub Backup(ByVal Database As Boolean, ByVal Documents As Boolean, ByVal TemplatesSettings As Boolean)

        Try

            If Database Then
                MainForm.ShowNewWaitDialog("Backing up database...")
                DatabaseBackup()
            End If

            If Documents Then
                MainForm.ShowNewWaitDialog("Backing up documents...")
                DocumentsBackup()
            End If

            If TemplatesSettings Then
                MainForm.ShowNewWaitDialog("Backing up settings...")
                TemplateSettingsBackup()
            End If

            StatusBarText = "Refreshing file list..."
            GetBackupFiles()
            tlBackupFiles.ExpandAll()

        Catch ex As Exception
            Throw ex
        Finally
            ' The wait dialog is hidden and the status reset whether or not a step threw.
            MainForm.HideNewWaitDialog()
            StatusBarText = "Ready..."
        End Try
        ' Reached only when no exception escaped. DatabaseBackup and BackupDocuments show their
        ' own failure messages and return normally, so this message also appears after those.
        XtraMessageBox.Show("Backup completed", "vellaLix Backup", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

    End Sub

    Private Sub DatabaseBackup()

        ' The cursor in use before the backup is kept so the Finally block can put it back even if
        ' the backup throws.
        Dim OldCursor As Cursor = Cursor.Current

        Try

            Cursor.Current = Cursors.WaitCursor

            Try

                Presenter.DatabaseBackup(My.MyApplication.LANNEVEL.DatabaseBackupLocation, My.MyApplication.VersionType, False, True)

            Catch ex As Exception

                ' The wait dialog is closed before the error box is shown. The error is not passed
                ' on to Backup.
                MainForm.HideNewWaitDialog()
                XtraMessageBox.Show("Error creating backup" & Environment.NewLine & ex.Message, "Backup Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Finally

            Cursor.Current = OldCursor

        End Try

    End Sub

    ''' <summary>
    ''' Only local documents are backed up on this path, although BackupDocuments also accepts
    ''' STR_Network.
    ''' </summary>
    Private Sub DocumentsBackup()

        Dim OldCursor As Cursor = Cursor.Current

        Try

            Cursor.Current = Cursors.WaitCursor

            StatusBarText = "Backing up local documents..."
            BackupDocuments(STR_Local)

        Finally

            Cursor.Current = OldCursor

        End Try

    End Sub

    ''' <summary>
    ''' Maps DBType to its document folder; a DBType other than STR_Local or STR_Network leaves the
    ''' path empty and ends in the "does not exist" message.
    ''' </summary>
    Private Sub BackupDocuments(ByVal DBType As String)

        Dim strDocStorageLocation As String = String.Empty

        Select Case DBType
            Case STR_Local
                strDocStorageLocation = DocumentStorageLocal

            Case STR_Network
                strDocStorageLocation = DocumentStorageNetwork

        End Select

        ' An empty path and a folder that no longer exists are both reported the same way. The
        ' method then returns without attempting a backup and without passing any error to the
        ' caller.
        If Len(strDocStorageLocation) = 0 OrElse Not My.Computer.FileSystem.DirectoryExists(strDocStorageLocation) Then

            MainForm.HideNewWaitDialog()

            XtraMessageBox.Show(String.Format("{0} document location does not exist", DBType), _
                                "Directory does not exist", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)


            Exit Sub
        End If

        Try

            Presenter.DocumentBackup(strDocStorageLocation, DBType)

        Catch ex As Exception
            ' A failed document backup is reported here and not rethrown, so the caller carries on
            ' with the next step.
            MainForm.HideNewWaitDialog()

            XtraMessageBox.Show("Document backup failed" & vbCrLf & ex.Message, "vellaLix", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

End Class
