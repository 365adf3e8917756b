' Typed ADO.NET DataSet holding one Users table of 33 columns, with nested typed table, row and
' event-argument classes. The table constructor builds the columns with their captions, string
' length limits and defaults. It makes UserID the primary key and caches each column in a field
' that every UsersRow property reads and writes through. InitVars re-reads the table and column
' fields by name after cloning or after a table or relation is removed. Row changes are reported
' by the base DataTable first and then re-raised as typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Users table, filled and saved by the UsersDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class UsersDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference returned by Users; refreshed by InitVars, and Nothing once the Users table
    ''' has been removed and InitVars has run.
    ''' </summary>
    Private tableUsers As UsersDataTable

    ''' <summary>
    ''' Content visibility lets a designer serialize the table's contents rather than treat the
    ''' property as a plain reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Users() As UsersDataTable
        Get
            Return Me.tableUsers
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the table setup so it is registered as one initialization
        ' batch.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As UsersDataSet = CType(MyBase.Clone, UsersDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Looks the table up by the name Users. If no table has that name, the field becomes
        ' Nothing, the column fields are not refreshed, and UsersRow objects still hold the old
        ' table.
        Me.tableUsers = CType(Me.Tables("Users"), UsersDataTable)
        If (Not (Me.tableUsers) Is Nothing) Then
            Me.tableUsers.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Removal of any table or relation, not just Users, triggers the rebind; additions never
        ' do, so a replacement table added after a removal stays unseen until InitVars runs again.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' Names the DataSet and its XML namespace, then creates and registers the one table, whose
        ' constructor has already built all its columns.
        Me.DataSetName = "UsersDataSet"
        Me.Namespace = "http://www.tempuri.org/Users"
        Me.tableUsers = New UsersDataTable()
        Me.Tables.Add(Me.tableUsers)
    End Sub

    ''' <summary>
    ''' Handler signature for the four typed Users row events: the sender is the table, and the
    ''' argument wraps the typed row and its DataRowAction.
    ''' </summary>
    Public Delegate Sub UsersRowChangeEventHandler(ByVal sender As Object, ByVal e As UsersRowChangeEvent)

    ''' <summary>
    ''' Typed table. Its 33 cached column fields are the shared state that every UsersRow accessor,
    ''' the column properties and FindByUserID depend on.
    ''' </summary>
    <Serializable()> Public Class UsersDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Each field is assigned in InitClass when its column is created, and again by name in
        ''' InitVars after cloning; the two lists must stay in step when a column is added, renamed
        ''' or removed.
        ''' </summary>
        Private columnUserID As DataColumn
        Private columnUserDateCreated As DataColumn
        Private columnMustChangePasswordAtLogin As DataColumn
        Private columnIsAdmin As DataColumn
        Private columnUserPassword As DataColumn
        Private columnUserEnabled As DataColumn
        Private columnUserFirstname As DataColumn
        Private columnUserLastName As DataColumn
        Private columnLastLoggedOn As DataColumn
        Private columnUsersTimestamp As DataColumn
        Private columnUserDateOfBirth As DataColumn
        Private columnDefaultA4Printer As DataColumn
        Private columnDefaultLabelPrinter As DataColumn
        Private columnUserEmailAddress As DataColumn
        Private columnPractitionerQualifications1 As DataColumn
        Private columnPractitionerQualifications2 As DataColumn
        Private columnUserABN As DataColumn
        Private columnUserBankBSB As DataColumn
        Private columnUserBankBranch As DataColumn
        Private columnUserBankAccountNumber As DataColumn
        Private columnUserBankAccountName As DataColumn
        Private columnUserUseBusinessABN As DataColumn
        Private columnUserUseBusinessBankingDetails As DataColumn
        Private columnUserArgusEmailAddress As DataColumn
        Private columnUserReferralNetAccount As DataColumn
        Private columnWindowsUserLogon As DataColumn
        Private columnUserReferralNetAccountPassword As DataColumn
        Private columnUserArgusPassword As DataColumn
        Private columnUserSMSTemplate As DataColumn
        Private columnUserEmailTemplate As DataColumn
        Private columnAccessLevelID As DataColumn
        Private columnUserTitleGUID As DataColumn
        Private columnUserFullName As DataColumn

        ''' <summary>
        ''' These mirror the base RowChanged, RowChanging, RowDeleted and RowDeleting events and are
        ''' raised just after them by the overrides below.
        ''' </summary>
        Public Event UsersRowChanged As UsersRowChangeEventHandler
        Public Event UsersRowChanging As UsersRowChangeEventHandler
        Public Event UsersRowDeleted As UsersRowChangeEventHandler
        Public Event UsersRowDeleting As UsersRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Users"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted but not yet accepted, so it can be
                ' larger than the number of live users.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As UsersRow
            Get
                ' The index is into Rows; an index outside 0 to Count - 1 throws, and a Deleted
                ' row at a valid index can be returned but not read.
                Return CType(Me.Rows(index), UsersRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields the rows as Object; each one is a UsersRow because NewRowFromBuilder builds
            ' every row of this table.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As UsersDataTable = CType(MyBase.Clone, UsersDataTable)
            ' The base Clone copies only the schema, no rows; InitVars then binds all 33 column
            ' fields of the copy to its own columns by name.
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Lets the base Clone create a UsersDataTable instead of a plain DataTable, so the
            ' cast in Clone holds.
            Return New UsersDataTable()
        End Function

        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                ' Each column property returns the cached field, so after a schema change it is
                ' only current once InitVars has run; it is the same column object the UsersRow
                ' accessors use.
                Return Me.columnUserID
            End Get
        End Property

        Public ReadOnly Property UserDateCreatedColumn() As DataColumn
            Get
                Return Me.columnUserDateCreated
            End Get
        End Property

        Public ReadOnly Property MustChangePasswordAtLoginColumn() As DataColumn
            Get
                Return Me.columnMustChangePasswordAtLogin
            End Get
        End Property

        Public ReadOnly Property IsAdminColumn() As DataColumn
            Get
                Return Me.columnIsAdmin
            End Get
        End Property

        Public ReadOnly Property UserPasswordColumn() As DataColumn
            Get
                Return Me.columnUserPassword
            End Get
        End Property

        Public ReadOnly Property UserEnabledColumn() As DataColumn
            Get
                Return Me.columnUserEnabled
            End Get
        End Property

        Public ReadOnly Property UserFirstnameColumn() As DataColumn
            Get
                Return Me.columnUserFirstname
            End Get
        End Property

        Public ReadOnly Property UserLastNameColumn() As DataColumn
            Get
                Return Me.columnUserLastName
            End Get
        End Property

        Public ReadOnly Property LastLoggedOnColumn() As DataColumn
            Get
                Return Me.columnLastLoggedOn
            End Get
        End Property

        Public ReadOnly Property UsersTimestampColumn() As DataColumn
            Get
                Return Me.columnUsersTimestamp
            End Get
        End Property

        Public ReadOnly Property UserDateOfBirthColumn() As DataColumn
            Get
                Return Me.columnUserDateOfBirth
            End Get
        End Property

        Public ReadOnly Property DefaultA4PrinterColumn() As DataColumn
            Get
                Return Me.columnDefaultA4Printer
            End Get
        End Property

        Public ReadOnly Property DefaultLabelPrinterColumn() As DataColumn
            Get
                Return Me.columnDefaultLabelPrinter
            End Get
        End Property

        Public ReadOnly Property UserEmailAddressColumn() As DataColumn
            Get
                Return Me.columnUserEmailAddress
            End Get
        End Property

        Public ReadOnly Property PractitionerQualifications1Column() As DataColumn
            Get
                Return Me.columnPractitionerQualifications1
            End Get
        End Property

        Public ReadOnly Property PractitionerQualifications2Column() As DataColumn
            Get
                Return Me.columnPractitionerQualifications2
            End Get
        End Property

        Public ReadOnly Property UserABNColumn() As DataColumn
            Get
                Return Me.columnUserABN
            End Get
        End Property

        Public ReadOnly Property UserBankBSBColumn() As DataColumn
            Get
                Return Me.columnUserBankBSB
            End Get
        End Property

        Public ReadOnly Property UserBankBranchColumn() As DataColumn
            Get
                Return Me.columnUserBankBranch
            End Get
        End Property

        Public ReadOnly Property UserBankAccountNumberColumn() As DataColumn
            Get
                Return Me.columnUserBankAccountNumber
            End Get
        End Property

        Public ReadOnly Property UserBankAccountNameColumn() As DataColumn
            Get
                Return Me.columnUserBankAccountName
            End Get
        End Property

        Public ReadOnly Property UserUseBusinessABNColumn() As DataColumn
            Get
                Return Me.columnUserUseBusinessABN
            End Get
        End Property

        Public ReadOnly Property UserUseBusinessBankingDetailsColumn() As DataColumn
            Get
                Return Me.columnUserUseBusinessBankingDetails
            End Get
        End Property

        Public ReadOnly Property UserArgusEmailAddressColumn() As DataColumn
            Get
                Return Me.columnUserArgusEmailAddress
            End Get
        End Property

        Public ReadOnly Property UserReferralNetAccountColumn() As DataColumn
            Get
                Return Me.columnUserReferralNetAccount
            End Get
        End Property

        Public ReadOnly Property WindowsUserLogonColumn() As DataColumn
            Get
                Return Me.columnWindowsUserLogon
            End Get
        End Property

        Public ReadOnly Property UserReferralNetAccountPasswordColumn() As DataColumn
            Get
                Return Me.columnUserReferralNetAccountPassword
            End Get
        End Property

        Public ReadOnly Property UserArgusPasswordColumn() As DataColumn
            Get
                Return Me.columnUserArgusPassword
            End Get
        End Property

        Public ReadOnly Property UserSMSTemplateColumn() As DataColumn
            Get
                Return Me.columnUserSMSTemplate
            End Get
        End Property

        Public ReadOnly Property UserEmailTemplateColumn() As DataColumn
            Get
                Return Me.columnUserEmailTemplate
            End Get
        End Property

        Public ReadOnly Property AccessLevelIDColumn() As DataColumn
            Get
                Return Me.columnAccessLevelID
            End Get
        End Property

        Public ReadOnly Property UserTitleGUIDColumn() As DataColumn
            Get
                ' No DataRelation in this DataSet links this column to any other table.
                Return Me.columnUserTitleGUID
            End Get
        End Property

        Public ReadOnly Property UserFullNameColumn() As DataColumn
            Get
                Return Me.columnUserFullName
            End Get
        End Property

        Public Overloads Sub AddUsersRow(ByVal row As UsersRow)
            ' UserID has no auto-increment and no default, so callers must assign it before
            ' adding. A row whose UserID is still DBNull is refused because the column disallows
            ' null, and a UserID already in the table raises a ConstraintException.
            Me.Rows.Add(row)
        End Sub

        Public Function NewUsersRow() As UsersRow
            ' A new row holds zero-length strings in UserFirstname and UserLastName and the column
            ' default in UserTitleGUID. Every other column, UserID included, is DBNull, so most
            ' getters throw until the row is filled in.
            Return CType(Me.NewRow(), UsersRow)
        End Function

        Public Sub RemoveUsersRow(ByVal row As UsersRow)
            ' Rows.Remove drops the row without leaving it in the Deleted state, so no deletion
            ' remains pending; calling Delete on the row keeps it marked Deleted.
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByUserID(ByVal userID As Integer) As UsersRow
            ' Uses the UserID primary key and returns Nothing when no row matches; for example
            ' FindByUserID(7) on a table holding only UserIDs 1 and 2 returns Nothing.
            Return CType(Me.Rows.Find(New Object() {userID}), UsersRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row the table creates, from NewRow or from loading data, is built here, which
            ' the casts in Item, NewUsersRow, FindByUserID and the event overrides rely on.
            Return New UsersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Reports the row type so row arrays allocated by the base class are typed UsersRow.
            Return GetType(UsersRow)
        End Function

        Friend Sub InitVars()
            ' Names must match those given in InitClass; a name not found leaves that field
            ' Nothing, and the matching UsersRow property then fails on every call.
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnUserDateCreated = MyBase.Columns("UserDateCreated")
            Me.columnMustChangePasswordAtLogin = MyBase.Columns("MustChangePasswordAtLogin")
            Me.columnIsAdmin = MyBase.Columns("IsAdmin")
            Me.columnUserPassword = MyBase.Columns("UserPassword")
            Me.columnUserEnabled = MyBase.Columns("UserEnabled")
            Me.columnUserFirstname = MyBase.Columns("UserFirstname")
            Me.columnUserLastName = MyBase.Columns("UserLastName")
            Me.columnLastLoggedOn = MyBase.Columns("LastLoggedOn")
            Me.columnUsersTimestamp = MyBase.Columns("UsersTimestamp")
            Me.columnUserDateOfBirth = MyBase.Columns("UserDateOfBirth")
            Me.columnDefaultA4Printer = MyBase.Columns("DefaultA4Printer")
            Me.columnDefaultLabelPrinter = MyBase.Columns("DefaultLabelPrinter")
            Me.columnUserEmailAddress = MyBase.Columns("UserEmailAddress")
            Me.columnPractitionerQualifications1 = MyBase.Columns("PractitionerQualifications1")
            Me.columnPractitionerQualifications2 = MyBase.Columns("PractitionerQualifications2")
            Me.columnUserABN = MyBase.Columns("UserABN")
            Me.columnUserBankBSB = MyBase.Columns("UserBankBSB")
            Me.columnUserBankBranch = MyBase.Columns("UserBankBranch")
            Me.columnUserBankAccountNumber = MyBase.Columns("UserBankAccountNumber")
            Me.columnUserBankAccountName = MyBase.Columns("UserBankAccountName")
            Me.columnUserUseBusinessABN = MyBase.Columns("UserUseBusinessABN")
            Me.columnUserUseBusinessBankingDetails = MyBase.Columns("UserUseBusinessBankingDetails")
            Me.columnUserArgusEmailAddress = MyBase.Columns("UserArgusEmailAddress")
            Me.columnUserReferralNetAccount = MyBase.Columns("UserReferralNetAccount")
            Me.columnWindowsUserLogon = MyBase.Columns("WindowsUserLogon")
            Me.columnUserReferralNetAccountPassword = MyBase.Columns("UserReferralNetAccountPassword")
            Me.columnUserArgusPassword = MyBase.Columns("UserArgusPassword")
            Me.columnUserSMSTemplate = MyBase.Columns("UserSMSTemplate")
            Me.columnUserEmailTemplate = MyBase.Columns("UserEmailTemplate")
            Me.columnAccessLevelID = MyBase.Columns("AccessLevelID")
            Me.columnUserTitleGUID = MyBase.Columns("UserTitleGUID")
            Me.columnUserFullName = MyBase.Columns("UserFullName")
        End Sub

        Private Sub InitClass()
            ' UserID is required and unique and becomes the primary key at the end of this method.
            ' Unlike TemplateID in the templates table it gets no generated value, so every row's
            ' UserID comes from the caller or the loaded data.
            Me.columnUserID = New DataColumn("UserID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnUserID.AllowDBNull = False
            Me.columnUserID.Unique = True
            Me.columnUserID.Caption = "User ID"
            Me.Columns.Add(Me.columnUserID)
            ' The date columns carry no default, so on a new row UserDateCreated, LastLoggedOn,
            ' UsersTimestamp and UserDateOfBirth are DBNull and their getters throw until
            ' assigned.
            Me.columnUserDateCreated = New DataColumn("UserDateCreated", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnUserDateCreated.Caption = "User Date Created"
            Me.Columns.Add(Me.columnUserDateCreated)
            ' The Boolean flags have no DefaultValue, so a new user's MustChangePasswordAtLogin,
            ' IsAdmin and UserEnabled are DBNull rather than False, and their getters throw
            ' StrongTypingException until each is set.
            Me.columnMustChangePasswordAtLogin = New DataColumn("MustChangePasswordAtLogin", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnMustChangePasswordAtLogin.Caption = "Must Change Password At Login"
            Me.Columns.Add(Me.columnMustChangePasswordAtLogin)
            Me.columnIsAdmin = New DataColumn("IsAdmin", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsAdmin.Caption = "Is Admin"
            Me.Columns.Add(Me.columnIsAdmin)
            Me.columnUserPassword = New DataColumn("UserPassword", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserPassword.Caption = "User Password"
            ' MaxLength is checked on assignment: a 50-character UserPassword is accepted and a
            ' 51-character one throws.
            Me.columnUserPassword.MaxLength = 50
            Me.Columns.Add(Me.columnUserPassword)
            Me.columnUserEnabled = New DataColumn("UserEnabled", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnUserEnabled.Caption = "User Enabled"
            Me.Columns.Add(Me.columnUserEnabled)
            Me.columnUserFirstname = New DataColumn("UserFirstname", GetType(System.String), Nothing, MappingType.Element)
            ' With this default a new row holds a zero-length first name rather than DBNull, so
            ' IsUserFirstnameNull is False on a fresh row and the getter does not throw.
            Me.columnUserFirstname.DefaultValue = ""
            Me.columnUserFirstname.Caption = "User Firstname"
            ' Both name columns are capped at 40 characters, shorter than the 50 used by most
            ' other text columns in this table.
            Me.columnUserFirstname.MaxLength = 40
            Me.Columns.Add(Me.columnUserFirstname)
            Me.columnUserLastName = New DataColumn("UserLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserLastName.DefaultValue = ""
            Me.columnUserLastName.Caption = "User Last Name"
            Me.columnUserLastName.MaxLength = 40
            Me.Columns.Add(Me.columnUserLastName)
            Me.columnLastLoggedOn = New DataColumn("LastLoggedOn", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnLastLoggedOn.Caption = "Last Logged On"
            Me.Columns.Add(Me.columnLastLoggedOn)
            Me.columnUsersTimestamp = New DataColumn("UsersTimestamp", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnUsersTimestamp.Caption = "Users Timestamp"
            Me.Columns.Add(Me.columnUsersTimestamp)
            Me.columnUserDateOfBirth = New DataColumn("UserDateOfBirth", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnUserDateOfBirth.Caption = "User Date Of Birth"
            Me.Columns.Add(Me.columnUserDateOfBirth)
            Me.columnDefaultA4Printer = New DataColumn("DefaultA4Printer", GetType(System.String), Nothing, MappingType.Element)
            Me.columnDefaultA4Printer.Caption = "Default A4 Printer"
            Me.columnDefaultA4Printer.MaxLength = 50
            Me.Columns.Add(Me.columnDefaultA4Printer)
            Me.columnDefaultLabelPrinter = New DataColumn("DefaultLabelPrinter", GetType(System.String), Nothing, MappingType.Element)
            Me.columnDefaultLabelPrinter.Caption = "Default Label Printer"
            Me.columnDefaultLabelPrinter.MaxLength = 50
            Me.Columns.Add(Me.columnDefaultLabelPrinter)
            Me.columnUserEmailAddress = New DataColumn("UserEmailAddress", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserEmailAddress.Caption = "User Email Address"
            Me.columnUserEmailAddress.MaxLength = 50
            Me.Columns.Add(Me.columnUserEmailAddress)
            Me.columnPractitionerQualifications1 = New DataColumn("PractitionerQualifications1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPractitionerQualifications1.Caption = "Practitioner Qualifications1"
            Me.columnPractitionerQualifications1.MaxLength = 50
            Me.Columns.Add(Me.columnPractitionerQualifications1)
            Me.columnPractitionerQualifications2 = New DataColumn("PractitionerQualifications2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPractitionerQualifications2.Caption = "Practitioner Qualifications2"
            Me.columnPractitionerQualifications2.MaxLength = 50
            Me.Columns.Add(Me.columnPractitionerQualifications2)
            Me.columnUserABN = New DataColumn("UserABN", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserABN.Caption = "User ABN"
            Me.columnUserABN.MaxLength = 50
            Me.Columns.Add(Me.columnUserABN)
            Me.columnUserBankBSB = New DataColumn("UserBankBSB", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserBankBSB.Caption = "User Bank BSB"
            ' UserBankBSB has the smallest limit in the table: a 10-character value is accepted
            ' and an 11-character one throws.
            Me.columnUserBankBSB.MaxLength = 10
            Me.Columns.Add(Me.columnUserBankBSB)
            Me.columnUserBankBranch = New DataColumn("UserBankBranch", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserBankBranch.Caption = "User Bank Branch"
            Me.columnUserBankBranch.MaxLength = 50
            Me.Columns.Add(Me.columnUserBankBranch)
            Me.columnUserBankAccountNumber = New DataColumn("UserBankAccountNumber", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserBankAccountNumber.Caption = "User Bank Account Number"
            Me.columnUserBankAccountNumber.MaxLength = 50
            Me.Columns.Add(Me.columnUserBankAccountNumber)
            Me.columnUserBankAccountName = New DataColumn("UserBankAccountName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserBankAccountName.Caption = "User Bank Account Name"
            Me.columnUserBankAccountName.MaxLength = 50
            Me.Columns.Add(Me.columnUserBankAccountName)
            ' UserUseBusinessABN and UserUseBusinessBankingDetails are nullable Booleans with no
            ' default, like the other flags, so each reads as DBNull on a new row.
            Me.columnUserUseBusinessABN = New DataColumn("UserUseBusinessABN", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnUserUseBusinessABN.Caption = "User Use Business ABN"
            Me.Columns.Add(Me.columnUserUseBusinessABN)
            Me.columnUserUseBusinessBankingDetails = New DataColumn("UserUseBusinessBankingDetails", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnUserUseBusinessBankingDetails.Caption = "User Use Business Banking Details"
            Me.Columns.Add(Me.columnUserUseBusinessBankingDetails)
            Me.columnUserArgusEmailAddress = New DataColumn("UserArgusEmailAddress", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserArgusEmailAddress.Caption = "User Argus Email Address"
            Me.columnUserArgusEmailAddress.MaxLength = 50
            Me.Columns.Add(Me.columnUserArgusEmailAddress)
            Me.columnUserReferralNetAccount = New DataColumn("UserReferralNetAccount", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserReferralNetAccount.Caption = "User Referral Net Account"
            Me.columnUserReferralNetAccount.MaxLength = 50
            Me.Columns.Add(Me.columnUserReferralNetAccount)
            Me.columnWindowsUserLogon = New DataColumn("WindowsUserLogon", GetType(System.String), Nothing, MappingType.Element)
            Me.columnWindowsUserLogon.Caption = "Windows User Logon"
            ' WindowsUserLogon allows 100 characters, twice the limit of most other text columns
            ' here.
            Me.columnWindowsUserLogon.MaxLength = 100
            Me.Columns.Add(Me.columnWindowsUserLogon)
            Me.columnUserReferralNetAccountPassword = New DataColumn("UserReferralNetAccountPassword", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserReferralNetAccountPassword.Caption = "User Referral Net Account Password"
            Me.columnUserReferralNetAccountPassword.MaxLength = 50
            Me.Columns.Add(Me.columnUserReferralNetAccountPassword)
            Me.columnUserArgusPassword = New DataColumn("UserArgusPassword", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserArgusPassword.Caption = "User Argus Password"
            Me.columnUserArgusPassword.MaxLength = 50
            Me.Columns.Add(Me.columnUserArgusPassword)
            ' UserSMSTemplate, UserEmailTemplate and AccessLevelID are Integer columns without
            ' defaults; reading any of them on a new row throws StrongTypingException until it is
            ' assigned.
            Me.columnUserSMSTemplate = New DataColumn("UserSMSTemplate", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnUserSMSTemplate.Caption = "User SMS Template"
            Me.Columns.Add(Me.columnUserSMSTemplate)
            Me.columnUserEmailTemplate = New DataColumn("UserEmailTemplate", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnUserEmailTemplate.Caption = "User Email Template"
            Me.Columns.Add(Me.columnUserEmailTemplate)
            Me.columnAccessLevelID = New DataColumn("AccessLevelID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnAccessLevelID.Caption = "Access Level ID"
            Me.Columns.Add(Me.columnAccessLevelID)
            Me.columnUserTitleGUID = New DataColumn("UserTitleGUID", GetType(System.Guid), Nothing, MappingType.Element)
            ' Because of this default, a new row's UserTitleGUID is not DBNull, so
            ' IsUserTitleGUIDNull is False until SetUserTitleGUIDNull is called.
            Me.columnUserTitleGUID.DefaultValue = System.Guid.Empty
            Me.columnUserTitleGUID.Caption = "User Title GUID"
            Me.Columns.Add(Me.columnUserTitleGUID)
            ' UserFullName is a plain stored column with no Expression and no MaxLength, so it
            ' does not follow changes to the first or last name and any length is accepted here.
            Me.columnUserFullName = New DataColumn("UserFullName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserFullName.Caption = "User Full Name"
            Me.Columns.Add(Me.columnUserFullName)
            ' The primary key is what Rows.Find and therefore FindByUserID rely on; it also adds a
            ' unique constraint on UserID.
            Me.PrimaryKey = New DataColumn() {Me.columnUserID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so untyped RowChanged handlers see the change before
            ' UsersRowChanged handlers; the cast assumes e.Row is a UsersRow.
            MyBase.OnRowChanged(e)
            RaiseEvent UsersRowChanged(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Raised before the change is committed; an exception thrown by a handler of either
            ' changing event stops the change.
            MyBase.OnRowChanging(e)
            RaiseEvent UsersRowChanging(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' When Deleted fires, the row is in the Deleted state and its current values can no
            ' longer be read.
            MyBase.OnRowDeleted(e)
            RaiseEvent UsersRowDeleted(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Deleting fires while the row still holds its values, so handlers that need them must
            ' read them here.
            MyBase.OnRowDeleting(e)
            RaiseEvent UsersRowDeleting(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row. Every property reads or writes through the owning table's cached column fields.
    ''' Each nullable column has a getter that turns a DBNull cast failure into
    ''' StrongTypingException, an IsNull test that never throws, and a SetNull writer.
    ''' </summary>
    Public Class UsersRow
        Inherits DataRow
        Private tableUsers As UsersDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cast relies on the row being built by a UsersDataTable through
            ' NewRowFromBuilder; the cached table supplies the column on every property call
            ' below.
            Me.tableUsers = CType(Me.Table, UsersDataTable)
        End Sub

        Public Property UserID() As Integer
            Get
                ' No StrongTypingException wrapper here: reading a new row whose UserID has not
                ' been set gives a plain InvalidCastException.
                Return CType(Me(Me.tableUsers.UserIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                ' On a row already in the table, assigning a UserID that another row holds is
                ' rejected by the unique constraint of the primary key.
                Me(Me.tableUsers.UserIDColumn) = value
            End Set
        End Property

        Public Function IsUserIDNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserIDColumn)
        End Function

        Public Property UserDateCreated() As Date
            Get
                Try
                    ' A DBNull date makes the cast throw InvalidCastException, which is rethrown
                    ' as StrongTypingException with the original kept as the inner exception.
                    Return CType(Me(Me.tableUsers.UserDateCreatedColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserDateCreated because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableUsers.UserDateCreatedColumn) = value
            End Set
        End Property

        Public Function IsUserDateCreatedNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserDateCreatedColumn)
        End Function

        Public Sub SetUserDateCreatedNull()
            ' System.Convert.DBNull is DBNull.Value; once assigned, IsUserDateCreatedNull returns
            ' True and the getter throws until a date is set again.
            Me(Me.tableUsers.UserDateCreatedColumn) = System.Convert.DBNull
        End Sub

        Public Property MustChangePasswordAtLogin() As Boolean
            Get
                Try
                    ' A new row's flag is DBNull, so reading this before assigning it throws
                    ' StrongTypingException rather than returning False.
                    Return CType(Me(Me.tableUsers.MustChangePasswordAtLoginColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MustChangePasswordAtLogin because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableUsers.MustChangePasswordAtLoginColumn) = value
            End Set
        End Property

        Public Function IsMustChangePasswordAtLoginNull() As Boolean
            Return Me.IsNull(Me.tableUsers.MustChangePasswordAtLoginColumn)
        End Function

        Public Sub SetMustChangePasswordAtLoginNull()
            Me(Me.tableUsers.MustChangePasswordAtLoginColumn) = System.Convert.DBNull
        End Sub

        Public Property IsAdmin() As Boolean
            Get
                Try
                    ' IsAdmin has no default; test IsIsAdminNull before reading on rows where it
                    ' may not have been set.
                    Return CType(Me(Me.tableUsers.IsAdminColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value IsAdmin because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableUsers.IsAdminColumn) = value
            End Set
        End Property

        Public Function IsIsAdminNull() As Boolean
            Return Me.IsNull(Me.tableUsers.IsAdminColumn)
        End Function

        Public Sub SetIsAdminNull()
            Me(Me.tableUsers.IsAdminColumn) = System.Convert.DBNull
        End Sub

        Public Property UserPassword() As String
            Get
                Try
                    ' A new row's UserPassword is DBNull, so this throws until the column is
                    ' assigned or loaded.
                    Return CType(Me(Me.tableUsers.UserPasswordColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserPassword because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Values longer than 50 characters are refused by the column's MaxLength before
                ' anything is stored.
                Me(Me.tableUsers.UserPasswordColumn) = value
            End Set
        End Property

        Public Function IsUserPasswordNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserPasswordColumn)
        End Function

        Public Sub SetUserPasswordNull()
            Me(Me.tableUsers.UserPasswordColumn) = System.Convert.DBNull
        End Sub

        Public Property UserEnabled() As Boolean
            Get
                Try
                    ' UserEnabled is DBNull on a new row, so this getter throws until a value is
                    ' assigned.
                    Return CType(Me(Me.tableUsers.UserEnabledColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserEnabled because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableUsers.UserEnabledColumn) = value
            End Set
        End Property

        Public Function IsUserEnabledNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserEnabledColumn)
        End Function

        Public Sub SetUserEnabledNull()
            Me(Me.tableUsers.UserEnabledColumn) = System.Convert.DBNull
        End Sub

        Public Property UserFirstname() As String
            Get
                Try
                    ' Rows from NewUsersRow read as a zero-length string here instead of throwing,
                    ' because of the column default; only SetUserFirstnameNull or a loaded DBNull
                    ' makes this throw.
                    Return CType(Me(Me.tableUsers.UserFirstnameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserFirstname because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserFirstnameColumn) = value
            End Set
        End Property

        Public Function IsUserFirstnameNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserFirstnameColumn)
        End Function

        Public Sub SetUserFirstnameNull()
            Me(Me.tableUsers.UserFirstnameColumn) = System.Convert.DBNull
        End Sub

        Public Property UserLastName() As String
            Get
                Try
                    ' Last names also default to a zero-length string on new rows, mirroring
                    ' UserFirstname, and are capped at 40 characters.
                    Return CType(Me(Me.tableUsers.UserLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserLastNameColumn) = value
            End Set
        End Property

        Public Function IsUserLastNameNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserLastNameColumn)
        End Function

        Public Sub SetUserLastNameNull()
            Me(Me.tableUsers.UserLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastLoggedOn() As Date
            Get
                Try
                    ' LastLoggedOn is DBNull on a new user until first assigned, so reading it
                    ' first throws StrongTypingException; check IsLastLoggedOnNull.
                    Return CType(Me(Me.tableUsers.LastLoggedOnColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastLoggedOn because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableUsers.LastLoggedOnColumn) = value
            End Set
        End Property

        Public Function IsLastLoggedOnNull() As Boolean
            Return Me.IsNull(Me.tableUsers.LastLoggedOnColumn)
        End Function

        Public Sub SetLastLoggedOnNull()
            Me(Me.tableUsers.LastLoggedOnColumn) = System.Convert.DBNull
        End Sub

        Public Property UsersTimestamp() As Date
            Get
                Try
                    ' UsersTimestamp is an ordinary nullable DateTime column; nothing in this
                    ' class sets it automatically.
                    Return CType(Me(Me.tableUsers.UsersTimestampColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UsersTimestamp because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableUsers.UsersTimestampColumn) = value
            End Set
        End Property

        Public Function IsUsersTimestampNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UsersTimestampColumn)
        End Function

        Public Sub SetUsersTimestampNull()
            Me(Me.tableUsers.UsersTimestampColumn) = System.Convert.DBNull
        End Sub

        Public Property UserDateOfBirth() As Date
            Get
                Try
                    ' The same DBNull rule applies: use IsUserDateOfBirthNull before reading on
                    ' rows where the date may be missing.
                    Return CType(Me(Me.tableUsers.UserDateOfBirthColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserDateOfBirth because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableUsers.UserDateOfBirthColumn) = value
            End Set
        End Property

        Public Function IsUserDateOfBirthNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserDateOfBirthColumn)
        End Function

        Public Sub SetUserDateOfBirthNull()
            Me(Me.tableUsers.UserDateOfBirthColumn) = System.Convert.DBNull
        End Sub

        Public Property DefaultA4Printer() As String
            Get
                Try
                    ' Both printer columns are nullable strings capped at 50 characters, checked
                    ' when the setter runs.
                    Return CType(Me(Me.tableUsers.DefaultA4PrinterColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DefaultA4Printer because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.DefaultA4PrinterColumn) = value
            End Set
        End Property

        Public Function IsDefaultA4PrinterNull() As Boolean
            Return Me.IsNull(Me.tableUsers.DefaultA4PrinterColumn)
        End Function

        Public Sub SetDefaultA4PrinterNull()
            Me(Me.tableUsers.DefaultA4PrinterColumn) = System.Convert.DBNull
        End Sub

        Public Property DefaultLabelPrinter() As String
            Get
                Try
                    ' DefaultLabelPrinter is DBNull on new rows, so this throws until it is set.
                    Return CType(Me(Me.tableUsers.DefaultLabelPrinterColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DefaultLabelPrinter because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.DefaultLabelPrinterColumn) = value
            End Set
        End Property

        Public Function IsDefaultLabelPrinterNull() As Boolean
            Return Me.IsNull(Me.tableUsers.DefaultLabelPrinterColumn)
        End Function

        Public Sub SetDefaultLabelPrinterNull()
            Me(Me.tableUsers.DefaultLabelPrinterColumn) = System.Convert.DBNull
        End Sub

        Public Property UserEmailAddress() As String
            Get
                Try
                    ' UserEmailAddress is DBNull until set, and values over 50 characters are
                    ' refused on assignment.
                    Return CType(Me(Me.tableUsers.UserEmailAddressColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserEmailAddress because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserEmailAddressColumn) = value
            End Set
        End Property

        Public Function IsUserEmailAddressNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserEmailAddressColumn)
        End Function

        Public Sub SetUserEmailAddressNull()
            Me(Me.tableUsers.UserEmailAddressColumn) = System.Convert.DBNull
        End Sub

        Public Property PractitionerQualifications1() As String
            Get
                Try
                    ' The two qualification columns are independent nullable strings, each capped
                    ' at 50 characters; setting one does not affect the other.
                    Return CType(Me(Me.tableUsers.PractitionerQualifications1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerQualifications1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.PractitionerQualifications1Column) = value
            End Set
        End Property

        Public Function IsPractitionerQualifications1Null() As Boolean
            Return Me.IsNull(Me.tableUsers.PractitionerQualifications1Column)
        End Function

        Public Sub SetPractitionerQualifications1Null()
            Me(Me.tableUsers.PractitionerQualifications1Column) = System.Convert.DBNull
        End Sub

        Public Property PractitionerQualifications2() As String
            Get
                Try
                    ' DBNull here is rethrown as StrongTypingException;
                    ' IsPractitionerQualifications2Null checks first.
                    Return CType(Me(Me.tableUsers.PractitionerQualifications2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerQualifications2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.PractitionerQualifications2Column) = value
            End Set
        End Property

        Public Function IsPractitionerQualifications2Null() As Boolean
            Return Me.IsNull(Me.tableUsers.PractitionerQualifications2Column)
        End Function

        Public Sub SetPractitionerQualifications2Null()
            Me(Me.tableUsers.PractitionerQualifications2Column) = System.Convert.DBNull
        End Sub

        Public Property UserABN() As String
            Get
                Try
                    ' UserABN is a nullable string of up to 50 characters; a new row holds DBNull,
                    ' so this throws until it is set.
                    Return CType(Me(Me.tableUsers.UserABNColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserABN because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserABNColumn) = value
            End Set
        End Property

        Public Function IsUserABNNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserABNColumn)
        End Function

        Public Sub SetUserABNNull()
            Me(Me.tableUsers.UserABNColumn) = System.Convert.DBNull
        End Sub

        Public Property UserBankBSB() As String
            Get
                Try
                    ' Capped at 10 characters on assignment; the getter throws while the value is
                    ' DBNull.
                    Return CType(Me(Me.tableUsers.UserBankBSBColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserBankBSB because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserBankBSBColumn) = value
            End Set
        End Property

        Public Function IsUserBankBSBNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserBankBSBColumn)
        End Function

        Public Sub SetUserBankBSBNull()
            Me(Me.tableUsers.UserBankBSBColumn) = System.Convert.DBNull
        End Sub

        Public Property UserBankBranch() As String
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserBankBranchColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserBankBranch because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserBankBranchColumn) = value
            End Set
        End Property

        Public Function IsUserBankBranchNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserBankBranchColumn)
        End Function

        Public Sub SetUserBankBranchNull()
            Me(Me.tableUsers.UserBankBranchColumn) = System.Convert.DBNull
        End Sub

        Public Property UserBankAccountNumber() As String
            Get
                Try
                    ' The bank account columns are separate nullable strings of up to 50
                    ' characters, and each needs its own IsNull check before reading.
                    Return CType(Me(Me.tableUsers.UserBankAccountNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserBankAccountNumber because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserBankAccountNumberColumn) = value
            End Set
        End Property

        Public Function IsUserBankAccountNumberNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserBankAccountNumberColumn)
        End Function

        Public Sub SetUserBankAccountNumberNull()
            Me(Me.tableUsers.UserBankAccountNumberColumn) = System.Convert.DBNull
        End Sub

        Public Property UserBankAccountName() As String
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserBankAccountNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserBankAccountName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserBankAccountNameColumn) = value
            End Set
        End Property

        Public Function IsUserBankAccountNameNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserBankAccountNameColumn)
        End Function

        Public Sub SetUserBankAccountNameNull()
            Me(Me.tableUsers.UserBankAccountNameColumn) = System.Convert.DBNull
        End Sub

        Public Property UserUseBusinessABN() As Boolean
            Get
                Try
                    ' A nullable Boolean without a default, so this throws StrongTypingException
                    ' on a new row until set.
                    Return CType(Me(Me.tableUsers.UserUseBusinessABNColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserUseBusinessABN because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableUsers.UserUseBusinessABNColumn) = value
            End Set
        End Property

        Public Function IsUserUseBusinessABNNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserUseBusinessABNColumn)
        End Function

        Public Sub SetUserUseBusinessABNNull()
            Me(Me.tableUsers.UserUseBusinessABNColumn) = System.Convert.DBNull
        End Sub

        Public Property UserUseBusinessBankingDetails() As Boolean
            Get
                Try
                    ' Same rule as UserUseBusinessABN: DBNull on a new row, so test
                    ' IsUserUseBusinessBankingDetailsNull before reading.
                    Return CType(Me(Me.tableUsers.UserUseBusinessBankingDetailsColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserUseBusinessBankingDetails because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableUsers.UserUseBusinessBankingDetailsColumn) = value
            End Set
        End Property

        Public Function IsUserUseBusinessBankingDetailsNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserUseBusinessBankingDetailsColumn)
        End Function

        Public Sub SetUserUseBusinessBankingDetailsNull()
            Me(Me.tableUsers.UserUseBusinessBankingDetailsColumn) = System.Convert.DBNull
        End Sub

        Public Property UserArgusEmailAddress() As String
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserArgusEmailAddressColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserArgusEmailAddress because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserArgusEmailAddressColumn) = value
            End Set
        End Property

        Public Function IsUserArgusEmailAddressNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserArgusEmailAddressColumn)
        End Function

        Public Sub SetUserArgusEmailAddressNull()
            Me(Me.tableUsers.UserArgusEmailAddressColumn) = System.Convert.DBNull
        End Sub

        Public Property UserReferralNetAccount() As String
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserReferralNetAccountColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserReferralNetAccount because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserReferralNetAccountColumn) = value
            End Set
        End Property

        Public Function IsUserReferralNetAccountNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserReferralNetAccountColumn)
        End Function

        Public Sub SetUserReferralNetAccountNull()
            Me(Me.tableUsers.UserReferralNetAccountColumn) = System.Convert.DBNull
        End Sub

        Public Property WindowsUserLogon() As String
            Get
                Try
                    ' WindowsUserLogon accepts up to 100 characters and is DBNull until set.
                    Return CType(Me(Me.tableUsers.WindowsUserLogonColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value WindowsUserLogon because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.WindowsUserLogonColumn) = value
            End Set
        End Property

        Public Function IsWindowsUserLogonNull() As Boolean
            Return Me.IsNull(Me.tableUsers.WindowsUserLogonColumn)
        End Function

        Public Sub SetWindowsUserLogonNull()
            Me(Me.tableUsers.WindowsUserLogonColumn) = System.Convert.DBNull
        End Sub

        Public Property UserReferralNetAccountPassword() As String
            Get
                Try
                    ' DBNull makes this getter throw; the column is capped at 50 characters on
                    ' assignment.
                    Return CType(Me(Me.tableUsers.UserReferralNetAccountPasswordColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserReferralNetAccountPassword because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserReferralNetAccountPasswordColumn) = value
            End Set
        End Property

        Public Function IsUserReferralNetAccountPasswordNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserReferralNetAccountPasswordColumn)
        End Function

        Public Sub SetUserReferralNetAccountPasswordNull()
            Me(Me.tableUsers.UserReferralNetAccountPasswordColumn) = System.Convert.DBNull
        End Sub

        Public Property UserArgusPassword() As String
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserArgusPasswordColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserArgusPassword because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserArgusPasswordColumn) = value
            End Set
        End Property

        Public Function IsUserArgusPasswordNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserArgusPasswordColumn)
        End Function

        Public Sub SetUserArgusPasswordNull()
            Me(Me.tableUsers.UserArgusPasswordColumn) = System.Convert.DBNull
        End Sub

        Public Property UserSMSTemplate() As Integer
            Get
                Try
                    ' UserSMSTemplate is a plain Integer with no relation to any table in this
                    ' DataSet; DBNull on a new row makes this throw.
                    Return CType(Me(Me.tableUsers.UserSMSTemplateColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserSMSTemplate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableUsers.UserSMSTemplateColumn) = value
            End Set
        End Property

        Public Function IsUserSMSTemplateNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserSMSTemplateColumn)
        End Function

        Public Sub SetUserSMSTemplateNull()
            Me(Me.tableUsers.UserSMSTemplateColumn) = System.Convert.DBNull
        End Sub

        Public Property UserEmailTemplate() As Integer
            Get
                Try
                    ' UserEmailTemplate follows the same rule as UserSMSTemplate: an unrelated
                    ' Integer, DBNull until set.
                    Return CType(Me(Me.tableUsers.UserEmailTemplateColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserEmailTemplate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableUsers.UserEmailTemplateColumn) = value
            End Set
        End Property

        Public Function IsUserEmailTemplateNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserEmailTemplateColumn)
        End Function

        Public Sub SetUserEmailTemplateNull()
            Me(Me.tableUsers.UserEmailTemplateColumn) = System.Convert.DBNull
        End Sub

        Public Property AccessLevelID() As Integer
            Get
                Try
                    ' AccessLevelID has no default, so it is DBNull until assigned and reading it
                    ' first throws.
                    Return CType(Me(Me.tableUsers.AccessLevelIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccessLevelID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableUsers.AccessLevelIDColumn) = value
            End Set
        End Property

        Public Function IsAccessLevelIDNull() As Boolean
            Return Me.IsNull(Me.tableUsers.AccessLevelIDColumn)
        End Function

        Public Sub SetAccessLevelIDNull()
            Me(Me.tableUsers.AccessLevelIDColumn) = System.Convert.DBNull
        End Sub

        Public Property UserTitleGUID() As System.Guid
            Get
                Try
                    ' New rows return the column default here, so this getter throws only after
                    ' SetUserTitleGUIDNull or when a DBNull is loaded.
                    Return CType(Me(Me.tableUsers.UserTitleGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserTitleGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableUsers.UserTitleGUIDColumn) = value
            End Set
        End Property

        Public Function IsUserTitleGUIDNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserTitleGUIDColumn)
        End Function

        Public Sub SetUserTitleGUIDNull()
            Me(Me.tableUsers.UserTitleGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property UserFullName() As String
            Get
                Try
                    ' UserFullName is stored as given; setting UserFirstname or UserLastName does
                    ' not change it.
                    Return CType(Me(Me.tableUsers.UserFullNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserFullName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserFullNameColumn) = value
            End Set
        End Property

        Public Function IsUserFullNameNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserFullNameColumn)
        End Function

        Public Sub SetUserFullNameNull()
            ' After this, IsUserFullNameNull returns True and the getter throws until a value is
            ' assigned again.
            Me(Me.tableUsers.UserFullNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event argument for the four typed Users events, holding the row and its DataRowAction; both
    ''' are fixed at construction and exposed only through getters.
    ''' </summary>
    Public Class UsersRowChangeEvent
        Inherits EventArgs
        Private eventRow As UsersRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As UsersRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As UsersRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
