' Provides the options form's backup and restore controls, its storage-folder pickers, buttons
' that open the reminder template editors and send SMS and email tests, and its IOptions members
' that hand settings and data between the form and its presenter. Most paths and flags come from
' the shared LANNEVEL settings object, and the template and dictionary pickers write to it as soon
' as a folder is chosen. A restore starts from the row selected in tlBackupFiles. The root node's
' text gives the category and the file name gives local or network. Documents and settings
' restores may ask for a target folder, and after a final confirmation presenter.RestoreFile does
' the work. Only a successful database restore then closes the application.
Imports vellaLix.UI.My
Imports vellaLix.UI.My.MyApplication
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Windows.Forms.CheckState
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Controls

Partial Public Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IOptions


#Region " Document Storage "

    ''' <summary>
    ''' Each of these three read-only paths is returned straight from LANNEVEL.
    ''' TemplateSettingsBackup passes SettingsAndTemplatesLocation to the presenter.
    ''' </summary>
    Public ReadOnly Property DocumentStorageLocal() As String Implements IOptions.DocumentStorageLocal
       Get
         Return LANNEVEL.LocalDocumentFolder
       End Get
     End Property

     Public ReadOnly Property DocumentStorageNetwork() As String Implements IOptions.DocumentStorageNetwork
        Get
          Return LANNEVEL.RemoteDocumentPath
        End Get
     End Property


     Public ReadOnly Property SettingsAndTemplatesLocation() As String Implements IOptions.SettingsAndTemplatesLocation
        Get
          Return LANNEVEL.TemplateLocation
        End Get
     End Property


    ''' <summary>
    ''' The wait cursor is put back after the Try block on both paths, because any exception is
    ''' caught and reported here rather than rethrown.
    ''' </summary>
    Private Sub TemplateSettingsBackup()
      Dim saveCursor As Cursor = Cursor.Current
      Cursor.Current = Cursors.WaitCursor
      Try
        StatusBarText = "Backing up Settings and Templates..."
        presenter.SettingsBackup(SettingsAndTemplatesLocation)

      Catch ex As Exception
        MainForm.HideNewWaitDialog()
        DevExpress.XtraEditors.XtraMessageBox.Show("""Templates and Settings"" backup failed" & vbNewLine & ex.Message, "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      Cursor.Current = saveCursor
    End Sub

    Private Sub btnDBBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBBackup.Click
      ' TopMost is cleared before work that may show other windows, so this form does not keep
      ' them hidden behind it.
      Me.TopMost = False
      Backup(True, True, True)
    End Sub

    ''' <summary>
    ''' The dialog opens at a folder chosen by versionType. STR_Solo starts at the local document
    ''' folder and STR_Network at the remote path. Any other value leaves the starting path empty.
    ''' Callers read an empty return as "cancelled".
    ''' </summary>
    Private Function GetRestoreLocation(ByVal versionType As String) As String
      Dim returnLocation As String = String.Empty
      Select Case versionType
        Case STR_Solo
          returnLocation = LANNEVEL.LocalDocumentFolder()
        Case STR_Network
          returnLocation = LANNEVEL.RemoteDocumentPath()
      End Select

      Dim fDlg As New FolderBrowserDialog
      With fDlg
        .Description = "Select a location to restore Backup"
        .SelectedPath = returnLocation
        .ShowNewFolderButton = True
        If .ShowDialog() <> DialogResult.Cancel Then
          returnLocation = .SelectedPath
        Else
          returnLocation = String.Empty
        End If
      End With
      fDlg.Dispose()
      Return returnLocation
    End Function

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
      Dim filesRestored As Boolean


      ' With no row selected the click is ignored silently, with no message.
      If tlBackupFiles.Selection Is Nothing OrElse tlBackupFiles.Selection.Count = 0 Then Exit Sub

      ' A selected row with no file path, whether Nothing or DBNull, cannot be restored, so the
      ' user is warned instead.
      If tlBackupFiles.Selection(0).GetValue(colBackupFilePath) Is Nothing OrElse IsDBNull(tlBackupFiles.Selection(0).GetValue(colBackupFilePath)) Then
        MainForm.HideNewWaitDialog()
        DevExpress.XtraEditors.XtraMessageBox.Show("Please select a file to Restore before clicking the Restore button", "No file Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return
      End If

      Dim selectedFile As String = CStr(tlBackupFiles.Selection(0).GetValue(colBackupFilePath))
      ' The category comes from the top-level node of the selected row, not from the row itself.
      ' It is compared below with STR_Databases, STR_Documents and STR_Settings.
      Dim restoreType As String = CStr(tlBackupFiles.Selection(0).RootNode.GetValue(colBackupFile))
      Dim VersionType As String = String.Empty
      Dim RestoreLocation As String = String.Empty
      Dim userResponse As DialogResult
      Select Case restoreType
        Case STR_Databases
          ' The file name decides local or network, compared in lower case so letter case does not
          ' matter. For example, "...\MPDB_Network_x.bak" gives STR_Network. The local test runs
          ' first, so a name containing both markers counts as local. A name with neither ends the
          ' restore quietly.
          If selectedFile.ToLower.Contains("mpdb_local") Then
            VersionType = STR_Local
          ElseIf selectedFile.ToLower.Contains("mpdb_network") Then
            VersionType = STR_Network
          Else
            StatusBarText = "Ready..."
            Return
          End If
        Case STR_Documents
          If selectedFile.ToLower.Contains("mpdocs_local") Then
            VersionType = STR_Local
          ElseIf selectedFile.ToLower.Contains("mpdocs_network") Then
            VersionType = STR_Network
          Else
            StatusBarText = "Ready..."
            Return
          End If

          ' On Yes, RestoreLocation stays String.Empty, and that empty value is what RestoreFile
          ' receives for the original location. On No, a folder must be picked or the restore
          ' stops.
          MainForm.HideNewWaitDialog()
          userResponse = MessageBox.Show("Restore the Documents to their original location?" & vbNewLine & vbNewLine & "Select Yes to continue or No to choose an alternate location", "Restore documents", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
          Select Case userResponse
            Case Windows.Forms.DialogResult.Cancel
              DevExpress.XtraEditors.XtraMessageBox.Show("No restore location selected", "Cancel restore", MessageBoxButtons.OK, MessageBoxIcon.Information)
              Return
            Case Windows.Forms.DialogResult.Yes
              'default location - do nothing
            Case Windows.Forms.DialogResult.No
              RestoreLocation = Me.GetRestoreLocation(VersionType)
              If RestoreLocation = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No restore location selected", "Cancel restore", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
              End If

          End Select

        ' A settings restore never sets VersionType from the file name, so it stays String.Empty
        ' here. That value is also what GetRestoreLocation and RestoreFile receive. A category
        ' matching none of the three cases skips straight to the final confirmation with both
        ' values empty.
        Case STR_Settings
          userResponse = MessageBox.Show("Restore the Documents to their original location?" & vbNewLine & vbNewLine & "Select Yes to continue or No to choose an alternate location", "Restore documents", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
          Select Case (userResponse)
            Case Windows.Forms.DialogResult.Cancel
              DevExpress.XtraEditors.XtraMessageBox.Show("No restore location selected", "Cancel restore", MessageBoxButtons.OK, MessageBoxIcon.Information)
              StatusBarText = "Ready..."
              Return
            Case Windows.Forms.DialogResult.Yes
            Case Windows.Forms.DialogResult.No
              RestoreLocation = Me.GetRestoreLocation(VersionType)
              If RestoreLocation = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No restore location selected", "Cancel restore", MessageBoxButtons.OK, MessageBoxIcon.Information)
                StatusBarText = "Ready..."
                Return
              End If
          End Select
      End Select

      MainForm.HideNewWaitDialog()
      ' The category text is inserted into the warning. The default button is the second one, No,
      ' so pressing Enter does not overwrite anything.
      userResponse = DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Warning! If you click 'Yes' to continue, your {0} will be overwritten from the Backup File you have selected and vellaLix will shutdown.", restoreType) & vbNewLine & vbNewLine & "Are you sure you wish to continue?", "Confirm Restoration", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
      If userResponse = DialogResult.Yes Then
         MainForm.ShowNewWaitDialog("Restoring data...")
        ' filesRestored is assigned only on this path; every other path leaves the method before
        ' it is read.
        filesRestored = presenter.RestoreFile(selectedFile, VersionType, restoreType, RestoreLocation)
      Else
        StatusBarText = "Ready..."
        Exit Sub
      End If

      MainForm.HideNewWaitDialog()
      ' Only a database restore that reports success closes the form and ends the application. A
      ' restore in any other category, or one that returns False, just hides the wait dialog and
      ' shows nothing more here.
      If filesRestored And restoreType = STR_Databases Then
        StatusBarText = "Ready..."
        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("vellaLix must immediately close to finalise the Restoration of your {0}", restoreType), "vellaLix Closing now", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Me.Close()
        Application.Exit()
      End If

    End Sub

    ''' <summary>
    ''' The chosen folder is stored in LANNEVEL.TemplateLocation right away, not on save. Cancelling
    ''' changes neither the editor nor the setting.
    ''' </summary>
    Private Sub txtTemplateLocation_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTemplateLocation.ButtonClick
      Dim dlg As New FolderBrowserDialog()
      With dlg
        .Description = "Select the Template location..."
        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
          txtTemplateLocation.EditValue = .SelectedPath
          LANNEVEL.TemplateLocation() = .SelectedPath
        End If
      End With
      dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Works like the template picker: on OK, both the editor and LANNEVEL.DictionaryLocation take
    ''' the selected folder at once.
    ''' </summary>
    Private Sub txtSpellcheckDictionaryLocation_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSpellCheckDictionaryLocation.ButtonClick
      Dim dlg As New FolderBrowserDialog()
      With dlg
        .Description = "Select the Dictionary files location... (...\Dict\)"
        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
          txtSpellcheckDictionaryLocation.EditValue = .SelectedPath
          LANNEVEL.DictionaryLocation() = .SelectedPath
        End If
      End With
      dlg.Dispose()
    End Sub

#End Region

#Region " SMS / Email Reminders "

    ''' <summary>
    ''' Callers test shouldReturn after the call and stop when it is True. It becomes True only when
    ''' the template location was empty and the folder then found does not exist. A non-empty
    ''' location is never checked for existence here.
    ''' </summary>
    Private Sub TemplateLocationCheck(ByRef shouldReturn As Boolean)
      shouldReturn = False

      If LANNEVEL.TemplateLocation = String.Empty Then
        'set Template Location to be same as documentsLocation
        MPPresenter.QuadaLia.SetRegistryValue("TemplateLocation", LANNEVEL.UserFiles, False)
        If Not My.Computer.FileSystem.DirectoryExists(LANNEVEL.TemplateLocation) Then
          'ask for template location to be set
          MainForm.HideNewWaitDialog()
          DevExpress.XtraEditors.XtraMessageBox.Show("Path to the Templates has not been set.  Please set the Options > Documents > Template Location folder before continuing", "Template location not set", MessageBoxButtons.OK, MessageBoxIcon.Error)
          shouldReturn = True
          Exit Sub
        End If
      End If
    End Sub

    Private Sub btnEmailReminder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmailReminder.Click
      Me.TopMost = False
      ' The same Templates dialog serves both reminder kinds, chosen by the string passed in. It
      ' is shown modally and disposed as soon as it closes.
      Dim templatesForm As New Templates("Email")
      templatesForm.ShowDialog()
      templatesForm.Dispose()

    End Sub

    Private Sub btnSMSReminder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMSReminder.Click
      Me.TopMost = False
      Dim templatesForm As New Templates("SMS")
      templatesForm.ShowDialog()
      templatesForm.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' A Solo install never treats the network database as local. For other versions, the server
    ''' name "PC01\SQLEXPRESS" on a computer named pc01 splits to "PC01" and matches, giving True.
    ''' "SRV2,1433" splits to "SRV2" and gives False unless this machine is SRV2.
    ''' </summary>
    Private Function NetworkDBIsLocal() As Boolean

      If LANNEVEL.VersionType = STR_Solo Then
        Return False
      End If

      Dim computerName As String = My.Computer.Name
      Dim networkDBServer As String = LANNEVEL.LocalSQLServer
      ' ".", "(local)" at the start of the server name, or this machine's name as its host part
      ' (in any letter case), all mean this computer.
      If networkDBServer.StartsWith(".") Or _
        networkDBServer.StartsWith("(local)") Or _
        String.Equals(networkDBServer.Split("\"c, ","c, "."c)(0), computerName, StringComparison.OrdinalIgnoreCase) Then
        Return True
      End If

      Return False
    End Function

    ''' <summary>
    ''' Only a backslash is used to split here, so "HOST\INSTANCE" gives "HOST" while "HOST,1433"
    ''' comes back whole. A name without a backslash is returned unchanged.
    ''' </summary>
    Private Function GetDBServerName() As String
      Dim serverName As String = LANNEVEL.LocalSQLServer
      If serverName.Contains("\") Then
        Dim sArray() As String = serverName.Split("\")
        serverName = sArray.GetValue(0).ToString
      End If
      Return serverName
    End Function

#Region " IOptions Implementation "

    Public Property Calendar() As MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow Implements IOptions.Calendar
      Get
        If CalendarVisibilityBindingSource.Current Is Nothing Then
          Return Nothing
        End If
        ' EndEdit commits any pending edit in the bound controls, so the row returned carries the
        ' user's latest changes.
        CalendarVisibilityBindingSource.EndEdit()
        Return CalendarVisibilityBindingSource.Current
      End Get
      Set(ByVal value As MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow)
        Dim thisCalendarV As MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow
        CalendarVisibilityBindingSource.SuspendBinding()
        thisCalendarV = value
        CalendarVisibilityBindingSource.ResumeBinding()
      End Set
    End Property

    Public ReadOnly Property UserID() As Integer Implements IOptions.UserID
      Get
        Return MyApplication.UserID
      End Get
    End Property

    Public ReadOnly Property UserList() As MPBF.dpUserListDataSet.UsersDataTable Implements IOptions.UserList
      Get
        Return presenter.ModelUsers
      End Get
    End Property

    Public Property PractitionerProviders() As MPBF.ProviderDetailsDataSet Implements IOptions.PractitionerProviders
      Get
        Return presenter.PractitionerProviders
      End Get
      Set(ByVal value As MPBF.ProviderDetailsDataSet)
        ProviderDetailsDataSet = value
      End Set
    End Property


#Region " Appointment Calendar Colours / Calendars "

    ''' <summary>
    ''' The getter returns the presenter's model. The setter only swaps the data source of
    ''' CalendarVisibilityBindingSource_My, suspending binding so the bound controls do not refresh
    ''' while the source is replaced.
    ''' </summary>
    Public Property MyCalendarViewerList() As MPBF.CalendarVisibilityDataSet Implements IOptions.MyCalendarViewerList
      Get
        Return presenter.ModelMycalendarViewers
      End Get
      Set(ByVal value As MPBF.CalendarVisibilityDataSet)
        With CalendarVisibilityBindingSource_My
          .SuspendBinding()
          .DataSource = value
          .ResumeBinding()
        End With
      End Set
    End Property

    ''' <summary>
    ''' Works like MyCalendarViewerList, but for CalendarVisibilityBindingSource. Reads go to
    ''' presenter.ModelCalendars and writes rebind the form.
    ''' </summary>
    Public Property CalendarList() As MPBF.CalendarVisibilityDataSet Implements IOptions.CalendarList
      Get
        Return presenter.ModelCalendars
      End Get
      Set(ByVal value As MPBF.CalendarVisibilityDataSet)
        With CalendarVisibilityBindingSource
          .SuspendBinding()
          .DataSource = value
          .ResumeBinding()
        End With
      End Set
    End Property

    Public Property MyCalendarViewer() As MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow Implements IOptions.MyCalendarViewer
      Get
        If CalendarVisibilityBindingSource_My.Current Is Nothing Then
          Return Nothing
        End If
        ' The pending edit is committed before the current row is handed out, as in Calendar.
        CalendarVisibilityBindingSource_My.EndEdit()
        Return CalendarVisibilityBindingSource_My.Current
      End Get
      Set(ByVal value As MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow)
        Dim thisCalendarV As MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow
        With CalendarVisibilityBindingSource_My
          .SuspendBinding()
          thisCalendarV = value
          .ResumeBinding()
        End With
      End Set
    End Property

    ''' <summary>
    ''' Both this and IsAdmin return MyApplication.IsAdmin; only this one belongs to IOptions.
    ''' </summary>
    Public ReadOnly Property ShowUserAdmin() As Boolean Implements IOptions.ShowUserAdmin
      Get
        Return MyApplication.IsAdmin
      End Get
    End Property

    Public ReadOnly Property IsAdmin() As Boolean
      Get
        Return MyApplication.IsAdmin
      End Get
    End Property

#End Region

#Region " Postcodes and Locations "

    ''' <summary>
    ''' The lookup shows the suburb and stores the postcode GUID as its edit value. Each new dataset
    ''' replaces the lookup's list.
    ''' </summary>
    Public WriteOnly Property PostcodeList() As MPBF.PostcodeDataSet Implements IOptions.PostcodeList
      Set(ByVal value As MPBF.PostcodeDataSet)
        With PostcodeIDLookUpEdit.Properties
          .DataSource = value.Postcode
          .DisplayMember = value.Postcode.SuburbColumn.ColumnName
          .ValueMember = value.Postcode.PostcodeGUIDColumn.ColumnName
        End With
      End Set
    End Property

    Private Sub UpdateLocations()
      ' EndEdit pushes uncommitted grid edits into the locations data before the presenter saves
      ' it.
      LocationsBindingSource.EndEdit()

      If presenter.UpdateLocations() Then
        ' MainForm is found by name among the open forms and told to reload its locations only
        ' when the presenter reports a successful update.
        CType(My.Application.OpenForms("MainForm"), MainForm).UpdateLocations()
        MainForm.HideNewWaitDialog()
        XtraMessageBox.Show("Please close and re-open the Appointment Book screen for the new/changed Locations to be applied.", "Locations Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End Sub


#End Region

#End Region

#Region " Check SMS and Email Configurations "

    Private Sub btnSMSTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMSTest.Click
      Me.TopMost = False
      Dim msisdn As String
      ' The input box is pre-filled with a single space. OK on the untouched box returns " " and
      ' gets the "No number entered" message. Cancel, or OK on a cleared box, returns String.Empty
      ' and exits silently.
      msisdn = InputBox("Please enter the Mobile number to send the test message to", "Mobile Phone Number", " ")

      If msisdn = " " Then
        MsgBox("No number entered", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Test SMS")
        Exit Sub
      End If

      If msisdn = String.Empty Then Exit Sub

      ' Spaces are removed only for this check, so "12 34" passes as "1234". The number passed on
      ' to SMSTest still contains its spaces.
      If Not IsNumeric(Replace(msisdn, " ", "")) Then
        MsgBox("Numbers only please...", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Test SMS")
        Exit Sub
      End If

      ' Settings are saved before the credential check, so they are written even when that check
      ' then stops the test.
      Me.SaveSettings()

      If Not Me.SMSDetailsEntered Then Exit Sub

      Me.SMSTest(msisdn)

    End Sub

    ''' <summary>
    ''' The route depends on LANNEVEL.SMSGlobalReplies. For any option other than Email2SMS, the SMS
    ''' client sends the message with the header from SMSHeaderTextEdit. For Email2SMS, an email
    ''' goes to the gateway address built from the number. Credentials and SMTP details come from
    ''' the form's editors.
    ''' </summary>
    Private Sub SMSTest(ByVal _mobileNo As String)
      Dim smsClient As New uSMS(New SMSHelper)
      Dim uuid As New Guid
      Dim retVal As String
      Try
        smsClient.Username = SMSGlobalUsernameUnEncryptedTextEdit.Text
        smsClient.Password = SMSGlobalPasswordUnencryptedTextEdit.Text
        ' The connection check runs before the wait cursor is set, so this early exit has no
        ' cursor to restore.
        If Not smsClient.CheckInternet() Then
          DevExpress.XtraEditors.XtraMessageBox.Show("Please check your internet connection is active and double check that the SMS Account details (inc username and password) are correctly entered.", "No Internet Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If

        Dim saveCursor As Cursor = Cursor.Current
        ' The inner Finally restores the cursor even when sending throws. The outer Catch then
        ' reports the exception.
        Try
          Cursor.Current = Cursors.WaitCursor

          If LANNEVEL.SMSGlobalReplies <> uSMS.SMSReplyOptions.Email2SMS Then
            retVal = smsClient.SendMessage("Test message from vellaLix", _mobileNo, SMSHeaderTextEdit.Text, uuid, True, LANNEVEL.SMSGlobalReplies)

            ' A reply starting with "ERR" counts as failure and produces no message here. Any
            ' other reply is taken as sent.
            If retVal.StartsWith("ERR") = False Then
              DevExpress.XtraEditors.XtraMessageBox.Show("SMS message sent. Please check your phone", "Test SMS sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
          Else
            Dim emailClient As New uEmail(LANNEVEL)
            Dim fulladdress As String = String.Format("{0}@email.smsglobal.com", _mobileNo)
            With emailClient
              .Sendername = "vellaLix"
              .AdhocEmailSubjectLine = "vellaLix Test Email"
              .SMTPServer = txtSMTPServer.Text
              .SMTPSendFromAddress = "support@vendor.example"
              .SMTPSendFromName = "vellaLix Test"
              .SMTPUsername = txtSMTPUsername.Text
              .SMTPPassword = txtSMTPPassword.Text
              .UseSSL = chkUseSSL.Checked
              .SMTPPort = txtSMTPPort.EditValue
            End With
            Dim fulladdressList As New List(Of String)
            fulladdressList.Add(fulladdress)
            ' Success is reported only when SendEmailEx returns True. A False result shows
            ' nothing.
            If emailClient.SendEmailEx(fulladdressList, "Test message from vellaLix", uEmail.EmailMessageType.SMSReminder, Nothing, True, False, "") Then
              DevExpress.XtraEditors.XtraMessageBox.Show("SMS message sent. Please check your phone", "Test SMS sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
          End If

        Finally
          Cursor.Current = saveCursor
        End Try

      Catch ex As Exception
        DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Test SMS failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End Sub


    Private Sub btnEmailTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmailTest.Click
      Me.TopMost = False
      Dim emailAddress As String

      Dim emailClient As New uEmail(LANNEVEL)
      emailAddress = InputBox("Please enter the email address to send the test message to", "Email address")
      ' Cancel or an empty entry both return String.Empty and end the test quietly.
      If emailAddress = String.Empty Then Exit Sub

      ' Only the server name is required. Username, password, SSL flag and port are taken from the
      ' editors as they stand, without saving them first.
      If txtSMTPServer.Text = String.Empty Then
        DevExpress.XtraEditors.XtraMessageBox.Show("No email server defined", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If

      Try
        With emailClient
          .Sendername = "vellaLix"
          .AdhocEmailSubjectLine = "vellaLix Test Email"
          .SMTPServer = txtSMTPServer.Text
          .SMTPSendFromAddress = "support@vendor.example"
          .SMTPSendFromName = "vellaLix Test"
          .SMTPUsername = txtSMTPUsername.Text
          .SMTPPassword = txtSMTPPassword.Text
          .UseSSL = chkUseSSL.Checked
          .SMTPPort = txtSMTPPort.EditValue
        End With
        Dim fulladdressList As New List(Of String)
        fulladdressList.Add(emailAddress)
        ' An ad hoc message, so that it carries the ad hoc subject set above.
        If emailClient.SendEmailEx(fulladdressList, "Test message from vellaLix", uEmail.EmailMessageType.Adhoc, Nothing, True, False, "") Then
          DevExpress.XtraEditors.XtraMessageBox.Show("Email message successfully sent", "Email sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
      Catch ex As Exception
        ' Unlike the SMS test, the failure message includes the stack trace as well as the
        ' exception message.
        DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message & vbNewLine & ex.StackTrace, "Email test failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End Try
    End Sub


    Private Sub btnCheckSMSBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckSMSBalance.Click
      ' Settings are saved before the open MainForm's CheckSMSBalance is called.
      SaveSettings()
      CType(My.Application.OpenForms("MainForm"), MainForm).CheckSMSBalance()
    End Sub
    ''' <summary>
    ''' Both fields only have to be non-empty, so text made only of spaces passes.
    ''' </summary>
    Private Function SMSDetailsEntered() As Boolean
      If SMSGlobalUsernameUnEncryptedTextEdit.Text = String.Empty OrElse SMSGlobalPasswordUnencryptedTextEdit.Text = String.Empty Then
        DevExpress.XtraEditors.XtraMessageBox.Show("SMS Username and Password must be defined", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
      End If
      Return True
    End Function
#End Region

    Private Sub tbcOptions_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tbcOptions.SelectedPageChanged
      ' The backup file list is reloaded each time the Backup page is selected, so it reflects
      ' files created since the form opened.
      SetTabControlHeader(e.Page)
      If e.Page Is tbpBackup Then
        GetBackupFiles()
      End If

      If e.Page Is tbpClientPrefs Then
        btnSavePracticeLayout.Enabled = MyApplication.NetworkVersion
        ' The layout-source handler is attached only while the client preferences page is shown
        ' and detached on any other page. RemoveHandler on a handler that is not attached does
        ' nothing, so leaving other pages is harmless.
        AddHandler rgrpLayoutSource.EditValueChanged, AddressOf rgrpLayoutSource_EditValueChanged
      Else
        RemoveHandler rgrpLayoutSource.EditValueChanged, AddressOf rgrpLayoutSource_EditValueChanged
      End If
    End Sub
End Class
