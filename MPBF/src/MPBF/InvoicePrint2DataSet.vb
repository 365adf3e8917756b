' A typed DataSet holding one table of user records with seven columns (an integer ID and six
' length-limited strings), exposed through strongly typed tables, rows and events. The outer class
' builds the table in InitClass and caches it in a field. UsersDataTable builds and caches its
' column objects, and every UsersRow accessor reads and writes through those cached columns. The
' cached fields are shared state that InitVars must rebind whenever the schema is copied by Clone
' or a table or relation is removed. Generic DataTable row notifications are rewrapped as typed
' UsersRowChangeEvent arguments.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Users table, filled by the InvoicePrint2DataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicePrint2DataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference returned by Users. InitVars sets it to Nothing when no table named "Users"
    ''' remains in Tables, so Users can return Nothing after a removal.
    ''' </summary>
    Private tableUsers As UsersDataTable

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than the
    ''' property reference itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Users() As UsersDataTable
        Get
            Return Me.tableUsers
        End Get
    End Property

    ''' <summary>
    ''' InitClass runs between BeginInit and EndInit, so the table is added while the DataSet is
    ''' initialising and the schema is finalised once at EndInit.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The CType depends on the base Clone producing an instance of this same subclass. Without
    ''' InitVars, the clone's field could still point at the original's table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicePrint2DataSet = CType(MyBase.Clone, InvoicePrint2DataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name instead of trusting the existing field. This lets the same
    ''' routine rebind after Clone and after a schema removal. Table-level InitVars is skipped when
    ''' the table is absent.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableUsers = CType(Me.Tables("Users"), UsersDataTable)
        If (Not (Me.tableUsers) Is Nothing) Then
            Me.tableUsers.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions rebind; Add and Refresh are ignored. For example, removing the Users
    ''' table from Tables runs InitVars, which finds no "Users" entry, so the cached field becomes
    ''' Nothing. Relation removals also rebind, even though this class defines no relations.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Must run before the CollectionChanged handlers are attached in New, because its Tables.Add
    ''' would otherwise go through SchemaChanged.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "InvoicePrint2DataSet"
        Me.Namespace = "http://www.tempuri.org/InvoicePrint2"
        Me.tableUsers = New UsersDataTable()
        Me.Tables.Add(Me.tableUsers)
    End Sub

    ''' <summary>
    ''' Signature shared by all four typed row events on UsersDataTable.
    ''' </summary>
    Public Delegate Sub UsersRowChangeEventHandler(ByVal sender As Object, ByVal e As UsersRowChangeEvent)

    ''' <summary>
    ''' Implements IEnumerable by delegating to Rows. For Each over the table therefore yields every
    ''' row, each typed as UsersRow because rows are created by NewRowFromBuilder.
    ''' </summary>
    <Serializable()> Public Class UsersDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached column objects that UsersRow uses on every property access. They are built in
        ''' InitClass and rebound by name in InitVars after a clone.
        ''' </summary>
        Private columnUserID As DataColumn
        Private columnUserFirstname As DataColumn
        Private columnUserLastName As DataColumn
        Private columnUserEmailAddress As DataColumn
        Private columnPractitionerQualifications1 As DataColumn
        Private columnPractitionerQualifications2 As DataColumn
        Private columnUserABN As DataColumn

        ''' <summary>
        ''' Each event is raised after the corresponding base handler has run, so ordinary DataTable
        ''' subscribers are notified first.
        ''' </summary>
        Public Event UsersRowChanged As UsersRowChangeEventHandler
        Public Event UsersRowChanging As UsersRowChangeEventHandler
        Public Event UsersRowDeleted As UsersRowChangeEventHandler
        Public Event UsersRowDeleting As UsersRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before InitClass so the table already carries the name that the
        ''' DataSet's InitVars later looks up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Users"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers. The value is simply the live row count, including rows
        ''' whose state is Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast cannot fail for rows created by this table. An index outside 0 to Count minus 1
        ''' throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As UsersRow
            Get
                Return CType(Me.Rows(index), UsersRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Same rebinding as the DataSet's Clone: the copied columns replace the original's cached
        ''' column references.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As UsersDataTable = CType(MyBase.Clone, UsersDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base Clone and Copy call this, so they produce a UsersDataTable rather than a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New UsersDataTable()
        End Function

        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return Me.columnUserID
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

        ''' <summary>
        ''' The row should come from this table's NewUsersRow. Rows.Add rejects a row that belongs
        ''' to another table or is already in the collection.
        ''' </summary>
        Public Overloads Sub AddUsersRow(ByVal row As UsersRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The returned row is detached and every column holds DBNull, since no DefaultValue is
        ''' set. It joins the table only through AddUsersRow.
        ''' </summary>
        Public Function NewUsersRow() As UsersRow
            Return CType(Me.NewRow(), UsersRow)
        End Function

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts the change at once. No pending Deleted row is
        ''' left for a later update to act on, unlike calling Delete on the row.
        ''' </summary>
        Public Sub RemoveUsersRow(ByVal row As UsersRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row the base class builds goes through here, which is why the casts to UsersRow
        ''' elsewhere hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New UsersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(UsersRow)
        End Function

        ''' <summary>
        ''' A name that is not found yields Nothing for that field. The names must stay identical to
        ''' those used in InitClass.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnUserFirstname = MyBase.Columns("UserFirstname")
            Me.columnUserLastName = MyBase.Columns("UserLastName")
            Me.columnUserEmailAddress = MyBase.Columns("UserEmailAddress")
            Me.columnPractitionerQualifications1 = MyBase.Columns("PractitionerQualifications1")
            Me.columnPractitionerQualifications2 = MyBase.Columns("PractitionerQualifications2")
            Me.columnUserABN = MyBase.Columns("UserABN")
        End Sub

        ''' <summary>
        ''' No primary key, uniqueness or AllowDBNull constraints are set, so duplicate UserID
        ''' values and nulls in every column are accepted. MaxLength is enforced on assignment: a
        ''' 41-character first name is rejected, while a 41-character email address fits under its
        ''' limit of 50.
        ''' </summary>
        Private Sub InitClass()
            Me.columnUserID = New DataColumn("UserID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnUserID.Caption = "User ID"
            Me.Columns.Add(Me.columnUserID)
            Me.columnUserFirstname = New DataColumn("UserFirstname", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserFirstname.Caption = "User Firstname"
            Me.columnUserFirstname.MaxLength = 40
            Me.Columns.Add(Me.columnUserFirstname)
            Me.columnUserLastName = New DataColumn("UserLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserLastName.Caption = "User Last Name"
            Me.columnUserLastName.MaxLength = 40
            Me.Columns.Add(Me.columnUserLastName)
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
        End Sub

        ''' <summary>
        ''' The Action of the base arguments is passed through unchanged, for example Add when
        ''' AddUsersRow runs and Commit on AcceptChanges.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent UsersRowChanged(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fired before the change is applied, so a handler that throws here stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent UsersRowChanging(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        ''' <summary>
        ''' By the time this fires, the row's state is Deleted and its current values can no longer
        ''' be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent UsersRowDeleted(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised while the row is still intact, so its values are readable in handlers.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent UsersRowDeleting(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties wrap the generic indexer, using the owning table's cached
    ''' columns.
    ''' </summary>
    Public Class UsersRow
        Inherits DataRow
        ''' <summary>
        ''' Captured once from the builder's table. All accessors rely on that table's column fields
        ''' having been bound.
        ''' </summary>
        Private tableUsers As UsersDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableUsers = CType(Me.Table, UsersDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull cell makes the Integer cast throw InvalidCastException, which is rethrown as
        ''' StrongTypingException. Callers should test IsUserIDNull first; for example, a fresh
        ''' NewUsersRow row throws here until UserID is assigned.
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

        ''' <summary>
        ''' The null check that should precede reading UserID.
        ''' </summary>
        Public Function IsUserIDNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserIDColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, after which the UserID getter throws until a value is assigned again.
        ''' </summary>
        Public Sub SetUserIDNull()
            Me(Me.tableUsers.UserIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Under Option Strict Off, CType of DBNull to String still throws InvalidCastException, so
        ''' string columns fail the same way as UserID rather than returning Nothing.
        ''' </summary>
        Public Property UserFirstname() As String
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserFirstnameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserFirstname because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Subject to the column's MaxLength of 40.
                Me(Me.tableUsers.UserFirstnameColumn) = value
            End Set
        End Property

        Public Function IsUserFirstnameNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserFirstnameColumn)
        End Function

        Public Sub SetUserFirstnameNull()
            Me(Me.tableUsers.UserFirstnameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull-to-StrongTypingException pattern. Check IsUserLastNameNull before reading.
        ''' </summary>
        Public Property UserLastName() As String
            Get
                Try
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

        ''' <summary>
        ''' Same pattern. Assignments longer than 50 characters are rejected by the column's
        ''' MaxLength.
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
        ''' Same null handling as the other string properties, with a MaxLength of 50.
        ''' </summary>
        Public Property PractitionerQualifications1() As String
            Get
                Try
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

        ''' <summary>
        ''' Independent of PractitionerQualifications1; either column may be DBNull while the other
        ''' holds a value.
        ''' </summary>
        Public Property PractitionerQualifications2() As String
            Get
                Try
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

        ''' <summary>
        ''' Stored as free text of up to 50 characters. No format is checked here.
        ''' </summary>
        Public Property UserABN() As String
            Get
                Try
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

        ''' <summary>
        ''' Last of the SetXNull helpers. Each one writes DBNull through the indexer, so it raises
        ''' the same changing and changed events as any other assignment.
        ''' </summary>
        Public Sub SetUserABNNull()
            Me(Me.tableUsers.UserABNColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Immutable carrier for the typed row events. Row and Action are fixed at construction.
    ''' </summary>
    Public Class UsersRowChangeEvent
        Inherits EventArgs
        Private eventRow As UsersRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The row is taken from the base event arguments and cast by the table before this is
        ''' called, so Row is never a plain DataRow.
        ''' </summary>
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
