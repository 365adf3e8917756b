' Maps one user record onto a database table through DevExpress XPO, covering identity, names,
' login and calendar-sync credentials, printer defaults, banking and ABN details, and message
' template choices. Each persistent property keeps its value in a private field and writes through
' SetPropertyValue, so XPO tracks the change and raises Changed. Users_Changed listens to that
' event and, once the record has a non-zero UserID, calls uNewUser.AddCalendar on every change.
' AfterConstruction sets the defaults for new records only. Two non-persistent properties
' translate stored passwords through Config.Encrypt and Config.Decrypt, and the nested FieldsClass
' builds criteria operands for queries.
Imports System.Data.SqlClient

Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Imports MPLicense


Namespace Data

''' <summary>
''' XPLiteObject adds no OID, optimistic-locking or deferred-deletion columns, so the table's key is
''' UserID alone.
''' </summary>
Public Class Users
    Inherits XPLiteObject

    ''' <summary>
    ''' The object belongs to the given session, which loads and saves it; it can only be linked to
    ''' objects from that same session.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Falls back to the shared XPO default session, so such an object cannot join an association
    ''' with objects owned by another session.
    ''' </summary>
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' XPO calls this for newly created objects, not for rows loaded from the database, so these
    ''' defaults never overwrite stored values. Each assignment goes through a property setter and
    ''' so raises Changed, but UserID is still 0 here, so Users_Changed skips AddCalendar for all of
    ''' them.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.UserUseBusinessBankingDetails = True
        Me.UserEnabled = True
        Me.UserUseBusinessABN = True
        Me.UserFirstname = ""
        Me.UserLastName = ""
        ' Today carries no time part, so the creation stamp is midnight of the current day.
        Me.UserDateCreated = Today
        Me.AccessLevelID = 2
        ' UserPassword holds the Config.Encrypt output that UnEncryptedPW reads back through
        ' Config.Decrypt, so this preset is kept in that stored form rather than as plain text.
        Me.UserPassword = "0mUEMG226anRWwLQZQzUZL=="
        ' A fresh Guid per new user, so no two users created here share an iCalID.
        Me.iCalID = System.Guid.NewGuid()
        Me.GoogleSyncEnabled = False
        Me.SendDailyTaskList = False
        Me.IsAllowSendEmailOnAppointmentChanges = False
    End Sub

    ''' <summary>
    ''' Runs on every Changed event this object raises, so one edit touching several properties
    ''' calls AddCalendar several times for the same UserID. Example: a new user has UserID 0 in
    ''' AfterConstruction, so nothing happens; assigning UserID = 5 raises Changed after the field
    ''' is set, the check sees 5 and AddCalendar(5) runs, and every later property change calls it
    ''' again.
    ''' </summary>
    Private Sub Users_Changed(ByVal sender As Object, ByVal e As ObjectChangeEventArgs) Handles MyBase.Changed
        ' A UserID of 0 marks a record whose key has not been assigned yet, since the key is not
        ' generated automatically.
        If (Not Me.UserID = 0) Then
            MPBF.uNewUser.AddCalendar(Me.UserID)
        End If
    End Sub

    ''' <summary>
    ''' Backing field; like the other persistent fields it is written only through SetPropertyValue
    ''' so that XPO sees the change.
    ''' </summary>
    Private _isAllowSendEmailOnAppointmentChanges As Boolean
    Public Property IsAllowSendEmailOnAppointmentChanges() As Boolean
        Get
            Return _isAllowSendEmailOnAppointmentChanges
        End Get
        Set(ByVal value As Boolean)
            ' SetPropertyValue compares old and new values and raises Changed only when they
            ' differ; the name string must equal the property name for XPO to match the change to
            ' its member.
            SetPropertyValue(Of Boolean)("IsAllowSendEmailOnAppointmentChanges", _isAllowSendEmailOnAppointmentChanges, value)
        End Set
    End Property


    ''' <summary>
    ''' NonPersistent means no column is created and the value is rebuilt on each read. Example:
    ''' "Ann" and "Lee" give "Ann Lee"; a Nothing last name formats as empty, giving "Ann " with a
    ''' trailing space.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property UserFirstLastName() As String
        Get
            Return String.Format("{0} {1}", Me.UserFirstname, Me.UserLastName)
        End Get
    End Property


    ''' <summary>
    ''' Not set in AfterConstruction, so a new user starts at 0.
    ''' </summary>
    Private _gSyncDaysFwd As Integer
    Public Property GSyncDaysFwd() As Integer
        Get
            Return _gSyncDaysFwd
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("GSyncDaysFwd", _gSyncDaysFwd, Value)
        End Set
    End Property

    ''' <summary>
    ''' Like GSyncDaysFwd, starts at 0 for new users.
    ''' </summary>
    Private _gSyncDaysPrev As Integer
    Public Property GSyncDaysPrev() As Integer
        Get
            Return _gSyncDaysPrev
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("GSyncDaysPrev", _gSyncDaysPrev, Value)
        End Set
    End Property

    Private _googleSyncEnabled As Boolean
    ''' <summary>
    ''' Defaults to False for new users in AfterConstruction.
    ''' </summary>
    Public Property GoogleSyncEnabled() As Boolean
        Get
            Return _googleSyncEnabled
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("GoogleSyncEnabled", _googleSyncEnabled, Value)
        End Set
    End Property

    ''' <summary>
    ''' Not set in AfterConstruction, so a new user holds Date.MinValue until code assigns it.
    ''' </summary>
    Private _lastGoogleEventTime As Date
    Public Property LastGoogleEventTime() As Date
        Get
            Return _lastGoogleEventTime
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("LastGoogleEventTime", _lastGoogleEventTime, Value)
        End Set
    End Property

    ''' <summary>
    ''' Also starts at Date.MinValue for new users.
    ''' </summary>
    Private _lastGoogleSyncTime As Date
    Public Property LastGoogleSyncTime() As Date
        Get
            Return _lastGoogleSyncTime
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("LastGoogleSyncTime", _lastGoogleSyncTime, Value)
        End Set
    End Property

    ''' <summary>
    ''' Has no Size attribute, so XPO maps it at its default string length of 100.
    ''' </summary>
    Private _gCalId As String
    Public Property GCalId() As String
        Get
            Return _gCalId
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("GCalId", _gCalId, Value)
        End Set
    End Property


    ''' <summary>
    ''' Holds the output of Config.Encrypt written by UnEncryptedGooglePW, or an empty string; code
    ''' wanting the readable value should go through that property.
    ''' </summary>
    Private _googlePwd As String
    Public Property GooglePwd() As String
        Get
            Return _googlePwd
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("GooglePwd", _googlePwd, Value)
        End Set
    End Property

    ''' <summary>
    ''' No Size attribute, so the column uses XPO's default string length.
    ''' </summary>
    Private _googleLogin As String
    Public Property GoogleLogin() As String
        Get
            Return _googleLogin
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("GoogleLogin", _googleLogin, Value)
        End Set
    End Property

    ''' <summary>
    ''' Key without AutoGenerate, so XPO never assigns this value; a new record keeps 0 until code
    ''' sets it, and Users_Changed treats 0 as not yet identified.
    ''' </summary>
    Private fUserID As Integer
    <Key()> _
    Public Property UserID() As Integer
        Get
            Return fUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("UserID", fUserID, value)
        End Set
    End Property

    ''' <summary>
    ''' Guid value type, so an unset title reads as Guid.Empty rather than Nothing.
    ''' </summary>
    Private fUserTitleGUID As Guid
    Public Property UserTitleGUID() As Guid
        Get
            Return fUserTitleGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("UserTitleGUID", fUserTitleGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Size(40) sets the column length to 40 characters; AfterConstruction presets an empty string
    ''' so UserFirstLastName never sees Nothing for a new user.
    ''' </summary>
    Private fUserFirstname As String
    <Size(40)> _
    Public Property UserFirstname() As String
        Get
            Return fUserFirstname
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("UserFirstname", fUserFirstname, value)
        End Set
    End Property

    ''' <summary>
    ''' Same 40-character column as UserFirstname and also preset to an empty string.
    ''' </summary>
    Private fUserLastName As String
    <Size(40)> _
    Public Property UserLastName() As String
        Get
            Return fUserLastName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("UserLastName", fUserLastName, value)
        End Set
    End Property

    ''' <summary>
    ''' Not set in AfterConstruction, so a new user holds DateTime.MinValue here.
    ''' </summary>
    Private fLastLoggedOn As DateTime
    Public Property LastLoggedOn() As DateTime
        Get
            Return fLastLoggedOn
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LastLoggedOn", fLastLoggedOn, value)
        End Set
    End Property

    ''' <summary>
    ''' Starts at DateTime.MinValue for new users; nothing in this class updates it.
    ''' </summary>
    Private fUsersTimestamp As DateTime
    Public Property UsersTimestamp() As DateTime
        Get
            Return fUsersTimestamp
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("UsersTimestamp", fUsersTimestamp, value)
        End Set
    End Property

    ''' <summary>
    ''' Uses Me.SetPropertyValue, which behaves the same as the unqualified calls elsewhere.
    ''' </summary>
    Private fUserDateOfBirth As DateTime
    Public Property UserDateOfBirth() As DateTime
        Get
            Return fUserDateOfBirth
        End Get
        Set(ByVal value As DateTime)
            Me.SetPropertyValue(Of DateTime)("UserDateOfBirth", fUserDateOfBirth, value)
        End Set
    End Property


    ''' <summary>
    ''' Set once to Today in AfterConstruction; loaded records keep their stored value.
    ''' </summary>
    Private fUserDateCreated As DateTime
    Public Property UserDateCreated() As DateTime
        Get
            Return fUserDateCreated
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("UserDateCreated", fUserDateCreated, value)
        End Set
    End Property

    ''' <summary>
    ''' The 50-character column limit applies to the encrypted text written by UnEncryptedPW, not to
    ''' the plain password passed in.
    ''' </summary>
    Private fUserPassword As String
    <Size(50)> _
    Public Property UserPassword() As String
        Get
            Return fUserPassword
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("UserPassword", fUserPassword, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as free text up to 50 characters; this class does not check it against installed
    ''' printers.
    ''' </summary>
    Private fDefaultA4Printer As String
    <Size(50)> _
    Public Property DefaultA4Printer() As String
        Get
            Return fDefaultA4Printer
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DefaultA4Printer", fDefaultA4Printer, value)
        End Set
    End Property

    Private fDefaultLabelPrinter As String
    <Size(50)> _
    Public Property DefaultLabelPrinter() As String
        Get
            Return fDefaultLabelPrinter
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DefaultLabelPrinter", fDefaultLabelPrinter, value)
        End Set
    End Property

    ''' <summary>
    ''' Plain text up to 50 characters; no format check is done here.
    ''' </summary>
    Private fUserEmailAddress As String
    <Size(50)> _
    Public Property UserEmailAddress() As String
        Get
            Return fUserEmailAddress
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("UserEmailAddress", fUserEmailAddress, value)
        End Set
    End Property

    ''' <summary>
    ''' Not set in AfterConstruction, so new users start with False.
    ''' </summary>
    Private fMustChangePasswordAtLogin As Boolean
    Public Property MustChangePasswordAtLogin() As Boolean
        Get
            Return fMustChangePasswordAtLogin
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MustChangePasswordAtLogin", fMustChangePasswordAtLogin, value)
        End Set
    End Property

    ''' <summary>
    ''' New users get 2 from AfterConstruction; this value is stored separately from IsAdmin and
    ''' neither property changes the other.
    ''' </summary>
    Private fAccessLevelID As Integer
    Public Property AccessLevelID() As Integer
        Get
            Return fAccessLevelID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("AccessLevelID", fAccessLevelID, value)
        End Set
    End Property

    ''' <summary>
    ''' Starts at False for new users regardless of AccessLevelID.
    ''' </summary>
    Private fIsAdmin As Boolean
    Public Property IsAdmin() As Boolean
        Get
            Return fIsAdmin
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsAdmin", fIsAdmin, value)
        End Set
    End Property

    ''' <summary>
    ''' Two separate 50-character columns rather than one longer one; PractitionerQualifications2
    ''' follows below.
    ''' </summary>
    Private fPractitionerQualifications1 As String
    <Size(50)> _
    Public Property PractitionerQualifications1() As String
        Get
            Return fPractitionerQualifications1
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PractitionerQualifications1", fPractitionerQualifications1, value)
        End Set
    End Property

    Private fPractitionerQualifications2 As String
    <Size(50)> _
    Public Property PractitionerQualifications2() As String
        Get
            Return fPractitionerQualifications2
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PractitionerQualifications2", fPractitionerQualifications2, value)
        End Set
    End Property

    ''' <summary>
    ''' Preset to True in AfterConstruction, so a newly created user is enabled unless code clears
    ''' it.
    ''' </summary>
    Private fUserEnabled As Boolean
    Public Property UserEnabled() As Boolean
        Get
            Return fUserEnabled
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UserEnabled", fUserEnabled, value)
        End Set
    End Property

    Private fuserABN As String
    ''' <summary>
    ''' No Size attribute, so the default string length applies.
    ''' </summary>
    Public Property UserABN() As String
        Get
            Return fuserABN
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("UserABN", fuserABN, value)
        End Set
    End Property

    Private _userBankBSB As String
    ''' <summary>
    ''' Size(10) gives the shortest string column in the class.
    ''' </summary>
    <Size(10)> _
    Public Property UserBankBSB() As String
        Get
            Return _userBankBSB
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserBankBSB", _userBankBSB, Value)
        End Set
    End Property

    Private _userBankBranch As String
    <Size(50)> _
    Public Property UserBankBranch() As String
        Get
            Return _userBankBranch
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserBankBranch", _userBankBranch, Value)
        End Set
    End Property

    Private _userBankAccountNumber As String
    <Size(50)> _
    Public Property UserBankAccountNumber() As String
        Get
            Return _userBankAccountNumber
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserBankAccountNumber", _userBankAccountNumber, Value)
        End Set
    End Property

    Private _userBankAccountName As String
    <Size(50)> _
    Public Property UserBankAccountName() As String
        Get
            Return _userBankAccountName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserBankAccountName", _userBankAccountName, Value)
        End Set
    End Property

    Private _userUseBusinessBankingDetails As Boolean
    ''' <summary>
    ''' Preset to True for new users alongside UserUseBusinessABN.
    ''' </summary>
    Public Property UserUseBusinessBankingDetails() As Boolean
        Get
            Return _userUseBusinessBankingDetails
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UserUseBusinessBankingDetails", _userUseBusinessBankingDetails, value)
        End Set
    End Property

    Private _userUseBusinessABN As Boolean
    ''' <summary>
    ''' True for new users; it is stored independently of UserABN and does not clear it.
    ''' </summary>
    Public Property UserUseBusinessABN() As Boolean
        Get
            Return _userUseBusinessABN
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UserUseBusinessABN", _userUseBusinessABN, value)
        End Set
    End Property

    Private _userArgusEmailAddress As String
    <Size(50)> _
    Public Property UserArgusEmailAddress() As String
        Get
            Return _userArgusEmailAddress
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserArgusEmailAddress", _userArgusEmailAddress, Value)
        End Set
    End Property

    Private _userReferralNetAccount As String
    <Size(50)> _
    Public Property UserReferralNetAccount() As String
        Get
            Return _userReferralNetAccount
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserReferralNetAccount", _userReferralNetAccount, Value)
        End Set
    End Property
    ''' <summary>
    ''' NonPersistent: reads and writes go straight through UserPassword, so setting it raises
    ''' Changed for UserPassword and can trigger AddCalendar. Unlike UnEncryptedGooglePW there is no
    ''' empty check or Try, so whatever Config.Decrypt or Config.Encrypt throws reaches the caller.
    ''' </summary>
    <NonPersistent()> _
    Public Property UnEncryptedPW() As String
        Get
            Return Config.Decrypt(Me.UserPassword, True)
        End Get
        Set(ByVal Value As String)
            Me.UserPassword = Config.Encrypt(Value, True)
        End Set
    End Property

    ''' <summary>
    ''' Returns an empty string both when nothing is stored and when decryption fails, so callers
    ''' cannot tell a missing password from one that could not be read.
    ''' </summary>
    <NonPersistent()> _
    Public Property UnEncryptedGooglePW() As String
        Get
            ' IsNothing is tested first so that OrElse never reads Length on Nothing.
            If IsNothing(Me.GooglePwd) OrElse Me.GooglePwd.Length = 0 Then
                Return ""
            Else
                Try 'Might be an old not encrypted pw
                    Return Config.Decrypt(Me.GooglePwd, True)
                Catch ex As Exception
                    Return ""
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            ' Nothing and empty input both store an empty string, which the getter above turns
            ' back into an empty string.
            If IsNothing(Value) OrElse Value.Length = 0 Then
                Me.GooglePwd = ""
            Else
                Try
                    ' A failed Config.Encrypt stores an empty string, so the previously stored
                    ' value is replaced rather than kept.
                    Me.GooglePwd = Config.Encrypt(Value, True)
                Catch ex As Exception
                    Me.GooglePwd = ""
                End Try
            End If
        End Set
    End Property

    Private _windowsUserLogon As String
    ''' <summary>
    ''' Size(100) allows longer text than the other 50-character account columns.
    ''' </summary>
    <Size(100)> _
    Public Property WindowsUserLogon() As String
        Get
            Return _windowsUserLogon
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("WindowsUserLogon", _windowsUserLogon, Value)
        End Set
    End Property


    ''' <summary>
    ''' Stored exactly as assigned; this class has no wrapper that passes it through Config.
    ''' </summary>
    Private _userReferralNetAccountPassword As String
    <Size(50)> _
    Public Property UserReferralNetAccountPassword() As String
        Get
            Return _userReferralNetAccountPassword
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserReferralNetAccountPassword", _userReferralNetAccountPassword, Value)
        End Set
    End Property

    ''' <summary>
    ''' A 50-character string column with no default, so new users hold Nothing here.
    ''' </summary>
    Private _userMedicalObjectsID As String
    <Size(50)> _
    Public Property UserMedicalObjectsID() As String
        Get
            Return _userMedicalObjectsID
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserMedicalObjectsID", _userMedicalObjectsID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Like UserReferralNetAccountPassword, written as given through SetPropertyValue with no
    ''' conversion.
    ''' </summary>
    Private _userArgusPassword As String
    <Size(50)> _
    Public Property UserArgusPassword() As String
        Get
            Return _userArgusPassword
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserArgusPassword", _userArgusPassword, Value)
        End Set
    End Property


    ''' <summary>
    ''' Fields for the four properties below; the two template numbers start at 0 for new users.
    ''' </summary>
    Private _userSMSTemplate As Integer
    Private _userEmailTemplate As Integer

    ''' <summary>
    ''' Only iCalID and SendDailyTaskList of these four are preset in AfterConstruction.
    ''' </summary>
    Private _iCalID As Guid
    Private _sendDailyTaskList As Boolean

    ''' <summary>
    ''' Not preset, so a new user holds 0 until a template is chosen.
    ''' </summary>
    Public Property UserSMSTemplate() As Integer
        Get
            Return Me._userSMSTemplate
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("UserSMSTemplate", Me._userSMSTemplate, value)
        End Set
    End Property

    ''' <summary>
    ''' Likewise 0 for new users.
    ''' </summary>
    Public Property UserEmailTemplate() As Integer
        Get
            Return Me._userEmailTemplate
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("UserEmailTemplate", Me._userEmailTemplate, value)
        End Set
    End Property

    ''' <summary>
    ''' Assigned a new Guid once at construction; loaded records keep theirs unless code overwrites
    ''' it.
    ''' </summary>
    Public Property iCalID() As Guid
        Get
            Return Me._iCalID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("iCalID", Me._iCalID, value)
        End Set
    End Property

    ''' <summary>
    ''' False for new users from AfterConstruction.
    ''' </summary>
    Public Property SendDailyTaskList() As Boolean
        Get
            Return Me._sendDailyTaskList
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SendDailyTaskList", Me._sendDailyTaskList, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name must match the one declared on UserPermissions for XPO to pair the two
    ''' ends. Aggregated makes the permission objects part of this user, so deleting the user
    ''' deletes them too.
    ''' </summary>
    <DevExpress.Xpo.Association("Users-UserPermissions"), DevExpress.Xpo.DelayedAttribute(), DevExpress.Xpo.AggregatedAttribute()> _
    Public ReadOnly Property UserPermissions() As XPCollection(Of UserPermissions)
        Get
            ' The string passed must be the property name for XPO to find the association
            ' metadata.
            Return GetCollection(Of UserPermissions)("UserPermissions")
        End Get
    End Property

    ''' <summary>
    ''' Shared across all instances and created on first access; the instance has no nested path, so
    ''' its operands name top-level properties of Users.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Each member returns a new OperandProperty whose name comes from GetNestedName, which
    ''' prefixes the path given to the constructor. Example: Users.Fields.UserID names "UserID",
    ''' while New Users.FieldsClass("Owner").UserID names "Owner.UserID" for use when Users is
    ''' reached through a reference called Owner.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        ''' <summary>
        ''' Used by the shared Fields instance, so names come out without a prefix.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Pass the path of a reference property to build operands for a query that reaches Users
        ''' through that reference.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each call builds a new operand object, so operands can be combined into different
        ''' criteria without sharing state.
        ''' </summary>
        Public ReadOnly Property UserID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserID"))
            End Get
        End Property
        Public ReadOnly Property UserTitleGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserTitleGUID"))
            End Get
        End Property
        Public ReadOnly Property UserFirstname() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserFirstname"))
            End Get
        End Property
        Public ReadOnly Property UserLastName() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserLastName"))
            End Get
        End Property
        Public ReadOnly Property LastLoggedOn() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("LastLoggedOn"))
            End Get
        End Property
        Public ReadOnly Property UsersTimestamp() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UsersTimestamp"))
            End Get
        End Property
        Public ReadOnly Property UserDateOfBirth() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserDateOfBirth"))
            End Get
        End Property
        Public ReadOnly Property UserDateCreated() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserDateCreated"))
            End Get
        End Property
        ''' <summary>
        ''' Compares against the stored encrypted text, so a criterion on this operand must use a
        ''' value already in Config.Encrypt form.
        ''' </summary>
        Public ReadOnly Property UserPassword() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserPassword"))
            End Get
        End Property
        Public ReadOnly Property DefaultA4Printer() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DefaultA4Printer"))
            End Get
        End Property
        Public ReadOnly Property DefaultLabelPrinter() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DefaultLabelPrinter"))
            End Get
        End Property
        Public ReadOnly Property UserEmailAddress() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserEmailAddress"))
            End Get
        End Property
        Public ReadOnly Property MustChangePasswordAtLogin() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("MustChangePasswordAtLogin"))
            End Get
        End Property
        Public ReadOnly Property AccessLevelID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("AccessLevelID"))
            End Get
        End Property
        Public ReadOnly Property IsAdmin() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("IsAdmin"))
            End Get
        End Property
        Public ReadOnly Property PractitionerQualifications1() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PractitionerQualifications1"))
            End Get
        End Property
        Public ReadOnly Property PractitionerQualifications2() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PractitionerQualifications2"))
            End Get
        End Property
        ''' <summary>
        ''' Operands like this one can be combined with a value into a CriteriaOperator to filter
        ''' users, for example enabled users only.
        ''' </summary>
        Public ReadOnly Property UserEnabled() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserEnabled"))
            End Get
        End Property
        Public ReadOnly Property UserABN() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserABN"))
            End Get
        End Property
        ''' <summary>
        ''' The name strings here must stay in step with the property names above; a renamed
        ''' property needs both updated.
        ''' </summary>
        Public ReadOnly Property UserBankBSB() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserBankBSB"))
            End Get
        End Property
        Public ReadOnly Property UserBankBranch() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserBankBranch"))
            End Get
        End Property
        Public ReadOnly Property UserBankAccountNumber() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserBankAccountNumber"))
            End Get
        End Property
        Public ReadOnly Property UserBankAccountName() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserBankAccountName"))
            End Get
        End Property
        Public ReadOnly Property UserUseBusinessBankingDetails() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserUseBusinessBankingDetails"))
            End Get
        End Property
        Public ReadOnly Property UserUseBusinessABN() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserUseBusinessABN"))
            End Get
        End Property
        Public ReadOnly Property UserArgusEmailAddress() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserArgusEmailAddress"))
            End Get
        End Property
        Public ReadOnly Property UserReferralNetAccount() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserReferralNetAccount"))
            End Get
        End Property
        ''' <summary>
        ''' Names the 100-character column declared by WindowsUserLogon above.
        ''' </summary>
        Public ReadOnly Property WindowsUserLogon() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("WindowsUserLogon"))
            End Get
        End Property
        Public ReadOnly Property UserReferralNetAccountPassword() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserReferralNetAccountPassword"))
            End Get
        End Property
        Public ReadOnly Property UserMedicalObjectsID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserMedicalObjectsID"))
            End Get
        End Property
        Public ReadOnly Property UserArgusPassword() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserArgusPassword"))
            End Get
        End Property


        ''' <summary>
        ''' Operands from here on follow the newer properties, which were declared without the f
        ''' prefix on their fields.
        ''' </summary>
        Public ReadOnly Property UserSMSTemplate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserSMSTemplate"))
            End Get
        End Property

        Public ReadOnly Property UserEmailTemplate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserEmailTemplate"))
            End Get
        End Property

        ''' <summary>
        ''' Matches the property name's lower-case first letter exactly, since the path is compared
        ''' by name.
        ''' </summary>
        Public ReadOnly Property iCalID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("iCalID"))
            End Get
        End Property
        Public ReadOnly Property GoogleLogin() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("GoogleLogin"))
            End Get
        End Property
        ''' <summary>
        ''' Compares the encrypted stored text, as with UserPassword.
        ''' </summary>
        Public ReadOnly Property GooglePwd() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("GooglePwd"))
            End Get
        End Property
        Public ReadOnly Property GCalId() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("GCalId"))
            End Get
        End Property
        Public ReadOnly Property LastGoogleSyncTime() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("LastGoogleSyncTime"))
            End Get
        End Property
        Public ReadOnly Property LastGoogleEventTime() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("LastGoogleEventTime"))
            End Get
        End Property
        Public ReadOnly Property GoogleSyncEnabled() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("GoogleSyncEnabled"))
            End Get
        End Property
        Public ReadOnly Property GSyncDaysPrev() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("GSyncDaysPrev"))
            End Get
        End Property
        Public ReadOnly Property GSyncDaysFwd() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("GSyncDaysFwd"))
            End Get
        End Property
        ''' <summary>
        ''' Names the collection end of the association, for use in criteria such as aggregates over
        ''' a user's permissions.
        ''' </summary>
        Public ReadOnly Property UserPermissions() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserPermissions"))
            End Get
        End Property
        Public ReadOnly Property IsAllowSendEmailOnAppointmentChanges() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("IsAllowSendEmailOnAppointmentChanges"))
            End Get
        End Property
        ''' <summary>
        ''' Names UserFirstLastName, which is marked NonPersistent and therefore has no column of
        ''' its own.
        ''' </summary>
        Public ReadOnly Property UserFirstLastName() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserFirstLastName"))
            End Get
        End Property
        ''' <summary>
        ''' Follows the same pattern as the other operands, naming the SendDailyTaskList property.
        ''' </summary>
        Public ReadOnly Property SendDailyTaskList() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SendDailyTaskList"))
            End Get
        End Property
    End Class
End Class


End Namespace
