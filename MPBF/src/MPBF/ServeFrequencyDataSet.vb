' Keeps the ServeFrequency lookup table in memory as a typed ADO.NET DataSet. Its single table has
' an integer key, a text label of up to 20 characters and an integer value. The DataSet
' constructor builds the table, and the table builds its three columns and primary key. Both
' classes cache these objects in fields, and their InitVars methods re-read them by name after a
' clone or after a table or relation is removed. Rows are created through the table's row-builder
' override, so every row is a ServeFrequencyRow whose properties read the cached columns and turn
' DBNull into StrongTypingException.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the ServeFrequency table, filled and saved by the ServeFrequencyDataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class ServeFrequencyDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one table. InitClass sets it, and InitVars refreshes it by looking
    ''' the table up by name, so it becomes Nothing once the table leaves Tables.
    ''' </summary>
    Private tableServeFrequency As ServeFrequencyDataTable

    ''' <summary>
    ''' Content visibility makes designer serialization write out the table's contents rather than
    ''' the property reference itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ServeFrequency() As ServeFrequencyDataTable
        Get
            Return Me.tableServeFrequency
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup so the DataSet treats it as a single
        ' initialization.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As ServeFrequencyDataSet = CType(MyBase.Clone, ServeFrequencyDataSet)
        ' InitVars finds the table by the literal name "ServeFrequency", so that name must stay
        ' equal to the TableName set in the table constructor.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Rebinds the table field, then has the table rebind its column fields. When the table is
    ''' absent the lookup yields Nothing and the If skips the column step.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableServeFrequency = CType(Me.Tables("ServeFrequency"), ServeFrequencyDataTable)
        If (Not (Me.tableServeFrequency) Is Nothing) Then
            Me.tableServeFrequency.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals matter here, because a removed table could still be held in the cached field.
    ''' Additions leave the cache as it was.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace are used when the DataSet is written to or read from XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ServeFrequencyDataSet"
        Me.Namespace = "http://www.tempuri.org/ServeFrequency"
        Me.tableServeFrequency = New ServeFrequencyDataTable()
        Me.Tables.Add(Me.tableServeFrequency)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events, which pass the typed row and its DataRowAction
    ''' instead of DataRowChangeEventArgs.
    ''' </summary>
    Public Delegate Sub ServeFrequencyRowChangeEventHandler(ByVal sender As Object, ByVal e As ServeFrequencyRowChangeEvent)

    <Serializable()> Public Class ServeFrequencyDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Set by InitClass on construction and re-bound by InitVars after Clone. The column
        ''' properties and every row accessor read through these fields.
        ''' </summary>
        Private columnServeFrequencyID As DataColumn
        Private columnServeFrequency As DataColumn
        Private columnServeFrequencyNumeric As DataColumn

        Public Event ServeFrequencyRowChanged As ServeFrequencyRowChangeEventHandler
        Public Event ServeFrequencyRowChanging As ServeFrequencyRowChangeEventHandler
        Public Event ServeFrequencyRowDeleted As ServeFrequencyRowChangeEventHandler
        Public Event ServeFrequencyRowDeleting As ServeFrequencyRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "ServeFrequency"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, including rows marked Deleted that have not yet been
                ' accepted.
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is a position in Rows, not an ID. A value outside 0 to Count - 1 throws from
        ''' the row collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ServeFrequencyRow
            Get
                Return CType(Me.Rows(index), ServeFrequencyRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields untyped rows in collection order, including Deleted rows, whose current values
        ''' throw when read.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema but no rows, and it starts from CreateInstance.
        ''' InitVars then binds the clone's column fields to the columns the clone actually holds.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ServeFrequencyDataTable = CType(MyBase.Clone, ServeFrequencyDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Supplies the typed instance that the base Clone and Copy start from. Its constructor
            ' builds a fresh set of columns.
            Return New ServeFrequencyDataTable()
        End Function

        Public ReadOnly Property ServeFrequencyIDColumn() As DataColumn
            Get
                Return Me.columnServeFrequencyID
            End Get
        End Property

        Public ReadOnly Property ServeFrequencyColumn() As DataColumn
            Get
                Return Me.columnServeFrequency
            End Get
        End Property

        Public ReadOnly Property ServeFrequencyNumericColumn() As DataColumn
            Get
                Return Me.columnServeFrequencyNumeric
            End Get
        End Property

        ''' <summary>
        ''' The row must come from this table's NewServeFrequencyRow and not already be attached.
        ''' Adding it checks the non-null, unique ID and raises the changing and changed events.
        ''' </summary>
        Public Overloads Sub AddServeFrequencyRow(ByVal row As ServeFrequencyRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewServeFrequencyRow() As ServeFrequencyRow
            ' NewRow builds the row through NewRowFromBuilder, which is why this cast holds. The
            ' row stays detached until it is added.
            Return CType(Me.NewRow(), ServeFrequencyRow)
        End Function

        Public Sub RemoveServeFrequencyRow(ByVal row As ServeFrequencyRow)
            ' Rows.Remove deletes and accepts in one step, so the row never sits in the Deleted
            ' state and a later save has no delete to send. Call the row's Delete when the removal
            ' must be persisted.
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByServeFrequencyID(ByVal serveFrequencyID As Integer) As ServeFrequencyRow
            ' Searches the primary key set in InitClass and returns Nothing when no row has that
            ' ID. Unsaved rows are found by their negative IDs.
            Return CType(Me.Rows.Find(New Object() {serveFrequencyID}), ServeFrequencyRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row this table creates is built here, including rows added while filling,
            ' which is what makes the ServeFrequencyRow casts in this file hold.
            Return New ServeFrequencyRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base class which row type to use when it creates arrays of rows.
            Return GetType(ServeFrequencyRow)
        End Function

        Friend Sub InitVars()
            ' Columns are looked up by name. A missing column leaves its field Nothing, and row
            ' accessors that use it then fail.
            Me.columnServeFrequencyID = MyBase.Columns("ServeFrequencyID")
            Me.columnServeFrequency = MyBase.Columns("ServeFrequency")
            Me.columnServeFrequencyNumeric = MyBase.Columns("ServeFrequencyNumeric")
        End Sub

        Private Sub InitClass()
            Me.columnServeFrequencyID = New DataColumn("ServeFrequencyID", GetType(System.Int32), Nothing, MappingType.Element)
            ' The ID is non-null and unique. The primary key set at the end of InitClass relies on
            ' both properties.
            Me.columnServeFrequencyID.AllowDBNull = False
            Me.columnServeFrequencyID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnServeFrequencyID.AutoIncrement = True
            Me.columnServeFrequencyID.AutoIncrementSeed = -1
            ' With a seed of -1 and a step of -1, successive new rows get -1, -2 and -3.
            Me.columnServeFrequencyID.AutoIncrementStep = -1
            Me.columnServeFrequencyID.Caption = "Serve Frequency ID"
            Me.Columns.Add(Me.columnServeFrequencyID)
            Me.columnServeFrequency = New DataColumn("ServeFrequency", GetType(System.String), Nothing, MappingType.Element)
            Me.columnServeFrequency.Caption = "Serve Frequency"
            ' Assigning a label longer than 20 characters throws ArgumentException.
            Me.columnServeFrequency.MaxLength = 20
            Me.Columns.Add(Me.columnServeFrequency)
            ' AllowDBNull is not cleared on this column or on the label column, so both accept
            ' DBNull. Callers should test the Is...Null methods before reading either value.
            Me.columnServeFrequencyNumeric = New DataColumn("ServeFrequencyNumeric", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnServeFrequencyNumeric.Caption = "Serve Frequency Numeric"
            Me.Columns.Add(Me.columnServeFrequencyNumeric)
            ' The key makes Rows.Find work for FindByServeFrequencyID.
            Me.PrimaryKey = New DataColumn() {Me.columnServeFrequencyID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call runs first, so plain RowChanged subscribers are notified before the
            ' typed event is raised.
            MyBase.OnRowChanged(e)
            RaiseEvent ServeFrequencyRowChanged(Me, New ServeFrequencyRowChangeEvent(CType(e.Row, ServeFrequencyRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ServeFrequencyRowChanging(Me, New ServeFrequencyRowChangeEvent(CType(e.Row, ServeFrequencyRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' The row is already in the Deleted state here, so handlers can only read its Original
            ' values.
            RaiseEvent ServeFrequencyRowDeleted(Me, New ServeFrequencyRowChangeEvent(CType(e.Row, ServeFrequencyRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' The row is not yet deleted here, so handlers can still read its current values.
            MyBase.OnRowDeleting(e)
            RaiseEvent ServeFrequencyRowDeleting(Me, New ServeFrequencyRowChangeEvent(CType(e.Row, ServeFrequencyRow), e.Action))
        End Sub
    End Class

    Public Class ServeFrequencyRow
        Inherits DataRow
        ''' <summary>
        ''' Cached in the constructor so that each accessor reaches its column without a lookup by
        ''' name.
        ''' </summary>
        Private tableServeFrequency As ServeFrequencyDataTable

        ''' <summary>
        ''' Friend access means rows come only from the table's NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableServeFrequency = CType(Me.Table, ServeFrequencyDataTable)
        End Sub

        Public Property ServeFrequencyID() As Integer
            Get
                ' This getter has no DBNull guard. The column disallows nulls instead.
                Return CType(Me(Me.tableServeFrequency.ServeFrequencyIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableServeFrequency.ServeFrequencyIDColumn) = value
            End Set
        End Property

        Public Function IsServeFrequencyIDNull() As Boolean
            Return Me.IsNull(Me.tableServeFrequency.ServeFrequencyIDColumn)
        End Function

        Public Property ServeFrequency() As String
            Get
                Try
                    ' Casting DBNull throws InvalidCastException here, which is rethrown as
                    ' StrongTypingException with the original exception kept as the inner one.
                    Return CType(Me(Me.tableServeFrequency.ServeFrequencyColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ServeFrequency because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableServeFrequency.ServeFrequencyColumn) = value
            End Set
        End Property

        Public Function IsServeFrequencyNull() As Boolean
            Return Me.IsNull(Me.tableServeFrequency.ServeFrequencyColumn)
        End Function

        Public Sub SetServeFrequencyNull()
            ' Storing DBNull is what makes IsServeFrequencyNull return True afterwards.
            Me(Me.tableServeFrequency.ServeFrequencyColumn) = System.Convert.DBNull
        End Sub

        Public Property ServeFrequencyNumeric() As Integer
            Get
                Try
                    ' Uses the same DBNull handling as ServeFrequency. A stored number converts to
                    ' Integer.
                    Return CType(Me(Me.tableServeFrequency.ServeFrequencyNumericColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ServeFrequencyNumeric because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableServeFrequency.ServeFrequencyNumericColumn) = value
            End Set
        End Property

        Public Function IsServeFrequencyNumericNull() As Boolean
            Return Me.IsNull(Me.tableServeFrequency.ServeFrequencyNumericColumn)
        End Function

        Public Sub SetServeFrequencyNumericNull()
            Me(Me.tableServeFrequency.ServeFrequencyNumericColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event argument that carries the typed row and the DataRowAction that caused the event.
    ''' </summary>
    Public Class ServeFrequencyRowChangeEvent
        Inherits EventArgs
        Private eventRow As ServeFrequencyRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Both values are captured when the event is raised and are exposed only through read-only
        ''' properties.
        ''' </summary>
        Public Sub New(ByVal row As ServeFrequencyRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ServeFrequencyRow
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
