' Defines a typed DataSet with a single SyncTable table holding four columns: an Int32 key, text
' of up to 50 characters, and two optional Int32 columns, SyncOrder and SyncGroupID. The DataSet
' constructor builds the table, and InitVars rebuilds the cached table and column references after
' a clone or a table removal. Rows come from the table's NewRowFromBuilder override as
' SyncTableRow, whose properties read and write through the cached columns and turn DBNull reads
' into StrongTypingException. This DataSet declares no relation, so SyncGroupID is stored as a
' plain number with no check against any SyncGroup rows. Row changes and deletions are re-raised
' as typed events with a SyncTableRowChangeEvent.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the SyncTable table, filled and saved by the SyncTableDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class SyncTableDataSet
    Inherits DataSet
    ''' <summary>
    ''' Reference set in InitClass and refreshed by InitVars. It is Nothing after the SyncTable
    ''' table is removed from Tables.
    ''' </summary>
    Private tableSyncTable As SyncTableDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SyncTable() As SyncTableDataTable
        Get
            Return Me.tableSyncTable
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' The schema setup runs between BeginInit and EndInit so the DataSet treats it as one
        ' initialization.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Base Clone returns an empty copy of the schema, built as the same runtime type, so the cast
    ''' below holds.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As SyncTableDataSet = CType(MyBase.Clone, SyncTableDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the table by name. When it has been removed, the field becomes Nothing and no column
    ''' refresh happens; otherwise the table re-reads its own column fields.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableSyncTable = CType(Me.Tables("SyncTable"), SyncTableDataTable)
        If (Not (Me.tableSyncTable) Is Nothing) Then
            Me.tableSyncTable.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions trigger a refresh; Add and other actions leave the cached reference as
    ''' it is.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "SyncTableDataSet"
        Me.Namespace = "http://www.tempuri.org/SyncTable"
        Me.tableSyncTable = New SyncTableDataTable()
        Me.Tables.Add(Me.tableSyncTable)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events raised by SyncTableDataTable.
    ''' </summary>
    Public Delegate Sub SyncTableRowChangeEventHandler(ByVal sender As Object, ByVal e As SyncTableRowChangeEvent)

    <Serializable()> Public Class SyncTableDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' These four fields are filled by InitClass and InitVars. SyncTableRow reads and writes
        ''' only through them, so they must match the columns in Columns.
        ''' </summary>
        Private columnSyncTableID As DataColumn
        Private columnSyncTable As DataColumn
        Private columnSyncOrder As DataColumn
        Private columnSyncGroupID As DataColumn

        Public Event SyncTableRowChanged As SyncTableRowChangeEventHandler
        Public Event SyncTableRowChanging As SyncTableRowChangeEventHandler
        Public Event SyncTableRowDeleted As SyncTableRowChangeEventHandler
        Public Event SyncTableRowDeleting As SyncTableRowChangeEventHandler

        ''' <summary>
        ''' The name is set before InitClass, and the DataSet's InitVars depends on finding the
        ''' table under "SyncTable".
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "SyncTable"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Includes rows marked Deleted, because they remain in Rows until AcceptChanges.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Throws for an index outside 0 to Count - 1. A deleted row is returned, but reading its
        ''' typed properties fails.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As SyncTableRow
            Get
                Return CType(Me.Rows(index), SyncTableRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields the untyped Rows entries in collection order, each needing a cast to
        ''' SyncTableRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As SyncTableDataTable = CType(MyBase.Clone, SyncTableDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Clone and Copy in the base class create their table through this override, which lets
        ''' Clone cast the result.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New SyncTableDataTable()
        End Function

        Public ReadOnly Property SyncTableIDColumn() As DataColumn
            Get
                Return Me.columnSyncTableID
            End Get
        End Property

        Public ReadOnly Property SyncTableColumn() As DataColumn
            Get
                Return Me.columnSyncTable
            End Get
        End Property

        Public ReadOnly Property SyncOrderColumn() As DataColumn
            Get
                Return Me.columnSyncOrder
            End Get
        End Property

        Public ReadOnly Property SyncGroupIDColumn() As DataColumn
            Get
                Return Me.columnSyncGroupID
            End Get
        End Property

        ''' <summary>
        ''' Adding a row whose SyncTableID already exists throws, because that column is both unique
        ''' and the primary key.
        ''' </summary>
        Public Overloads Sub AddSyncTableRow(ByVal row As SyncTableRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row whose SyncTableID is already taken from the descending
        ''' auto-increment sequence. SyncTable, SyncOrder and SyncGroupID start as DBNull.
        ''' </summary>
        Public Function NewSyncTableRow() As SyncTableRow
            Return CType(Me.NewRow(), SyncTableRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out immediately rather than marking it Deleted, so an adapter
        ''' update will not issue a delete for it. The row's Delete method keeps the removal
        ''' pending.
        ''' </summary>
        Public Sub RemoveSyncTableRow(ByVal row As SyncTableRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Looks the ID up through the primary key and returns Nothing on a miss. For example,
        ''' after two NewSyncTableRow calls, IDs -1 and -2 can both be found once those rows are
        ''' added.
        ''' </summary>
        Public Function FindBySyncTableID(ByVal syncTableID As Integer) As SyncTableRow
            Return CType(Me.Rows.Find(New Object() {syncTableID}), SyncTableRow)
        End Function

        ''' <summary>
        ''' Invoked by NewRow, so every row this table creates is a SyncTableRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SyncTableRow(builder)
        End Function

        ''' <summary>
        ''' Row type used by the base class when it allocates typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SyncTableRow)
        End Function

        ''' <summary>
        ''' Each column is fetched by name. A name missing from Columns leaves its field Nothing,
        ''' and the matching row property then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnSyncTableID = MyBase.Columns("SyncTableID")
            Me.columnSyncTable = MyBase.Columns("SyncTable")
            Me.columnSyncOrder = MyBase.Columns("SyncOrder")
            Me.columnSyncGroupID = MyBase.Columns("SyncGroupID")
        End Sub

        Private Sub InitClass()
            ' The key column: Int32, never DBNull and unique, and it becomes the primary key at
            ' the end of InitClass.
            Me.columnSyncTableID = New DataColumn("SyncTableID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnSyncTableID.AllowDBNull = False
            Me.columnSyncTableID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnSyncTableID.AutoIncrement = True
            ' With a seed and step of -1, new rows get -1, -2, -3 and so on, staying apart from
            ' positive keys loaded from the store.
            Me.columnSyncTableID.AutoIncrementSeed = -1
            Me.columnSyncTableID.AutoIncrementStep = -1
            Me.columnSyncTableID.Caption = "Sync Table ID"
            Me.Columns.Add(Me.columnSyncTableID)
            ' Optional text. A value over 50 characters is rejected with an exception.
            Me.columnSyncTable = New DataColumn("SyncTable", GetType(System.String), Nothing, MappingType.Element)
            Me.columnSyncTable.Caption = "Sync Table"
            Me.columnSyncTable.MaxLength = 50
            Me.Columns.Add(Me.columnSyncTable)
            ' Optional Int32 with no default, so it reads as DBNull until set. IsSyncOrderNull
            ' tells whether it has been set.
            Me.columnSyncOrder = New DataColumn("SyncOrder", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnSyncOrder.Caption = "Sync Order"
            Me.Columns.Add(Me.columnSyncOrder)
            ' Optional Int32 holding a sync group ID. Nothing in this class constrains it to IDs
            ' present in any other table.
            Me.columnSyncGroupID = New DataColumn("SyncGroupID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnSyncGroupID.Caption = "Sync Group ID"
            Me.Columns.Add(Me.columnSyncGroupID)
            Me.PrimaryKey = New DataColumn() {Me.columnSyncTableID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so untyped RowChanged subscribers see the change before
        ''' SyncTableRowChanged fires.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SyncTableRowChanged(Me, New SyncTableRowChangeEvent(CType(e.Row, SyncTableRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is committed. If a handler throws, the exception leaves the
        ''' edit and the change is not made.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SyncTableRowChanging(Me, New SyncTableRowChangeEvent(CType(e.Row, SyncTableRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is already Deleted here, so its typed properties throw
        ''' DeletedRowInaccessibleException if handlers read them.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SyncTableRowDeleted(Me, New SyncTableRowChangeEvent(CType(e.Row, SyncTableRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row's values are still readable here, before the deletion takes effect.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SyncTableRowDeleting(Me, New SyncTableRowChangeEvent(CType(e.Row, SyncTableRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed access to one SyncTable row. Each property indexes the row with the column objects
    ''' cached in the owning table.
    ''' </summary>
    Public Class SyncTableRow
        Inherits DataRow
        Private tableSyncTable As SyncTableDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is captured once at construction and used by every accessor below.
            Me.tableSyncTable = CType(Me.Table, SyncTableDataTable)
        End Sub

        Public Property SyncTableID() As Integer
            Get
                ' No DBNull handling is needed, since the key column does not allow DBNull for
                ' rows in the table.
                Return CType(Me(Me.tableSyncTable.SyncTableIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                ' The new value must not duplicate another row's key, or the assignment throws.
                Me(Me.tableSyncTable.SyncTableIDColumn) = value
            End Set
        End Property

        Public Function IsSyncTableIDNull() As Boolean
            Return Me.IsNull(Me.tableSyncTable.SyncTableIDColumn)
        End Function

        Public Property SyncTable() As String
            Get
                Try
                    ' Converting DBNull to String raises InvalidCastException, which is rethrown
                    ' as StrongTypingException; IsSyncTableNull lets callers check first.
                    Return CType(Me(Me.tableSyncTable.SyncTableColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SyncTable because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSyncTable.SyncTableColumn) = value
            End Set
        End Property

        Public Function IsSyncTableNull() As Boolean
            Return Me.IsNull(Me.tableSyncTable.SyncTableColumn)
        End Function

        Public Sub SetSyncTableNull()
            Me(Me.tableSyncTable.SyncTableColumn) = System.Convert.DBNull
        End Sub

        Public Property SyncOrder() As Integer
            Get
                Try
                    ' An unset SyncOrder is DBNull, and this cast fails. For example, a fresh row
                    ' from NewSyncTableRow throws here until SyncOrder is assigned.
                    Return CType(Me(Me.tableSyncTable.SyncOrderColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SyncOrder because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableSyncTable.SyncOrderColumn) = value
            End Set
        End Property

        Public Function IsSyncOrderNull() As Boolean
            Return Me.IsNull(Me.tableSyncTable.SyncOrderColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, so IsSyncOrderNull returns True and the getter throws until a number is
        ''' set again.
        ''' </summary>
        Public Sub SetSyncOrderNull()
            Me(Me.tableSyncTable.SyncOrderColumn) = System.Convert.DBNull
        End Sub

        Public Property SyncGroupID() As Integer
            Get
                Try
                    ' Same DBNull-to-StrongTypingException handling as SyncOrder;
                    ' IsSyncGroupIDNull guards the read.
                    Return CType(Me(Me.tableSyncTable.SyncGroupIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SyncGroupID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableSyncTable.SyncGroupIDColumn) = value
            End Set
        End Property

        Public Function IsSyncGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableSyncTable.SyncGroupIDColumn)
        End Function

        ''' <summary>
        ''' Clears the group ID to DBNull; the column allows it, so no constraint fails.
        ''' </summary>
        Public Sub SetSyncGroupIDNull()
            Me(Me.tableSyncTable.SyncGroupIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Argument for the typed row events. It carries the affected row and the DataRowAction taken
    ''' from the base event, such as Add, Change or Delete.
    ''' </summary>
    Public Class SyncTableRowChangeEvent
        Inherits EventArgs
        Private eventRow As SyncTableRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As SyncTableRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SyncTableRow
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
