' Wraps one typed user table in a DataSet and gives typed access to its rows. The set builds its
' UsersDataTable once and caches it, the table caches its four column objects, and every UsersRow
' property reads and writes through those cached columns. Both caches are looked up again by name
' through the two InitVars methods after a clone, and after a table is removed from the set, so
' the typed accessors keep referring to the objects the set actually holds. Row events from the
' base table are raised again as typed events that carry a UsersRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpUserList data provider: the users, with full name, admin flag and access
''' level, for login and the user lookups. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no
''' keys or relations.
''' </summary>
<Serializable()> _
Public Class dpUserListDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one table added in InitClass, returned by the Users property;
    ''' InitVars resets it from Tables("Users"), so it becomes Nothing once that table is gone.
    ''' </summary>
    Private tableUsers As UsersDataTable

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema build. The handlers are attached only after
    ''' InitClass has added the table, and they send later changes to the table or relation
    ''' collections to SchemaChanged.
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
    ''' The base Clone copies the schema, without data, into a new instance of this class. InitVars
    ''' then reads Tables("Users") again, so the copy's cached table and columns are the objects in
    ''' its own Tables collection.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpUserListDataSet = CType(MyBase.Clone, dpUserListDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name. When no table is named "Users", the cache becomes Nothing and
    ''' the column refresh is skipped. When a table of that name is not a UsersDataTable, the CType
    ''' throws InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableUsers = CType(MyBase.Tables("Users"), UsersDataTable)
        If (Not (Me.tableUsers) Is Nothing) Then
            Me.tableUsers.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove triggers a refresh; Add and Refresh are ignored, so a table added later as
    ''' "Users" is not picked up until InitVars runs again. Example: Tables.Remove("Users") fires
    ''' Remove, InitVars finds nothing, and Users then returns Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The set name and namespace are what DataSet writes to and expects from XML. The table is
    ''' then created and added as the set's only table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpUserListDataSet"
        Me.Namespace = "http://www.tempuri.org/dpUserList"
        Me.tableUsers = New UsersDataTable()
        MyBase.Tables.Add(Me.tableUsers)
    End Sub

    ''' <summary>
    ''' Shared signature of the four typed row events raised by UsersDataTable.
    ''' </summary>
    Public Delegate Sub UsersRowChangeEventHandler(ByVal sender As Object, ByVal e As UsersRowChangeEvent)

    <Serializable()> Public Class UsersDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Set by InitClass and read again by name in InitVars; the row properties index with these
        ''' objects, not with column names.
        ''' </summary>
        Private columnUserID As DataColumn
        Private columnUserFullName As DataColumn
        Private columnIsAdmin As DataColumn
        Private columnAccessLevelID As DataColumn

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
        ''' Counts every entry in Rows, including rows marked Deleted that remain until
        ''' AcceptChanges.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast cannot fail, because the table only builds UsersRow objects; an index outside 0
        ''' to Count - 1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As UsersRow
            Get
                Return CType(Me.Rows(index), UsersRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows as plain objects, Deleted rows included; reading a field of a Deleted
        ''' row through its typed property throws instead of returning a value.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Same refresh as the set's Clone: the copy's column fields are looked up by name in its
        ''' own Columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As UsersDataTable = CType(MyBase.Clone, UsersDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from NewUsersRow of this table and must not be in Rows yet; a row from
        ''' another table, or one added already, makes Rows.Add throw ArgumentException.
        ''' </summary>
        Public Sub AddUsersRow(ByVal row As UsersRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The values enter ItemArray by position, so their order must match the column order in
        ''' InitClass. Example: AddUsersRow(7, "A. Reader", True, 3) gives UserID 7, UserFullName
        ''' "A. Reader", IsAdmin True and AccessLevelID 3; Nothing for userFullName leaves that
        ''' field DBNull.
        ''' </summary>
        Public Function AddUsersRow(ByVal userID As Integer, ByVal userFullName As String, ByVal isAdmin As Boolean, ByVal accessLevelID As Integer) As UsersRow
            Dim rowUsersRow As UsersRow = CType(Me.NewRow, UsersRow)
            rowUsersRow.ItemArray = New Object() {userID, userFullName, isAdmin, accessLevelID}
            Me.Rows.Add(rowUsersRow)
            Return rowUsersRow
        End Function

        Public Function NewUsersRow() As UsersRow
            Return CType(Me.NewRow, UsersRow)
        End Function

        ''' <summary>
        ''' Makes the base NewRow build UsersRow objects, which is what lets NewUsersRow, Item and
        ''' both adders cast with CType.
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
        ''' Takes the row out of the table at once instead of marking it Deleted, so no deleted row
        ''' is left for an adapter update to act on; calling Delete on the row keeps that record.
        ''' </summary>
        Public Sub RemoveUsersRow(ByVal row As UsersRow)
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property

        Public ReadOnly Property UserFullNameColumn() As DataColumn
            Get
                Return Me.columnUserFullName
            End Get
        End Property

        Public ReadOnly Property IsAdminColumn() As DataColumn
            Get
                Return Me.columnIsAdmin
            End Get
        End Property

        Public ReadOnly Property AccessLevelIDColumn() As DataColumn
            Get
                Return Me.columnAccessLevelID
            End Get
        End Property

        ''' <summary>
        ''' Refreshes the column fields by name. A missing column leaves its field Nothing, and the
        ''' row property that indexes with it then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnUserFullName = MyBase.Columns("UserFullName")
            Me.columnIsAdmin = MyBase.Columns("IsAdmin")
            Me.columnAccessLevelID = MyBase.Columns("AccessLevelID")
        End Sub

        ''' <summary>
        ''' The order of adding fixes the ItemArray positions: UserID, UserFullName, IsAdmin,
        ''' AccessLevelID. No column sets AllowDBNull False, a default or a key, so every field
        ''' starts as DBNull and may stay so; that is why each row property has an Is...Null and
        ''' Set...Null pair.
        ''' </summary>
        Private Sub InitClass()
            Me.columnUserID = New DataColumn("UserID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnUserID.Caption = "User ID"
            MyBase.Columns.Add(Me.columnUserID)
            Me.columnUserFullName = New DataColumn("UserFullName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserFullName.Caption = "User Full Name"
            MyBase.Columns.Add(Me.columnUserFullName)
            Me.columnIsAdmin = New DataColumn("IsAdmin", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsAdmin.Caption = "Is Admin"
            MyBase.Columns.Add(Me.columnIsAdmin)
            Me.columnAccessLevelID = New DataColumn("AccessLevelID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnAccessLevelID.Caption = "Access Level ID"
            MyBase.Columns.Add(Me.columnAccessLevelID)
        End Sub

        ''' <summary>
        ''' Each of the four overrides lets the base raise its untyped event first, then raises the
        ''' typed event with the same row and DataRowAction.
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

    Public Class UsersRow
        Inherits DataRow
        ''' <summary>
        ''' Owning table, captured when the row is built; every property indexes through its column
        ''' properties.
        ''' </summary>
        Private tableUsers As UsersDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableUsers = CType(Me.Table, UsersDataTable)
        End Sub

        ''' <summary>
        ''' Reading a DBNull field makes the CType throw InvalidCastException, which is thrown again
        ''' as StrongTypingException with the original as inner exception; every getter below
        ''' follows this pattern. Example: after SetUserIDNull, IsUserIDNull returns True and
        ''' reading UserID throws.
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
        ''' The Integer setter cannot store DBNull, so this is the only typed way to clear the
        ''' field.
        ''' </summary>
        Public Sub SetUserIDNull()
            Me(Me.tableUsers.UserIDColumn) = System.Convert.DBNull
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
        ''' DBNull is a third state here, not False: a null IsAdmin throws on read, so callers check
        ''' IsIsAdminNull before testing the flag.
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

        ''' <summary>
        ''' A null AccessLevelID throws on read instead of giving 0; IsAccessLevelIDNull tells the
        ''' two apart.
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
    End Class

    ''' <summary>
    ''' Carries the row and action for the typed row events; both are fixed at construction and only
    ''' read afterwards.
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
