' Holds the nine fields of a user record in a single typed table inside a DataSet. The set builds
' its UsersDataTable once and caches it, the table caches one DataColumn per field, and UsersRow
' properties read and write through those cached columns. The InitVars methods look the table and
' columns up again by name after Clone, and after a table is removed, so the cached references
' match the objects the set holds. Base row events are raised again as typed events carrying a
' UsersRow. The column order here differs from dpUserListDataSet's, so ItemArray positions do not
' carry over between the two sets.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpUserPassword data provider: one user's password, printers, e-mail
''' address and access, for login and password changes. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it;
''' it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpUserPasswordDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table added in InitClass, returned by Users. InitVars resets it from
    ''' Tables("Users"), so it becomes Nothing when no table of that name remains.
    ''' </summary>
    Private tableUsers As UsersDataTable

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema build. The handlers are added after InitClass has
    ''' placed the table, and they route later table or relation collection changes to
    ''' SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Users() As UsersDataTable
        Get
            Return Me.tableUsers
        End Get
    End Property

    ''' <summary>
    ''' The base Clone makes a schema-only copy as a new instance of this class. InitVars then
    ''' refreshes the copy's cached table and columns from its own Tables collection.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpUserPasswordDataSet = CType(MyBase.Clone, dpUserPasswordDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name. Without a "Users" table the cache becomes Nothing and the column
    ''' refresh is skipped. A "Users" table of another type makes the CType throw
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableUsers = CType(MyBase.Tables("Users"), UsersDataTable)
        If (Not (Me.tableUsers) Is Nothing) Then
            Me.tableUsers.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes only on Remove; added tables are ignored until InitVars runs again. Example: after
    ''' Tables.Remove("Users"), InitVars finds no table and Users returns Nothing, so code reading
    ''' Users(0).UserPassword then fails on a null reference.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The set name and namespace are used when the set is written to or read from XML; the single
    ''' table is created and added afterwards.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpUserPasswordDataSet"
        Me.Namespace = "http://www.tempuri.org/dpUserPassword"
        Me.tableUsers = New UsersDataTable()
        MyBase.Tables.Add(Me.tableUsers)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events on UsersDataTable.
    ''' </summary>
    Public Delegate Sub UsersRowChangeEventHandler(ByVal sender As Object, ByVal e As UsersRowChangeEvent)

    <Serializable()> Public Class UsersDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' One cached column per field, built in InitClass and looked up again by name in InitVars;
        ''' the row properties index with these objects.
        ''' </summary>
        Private columnUserID As DataColumn
        Private columnUserPassword As DataColumn
        Private columnDefaultA4Printer As DataColumn
        Private columnDefaultLabelPrinter As DataColumn
        Private columnUserEmailAddress As DataColumn
        Private columnMustChangePasswordAtLogin As DataColumn
        Private columnUserFullName As DataColumn
        Private columnAccessLevelID As DataColumn
        Private columnIsAdmin As DataColumn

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

        ''' <summary>
        ''' Counts every entry in Rows, including Deleted rows that remain until AcceptChanges; for
        ''' a table holding a single user's record this is usually 0 or 1, but nothing here limits
        ''' it.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position; indexes outside 0 to Count - 1 throw from the Rows
        ''' collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As UsersRow
            Get
                Return CType(Me.Rows(index), UsersRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields Rows as plain objects, Deleted ones included; their typed properties throw when
        ''' read.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The copy's column fields are refreshed by name from its own Columns, as in the set's
        ''' Clone.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As UsersDataTable = CType(MyBase.Clone, UsersDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Accepts only a row made by this table's NewUsersRow that is not yet in Rows; a row from
        ''' another table, or one added already, makes Rows.Add throw ArgumentException.
        ''' </summary>
        Public Sub AddUsersRow(ByVal row As UsersRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The nine values fill ItemArray by position in InitClass order, which differs from the
        ''' parameter names' grouping in dpUserListDataSet. Example: AddUsersRow(7, pw, "A4-1",
        ''' "LBL-1", addr, True, "A. Reader", 3, False) sets UserID 7, the two printers,
        ''' MustChangePasswordAtLogin True, AccessLevelID 3 and IsAdmin False; any Nothing string
        ''' leaves its field DBNull.
        ''' </summary>
        Public Function AddUsersRow(ByVal userID As Integer, ByVal userPassword As String, ByVal defaultA4Printer As String, ByVal defaultLabelPrinter As String, ByVal userEmailAddress As String, ByVal mustChangePasswordAtLogin As Boolean, ByVal userFullName As String, ByVal accessLevelID As Integer, ByVal isAdmin As Boolean) As UsersRow
            Dim rowUsersRow As UsersRow = CType(Me.NewRow, UsersRow)
            rowUsersRow.ItemArray = New Object() {userID, userPassword, defaultA4Printer, defaultLabelPrinter, userEmailAddress, mustChangePasswordAtLogin, userFullName, accessLevelID, isAdmin}
            Me.Rows.Add(rowUsersRow)
            Return rowUsersRow
        End Function

        ''' <summary>
        ''' Returns a detached row whose fields all start as DBNull, so each getter throws until its
        ''' field is set; fill it, then pass it to AddUsersRow.
        ''' </summary>
        Public Function NewUsersRow() As UsersRow
            Return CType(Me.NewRow, UsersRow)
        End Function

        ''' <summary>
        ''' Makes the base NewRow produce UsersRow objects, which keeps every CType to UsersRow in
        ''' this table from failing.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New UsersRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use where it creates row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(UsersRow)
        End Function

        ''' <summary>
        ''' Takes the row out at once instead of marking it Deleted, so no deleted record is left
        ''' for an adapter update; call Delete on the row to keep one.
        ''' </summary>
        Public Sub RemoveUsersRow(ByVal row As UsersRow)
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property

        Public ReadOnly Property UserPasswordColumn() As DataColumn
            Get
                Return Me.columnUserPassword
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

        Public ReadOnly Property MustChangePasswordAtLoginColumn() As DataColumn
            Get
                Return Me.columnMustChangePasswordAtLogin
            End Get
        End Property

        Public ReadOnly Property UserFullNameColumn() As DataColumn
            Get
                Return Me.columnUserFullName
            End Get
        End Property

        Public ReadOnly Property AccessLevelIDColumn() As DataColumn
            Get
                Return Me.columnAccessLevelID
            End Get
        End Property

        Public ReadOnly Property IsAdminColumn() As DataColumn
            Get
                Return Me.columnIsAdmin
            End Get
        End Property

        ''' <summary>
        ''' Looks each of the nine columns up by name; a missing one leaves its field Nothing, and
        ''' the matching row property then fails when it indexes.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnUserPassword = MyBase.Columns("UserPassword")
            Me.columnDefaultA4Printer = MyBase.Columns("DefaultA4Printer")
            Me.columnDefaultLabelPrinter = MyBase.Columns("DefaultLabelPrinter")
            Me.columnUserEmailAddress = MyBase.Columns("UserEmailAddress")
            Me.columnMustChangePasswordAtLogin = MyBase.Columns("MustChangePasswordAtLogin")
            Me.columnUserFullName = MyBase.Columns("UserFullName")
            Me.columnAccessLevelID = MyBase.Columns("AccessLevelID")
            Me.columnIsAdmin = MyBase.Columns("IsAdmin")
        End Sub

        ''' <summary>
        ''' Adding order fixes ItemArray positions 0 to 8: UserID, UserPassword, DefaultA4Printer,
        ''' DefaultLabelPrinter, UserEmailAddress, MustChangePasswordAtLogin, UserFullName,
        ''' AccessLevelID, IsAdmin. IsAdmin is last here but third in dpUserListDataSet. No column
        ''' sets AllowDBNull False, a default or a key, so every field may hold DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnUserID = New DataColumn("UserID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnUserID.Caption = "User ID"
            MyBase.Columns.Add(Me.columnUserID)
            Me.columnUserPassword = New DataColumn("UserPassword", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserPassword.Caption = "User Password"
            MyBase.Columns.Add(Me.columnUserPassword)
            Me.columnDefaultA4Printer = New DataColumn("DefaultA4Printer", GetType(System.String), Nothing, MappingType.Element)
            Me.columnDefaultA4Printer.Caption = "Default A4 Printer"
            MyBase.Columns.Add(Me.columnDefaultA4Printer)
            Me.columnDefaultLabelPrinter = New DataColumn("DefaultLabelPrinter", GetType(System.String), Nothing, MappingType.Element)
            Me.columnDefaultLabelPrinter.Caption = "Default Label Printer"
            MyBase.Columns.Add(Me.columnDefaultLabelPrinter)
            Me.columnUserEmailAddress = New DataColumn("UserEmailAddress", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserEmailAddress.Caption = "User Email Address"
            MyBase.Columns.Add(Me.columnUserEmailAddress)
            Me.columnMustChangePasswordAtLogin = New DataColumn("MustChangePasswordAtLogin", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnMustChangePasswordAtLogin.Caption = "Must Change Password At Login"
            MyBase.Columns.Add(Me.columnMustChangePasswordAtLogin)
            Me.columnUserFullName = New DataColumn("UserFullName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserFullName.Caption = "User Full Name"
            MyBase.Columns.Add(Me.columnUserFullName)
            Me.columnAccessLevelID = New DataColumn("AccessLevelID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnAccessLevelID.Caption = "Access Level ID"
            MyBase.Columns.Add(Me.columnAccessLevelID)
            Me.columnIsAdmin = New DataColumn("IsAdmin", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsAdmin.Caption = "Is Admin"
            MyBase.Columns.Add(Me.columnIsAdmin)
        End Sub

        ''' <summary>
        ''' Each of the four overrides calls the base first, so untyped handlers run before the
        ''' typed event, which gets the same row and DataRowAction.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent UsersRowChanged(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent UsersRowChanging(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent UsersRowDeleted(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent UsersRowDeleting(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view of one user record; every field goes through a property that throws on DBNull,
    ''' with an Is...Null test and a Set...Null clear beside it.
    ''' </summary>
    Public Class UsersRow
        Inherits DataRow
        ''' <summary>
        ''' Owning table, taken from Table in the constructor and used for every column lookup.
        ''' </summary>
        Private tableUsers As UsersDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableUsers = CType(Me.Table, UsersDataTable)
        End Sub

        ''' <summary>
        ''' On DBNull the CType throws InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original inside; every getter below does the same.
        ''' Example: on a fresh NewUsersRow, IsUserIDNull is True and reading UserID throws.
        ''' </summary>
        Public Property UserID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableUsers.UserIDColumn) = value
            End Set
        End Property

        Public Function IsUserIDNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserIDColumn)
        End Function

        ''' <summary>
        ''' Storing DBNull is only possible through this method, since the setter takes an Integer.
        ''' </summary>
        Public Sub SetUserIDNull()
            Me(Me.tableUsers.UserIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The String column keeps the value exactly as it was set; this row neither checks nor
        ''' changes it.
        ''' </summary>
        Public Property UserPassword() As String
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserPasswordColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserPassword because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserPasswordColumn) = value
            End Set
        End Property

        Public Function IsUserPasswordNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserPasswordColumn)
        End Function

        Public Sub SetUserPasswordNull()
            Me(Me.tableUsers.UserPasswordColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Printer names are plain strings; a printer that was never filled is DBNull, so check
        ''' IsDefaultA4PrinterNull before reading rather than expecting an empty string.
        ''' </summary>
        Public Property DefaultA4Printer() As String
            Get
                Try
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

        ''' <summary>
        ''' Same DBNull rule as DefaultA4Printer: check IsDefaultLabelPrinterNull first.
        ''' </summary>
        Public Property DefaultLabelPrinter() As String
            Get
                Try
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

        ''' <summary>
        ''' A missing address reads as an exception, not as Nothing; IsUserEmailAddressNull is the
        ''' test.
        ''' </summary>
        Public Property UserEmailAddress() As String
            Get
                Try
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

        ''' <summary>
        ''' DBNull is a separate state from False: reading an unset MustChangePasswordAtLogin
        ''' throws, so callers test IsMustChangePasswordAtLoginNull first.
        ''' </summary>
        Public Property MustChangePasswordAtLogin() As Boolean
            Get
                Try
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

        Public Property UserFullName() As String
            Get
                Try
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
            Me(Me.tableUsers.UserFullNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A null AccessLevelID throws on read instead of giving 0.
        ''' </summary>
        Public Property AccessLevelID() As Integer
            Get
                Try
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

        ''' <summary>
        ''' As with MustChangePasswordAtLogin, a null IsAdmin throws rather than reading as False.
        ''' </summary>
        Public Property IsAdmin() As Boolean
            Get
                Try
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
    End Class

    ''' <summary>
    ''' Event data for the typed row events: the row and its DataRowAction, set once in the
    ''' constructor and read-only afterwards.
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
