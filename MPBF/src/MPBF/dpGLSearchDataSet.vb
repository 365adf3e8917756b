' Holds general ledger search results in a typed DataSet with one table, GeneralLedger, of ten
' columns: two GUIDs, four name strings, an amount, an integer ID, a transaction date and time,
' and a transaction type ID. The set creates and caches the table, the table creates and caches
' its columns, and each GeneralLedgerRow property reads and writes through those cached columns.
' InitVars at both levels re-reads the caches by name after cloning or a table removal. Row
' changes go from the base DataTable handlers to four typed events carrying a
' GeneralLedgerRowChangeEvent.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpGLSearch data provider: general ledger entries found by type, number or
''' GUID, with the client's names. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or
''' relations.
''' </summary>
<Serializable()> _
Public Class dpGLSearchDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference behind the GeneralLedger property. It is Nothing once no table named
    ''' "GeneralLedger" remains in Tables.
    ''' </summary>
    Private tableGeneralLedger As GeneralLedgerDataTable

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema setup. The handlers are attached after InitClass,
    ''' so adding the table does not reach SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Tells a designer to serialize the table's contents instead of treating the property as a
    ''' replaceable reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property GeneralLedger() As GeneralLedgerDataTable
        Get
            Return Me.tableGeneralLedger
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The base Clone copies the schema without rows. InitVars points the copy's cached field
        ' at its own table, so its GeneralLedger property matches its Tables collection.
        Dim cln As dpGLSearchDataSet = CType(MyBase.Clone, dpGLSearchDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Looks the table up by name. With no such table, the field becomes Nothing and the column
        ' refresh is skipped; a table of that name of another type makes the CType throw.
        Me.tableGeneralLedger = CType(MyBase.Tables("GeneralLedger"), GeneralLedgerDataTable)
        If (Not (Me.tableGeneralLedger) Is Nothing) Then
            Me.tableGeneralLedger.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: after the table is removed, InitVars leaves the field Nothing and
        ' GeneralLedger returns Nothing.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' The set name and namespace apply when the set is serialized to or from XML; the single
        ' table is created after them.
        Me.DataSetName = "dpGLSearchDataSet"
        Me.Namespace = "http://www.tempuri.org/dpGLSearch"
        Me.tableGeneralLedger = New GeneralLedgerDataTable()
        MyBase.Tables.Add(Me.tableGeneralLedger)
    End Sub

    Public Delegate Sub GeneralLedgerRowChangeEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerRowChangeEvent)

    ''' <summary>
    ''' Typed table named "GeneralLedger", whose columns are created once in InitClass and cached
    ''' for the row accessors.
    ''' </summary>
    <Serializable()> Public Class GeneralLedgerDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Declared in the column order of InitClass, which is also the ItemArray order in
        ''' AddGeneralLedgerRow.
        ''' </summary>
        Private columnGLGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnClientLastFirstName As DataColumn
        Private columnGLAmount As DataColumn
        Private columnGLID As DataColumn
        Private columnGLTransactionDateTime As DataColumn
        Private columnGLTransactionTypeID As DataColumn

        Public Event GeneralLedgerRowChanged As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowChanging As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowDeleted As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowDeleting As GeneralLedgerRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name is set first because the data set's InitVars finds the table by this name.
            Me.TableName = "GeneralLedger"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including rows marked Deleted whose changes are not
                ' yet accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As GeneralLedgerRow
            Get
                ' Valid indexes run from 0 to Count - 1. The cast holds because every row is built
                ' by NewRowFromBuilder.
                Return CType(Me.Rows(index), GeneralLedgerRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Items come back untyped as Object; each one is a GeneralLedgerRow.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' Re-points the cached column fields at the copy's columns, so rows of the copy do not
            ' index with this table's columns and throw.
            Dim cln As GeneralLedgerDataTable = CType(MyBase.Clone, GeneralLedgerDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            Me.Rows.Add(row)
        End Sub

        Public Function AddGeneralLedgerRow(ByVal gLGUID As System.Guid, ByVal clientGUID As System.Guid, ByVal firstName As String, ByVal lastName As String, ByVal clientFirstLastName As String, ByVal clientLastFirstName As String, ByVal gLAmount As Decimal, ByVal gLID As Integer, ByVal gLTransactionDateTime As Date, ByVal gLTransactionTypeID As Integer) As GeneralLedgerRow
            Dim rowGeneralLedgerRow As GeneralLedgerRow = CType(Me.NewRow, GeneralLedgerRow)
            ' Values are placed by position: GLGUID, ClientGUID, FirstName, LastName,
            ' ClientFirstLastName, ClientLastFirstName, GLAmount, GLID, GLTransactionDateTime,
            ' GLTransactionTypeID. Swapping two arguments of the same type, such as the two GUIDs
            ' or the two Integers, is not caught.
            rowGeneralLedgerRow.ItemArray = New Object() {gLGUID, clientGUID, firstName, lastName, clientFirstLastName, clientLastFirstName, gLAmount, gLID, gLTransactionDateTime, gLTransactionTypeID}
            Me.Rows.Add(rowGeneralLedgerRow)
            Return rowGeneralLedgerRow
        End Function

        Public Function NewGeneralLedgerRow() As GeneralLedgerRow
            ' Returns a detached row with all ten values DBNull; it joins the table only through
            ' AddGeneralLedgerRow(row).
            Return CType(Me.NewRow, GeneralLedgerRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Called by the base table for every new row, so each row here is a GeneralLedgerRow.
            Return New GeneralLedgerRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(GeneralLedgerRow)
        End Function

        Public Sub RemoveGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            ' Takes the row out of Rows at once rather than marking it Deleted, so no pending
            ' deletion remains.
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Column properties return the cached fields set by InitClass or the last InitVars call.
        ''' </summary>
        Public ReadOnly Property GLGUIDColumn() As DataColumn
            Get
                Return Me.columnGLGUID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Public ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property GLAmountColumn() As DataColumn
            Get
                Return Me.columnGLAmount
            End Get
        End Property

        Public ReadOnly Property GLIDColumn() As DataColumn
            Get
                Return Me.columnGLID
            End Get
        End Property

        Public ReadOnly Property GLTransactionDateTimeColumn() As DataColumn
            Get
                Return Me.columnGLTransactionDateTime
            End Get
        End Property

        Public ReadOnly Property GLTransactionTypeIDColumn() As DataColumn
            Get
                Return Me.columnGLTransactionTypeID
            End Get
        End Property

        Friend Sub InitVars()
            ' Re-reads each column by name; a name not found leaves that field Nothing, and the
            ' matching row property then fails.
            Me.columnGLGUID = MyBase.Columns("GLGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnGLAmount = MyBase.Columns("GLAmount")
            Me.columnGLID = MyBase.Columns("GLID")
            Me.columnGLTransactionDateTime = MyBase.Columns("GLTransactionDateTime")
            Me.columnGLTransactionTypeID = MyBase.Columns("GLTransactionTypeID")
        End Sub

        Private Sub InitClass()
            ' GLGUID and GLID get no Caption, so their captions fall back to the column names. The
            ' other columns get spaced captions.
            Me.columnGLGUID = New DataColumn("GLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGLGUID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            ' The four name columns are independent strings; nothing here derives
            ' ClientFirstLastName or ClientLastFirstName from FirstName and LastName or keeps them
            ' consistent.
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFirstName.Caption = "First Name"
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLastName.Caption = "Last Name"
            MyBase.Columns.Add(Me.columnLastName)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnClientLastFirstName = New DataColumn("ClientLastFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientLastFirstName.Caption = "Client Last First Name"
            MyBase.Columns.Add(Me.columnClientLastFirstName)
            ' AllowDBNull stays True and no column has a default, so any of the ten values may be
            ' DBNull.
            Me.columnGLAmount = New DataColumn("GLAmount", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnGLAmount.Caption = "GL Amount"
            MyBase.Columns.Add(Me.columnGLAmount)
            Me.columnGLID = New DataColumn("GLID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGLID)
            Me.columnGLTransactionDateTime = New DataColumn("GLTransactionDateTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnGLTransactionDateTime.Caption = "GL Transaction Date Time"
            MyBase.Columns.Add(Me.columnGLTransactionDateTime)
            Me.columnGLTransactionTypeID = New DataColumn("GLTransactionTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnGLTransactionTypeID.Caption = "GL Transaction Type ID"
            MyBase.Columns.Add(Me.columnGLTransactionTypeID)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, then GeneralLedgerRowChanged is raised with the row
            ' cast to GeneralLedgerRow and the same DataRowAction.
            MyBase.OnRowChanged(e)
            RaiseEvent GeneralLedgerRowChanged(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' Raised before the change takes effect, while the row still holds its earlier values.
            RaiseEvent GeneralLedgerRowChanging(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' Raised once the row is marked Deleted, when its current values can no longer be
            ' read.
            RaiseEvent GeneralLedgerRowDeleted(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' Raised before the row is marked Deleted, so its values are still readable.
            RaiseEvent GeneralLedgerRowDeleting(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Row type built by the table; each property maps one column through the owning table's cached
    ''' column fields.
    ''' </summary>
    Public Class GeneralLedgerRow
        Inherits DataRow
        Private tableGeneralLedger As GeneralLedgerDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so the cast of Me.Table is
            ' valid here.
            Me.tableGeneralLedger = CType(Me.Table, GeneralLedgerDataTable)
        End Sub

        Public Property GLGUID() As System.Guid
            Get
                Try
                    ' A DBNull value makes the cast throw InvalidCastException, which is rethrown
                    ' as StrongTypingException; call IsGLGUIDNull first when the value may be
                    ' missing.
                    Return CType(Me(Me.tableGeneralLedger.GLGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedger.GLGUIDColumn) = value
            End Set
        End Property

        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLGUIDColumn)
        End Function

        Public Sub SetGLGUIDNull()
            ' Writing DBNull is the only way to empty the value, since the setter takes a Guid.
            Me(Me.tableGeneralLedger.GLGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedger.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableGeneralLedger.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FirstName() As String
            Get
                Try
                    ' A DBNull name is not returned as Nothing or an empty string: the failed cast
                    ' surfaces as StrongTypingException.
                    Return CType(Me(Me.tableGeneralLedger.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableGeneralLedger.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableGeneralLedger.LastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientFirstLastName() As String
            Get
                Try
                    ' The stored string is returned as given, with no formatting applied here.
                    Return CType(Me(Me.tableGeneralLedger.ClientFirstLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableGeneralLedger.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientLastFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.ClientLastFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.ClientLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ClientLastFirstNameColumn)
        End Function

        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableGeneralLedger.ClientLastFirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property GLAmount() As Decimal
            Get
                Try
                    ' The amount is a Decimal, so a stored 10.25 comes back exactly as 10.25.
                    Return CType(Me(Me.tableGeneralLedger.GLAmountColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLAmount because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableGeneralLedger.GLAmountColumn) = value
            End Set
        End Property

        Public Function IsGLAmountNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLAmountColumn)
        End Function

        Public Sub SetGLAmountNull()
            Me(Me.tableGeneralLedger.GLAmountColumn) = System.Convert.DBNull
        End Sub

        Public Property GLID() As Integer
            Get
                Try
                    ' The column is Int32, so the value converts to Integer directly; DBNull
                    ' throws as for the other columns.
                    Return CType(Me(Me.tableGeneralLedger.GLIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLIDColumn) = value
            End Set
        End Property

        Public Function IsGLIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLIDColumn)
        End Function

        Public Sub SetGLIDNull()
            Me(Me.tableGeneralLedger.GLIDColumn) = System.Convert.DBNull
        End Sub

        Public Property GLTransactionDateTime() As Date
            Get
                Try
                    ' Returns the full stored DateTime, including its time of day.
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLTransactionDateTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = value
            End Set
        End Property

        Public Function IsGLTransactionDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionDateTimeColumn)
        End Function

        Public Sub SetGLTransactionDateTimeNull()
            Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = System.Convert.DBNull
        End Sub

        Public Property GLTransactionTypeID() As Integer
            Get
                Try
                    ' Returns the stored integer as is; no check here limits which values may
                    ' appear.
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLTransactionTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn) = value
            End Set
        End Property

        Public Function IsGLTransactionTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionTypeIDColumn)
        End Function

        Public Sub SetGLTransactionTypeIDNull()
            ' After this call, IsGLTransactionTypeIDNull returns True and the getter throws.
            Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the four typed events: the affected row and its DataRowAction, fixed at
    ''' construction and exposed read-only.
    ''' </summary>
    Public Class GeneralLedgerRowChangeEvent
        Inherits EventArgs
        Private eventRow As GeneralLedgerRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As GeneralLedgerRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GeneralLedgerRow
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
