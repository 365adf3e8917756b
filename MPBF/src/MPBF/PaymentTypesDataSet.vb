' Holds payment types in memory as a typed DataSet with one table, each row keyed by a GUID and
' carrying a name of at most 50 characters. Building the DataSet builds the table, and the table's
' constructor defines the columns and the primary key. Every row the table creates comes through
' NewRowFromBuilder as a PaymentTypesRow, which caches its table and reads and writes values
' through that table's cached column fields. InitVars re-reads those cached fields by name after
' Clone and after any table or relation is removed. The table re-raises each base row event as a
' typed event carrying the typed row.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the PaymentTypes table, filled and saved by the PaymentTypesDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class PaymentTypesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference that the PaymentTypes property returns. InitClass sets it, InitVars
    ''' refreshes it, and it becomes Nothing once no table named PaymentTypes is left in Tables.
    ''' </summary>
    Private tablePaymentTypes As PaymentTypesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property PaymentTypes() As PaymentTypesDataTable
        Get
            Return Me.tablePaymentTypes
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup, so the DataSet treats InitClass as
        ' initialization rather than as ordinary edits.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Returns an empty copy, because the base clone carries the schema but no rows.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As PaymentTypesDataSet = CType(MyBase.Clone, PaymentTypesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up again by name. If no table named PaymentTypes exists, the field becomes
    ''' Nothing and the table-level InitVars is skipped. If a table of that name exists but is not a
    ''' PaymentTypesDataTable, the CType throws InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tablePaymentTypes = CType(Me.Tables("PaymentTypes"), PaymentTypesDataTable)
        If (Not (Me.tablePaymentTypes) Is Nothing) Then
            Me.tablePaymentTypes.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for changes to both Tables and Relations. Only a removal triggers a rebind,
    ''' because only a removal can take away the table the field points to. For example, after
    ''' Tables.Remove("PaymentTypes"), InitVars sets the field to Nothing, and the PaymentTypes
    ''' property then returns Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the name and XML namespace used when the set is written or read as XML, then creates
    ''' and registers its only table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "PaymentTypesDataSet"
        Me.Namespace = "http://www.tempuri.org/PaymentTypes"
        Me.tablePaymentTypes = New PaymentTypesDataTable()
        Me.Tables.Add(Me.tablePaymentTypes)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events of PaymentTypesDataTable.
    ''' </summary>
    Public Delegate Sub PaymentTypesRowChangeEventHandler(ByVal sender As Object, ByVal e As PaymentTypesRowChangeEvent)

    ''' <summary>
    ''' Table with the GUID key column and the PaymentType text column. Implementing IEnumerable
    ''' lets For Each walk the table directly, yielding the same objects as Rows.
    ''' </summary>
    <Serializable()> Public Class PaymentTypesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnPaymentTypeGUID As DataColumn
        Private columnPaymentType As DataColumn

        Public Event PaymentTypesRowChanged As PaymentTypesRowChangeEventHandler
        Public Event PaymentTypesRowChanging As PaymentTypesRowChangeEventHandler
        Public Event PaymentTypesRowDeleted As PaymentTypesRowChangeEventHandler
        Public Event PaymentTypesRowDeleting As PaymentTypesRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "PaymentTypes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from designer property grids. It equals Rows.Count, so rows marked Deleted but
        ''' not yet accepted are still counted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Takes a zero-based position in Rows; an index outside 0 to Count - 1 throws. The cast
        ''' succeeds because NewRowFromBuilder makes every row of this table a PaymentTypesRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PaymentTypesRow
            Get
                Return CType(Me.Rows(index), PaymentTypesRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base clone builds the copy through CreateInstance and copies the columns. InitVars
        ''' then points the column fields at the copy's own columns; otherwise the typed column
        ''' properties would return the original table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As PaymentTypesDataTable = CType(MyBase.Clone, PaymentTypesDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New PaymentTypesDataTable()
        End Function

        Public ReadOnly Property PaymentTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnPaymentTypeGUID
            End Get
        End Property

        Public ReadOnly Property PaymentTypeColumn() As DataColumn
            Get
                Return Me.columnPaymentType
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add enforces the table's constraints. A row whose GUID is already present fails
        ''' with a ConstraintException, and a row belonging to another table is refused.
        ''' </summary>
        Public Overloads Sub AddPaymentTypesRow(ByVal row As PaymentTypesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The returned row is detached: it already has a fresh GUID but is not in Rows until
        ''' AddPaymentTypesRow is called.
        ''' </summary>
        Public Function NewPaymentTypesRow() As PaymentTypesRow
            Return CType(Me.NewRow(), PaymentTypesRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once instead of marking it Deleted,
        ''' so a later adapter update has no delete to send for it.
        ''' </summary>
        Public Sub RemovePaymentTypesRow(ByVal row As PaymentTypesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Searches the primary key index and returns Nothing when no row holds that GUID.
        ''' </summary>
        Public Function FindByPaymentTypeGUID(ByVal paymentTypeGUID As System.Guid) As PaymentTypesRow
            Return CType(Me.Rows.Find(New Object() {paymentTypeGUID}), PaymentTypesRow)
        End Function

        ''' <summary>
        ''' Framework hook for every row this table creates, whether from NewRow, a load or a merge.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PaymentTypesRow(builder)
        End Function

        ''' <summary>
        ''' Lets the framework build row arrays, such as Select results, with this row type.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PaymentTypesRow)
        End Function

        ''' <summary>
        ''' Re-reads the column fields by name; a column that is missing leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnPaymentTypeGUID = MyBase.Columns("PaymentTypeGUID")
            Me.columnPaymentType = MyBase.Columns("PaymentType")
        End Sub

        ''' <summary>
        ''' Columns are added before PrimaryKey is set, because key columns must already belong to
        ''' the table. The GUID column rejects DBNull and duplicates. PaymentType accepts DBNull but
        ''' rejects longer text: assigning a 51-character string throws ArgumentException.
        ''' </summary>
        Private Sub InitClass()
            Me.columnPaymentTypeGUID = New DataColumn("PaymentTypeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnPaymentTypeGUID.AllowDBNull = False
            Me.columnPaymentTypeGUID.Unique = True
            Me.columnPaymentTypeGUID.DefaultValue = System.Guid.Empty
            Me.columnPaymentTypeGUID.Caption = "Payment Type GUID"
            Me.Columns.Add(Me.columnPaymentTypeGUID)
            Me.columnPaymentType = New DataColumn("PaymentType", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPaymentType.Caption = "Payment Type"
            Me.columnPaymentType.MaxLength = 50
            Me.Columns.Add(Me.columnPaymentType)
            Me.PrimaryKey = New DataColumn() {Me.columnPaymentTypeGUID}
        End Sub

        ''' <summary>
        ''' In each of these four overrides the base handler runs first, then the typed event is
        ''' raised with the same row and action. Changing and Deleting fire before the change is
        ''' applied; Changed and Deleted fire after it.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PaymentTypesRowChanged(Me, New PaymentTypesRowChangeEvent(CType(e.Row, PaymentTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PaymentTypesRowChanging(Me, New PaymentTypesRowChangeEvent(CType(e.Row, PaymentTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PaymentTypesRowDeleted(Me, New PaymentTypesRowChangeEvent(CType(e.Row, PaymentTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PaymentTypesRowDeleting(Me, New PaymentTypesRowChangeEvent(CType(e.Row, PaymentTypesRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties go through the cached table's column fields rather than through
    ''' column names.
    ''' </summary>
    Public Class PaymentTypesRow
        Inherits DataRow
        Private tablePaymentTypes As PaymentTypesDataTable

        ''' <summary>
        ''' Called from NewRowFromBuilder. The table must be cached before the GUID is assigned,
        ''' because the GUID setter finds its column through tablePaymentTypes.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablePaymentTypes = CType(Me.Table, PaymentTypesDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.PaymentTypeGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' Unlike the nullable properties, this getter has no StrongTypingException wrapper; the
        ''' column disallows DBNull.
        ''' </summary>
        Public Property PaymentTypeGUID() As System.Guid
            Get
                Return CType(Me(Me.tablePaymentTypes.PaymentTypeGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tablePaymentTypes.PaymentTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPaymentTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePaymentTypes.PaymentTypeGUIDColumn)
        End Function

        ''' <summary>
        ''' Reading DBNull makes the CType throw InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original exception as the inner one. Callers test
        ''' IsPaymentTypeNull first.
        ''' </summary>
        Public Property PaymentType() As String
            Get
                Try
                    Return CType(Me(Me.tablePaymentTypes.PaymentTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PaymentType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePaymentTypes.PaymentTypeColumn) = value
            End Set
        End Property

        Public Function IsPaymentTypeNull() As Boolean
            Return Me.IsNull(Me.tablePaymentTypes.PaymentTypeColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull, the one value the getter refuses. On a row in the table this is an
        ''' ordinary edit: it raises the change events and can turn an unchanged row into a modified
        ''' one.
        ''' </summary>
        Public Sub SetPaymentTypeNull()
            Me(Me.tablePaymentTypes.PaymentTypeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed events: the affected row and its DataRowAction, both fixed at
    ''' construction and exposed read-only.
    ''' </summary>
    Public Class PaymentTypesRowChangeEvent
        Inherits EventArgs
        Private eventRow As PaymentTypesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As PaymentTypesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PaymentTypesRow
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
