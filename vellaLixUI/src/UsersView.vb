' A user-maintenance control that binds a collection of users to form editors through
' UsersBindingSource and hands loading, selection and saving to a UsersPresenter created in the
' constructor. Lists reach the view through the IUsers setters: UserList rebinds the source, moves
' to the signed-in user and hides navigation and permissions for non-admins, while AccessList and
' TitleList fill the lookup editors. Each move of the binding position copies the current record
' into User and re-syncs the notification and calendar-invitee checkboxes. Save validates required
' fields once Load has run, commits pending edits, copies checkbox states onto the user and asks
' the presenter to save.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraGrid
Imports MPLicense


Partial Public Class UsersView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IUsers

    Public Sub New(ByVal DesignMode As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Kept so UsersView_Load can skip runtime setup when the caller passes True, in addition
        ' to the control's own DesignMode check.
        _designMode = DesignMode

        ' Created after InitializeComponent so that any IUsers setters reached during Init find
        ' the binding source and editors already built.
        UsersPresenter = New UsersPresenter(Me)
        UsersPresenter.Init()

        AddHandler UserPasswordTextEdit.TextChanged, AddressOf UserPasswordTextEdit_TextChanged

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Variables"

    ''' <summary>
    ''' Set at the end of Load; until then Save skips form validation, so a Save before Load goes
    ''' straight to the presenter.
    ''' </summary>
    Private _isLoaded As Boolean = False
#End Region

#Region "Properties"
    Property User() As Data.Users Implements IUsers.User
        Get
            Return _user
        End Get
        Set(ByVal value As Data.Users)
            _user = value
        End Set
    End Property

    Public Property UsersPresenter() As UsersPresenter
        Get
            Return _UsersPresenter
        End Get
        Set(ByVal value As UsersPresenter)
            _UsersPresenter = value
        End Set
    End Property

    Property UserList() As XPCollection(Of Data.Users) Implements IUsers.UserList
        Get
            ' The getter returns the presenter's Model, not whatever was last assigned to the
            ' binding source.
            If Me.DesignMode Then Return Nothing
            Return _UsersPresenter.Model
        End Get
        Set(ByVal value As XPCollection(Of Data.Users))
            If Me.DesignMode Then Exit Property
            If UsersBindingSource Is Nothing Then Exit Property
            ' Binding is suspended while the data source is swapped so bound editors are not
            ' refreshed against a half-changed source.
            UsersBindingSource.SuspendBinding()

            UsersBindingSource.DataSource = value
            UsersBindingSource.ResumeBinding()
            ' Selects the signed-in user in the presenter, then moves the source to that record's
            ' row; the check below relies on User having been set by these steps.
            UsersPresenter.SelectUser(My.MyApplication.UserID)
            UsersBindingSource.Position = UsersBindingSource.Find("UserID", My.MyApplication.UserID)
            If Not User.IsAdmin Then
                ' A non-admin's collection is filtered down to their own row, and the navigator is
                ' hidden, so no other user's record can be reached.
                value.Filter = CriteriaOperator.Parse("UserID = ?", My.MyApplication.UserID)
                lciDataNavigator.Visibility = LayoutVisibility.Never
                ' make sure that a non Admin user cannot change their permissions!
                lgrpPermissions.Visibility = LayoutVisibility.Never
            End If

            ABNControlUpdate()

            ' Read directly from the current record because PositionChanged does not fire if Find
            ' returns the position the source already had.
            ceReceiveAppointmentChanges.Checked = CType(UsersBindingSource.Current, Data.Users).IsAllowSendEmailOnAppointmentChanges
            ceSendDailyTaskList.Checked = CType(UsersBindingSource.Current, Data.Users).SendDailyTaskList
        End Set

    End Property
#End Region


    Private Sub UsersView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Or _designMode Then Exit Sub

        ' Solo installs cannot add users or grant admin, and the ABN, banking and permission
        ' sections are hidden.
        If My.MyApplication.VersionType = "Solo" Then
            UsersDataNavigator.Visible = False
            UsersBindingSource.AllowNew = False
            chkIsAdmin.Enabled = False

            txtUserABN.Visible = False

            lgrpBanking.Visibility = LayoutVisibility.Never
            lgrpPermissions.Visibility = LayoutVisibility.Never
        End If
        ' Add event registration for Google Invitees Checkboxes
        AddHandler chkIncApptNotes.EditValueChanged, AddressOf chkGoogleInc_EditValueChanged
        ' All five invitee checkboxes share one handler, attached only at runtime load and never
        ' in design mode.
        AddHandler chkIncConsultType.EditValueChanged, AddressOf chkGoogleInc_EditValueChanged
        AddHandler chkIncEmail.EditValueChanged, AddressOf chkGoogleInc_EditValueChanged
        AddHandler chkIncPhone.EditValueChanged, AddressOf chkGoogleInc_EditValueChanged
        AddHandler chkIncReferralQty.EditValueChanged, AddressOf chkGoogleInc_EditValueChanged

        _isLoaded = True
    End Sub

#Region "Methods"

    Friend Function Save() As Boolean

        ' First check for validations. 
        'This is necessary because presenter is being called for validations
        'independent of the view.
        If _isLoaded Then
            ' OrElse stops at the first failure; a missing access level blocks the save just like
            ' an empty required field.
            If formHasErrors() OrElse IsNothing(CType(UsersBindingSource.Current, Data.Users).AccessLevelID) Then
                XtraMessageBox.Show("Please correct all Errors before attempting to save the record.", "Errors displayed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If

        If UsersPresenter IsNot Nothing Then

            ' Commits values still held in the bound editors to the current record before the
            ' checkbox values are copied and the presenter saves.
            UsersBindingSource.EndEdit()

            Try
                ' Copied by hand from the checkboxes; each copy has its own Try, so one failing
                ' still lets the other run and the save go ahead.
                _user.IsAllowSendEmailOnAppointmentChanges = ceReceiveAppointmentChanges.Checked
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Error saving User Appt Change Notification update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Try
                _user.SendDailyTaskList = ceSendDailyTaskList.Checked
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Error saving User Daily Task list Notification update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            UsersPresenter.Save()
        End If

        ' Only a validation failure returns False; a missing presenter or a failed checkbox copy
        ' still reports True.
        Return True
    End Function


    'Access Levels is a common lookup table. So, it makes more sense to have it defined in a manner that is non user specific
    'This way, the other views can use it and it is not required to be changed here.
    Public Property AccessList() As MPBF.AccessLevelsDataSet Implements IUsers.AccessList
        Get
            Return UsersPresenter.AccessList
        End Get
        Set(ByVal value As MPBF.AccessLevelsDataSet)
            With AccessLevelIDLookUpEdit.Properties
                ' The lookup shows the access level name but stores its AccessLevelID in the bound
                ' field.
                .DataSource = value.AccessLevels
                .DisplayMember = value.AccessLevels.AccessLevelColumn.ColumnName
                .ValueMember = value.AccessLevels.AccessLevelIDColumn.ColumnName
            End With
        End Set
    End Property


    Public Property TitleList() As MPBF.TitlesDataSet Implements IUsers.TitleList
        Get
            Return UsersPresenter.TitleList
        End Get
        Set(ByVal value As MPBF.TitlesDataSet)
            ' Same pattern for titles: the title text is shown and its TitleGUID is stored.
            With UserTitleGUIDLookUpEdit.Properties
                .DataSource = value.Titles
                .DisplayMember = value.Titles.TitleColumn.ColumnName
                .ValueMember = value.Titles.TitleGUIDColumn.ColumnName
            End With
        End Set
    End Property

#End Region

#Region "Password Changes"
    Private Sub UsersBindingSource_AddingNew(ByVal sender As System.Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles UsersBindingSource.AddingNew

        ' New records start with the same default in both boxes so the confirmation matches, and
        ' the edit also sets _passwordChanged through TextChanged.
        UserPasswordTextEdit.EditValue = "password"
        ConfirmPasswordTextEdit.EditValue = "password"

        ' Calendar sync starts off for every new user.
        chkEnableGCalSync.Checked = False

    End Sub

    Private Sub UsersBindingSource_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsersBindingSource.PositionChanged

        Try
            ' -1 means the source has no current row, so there is nothing to show.
            If UsersBindingSource.Position = -1 Then Exit Sub
            Me.User = CType(UsersBindingSource.Current, Data.Users)
            ' Filters the grid's UserID column to the newly current user.
            colUserID.FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(DevExpress.XtraGrid.Columns.ColumnFilterType.AutoFilter, Me.User.UserID, Nothing, "")
            ' Cleared on each move so the flag only reflects password edits made on the record now
            ' selected.
            _passwordChanged = False

            ceReceiveAppointmentChanges.Checked = User.IsAllowSendEmailOnAppointmentChanges
            ceSendDailyTaskList.Checked = User.SendDailyTaskList

            ' Manage making the Google Settings active for only users with the "Enable Google Calendar Sync" selected
            grpGoogleCalSync.Enabled = chkEnableGCalSync.Checked

            ' Manage the Calendar Invitee inclusion check boxes here
            Dim widgets As Config.GoogleSyncIncludes
            ' DefaultA4Printer is read as an integer of GoogleSyncIncludes flags, with DBNull
            ' treated as 0; each invitee box is checked when its flag is set in that integer.
            widgets = CType(CInt(IIf(IsDBNull(User.DefaultA4Printer), 0, User.DefaultA4Printer)), Config.GoogleSyncIncludes)
            chkIncPhone.Checked = widgets.HasFlag(Config.GoogleSyncIncludes.Phones)
            chkIncEmail.Checked = widgets.HasFlag(Config.GoogleSyncIncludes.Email)
            chkIncConsultType.Checked = widgets.HasFlag(Config.GoogleSyncIncludes.ConsultType)
            chkIncReferralQty.Checked = widgets.HasFlag(Config.GoogleSyncIncludes.ReferralQty)
            chkIncApptNotes.Checked = widgets.HasFlag(Config.GoogleSyncIncludes.ApptNotes)

        Catch ex As Exception
            ' Any failure here skips the rest of the sync, so later checkboxes keep their previous
            ' state.
            XtraMessageBox.Show(ex.Message, "Error moving to User Record", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub UserPasswordTextEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserPasswordTextEdit.TextChanged
        ' Marks that the password was edited since the last position change.
        _passwordChanged = True
    End Sub

#End Region

    Private Sub TextEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Applies the same empty-string rule as formHasErrors to whichever editor raised
        ' Validating.
        Validate_EmptyStringRule(CType(sender, BaseEdit), DxErrorProvider1)
    End Sub
    Private Function formHasErrors() As Boolean

        ' Errors are cleared first so messages left by earlier Validating events do not count.
        DxErrorProvider1.ClearErrors()
        Validate_EmptyStringRule(UserFirstnameTextEdit, DxErrorProvider1)
        Validate_EmptyStringRule(UserLastNameTextEdit, DxErrorProvider1)
        Validate_EmptyStringRule(UserPasswordTextEdit, DxErrorProvider1)

        Return DxErrorProvider1.HasErrors
    End Function

    Private Sub chkUseBusinessABN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseBusinessABN.CheckedChanged
        ABNControlUpdate()
    End Sub

    Private Sub ABNControlUpdate()
        ' Only network installs toggle the ABN box, which is disabled while the business ABN is in
        ' use.
        If My.MyApplication.NetworkVersion Then
            txtUserABN.Enabled = Not chkUseBusinessABN.Checked
        End If
    End Sub
End Class
