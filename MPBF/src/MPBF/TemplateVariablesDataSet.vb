' Defines a typed DataSet with a single TemplateVariables table: an Int32 key plus two optional
' text columns, TemplateVariable and DatabaseField, each limited to 50 characters. The DataSet
' constructor creates the table. InitVars re-binds the cached table and column references after a
' clone or a table removal, and rows read and write their values through those cached column
' fields. Rows come from the table's NewRowFromBuilder override as TemplateVariablesRow, whose
' string getters turn DBNull into StrongTypingException. Row changes and deletions are re-raised
' as typed events carrying a TemplateVariablesRowChangeEvent.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the TemplateVariables table, filled and saved by the TemplateVariablesDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class TemplateVariablesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Filled by InitClass and refreshed by InitVars. It reads Nothing once the TemplateVariables
    ''' table is removed from Tables.
    ''' </summary>
    Private tableTemplateVariables As TemplateVariablesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property TemplateVariables() As TemplateVariablesDataTable
        Get
            Return Me.tableTemplateVariables
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket table creation so the DataSet handles it as a single
        ' initialization.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone produces an empty, schema-only instance of the same runtime type, so the cast
    ''' to TemplateVariablesDataSet holds.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As TemplateVariablesDataSet = CType(MyBase.Clone, TemplateVariablesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name. If it is gone, the field becomes Nothing and the guard skips the
    ''' column refresh; otherwise the table re-reads its column fields.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableTemplateVariables = CType(Me.Tables("TemplateVariables"), TemplateVariablesDataTable)
        If (Not (Me.tableTemplateVariables) Is Nothing) Then
            Me.tableTemplateVariables.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to removals; adding tables or relations does not touch the cached references.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "TemplateVariablesDataSet"
        Me.Namespace = "http://www.tempuri.org/TemplateVariables"
        Me.tableTemplateVariables = New TemplateVariablesDataTable()
        Me.Tables.Add(Me.tableTemplateVariables)
    End Sub

    ''' <summary>
    ''' Signature for the four typed row events of TemplateVariablesDataTable.
    ''' </summary>
    Public Delegate Sub TemplateVariablesRowChangeEventHandler(ByVal sender As Object, ByVal e As TemplateVariablesRowChangeEvent)

    <Serializable()> Public Class TemplateVariablesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references set by InitClass and InitVars. TemplateVariablesRow goes through them
        ''' for every value, so they must match the columns in Columns.
        ''' </summary>
        Private columnTemplateVariableID As DataColumn
        Private columnTemplateVariable As DataColumn
        Private columnDatabaseField As DataColumn

        Public Event TemplateVariablesRowChanged As TemplateVariablesRowChangeEventHandler
        Public Event TemplateVariablesRowChanging As TemplateVariablesRowChangeEventHandler
        Public Event TemplateVariablesRowDeleted As TemplateVariablesRowChangeEventHandler
        Public Event TemplateVariablesRowDeleting As TemplateVariablesRowChangeEventHandler

        ''' <summary>
        ''' The table name is set before InitClass, and the DataSet's InitVars later finds the table
        ''' by this name.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "TemplateVariables"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Counts all entries in Rows, including Deleted rows, which remain until AcceptChanges.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes into Rows. An index outside 0 to Count - 1 throws, and reading the typed values
        ''' of a deleted row fails.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As TemplateVariablesRow
            Get
                Return CType(Me.Rows(index), TemplateVariablesRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns the untyped Rows enumerator, so each item must be cast to TemplateVariablesRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As TemplateVariablesDataTable = CType(MyBase.Clone, TemplateVariablesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base Clone and Copy build their new table through this override, which is what makes
        ''' the cast in Clone valid.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New TemplateVariablesDataTable()
        End Function

        Public ReadOnly Property TemplateVariableIDColumn() As DataColumn
            Get
                Return Me.columnTemplateVariableID
            End Get
        End Property

        Public ReadOnly Property TemplateVariableColumn() As DataColumn
            Get
                Return Me.columnTemplateVariable
            End Get
        End Property

        Public ReadOnly Property DatabaseFieldColumn() As DataColumn
            Get
                Return Me.columnDatabaseField
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add throws if the row's TemplateVariableID repeats an existing key, since the
        ''' column is unique and the primary key.
        ''' </summary>
        Public Overloads Sub AddTemplateVariablesRow(ByVal row As TemplateVariablesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates a detached row with a generated negative ID. Both text columns start as DBNull
        ''' until assigned.
        ''' </summary>
        Public Function NewTemplateVariablesRow() As TemplateVariablesRow
            Return CType(Me.NewRow(), TemplateVariablesRow)
        End Function

        ''' <summary>
        ''' The row is dropped from Rows at once rather than marked Deleted, so an adapter update
        ''' has nothing to delete for it. Calling Delete on the row keeps the removal pending.
        ''' </summary>
        Public Sub RemoveTemplateVariablesRow(ByVal row As TemplateVariablesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Uses the primary key and returns Nothing when no row matches. For example, the second
        ''' row created since the table was built can be found with -2 while it keeps its generated
        ''' ID.
        ''' </summary>
        Public Function FindByTemplateVariableID(ByVal templateVariableID As Integer) As TemplateVariablesRow
            Return CType(Me.Rows.Find(New Object() {templateVariableID}), TemplateVariablesRow)
        End Function

        ''' <summary>
        ''' NewRow builds its rows here, so every row of this table is a TemplateVariablesRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New TemplateVariablesRow(builder)
        End Function

        ''' <summary>
        ''' Row type the base class uses when it allocates typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(TemplateVariablesRow)
        End Function

        ''' <summary>
        ''' Each column is fetched by name. A missing name leaves the field Nothing, and the
        ''' matching row property then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnTemplateVariableID = MyBase.Columns("TemplateVariableID")
            Me.columnTemplateVariable = MyBase.Columns("TemplateVariable")
            Me.columnDatabaseField = MyBase.Columns("DatabaseField")
        End Sub

        Private Sub InitClass()
            ' Required and unique Int32; the PrimaryKey assignment at the end of InitClass makes
            ' it the key used by FindByTemplateVariableID.
            Me.columnTemplateVariableID = New DataColumn("TemplateVariableID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnTemplateVariableID.AllowDBNull = False
            Me.columnTemplateVariableID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnTemplateVariableID.AutoIncrement = True
            ' New rows are numbered -1, -2, -3 in creation order, which keeps them apart from
            ' positive keys already loaded.
            Me.columnTemplateVariableID.AutoIncrementSeed = -1
            Me.columnTemplateVariableID.AutoIncrementStep = -1
            Me.columnTemplateVariableID.Caption = "Template Variable ID"
            Me.Columns.Add(Me.columnTemplateVariableID)
            ' Optional text. Values longer than 50 characters are rejected with an exception, and
            ' unset values are DBNull.
            Me.columnTemplateVariable = New DataColumn("TemplateVariable", GetType(System.String), Nothing, MappingType.Element)
            Me.columnTemplateVariable.Caption = "Template Variable"
            Me.columnTemplateVariable.MaxLength = 50
            Me.Columns.Add(Me.columnTemplateVariable)
            ' Same rules as TemplateVariable: nullable and at most 50 characters.
            Me.columnDatabaseField = New DataColumn("DatabaseField", GetType(System.String), Nothing, MappingType.Element)
            Me.columnDatabaseField.Caption = "Database Field"
            Me.columnDatabaseField.MaxLength = 50
            Me.Columns.Add(Me.columnDatabaseField)
            Me.PrimaryKey = New DataColumn() {Me.columnTemplateVariableID}
        End Sub

        ''' <summary>
        ''' The base call comes first, so untyped RowChanged handlers run before
        ''' TemplateVariablesRowChanged. The cast holds because NewRowFromBuilder only creates
        ''' TemplateVariablesRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TemplateVariablesRowChanged(Me, New TemplateVariablesRowChangeEvent(CType(e.Row, TemplateVariablesRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is committed. A handler that throws aborts the edit, and the
        ''' exception reaches the caller.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TemplateVariablesRowChanging(Me, New TemplateVariablesRowChangeEvent(CType(e.Row, TemplateVariablesRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is Deleted by now, so reading its typed properties throws
        ''' DeletedRowInaccessibleException.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TemplateVariablesRowDeleted(Me, New TemplateVariablesRowChangeEvent(CType(e.Row, TemplateVariablesRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires while the row's values are still current and readable, before the deletion is
        ''' applied.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TemplateVariablesRowDeleting(Me, New TemplateVariablesRowChangeEvent(CType(e.Row, TemplateVariablesRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed wrapper over one row. Each property indexes the row with a column object cached in the
    ''' owning table.
    ''' </summary>
    Public Class TemplateVariablesRow
        Inherits DataRow
        Private tableTemplateVariables As TemplateVariablesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Stores the owning table once; the accessors rely on that table's column fields being
            ' current.
            Me.tableTemplateVariables = CType(Me.Table, TemplateVariablesDataTable)
        End Sub

        Public Property TemplateVariableID() As Integer
            Get
                ' No Try block, since the key column never holds DBNull for rows in the table.
                Return CType(Me(Me.tableTemplateVariables.TemplateVariableIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                ' The assigned key must stay unique among the table's rows, or the set throws.
                Me(Me.tableTemplateVariables.TemplateVariableIDColumn) = value
            End Set
        End Property

        Public Function IsTemplateVariableIDNull() As Boolean
            Return Me.IsNull(Me.tableTemplateVariables.TemplateVariableIDColumn)
        End Function

        Public Property TemplateVariable() As String
            Get
                Try
                    ' A DBNull value makes this cast throw InvalidCastException, which is rethrown
                    ' as StrongTypingException. IsTemplateVariableNull lets callers check first.
                    Return CType(Me(Me.tableTemplateVariables.TemplateVariableColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TemplateVariable because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTemplateVariables.TemplateVariableColumn) = value
            End Set
        End Property

        Public Function IsTemplateVariableNull() As Boolean
            Return Me.IsNull(Me.tableTemplateVariables.TemplateVariableColumn)
        End Function

        ''' <summary>
        ''' After this, IsTemplateVariableNull returns True and the TemplateVariable getter throws
        ''' until a string is stored.
        ''' </summary>
        Public Sub SetTemplateVariableNull()
            Me(Me.tableTemplateVariables.TemplateVariableColumn) = System.Convert.DBNull
        End Sub

        Public Property DatabaseField() As String
            Get
                Try
                    ' Fails the same way when DatabaseField is DBNull, for example on a fresh row
                    ' from NewTemplateVariablesRow; IsDatabaseFieldNull is the guard.
                    Return CType(Me(Me.tableTemplateVariables.DatabaseFieldColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DatabaseField because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTemplateVariables.DatabaseFieldColumn) = value
            End Set
        End Property

        Public Function IsDatabaseFieldNull() As Boolean
            Return Me.IsNull(Me.tableTemplateVariables.DatabaseFieldColumn)
        End Function

        ''' <summary>
        ''' Resets the field to DBNull, which the nullable column accepts.
        ''' </summary>
        Public Sub SetDatabaseFieldNull()
            Me(Me.tableTemplateVariables.DatabaseFieldColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Argument for the typed row events, carrying the affected row and the DataRowAction taken
    ''' from the base event, such as Add, Change or Delete.
    ''' </summary>
    Public Class TemplateVariablesRowChangeEvent
        Inherits EventArgs
        Private eventRow As TemplateVariablesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As TemplateVariablesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TemplateVariablesRow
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
