' Holds the StateRegion lookup table in memory as a strongly typed DataSet: an integer StateID
' primary key, generated locally as a negative auto-increment, plus a region name of at most 100
' characters. StateRegionDataSet creates and owns the single table and keeps its cached reference
' current through InitVars after a clone or after a table or relation is removed. The table caches
' its two columns, builds every row as a StateRegionRow, and repeats each standard row event as a
' typed event carrying the row and its DataRowAction.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the StateRegion table, filled and saved by the StateRegionDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class StateRegionDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference returned by the StateRegion property; InitVars sets it to Nothing if the
    ''' table is removed.
    ''' </summary>
    Private tableStateRegion As StateRegionDataTable

    ''' <summary>
    ''' Tells the designer to serialize the table's contents, since the property itself cannot be
    ''' assigned.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property StateRegion() As StateRegionDataTable
        Get
            Return Me.tableStateRegion
        End Get
    End Property

    ''' <summary>
    ''' The schema is built between BeginInit and EndInit so the DataSet handles it as one
    ''' initialization.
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
    ''' The base Clone copies the structure without the rows.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As StateRegionDataSet = CType(MyBase.Clone, StateRegionDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name, so the field follows whichever object is in Tables under that
    ''' name; the If check tolerates the table being absent.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableStateRegion = CType(Me.Tables("StateRegion"), StateRegionDataTable)
        If (Not (Me.tableStateRegion) Is Nothing) Then
            Me.tableStateRegion.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Add actions are ignored, so only removals, clones and construction set the field.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs before SchemaChanged is attached, so this Tables.Add never calls InitVars.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "StateRegionDataSet"
        Me.Namespace = "http://www.tempuri.org/StateRegion"
        Me.tableStateRegion = New StateRegionDataTable()
        Me.Tables.Add(Me.tableStateRegion)
    End Sub

    ''' <summary>
    ''' Shared signature of the four typed row events.
    ''' </summary>
    Public Delegate Sub StateRegionRowChangeEventHandler(ByVal sender As Object, ByVal e As StateRegionRowChangeEvent)

    ''' <summary>
    ''' Typed table: rows come back as StateRegionRow from the indexer, enumerator and
    ''' FindByStateID.
    ''' </summary>
    <Serializable()> Public Class StateRegionDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached columns read by StateRegionRow; InitVars refills them after a clone.
        ''' </summary>
        Private columnStateID As DataColumn
        Private columnStateRegion As DataColumn

        ''' <summary>
        ''' Each event follows the matching DataTable event, because the overrides call the base
        ''' first.
        ''' </summary>
        Public Event StateRegionRowChanged As StateRegionRowChangeEventHandler
        Public Event StateRegionRowChanging As StateRegionRowChangeEventHandler
        Public Event StateRegionRowDeleted As StateRegionRowChangeEventHandler
        Public Event StateRegionRowDeleting As StateRegionRowChangeEventHandler

        ''' <summary>
        ''' TableName is assigned before the columns are built in InitClass.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "StateRegion"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws, as the Rows indexer does.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As StateRegionRow
            Get
                Return CType(Me.Rows(index), StateRegionRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields the table's rows, so For Each can type its variable as StateRegionRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars points the cached column fields at the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As StateRegionDataTable = CType(MyBase.Clone, StateRegionDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Used by the base Clone so the copy is a StateRegionDataTable, which keeps the cast in
        ''' Clone valid.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New StateRegionDataTable()
        End Function

        Public ReadOnly Property StateIDColumn() As DataColumn
            Get
                Return Me.columnStateID
            End Get
        End Property

        Public ReadOnly Property StateRegionColumn() As DataColumn
            Get
                Return Me.columnStateRegion
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add rejects a row that already belongs to a table, so pass a row from
        ''' NewStateRegionRow.
        ''' </summary>
        Public Overloads Sub AddStateRegionRow(ByVal row As StateRegionRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row already holds the next negative StateID but stays detached until it is
        ''' added.
        ''' </summary>
        Public Function NewStateRegionRow() As StateRegionRow
            Return CType(Me.NewRow(), StateRegionRow)
        End Function

        ''' <summary>
        ''' Removes the row without marking it Deleted, so the removal is not recorded as a pending
        ''' change.
        ''' </summary>
        Public Sub RemoveStateRegionRow(ByVal row As StateRegionRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The Integer is boxed into the key array for the primary key lookup; Nothing comes back
        ''' when no row matches.
        ''' </summary>
        Public Function FindByStateID(ByVal stateID As Integer) As StateRegionRow
            Return CType(Me.Rows.Find(New Object() {stateID}), StateRegionRow)
        End Function

        ''' <summary>
        ''' Every row the table creates passes through here, so all its rows are StateRegionRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New StateRegionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(StateRegionRow)
        End Function

        ''' <summary>
        ''' The names must match InitClass, or the row properties will read through Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnStateID = MyBase.Columns("StateID")
            Me.columnStateRegion = MyBase.Columns("StateRegion")
        End Sub

        ''' <summary>
        ''' StateID is Unique and the primary key, so a duplicate StateID makes Rows.Add throw a
        ''' ConstraintException.
        ''' </summary>
        Private Sub InitClass()
            Me.columnStateID = New DataColumn("StateID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnStateID.AllowDBNull = False
            Me.columnStateID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnStateID.AutoIncrement = True
            ' With a seed of -1 and a step of -1, the first new row gets -1, the next -2 and then
            ' -3, which stays apart from the zero and positive values loaded rows carry.
            Me.columnStateID.AutoIncrementSeed = -1
            Me.columnStateID.AutoIncrementStep = -1
            Me.columnStateID.Caption = "State ID"
            Me.Columns.Add(Me.columnStateID)
            Me.columnStateRegion = New DataColumn("StateRegion", GetType(System.String), Nothing, MappingType.Element)
            Me.columnStateRegion.Caption = "State Region"
            ' A longer StateRegion string is rejected when it is assigned.
            Me.columnStateRegion.MaxLength = 100
            Me.Columns.Add(Me.columnStateRegion)
            Me.PrimaryKey = New DataColumn() {Me.columnStateID}
        End Sub

        ''' <summary>
        ''' Standard RowChanged subscribers run before the typed ones.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent StateRegionRowChanged(Me, New StateRegionRowChangeEvent(CType(e.Row, StateRegionRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change takes effect, so an exception from a handler aborts the edit.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent StateRegionRowChanging(Me, New StateRegionRowChangeEvent(CType(e.Row, StateRegionRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent StateRegionRowDeleted(Me, New StateRegionRowChangeEvent(CType(e.Row, StateRegionRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent StateRegionRowDeleting(Me, New StateRegionRowChangeEvent(CType(e.Row, StateRegionRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties go through the columns cached on its table.
    ''' </summary>
    Public Class StateRegionRow
        Inherits DataRow
        Private tableStateRegion As StateRegionDataTable

        ''' <summary>
        ''' Unlike the GUID-keyed rows, nothing is assigned here, because AutoIncrement supplies
        ''' StateID.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableStateRegion = CType(Me.Table, StateRegionDataTable)
        End Sub

        ''' <summary>
        ''' The getter has no DBNull guard, because the column disallows nulls and is always filled
        ''' by AutoIncrement or by loading.
        ''' </summary>
        Public Property StateID() As Integer
            Get
                Return CType(Me(Me.tableStateRegion.StateIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableStateRegion.StateIDColumn) = value
            End Set
        End Property

        Public Function IsStateIDNull() As Boolean
            Return Me.IsNull(Me.tableStateRegion.StateIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value turns the InvalidCastException into a StrongTypingException, so check
        ''' IsStateRegionNull first.
        ''' </summary>
        Public Property StateRegion() As String
            Get
                Try
                    Return CType(Me(Me.tableStateRegion.StateRegionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateRegion because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableStateRegion.StateRegionColumn) = value
            End Set
        End Property

        Public Function IsStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableStateRegion.StateRegionColumn)
        End Function

        ''' <summary>
        ''' The column keeps the default AllowDBNull of True, so storing DBNull here is accepted.
        ''' </summary>
        Public Sub SetStateRegionNull()
            Me(Me.tableStateRegion.StateRegionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Immutable carrier of the row and its DataRowAction for the typed events.
    ''' </summary>
    Public Class StateRegionRowChangeEvent
        Inherits EventArgs
        Private eventRow As StateRegionRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As StateRegionRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As StateRegionRow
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
