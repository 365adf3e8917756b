' Runs the dialog that creates one new client record, working with a ClientNewPresenter that
' supplies the data session, lookup lists and client-ID numbering. Load creates an unsaved Client
' in the presenter's session and gives it a fresh GUID. On OK, the input is validated and the ID
' is checked for uniqueness. AddClient then copies the fields and attaches address, history, email
' and phone objects in that order, and commits the session once. Closing without an OK result asks
' the presenter to reset the next client ID.
Imports vellaLix.Data
Imports vellaLix.MPPresenter.ApplicationEnums
Imports System.IO
Imports vellaLix.Print
Imports MPLicense
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter

Partial Public Class ClientNew
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IClientNew

    Private _user As Users

    ''' <summary>
    ''' Per-user folder path made by joining the shared UserFiles location with the current UserID
    ''' as a subfolder name.
    ''' </summary>
    Private userDir As String = System.IO.Path.Combine(My.Application.LANNEVEL.UserFiles, My.Application.UserID.ToString())
 
#Region "New Enhanced GUI"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The presenter is created after the layout is loaded, and everything below depends on it,
        ' including the ID request at the end.
        LoadLayout()
        presenter = New ClientNewPresenter(Me)
        If Not My.Application.NetworkVersion Then
            ddPractitionerList.Visible = False
        End If
        Call CheckDefaultIDGenerationOptions()
        ' The database option is compared case-insensitively, so "True" or "TRUE" also locks the
        ' ID box. Either way the box is pre-filled from the presenter; the user can only edit it
        ' when auto-generation is off.
        If MPLicense.Config.getDBOptionValue("AutoGenerateClientID").ToLower.Equals("true") Then
            txtFriendlyClientID.Enabled = False
        Else
            txtFriendlyClientID.Enabled = True
        End If
        txtFriendlyClientID.Text = presenter.getNewClientID()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim SaveCursor As Cursor = Cursor.Current
        Try
            ' The status bar and cursor are changed inside the Try so that the Finally block
            ' restores them on every path, including the early Exit Sub returns and exceptions.
            CType(My.Application.OpenForms("MainForm"), MainForm).statBarLeft.Caption = "Saving Client..."
            Cursor.Current = Cursors.WaitCursor

            'validate Phone and Email
            If Not ValidatePhoneAndEmail() Then Exit Sub

            'Validate Client ID
            Dim strCID As String = txtFriendlyClientID.Text
            ' An empty ID skips the uniqueness check, so it only runs when the user or the
            ' generator has supplied a value.
            If strCID.Length > 0 Then
                If Not ValidateClientID(strCID) Then
                    XtraMessageBox.Show(String.Format("Client ID must be unique - ID: {0} already exists in the database. Please enter another.", strCID), "Duplicate Client ID detected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            'Add the new Client
            AddClient()

            ' DialogResult is set to OK before closing so that FormClosing does not reset the
            ' reserved client ID.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ' Any exception from validation or saving lands here, and the dialog stays open so the
            ' user can correct the input and press OK again.
            XtraMessageBox.Show(ex.Message, "Error adding New Client...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Dim frmMain As MainForm = CType(My.Application.OpenForms("MainForm"), MainForm)
            frmMain.statBarLeft.Caption = "Ready..."
            Cursor.Current = SaveCursor
        End Try


    End Sub


    ''' <summary>
    ''' Delegates to the presenter; a False result is treated by the caller as "ID already in the
    ''' database".
    ''' </summary>
    Private Function ValidateClientID(ByVal ID As String) As Boolean
        Return presenter.ValidateClientID(ID)
    End Function

    ''' <summary>
    ''' Checks run in a fixed order, and only the first failure is reported, so the user sees one
    ''' message per attempt. The phone rules together require the number and the phone type to be
    ''' both filled or both empty.
    ''' </summary>
    Private Function ValidatePhoneAndEmail() As Boolean

        If String.IsNullOrEmpty(FirstNameTextEdit.Text) OrElse String.IsNullOrEmpty(LastNameTextEdit.Text) Then
            XtraMessageBox.Show("First and Last Name required", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'Tests regarding the Reminder settings versus Phone and Email data entry
        If SMS_ReminderCheckEdit.Checked And PhoneNoTextEdit.Text = String.Empty Then
            XtraMessageBox.Show("SMS Reminder Required, but no Phone Number supplied", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If Email_ReminderCheckEdit.Checked And EmailAddressTextEdit.Text = String.Empty Then
            XtraMessageBox.Show("Email Reminder Required, but no EmailAddress supplied", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' This check runs only after the empty-number check above has passed, so an SMS client
        ' reaching it already has a number and now also needs a mobile type.
        If SMS_ReminderCheckEdit.Checked And Not IsMobilePhoneTypeSelected() Then
            XtraMessageBox.Show("SMS Reminder Required, but the Phone Type selected is not a Mobile Phone", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If Phone_ReminderCheckEdit.Checked And PhoneTypeIDLookUpEdit.EditValue Is Nothing Then
            XtraMessageBox.Show("Phone Reminder Required, but no Phone Type selected.", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If PhoneNoTextEdit.Text <> "" And PhoneTypeIDLookUpEdit.EditValue Is Nothing Then
            XtraMessageBox.Show("Phone number entered, but no Phone Type selected.", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If PhoneNoTextEdit.Text = "" And Not PhoneTypeIDLookUpEdit.EditValue Is Nothing Then
            XtraMessageBox.Show("Phone Type selected, but no Phone Number entered.", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' An address counts as entered if either line has text, and it then needs a
        ' suburb/postcode; AddAddress applies the same rule again before building the Address.
        If (teAddressLine1.Text <> "" Or teAddressLine2.Text <> "") And lueSuburb.EditValue Is Nothing Then
            XtraMessageBox.Show("Entered an address, but no Post Code selected.", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Function IsMobilePhoneTypeSelected() As Boolean
        If PhoneTypeIDLookUpEdit.EditValue Is Nothing Then Return False
        ' The selected PhoneType is looked up again by its GUID in the presenter's session, and
        ' IsMobilePhoneType is read from that session's object.
        Return DirectCast(presenter.Session.FindObject(Of PhoneType)(DevExpress.Data.Filtering.CriteriaOperator.Parse("PhoneTypeGUID = ?", DirectCast(PhoneTypeIDLookUpEdit.EditValue, PhoneType).PhoneTypeGUID)), PhoneType).IsMobilePhoneType
    End Function

    Private Sub ClientNew_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close without OK counts here, whether through Cancel, the title-bar close button or
        ' another route, so the presenter can reset the client ID it handed out in the
        ' constructor.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            presenter.resetNextClientID()
        End If
        ' The size is stored only in the Normal window state, so a maximized or minimized size is
        ' never saved as the default.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.ClientNewFormSize = Me.Size
        End If
    End Sub


    Private Sub ClientNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The Client belongs to the presenter's session and stays unsaved until AddClient commits
        ' that session.
        _client = New Client(presenter.Session)
        _client.ClientGUID = Guid.NewGuid
        Me.ClientGUID = _client.ClientGUID()

        ' This must follow the GUID assignment, because the referral list is filtered on
        ' _client.ClientGUID.
        GetClientReferrals()

    End Sub


    Private Sub AddClient()
        Try
            ' The name guard repeats ValidatePhoneAndEmail; if either name is empty, nothing is
            ' copied or committed.
            If Len(FirstNameTextEdit.Text) > 0 And Len(LastNameTextEdit.Text) > 0 Then
                _client.FirstName = FirstNameTextEdit.Text
                _client.LastName = LastNameTextEdit.Text
                _client.ClientLastUpdatedBy = My.Application.UserID
                _client.ClientLastUpdated = Now()
                _client.ClientCreatedBy = My.Application.UserID
                _client.ClientCreated = Date.Now
                _client.SMS_Reminder = SMS_ReminderCheckEdit.Checked
                _client.Email_Reminder = Email_ReminderCheckEdit.Checked
                _client.Phone_Reminder = Phone_ReminderCheckEdit.Checked
                _client.FriendlyClientID = txtFriendlyClientID.Text
                _client.ClientEntryTypeID = ClientType.Client

                ' Each optional lookup is copied only when a value was chosen, so unselected
                ' fields keep the new Client's defaults.
                If Not IsNothing(deBirthdate.EditValue) Then
                    _client.DateOfBirth = deBirthdate.EditValue
                End If

                If Not IsNothing(lueMaritalStatus.EditValue) Then
                    _client.MaritalStatusGUID = DirectCast(lueMaritalStatus.EditValue, MaritalStatus).MaritalStatusGUID
                End If

                If Not IsNothing(rgpGender.EditValue) Then
                    _client.Gender = rgpGender.EditValue
                End If

                _client.PreferredName = tePreferredName.Text

                If Not IsNothing(lueTitle.EditValue) Then
                    _client.ClientTitleGUID = DirectCast(lueTitle.EditValue, Titles).TitleGUID
                End If

                If Not IsNothing(lueOccupation.EditValue) Then
                    _client.OccupationGUID = DirectCast(lueOccupation.EditValue, Occupations).OccupationGUID
                End If

                If Not IsNothing(lueEthnicity.EditValue) Then
                    _client.EthnicityGUID = DirectCast(lueEthnicity.EditValue, Ethnicity).EthnicityGUID
                End If

                If Not IsNothing(lueHealthFund.EditValue) Then
                    _client.HealthFundGUID = DirectCast(lueHealthFund.EditValue, HealthFund).HealthFundGUID
                End If

                If Not IsNothing(luePaymentType.EditValue) Then
                    _client.PreferredPaymentTypeGUID = DirectCast(luePaymentType.EditValue, PaymentTypes).PaymentTypeGUID
                End If

                If ddPractitionerList.EditValue IsNot Nothing Then
                    _client.ClientPractitionerID = DirectCast(ddPractitionerList.EditValue, Users).UserID
                End If

                ' In the Solo edition the practitioner is always forced to 1, which overrides any
                ' dropdown choice made above.
                If My.Application.VersionType = "Solo" Then
                    _client.ClientPractitionerID = 1
                End If

                'Add the main Client Address
                If Not AddAddress() Then Exit Sub

                'MUST ADD HISTORY ITEM TO CLIENT FOR SYNC TO WORK PROPERLY
                AddClientHistory()

                'Add the main Client email
                AddEmail()

                ' Add the main Client phone
                If Not AddPhone() Then Exit Sub

                'Commit Everything
                presenter.Session.CommitChanges()
                ' After the commit, the Addresses sync group on the main form is triggered.
                CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.Addresses)

                ' The appointment book's wait list is reloaded only if that view is currently
                ' open.
                If Not IsNothing(MainForm.apptBook) Then
                    MainForm.apptBook.LoadWaitListClients()
                End If

            End If

        Catch ex As Exception
            ' Rethrown without handling so btnOK_Click shows the message and keeps the dialog
            ' open.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Returns False only for address text without a postcode. No address at all still returns True
    ''' and adds nothing.
    ''' </summary>
    Private Function AddAddress() As Boolean
        'Add the main Client Address
        If (Not String.IsNullOrEmpty(teAddressLine1.Text) OrElse Not String.IsNullOrEmpty(teAddressLine2.Text)) AndAlso IsNothing(lueSuburb.EditValue) Then
            XtraMessageBox.Show("An address must include a Postcode", "No Postcode Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If (Not String.IsNullOrEmpty(teAddressLine1.Text) OrElse Not String.IsNullOrEmpty(teAddressLine2.Text)) AndAlso Not IsNothing(lueSuburb.EditValue) Then
            Try
                Dim add As New Address(presenter.Session)
                With add
                    .AddressLine1 = teAddressLine1.Text
                    .AddressLine2 = teAddressLine2.Text
                    .Postcode = DirectCast(lueSuburb.EditValue, Postcode)
                    ' The address type is found by its name "Home" in the same session, so the
                    ' Address and its type are committed together.
                    .AddressType = presenter.Session.FindObject(Of vellaLix.Data.AddressType)(DevExpress.Data.Filtering.CriteriaOperator.Parse("AddressType_ = ?", "Home"))
                End With
                _client.Addresses.Add(add)
            Catch ex As Exception
                ' The error is rethrown so btnOK_Click shows it and leaves the form open without
                ' committing.
                Throw
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' At most one email is added per new client, and it is flagged as the primary one.
    ''' </summary>
    Private Sub AddEmail()
        'Add the main Client email
        If EmailAddressTextEdit.Text <> String.Empty Then
            Dim em As New Data.Email(presenter.Session)
            With em
                .EmailAddress = EmailAddressTextEdit.Text
                .PrimaryEmail = True
            End With
            _client.Emails.Add(em)
        End If
    End Sub

    ''' <summary>
    ''' Neither number nor type means no phone is added, and the save continues.
    ''' </summary>
    Private Function AddPhone() As Boolean
        'Add the main Client phone 
        If String.IsNullOrEmpty(PhoneNoTextEdit.Text) AndAlso IsNothing(PhoneTypeIDLookUpEdit.EditValue) Then
            Return True
        End If

        If Not String.IsNullOrEmpty(PhoneNoTextEdit.Text) AndAlso IsNothing(PhoneTypeIDLookUpEdit.EditValue) Then
            XtraMessageBox.Show("Please select a Phone Type when entering a Phone Number", "No Phone Type Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        ' From here a phone type is selected. A type with no number has already been rejected by
        ' ValidatePhoneAndEmail before AddClient runs.
        Dim ph As New Data.Phone(presenter.Session)
        With ph
            .PhoneNo = PhoneNoTextEdit.Text
            .PhoneType = DirectCast(PhoneTypeIDLookUpEdit.EditValue, PhoneType)
            .PrimaryPhone = True
        End With
        _client.Phones.Add(ph)
        Return True
    End Function

    ''' <summary>
    ''' The ClientHistory is created in the presenter's session and linked only through ClientGUID,
    ''' not through a client collection. The CommitChanges call in AddClient saves it along with the
    ''' client.
    ''' </summary>
    Private Sub AddClientHistory()
        'HISTORY PLACEHOLDER
        Dim ch As New ClientHistory(presenter.Session)
        With ch
            .ClientHistoryGUID = System.Guid.NewGuid
            .ClientGUID = Me.ClientGUID
        End With
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Backing value for the GUID set in ClientNew_Load; it is exposed through IClientNew so the
    ''' presenter can read the new client's key.
    ''' </summary>
    Public Property ClientGUID() As System.Guid Implements IClientNew.ClientGUID
        Get
            Return _clientID
        End Get
        Set(ByVal Value As System.Guid)
            _clientID = Value
        End Set
    End Property


    Private Sub SMS_ReminderCheckEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMS_ReminderCheckEdit.CheckedChanged
        ' Only ticking the box has an effect. If no phone type is chosen yet, the first mobile
        ' type found in the session is preselected. Unticking leaves the phone type as it is.
        Select Case SMS_ReminderCheckEdit.Checked
            Case True
                If IsNothing(PhoneTypeIDLookUpEdit.EditValue) Then
                    PhoneTypeIDLookUpEdit.EditValue = presenter.Session.FindObject(Of PhoneType)(DevExpress.Data.Filtering.CriteriaOperator.Parse("IsMobilePhoneType = ?", True))
                    ' A warning is shown when the database has no mobile phone type; the tick
                    ' remains, and validation will block saving later.
                    If PhoneTypeIDLookUpEdit.EditValue Is Nothing Then
                        XtraMessageBox.Show("There are no Mobile Phone Types defined in the database.  An SMS must be sent to a Mobile Phone.  See the System > Data Maintenance menu to edit the Phone Types", "No Mobile Phone Type Defined", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Case False
        End Select
    End Sub

    ''' <summary>
    ''' With ValueMember "This", the selected value is the Referral object itself rather than one of
    ''' its properties. The columns list the referrer's name, the date, total and used visits, and
    ''' the referral number.
    ''' </summary>
    Public Sub GetClientReferrals()
        With ddReferral.Properties
            .ValueMember = "This"
            .DisplayMember = "ReferrersReferrerFullName"
            .DataSource = New DevExpress.Xpo.XPCollection(Of Referral)(presenter.Session, DevExpress.Data.Filtering.CriteriaOperator.Parse("Client.ClientGUID = ?", _client.ClientGUID))
            .Columns.Clear()
            .Columns.Add(New LookUpColumnInfo("ReferrersReferrerFullName", 200, "Name"))
            .Columns.Add(New LookUpColumnInfo("ReferralDate", 100, "Date"))
            .Columns.Add(New LookUpColumnInfo("ReferralDurationNoOfVisits", 80, "Total"))
            .Columns.Add(New LookUpColumnInfo("EAPReferralQtyUsed", 80, "Used"))
            .Columns.Add(New LookUpColumnInfo("EAPReferralNumber", 150, "Referral Number"))
        End With
    End Sub

    ''' <summary>
    ''' Filled by the presenter through IClientNew. The lookup shows suburb, postcode and state, and
    ''' AddAddress casts its EditValue directly to Postcode, which matches the "This" value member.
    ''' </summary>
    Public WriteOnly Property PostalCodeList() As DevExpress.Xpo.XPCollection(Of Postcode) Implements IClientNew.PostalCodeList
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Postcode))
            InitLookUpEdit(lueSuburb, "Suburb", "This", "")
            lueSuburb.Properties.DataSource = value
            lueSuburb.Properties.Columns.Clear()
            lueSuburb.Properties.Columns.Add(New LookUpColumnInfo("Suburb", 100, "Suburb"))
            lueSuburb.Properties.Columns.Add(New LookUpColumnInfo("Postcode_", 50, "Postal Code"))
            lueSuburb.Properties.Columns.Add(New LookUpColumnInfo("StateText", 100, "State/Region"))
        End Set
    End Property

    ''' <summary>
    ''' Filled by the presenter through IClientNew; AddClient casts the selected value to
    ''' MaritalStatus to read its GUID.
    ''' </summary>
    Public WriteOnly Property MaritalStatusList() As DevExpress.Xpo.XPCollection(Of MaritalStatus) Implements IClientNew.MaritalStatusList
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of MaritalStatus))

            InitLookUpEdit(lueMaritalStatus, "MaritalStatus_", "This", "")
            lueMaritalStatus.Properties.DataSource = value
            lueMaritalStatus.Properties.Columns.Clear()
            lueMaritalStatus.Properties.Columns.Add(New LookUpColumnInfo("MaritalStatus_", 100, "Marital Status"))

        End Set
    End Property


#End Region


End Class
