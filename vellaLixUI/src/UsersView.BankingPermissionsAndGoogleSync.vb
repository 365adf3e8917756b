' Handles the user-maintenance screen's navigator, banking, template, permissions and Google
' Calendar controls for the IUsers view. Most handlers read or write the user that
' UsersBindingSource.Current points to, or the User property, so they assume a user is selected.
' The permissions grid is filtered to that user's UserID, and new permission rows are stamped with
' the same ID. Each Google button builds a fresh MPGCal.Main for the user into the shared
' _googleCal field. The credential and calendar tests show a failed state first and switch to
' succeeded only when the check returns True.
Imports MPSync

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid


Imports DevExpress.XtraLayout
Imports MPGCal


Partial Public Class UsersView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IUsers


    ''' <summary>
    ''' Replaces the navigator's own Append handling so that each new user gets its UserID from the
    ''' presenter before the bound editors show it.
    ''' </summary>
    Private Sub UsersDataNavigator_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles UsersDataNavigator.ButtonClick
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Append Then
            Dim u As Data.Users = TryCast(UsersBindingSource.AddNew, Data.Users)
            ' The ID is assigned straight after AddNew, so the new record is never current without
            ' an ID.
            u.UserID = UsersPresenter.GetNextUserID
            ' A BindingSource's AddNew makes the new user (the collection's last) the current one; Mono's leaves the position where it was (moved once the UserID is set, the editors show it).
            UsersBindingSource.Position = UsersBindingSource.Count - 1
            ' Refreshes the bound editors so that they show the new record's values, including the
            ' UserID just set.
            UsersBindingSource.ResetCurrentItem()
            ' Marks the click as handled, which stops the navigator from running its default
            ' append and adding a second record.
            e.Handled = True
        End If
    End Sub

    Private Sub chkUseBusinessBankingInfo_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkUseBusinessBankingInfo.CheckStateChanged
        SetBankingInfoAccess()
    End Sub

    ''' <summary>
    ''' Applies only in the network version. There, ticking the business-banking option disables the
    ''' four personal banking fields, and clearing it enables them again. In other versions the
    ''' fields are left as they are.
    ''' </summary>
    Private Sub SetBankingInfoAccess()
        If My.MyApplication.NetworkVersion Then
            Me.txtUserAccountName.Enabled = Not chkUseBusinessBankingInfo.Checked
            Me.txtUserAccountNumber.Enabled = Not chkUseBusinessBankingInfo.Checked
            Me.txtUserBankBranch.Enabled = Not chkUseBusinessBankingInfo.Checked
            Me.txtUserBSB.Enabled = Not chkUseBusinessBankingInfo.Checked
        End If
    End Sub

    WriteOnly Property EmailTemplateList As MPBF.TemplatesDataSet Implements MPPresenter.IUsers.EmailTemplateList
        Set(value As MPBF.TemplatesDataSet)
            ' Binds the email template lookup with the template name as the display member and the
            ' template ID as the value member, so the editor's EditValue holds an ID.
            Dim ddEmailTemplate As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = ddTemplatesEmail.Properties
            With ddEmailTemplate
                .DataSource = value.Templates
                .DisplayMember = value.Templates.TemplateNameColumn.ColumnName
                .ValueMember = value.Templates.TemplateIDColumn.ColumnName
            End With
        End Set
    End Property

    WriteOnly Property SMSTemplateList As MPBF.TemplatesDataSet Implements MPPresenter.IUsers.SMSTemplateList
        Set(value As MPBF.TemplatesDataSet)
            ' Same binding as the email lookup: the list shows template names, and EditValue
            ' stores the template ID.
            Dim ddSMSTemplate As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = ddTemplatesSMS.Properties
            With ddSMSTemplate
                .DataSource = value.Templates
                .DisplayMember = value.Templates.TemplateNameColumn.ColumnName
                .ValueMember = value.Templates.TemplateIDColumn.ColumnName
            End With
        End Set

    End Property

    Property PermissionsList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Permissions) Implements MPPresenter.IUsers.PermissionsList
        Get
            Return _permissionsList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Permissions))
            ' Keeps the collection for the getter and binds the permission lookup to that same
            ' instance.
            _permissionsList = value
            Me.ddPermission.DataSource = _permissionsList
        End Set
    End Property


    Private Sub gvPermissions_DataSourceChanged(sender As Object, e As EventArgs) Handles gvPermissions.DataSourceChanged
        ' Whenever the grid's data source changes, it is filtered to the current user's UserID, so
        ' only that user's permission rows are shown.
        Dim criteria As New ColumnFilterInfo(ColumnFilterType.Value, User.UserID, Nothing, "")
        Me.colUserID.FilterInfo = criteria
    End Sub

    Private Sub gvPermissions_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvPermissions.InitNewRow
        ' Stamps each new permission row with the current user's ID, so the row belongs to that
        ' user and stays visible under the UserID filter.
        gvPermissions.SetFocusedRowCellValue(colUserID, User.UserID)
    End Sub

    Private Sub btnPermissionsCopy_Click(sender As Object, e As EventArgs)
        Dim result As DialogResult = XtraMessageBox.Show("This action will copy the Permissions from the currently selected user to all other users" & ControlChars.NewLine _
                & "Click OK to continue or Cancel to stop.", "Copy Permissions", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        ' CopyPermissions is called only when the user confirms with OK; Cancel does nothing.
        If result = Windows.Forms.DialogResult.OK Then
            UsersPresenter.CopyPermissions()
        End If
    End Sub
    Private Sub ddTemplatesSMS_KeyDown(sender As Object, e As KeyEventArgs) Handles ddTemplatesSMS.KeyDown
        ' Pressing Delete clears the selected SMS template, leaving no template chosen.
        If e.KeyCode = Keys.Delete Then
            ddTemplatesSMS.EditValue = Nothing
        End If
    End Sub
    Private Sub ddTemplatesEmail_KeyDown(sender As Object, e As KeyEventArgs) Handles ddTemplatesEmail.KeyDown
        ' Pressing Delete clears the selected email template in the same way.
        If e.KeyCode = Keys.Delete Then
            ddTemplatesEmail.EditValue = Nothing
        End If
    End Sub

    Private Sub ceReceiveAppointmentChanges_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles ceReceiveAppointmentChanges.CheckedChanged, ceSendDailyTaskList.CheckedChanged

        ' One handler serves both notification checkboxes; sender tells which one changed.
        Dim _ceCheck As CheckEdit = sender
        Dim _users As Data.Users = UsersBindingSource.Current
        If _ceCheck.Checked Then
            ' A missing or empty email address means email notifications can't work, so the box
            ' that was just ticked is cleared again.
            Select Case _users.UserEmailAddress
                Case Nothing, ""
                    XtraMessageBox.Show("Please make sure that you have provided your e-mail address for this feature to work properly.",
                                        "Email Address Required", Windows.Forms.MessageBoxButtons.OK, _
                                        Windows.Forms.MessageBoxIcon.Information)
                    ' Unchecking raises CheckedChanged again. On that pass Checked is False, so
                    ' the email test is skipped and the flags are written once more.
                    _ceCheck.Checked = False
            End Select
        End If

        ' Both flags are copied from both checkboxes on every change, so the user record always
        ' matches the two boxes.
        CType(UsersBindingSource.Current, Data.Users).IsAllowSendEmailOnAppointmentChanges = ceReceiveAppointmentChanges.Checked
        CType(UsersBindingSource.Current, Data.Users).SendDailyTaskList = ceSendDailyTaskList.Checked
    End Sub

    Private Sub btnTestConnection_Click(sender As System.Object, e As System.EventArgs) Handles btnTestConnection.Click
        Try
            ' The button shows failure before anything runs, so any exception or False result
            ' leaves the failed state visible.
            Me.btnTestConnection.Image = My.Resources.cancel_16
            Me.btnTestConnection.Text = "5 - Test Credentials (Failed)"
            ' An exception from Save reaches the outer handler, which shows the exception's own
            ' message.
            Save()
            ' Cleared first so that, if the constructor throws, the field does not keep an
            ' instance from an earlier click.
            _googleCal = Nothing
            Try
                ' Errors from building the calendar object or fetching the token reach the inner
                ' handler, which points the user to a new Access Code.
                _googleCal = New MPGCal.Main(User.UserID, MainForm)
                ' The button switches to succeeded only when the token check returns True.
                If _googleCal.GetTokenFromAccessCode Then
                    Me.btnTestConnection.Image = My.Resources.ok_16
                    Me.btnTestConnection.Text = "5 - Test Credentials (Succeeded)"
                Else
                    ' The failure image and text set before the check stay.
                    Me.btnTestConnection.Image = My.Resources.cancel_16
                    XtraMessageBox.Show("Error Checking Connection to Google" & ControlChars.NewLine & _
                                        "Please check your login and Access Code", "Connection failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                XtraMessageBox.Show("Error Checking Credentials - You may need to get a new Access Code", "No Auth Token Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error Checking Credentials/Connecting to Google", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub lnkGoogle_OpenLink(ByVal sender As Object, e As OpenLinkEventArgs) Handles lnkGoogle.OpenLink
        System.Diagnostics.Process.Start("http://www.vendor.example/GoogleCalendar")
    End Sub

    ''' <summary>
    ''' The sync settings group can be edited only while sync is enabled.
    ''' </summary>
    Private Sub chkEnableGCalSync_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableGCalSync.CheckedChanged
        grpGoogleCalSync.Enabled = Me.chkEnableGCalSync.Checked
    End Sub

    Private Sub btnGetAccessCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetAccessCode.Click
        ' A new instance is built for the current user on each click. It is created outside the
        ' Try, so only errors from requesting the code are shown here.
        _googleCal = New MPGCal.Main(User.UserID, MainForm)
        Try
            _googleCal.RequestAccessCode()

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub btnCheckCalendarID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckCalendarID.Click
        _googleCal = New MPGCal.Main(User.UserID, MainForm)
        Try
            ' Like the credentials test, the button starts in the failed state and turns to
            ' succeeded only when GCalExists returns True.
            Me.btnCheckCalendarID.Image = My.Resources.cancel_16
            Me.btnCheckCalendarID.Text = "6 - Calendar accessible (Failed)"
            If _googleCal.GCalExists Then
                Me.btnCheckCalendarID.Image = My.Resources.ok_16
                Me.btnCheckCalendarID.Text = "6 - Calendar accessible (Succeeded)"
            Else
                Me.btnCheckCalendarID.Image = My.Resources.cancel_16
                XtraMessageBox.Show("Error Checking Calendar at Google" & ControlChars.NewLine & _
                                    "Please check your CalendarID, Login and Access Code", "Connection failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' Any exception is shown together with its message and leaves the button in the failed
            ' state.
            XtraMessageBox.Show("Error Checking Calendar at Google" & ControlChars.NewLine & _
                                 ex.Message, "Connection failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub chkGoogleInc_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Builds a bit mask from the include checkboxes: phone 1, email 2, appointment notes 4,
        ' consult type 8, referral quantity 16. For example, phone and referral quantity ticked
        ' gives 1 + 16 = 17; none ticked gives 0.
        Dim totalVal As Integer = 0
        If chkIncPhone.Checked Then
            totalVal = totalVal + 1
        End If

        If chkIncEmail.Checked Then
            totalVal = totalVal + 2
        End If

        If chkIncConsultType.Checked Then
            totalVal = totalVal + 8
        End If

        If chkIncReferralQty.Checked Then
            totalVal = totalVal + 16
        End If

        If chkIncApptNotes.Checked Then
            totalVal = totalVal + 4
        End If

        ' The combined mask replaces the user's DefaultA4Printer value.
        User.DefaultA4Printer = totalVal
    End Sub

End Class
