' Keeps accounts in a typed in-memory table keyed by a GUID, with text columns for name,
' abbreviation and description and integer columns for type and colour. The dataset creates the
' table in InitClass, the table creates and caches its six columns, and each AccountRow caches its
' table so its typed properties can read and write through those column fields. Every row built by
' the table gets a fresh GUID in its constructor. After cloning, deserializing or removing a
' table, InitVars re-reads the table and columns by the names given in InitClass.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class AccountDataSet
    Inherits DataSet
    ''' <summary>
    ''' Returned directly by the Account property. InitVars keeps it in step with the Tables
    ''' collection.
    ''' </summary>
    Private tableAccount As AccountDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Account() As AccountDataTable
        Get
            Return Me.tableAccount
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' The schema is built inside BeginInit/EndInit, and the handlers are attached only after
        ' the table already exists, so this constructor's own Tables.Add does not reach
        ' SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The False argument leaves schema creation to this class. A binary payload only needs the
    ''' table field re-fetched by name. Any other payload first gets the schema from InitClass, and
    ''' then GetSerializationData reads the stored data into it.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        ' Hooked once the table is in place, the same as in the public constructor.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Re-creates the fixed schema inside BeginInit/EndInit when the base class asks this derived
    ''' dataset to initialise itself.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The clone's cached fields are re-pointed by name at its own "Account" table and columns.
    ''' Without this step, Account on the copy would not reach the table it actually holds.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As AccountDataSet = CType(MyBase.Clone, AccountDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' False keeps the Tables and Relations collections out of property serialization, since
    ''' InitClass supplies the schema.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' The table field becomes Nothing if no "Account" table exists, and the guard then skips
    ''' column rebinding. Passing False skips column rebinding even when the table is present.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAccount = CType(MyBase.Tables("Account"), AccountDataTable)
        If (initTable = True) AndAlso (Not (Me.tableAccount) Is Nothing) Then
            Me.tableAccount.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions trigger a rebind. Additions leave the cached references as they are.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The table name set in the AccountDataTable constructor is the key that InitVars later looks
    ''' up.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "AccountDataSet"
        Me.Namespace = "http://www.tempuri.org/Account"
        Me.tableAccount = New AccountDataTable()
        MyBase.Tables.Add(Me.tableAccount)
    End Sub
    ''' <summary>
    ''' Delegate type for the four typed events, which deliver an AccountRow instead of a plain
    ''' DataRow.
    ''' </summary>
    Public Delegate Sub AccountRowChangeEventHandler(ByVal sender As Object, ByVal e As AccountRowChangeEvent)

    <Serializable()> Public Class AccountDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' These six column fields back every AccountRow property, so they must reference columns
        ''' of this table instance.
        ''' </summary>
        Private columnAccountGUID As DataColumn
        Private columnAccountName As DataColumn
        Private columnAccountAbbreviation As DataColumn
        Private columnAccountDescription As DataColumn
        Private columnAccountTypeID As DataColumn
        Private columnAccountColour As DataColumn

        Public Event AccountRowChanged As AccountRowChangeEventHandler
        Public Event AccountRowChanging As AccountRowChangeEventHandler
        Public Event AccountRowDeleted As AccountRowChangeEventHandler
        Public Event AccountRowDeleting As AccountRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Account"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Columns arrive with the serialized data, so only the cached fields are looked up again
        ''' by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Index-based access with a cast to AccountRow. An index outside 0 to Count-1 throws from
        ''' the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AccountRow
            Get
                Return CType(Me.Rows(index), AccountRow)
            End Get
        End Property

        Public ReadOnly Property AccountGUIDColumn() As DataColumn
            Get
                Return Me.columnAccountGUID
            End Get
        End Property

        Public ReadOnly Property AccountNameColumn() As DataColumn
            Get
                Return Me.columnAccountName
            End Get
        End Property

        Public ReadOnly Property AccountAbbreviationColumn() As DataColumn
            Get
                Return Me.columnAccountAbbreviation
            End Get
        End Property

        Public ReadOnly Property AccountDescriptionColumn() As DataColumn
            Get
                Return Me.columnAccountDescription
            End Get
        End Property

        Public ReadOnly Property AccountTypeIDColumn() As DataColumn
            Get
                Return Me.columnAccountTypeID
            End Get
        End Property

        Public ReadOnly Property AccountColourColumn() As DataColumn
            Get
                Return Me.columnAccountColour
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As AccountDataTable = CType(MyBase.Clone, AccountDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddAccountRow(ByVal row As AccountRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Relies on the single-column primary key set in InitClass. Returns Nothing when no row
        ''' carries that GUID.
        ''' </summary>
        Public Function FindByAccountGUID(ByVal accountGUID As System.Guid) As AccountRow
            Return CType(Me.Rows.Find(New Object() {accountGUID}), AccountRow)
        End Function

        ''' <summary>
        ''' The returned row is detached and already holds a new GUID from the AccountRow
        ''' constructor. It joins the table only through AddAccountRow.
        ''' </summary>
        Public Function NewAccountRow() As AccountRow
            Return CType(Me.NewRow, AccountRow)
        End Function

        Public Sub RemoveAccountRow(ByVal row As AccountRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Makes the table build AccountRow objects, including rows created while data is loaded.
        ''' The AccountRow constructor therefore runs for every row.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AccountRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AccountRow)
        End Function

        Friend Sub InitVars()
            Me.columnAccountGUID = MyBase.Columns("AccountGUID")
            Me.columnAccountName = MyBase.Columns("AccountName")
            Me.columnAccountAbbreviation = MyBase.Columns("AccountAbbreviation")
            Me.columnAccountDescription = MyBase.Columns("AccountDescription")
            Me.columnAccountTypeID = MyBase.Columns("AccountTypeID")
            Me.columnAccountColour = MyBase.Columns("AccountColour")
        End Sub

        Private Sub InitClass()
            Me.columnAccountGUID = New DataColumn("AccountGUID", GetType(System.Guid), Nothing, MappingType.Element)
            ' The key may not be DBNull. The declared default applies only until the AccountRow
            ' constructor overwrites it with a new GUID.
            Me.columnAccountGUID.AllowDBNull = False
            Me.columnAccountGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAccountGUID)
            Me.columnAccountName = New DataColumn("AccountName", GetType(System.String), Nothing, MappingType.Element)
            ' Text limits are enforced on assignment: AccountName allows 50 characters,
            ' AccountAbbreviation 10 and AccountDescription 255. An 11-character abbreviation is
            ' rejected.
            Me.columnAccountName.MaxLength = 50
            MyBase.Columns.Add(Me.columnAccountName)
            Me.columnAccountAbbreviation = New DataColumn("AccountAbbreviation", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAccountAbbreviation.MaxLength = 10
            MyBase.Columns.Add(Me.columnAccountAbbreviation)
            Me.columnAccountDescription = New DataColumn("AccountDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAccountDescription.MaxLength = 255
            MyBase.Columns.Add(Me.columnAccountDescription)
            ' AccountTypeID and AccountColour get no default and allow DBNull, so a new row holds
            ' DBNull in both until they are set.
            Me.columnAccountTypeID = New DataColumn("AccountTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountTypeID)
            Me.columnAccountColour = New DataColumn("AccountColour", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountColour)
            ' Gives Rows.Find its key and rejects a second row with the same GUID when it is
            ' added.
            Me.PrimaryKey = New DataColumn() {Me.columnAccountGUID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs before the typed event in this override and in the three that
            ' follow, so untyped subscribers are notified first.
            MyBase.OnRowChanged(e)
            RaiseEvent AccountRowChanged(Me, New AccountRowChangeEvent(CType(e.Row, AccountRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AccountRowChanging(Me, New AccountRowChangeEvent(CType(e.Row, AccountRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AccountRowDeleted(Me, New AccountRowChangeEvent(CType(e.Row, AccountRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AccountRowDeleting(Me, New AccountRowChangeEvent(CType(e.Row, AccountRow), e.Action))
        End Sub
    End Class

    Public Class AccountRow
        Inherits DataRow
        Private tableAccount As AccountDataTable

        ''' <summary>
        ''' The table must be cached before the GUID is assigned, because the AccountGUID setter
        ''' reaches its column through tableAccount. Swapping these two lines would fail on a null
        ''' reference.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAccount = CType(Me.Table, AccountDataTable)
            Me.AccountGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' No StrongTypingException wrapper here. The column disallows DBNull, and the constructor
        ''' always sets a value.
        ''' </summary>
        Public Property AccountGUID() As System.Guid
            Get
                Return CType(Me(Me.tableAccount.AccountGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAccount.AccountGUIDColumn) = value
            End Set
        End Property

        Public Function IsAccountGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountGUIDColumn)
        End Function

        Public Sub SetAccountGUIDNull()
            Me(Me.tableAccount.AccountGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For a row that never had AccountName set, the DBNull cast fails and is rethrown as
        ''' StrongTypingException. Call IsAccountNameNull first when the value may be missing.
        ''' </summary>
        Public Property AccountName() As String
            Get
                Try
                    Return CType(Me(Me.tableAccount.AccountNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAccount.AccountNameColumn) = value
            End Set
        End Property

        Public Function IsAccountNameNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountNameColumn)
        End Function

        Public Sub SetAccountNameNull()
            Me(Me.tableAccount.AccountNameColumn) = System.Convert.DBNull
        End Sub

        Public Property AccountAbbreviation() As String
            Get
                Try
                    Return CType(Me(Me.tableAccount.AccountAbbreviationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountAbbreviation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAccount.AccountAbbreviationColumn) = value
            End Set
        End Property

        Public Function IsAccountAbbreviationNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountAbbreviationColumn)
        End Function

        Public Sub SetAccountAbbreviationNull()
            Me(Me.tableAccount.AccountAbbreviationColumn) = System.Convert.DBNull
        End Sub

        Public Property AccountDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableAccount.AccountDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAccount.AccountDescriptionColumn) = value
            End Set
        End Property

        Public Function IsAccountDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountDescriptionColumn)
        End Function

        Public Sub SetAccountDescriptionNull()
            Me(Me.tableAccount.AccountDescriptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull handling as the text properties. A fresh row throws here until AccountTypeID
        ''' is assigned, because the column has no default.
        ''' </summary>
        Public Property AccountTypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAccount.AccountTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAccount.AccountTypeIDColumn) = value
            End Set
        End Property

        Public Function IsAccountTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountTypeIDColumn)
        End Function

        Public Sub SetAccountTypeIDNull()
            Me(Me.tableAccount.AccountTypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' AccountColour is stored as a plain Integer. It starts as DBNull, and reading it before
        ''' it is set throws StrongTypingException.
        ''' </summary>
        Public Property AccountColour() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAccount.AccountColourColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountColour because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAccount.AccountColourColumn) = value
            End Set
        End Property

        Public Function IsAccountColourNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountColourColumn)
        End Function

        Public Sub SetAccountColourNull()
            Me(Me.tableAccount.AccountColourColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Pairs the typed AccountRow with the DataRowAction from the base event args, for example
    ''' DataRowAction.Add after a row is inserted.
    ''' </summary>
    Public Class AccountRowChangeEvent
        Inherits EventArgs
        Private eventRow As AccountRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As AccountRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AccountRow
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
