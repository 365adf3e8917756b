' Defines a strongly typed in-memory table of payment rows. Each row is keyed by its own GUID and
' holds two optional decimal amounts and two optional GUID references. The outer set builds the
' one table in its constructor and keeps a reference to it; the table likewise keeps its five
' column objects, and each row keeps its owning table, so the typed properties go straight to the
' right column. InitClass fills these cached references at construction, and the InitVars methods
' refill them by name after a clone or after a table is removed. Row events from the base table
' are raised again as typed events that carry the typed row and its action.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the GeneralLedgerPayment table, filled and saved by the GeneralLedgerPaymentDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class GeneralLedgerPaymentDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached handle to the single table. InitClass sets it, and InitVars reads it again by name.
    ''' It becomes Nothing when no table of that name is present.
    ''' </summary>
    Private tableGeneralLedgerPayment As GeneralLedgerPaymentDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property GeneralLedgerPayment() As GeneralLedgerPaymentDataTable
        Get
            Return Me.tableGeneralLedgerPayment
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As GeneralLedgerPaymentDataSet = CType(MyBase.Clone, GeneralLedgerPaymentDataSet)
        ' Without this call, the typed GeneralLedgerPayment property of the clone would not point
        ' at the clone's own table.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name rather than by position. When the table is found, it rebinds its
    ''' own column fields the same way. When it is missing, the field is left as Nothing and the
    ''' nested step is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableGeneralLedgerPayment = CType(Me.Tables("GeneralLedgerPayment"), GeneralLedgerPaymentDataTable)
        If (Not (Me.tableGeneralLedgerPayment) Is Nothing) Then
            Me.tableGeneralLedgerPayment.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals cause a rebind, so after its table is removed the typed property returns
    ''' Nothing rather than the removed table. Additions are ignored, so a table added later under
    ''' this name is not picked up until InitVars runs.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' The set name and XML namespace set here are the ones used when the set is written to or
        ' read from XML.
        Me.DataSetName = "GeneralLedgerPaymentDataSet"
        Me.Namespace = "http://www.tempuri.org/GeneralLedgerPayment"
        Me.tableGeneralLedgerPayment = New GeneralLedgerPaymentDataTable()
        Me.Tables.Add(Me.tableGeneralLedgerPayment)
    End Sub

    ''' <summary>
    ''' Shared signature of the four typed row events that the table below raises.
    ''' </summary>
    Public Delegate Sub GeneralLedgerPaymentRowChangeEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerPaymentRowChangeEvent)

    <Serializable()> Public Class GeneralLedgerPaymentDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column handles cached for the row properties. InitVars must refresh them whenever the
        ''' table's column objects are replaced, as happens after Clone.
        ''' </summary>
        Private columnGeneralLedgerPaymentGUID As DataColumn
        Private columnAmountPaid As DataColumn
        Private columnGeneralLedgerPaymentGST As DataColumn
        Private columnGLGUID As DataColumn
        Private columnGLPaymentForGLGUID As DataColumn

        Public Event GeneralLedgerPaymentRowChanged As GeneralLedgerPaymentRowChangeEventHandler
        Public Event GeneralLedgerPaymentRowChanging As GeneralLedgerPaymentRowChangeEventHandler
        Public Event GeneralLedgerPaymentRowDeleted As GeneralLedgerPaymentRowChangeEventHandler
        Public Event GeneralLedgerPaymentRowDeleting As GeneralLedgerPaymentRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "GeneralLedgerPayment"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from designer property grids. The count includes rows that are marked deleted but
        ''' not yet accepted, because those rows stay in Rows.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at that position to the typed row. An index outside 0 to Count - 1 throws
        ''' from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As GeneralLedgerPaymentRow
            Get
                Return CType(Me.Rows(index), GeneralLedgerPaymentRow)
            End Get
        End Property

        ''' <summary>
        ''' Lets a For Each loop run over the table directly. Rows are yielded as Object, so callers
        ''' cast them to GeneralLedgerPaymentRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into a fresh instance made by CreateInstance. InitVars
        ''' then points that copy's column fields at its own columns by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As GeneralLedgerPaymentDataTable = CType(MyBase.Clone, GeneralLedgerPaymentDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returning the typed class here makes Clone produce a GeneralLedgerPaymentDataTable
        ''' rather than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New GeneralLedgerPaymentDataTable()
        End Function

        Public ReadOnly Property GeneralLedgerPaymentGUIDColumn() As DataColumn
            Get
                Return Me.columnGeneralLedgerPaymentGUID
            End Get
        End Property

        Public ReadOnly Property AmountPaidColumn() As DataColumn
            Get
                Return Me.columnAmountPaid
            End Get
        End Property

        Public ReadOnly Property GeneralLedgerPaymentGSTColumn() As DataColumn
            Get
                Return Me.columnGeneralLedgerPaymentGST
            End Get
        End Property

        Public ReadOnly Property GLGUIDColumn() As DataColumn
            Get
                Return Me.columnGLGUID
            End Get
        End Property

        Public ReadOnly Property GLPaymentForGLGUIDColumn() As DataColumn
            Get
                Return Me.columnGLPaymentForGLGUID
            End Get
        End Property

        ''' <summary>
        ''' Adding enforces the primary key. A row whose GUID already exists in the table raises a
        ''' ConstraintException, and a row that belongs to another table raises an
        ''' ArgumentException.
        ''' </summary>
        Public Overloads Sub AddGeneralLedgerPaymentRow(ByVal row As GeneralLedgerPaymentRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row is detached and already has a fresh GUID from the row constructor. It joins
        ''' the table only when passed to AddGeneralLedgerPaymentRow.
        ''' </summary>
        Public Function NewGeneralLedgerPaymentRow() As GeneralLedgerPaymentRow
            Return CType(Me.NewRow(), GeneralLedgerPaymentRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it deleted, so a data adapter
        ''' update issues no delete for it. Use Delete on the row when the removal must reach the
        ''' database.
        ''' </summary>
        Public Sub RemoveGeneralLedgerPaymentRow(ByVal row As GeneralLedgerPaymentRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Searches the primary-key index set up in InitClass. Returns Nothing when no row has that
        ''' GUID.
        ''' </summary>
        Public Function FindByGeneralLedgerPaymentGUID(ByVal generalLedgerPaymentGUID As System.Guid) As GeneralLedgerPaymentRow
            Return CType(Me.Rows.Find(New Object() {generalLedgerPaymentGUID}), GeneralLedgerPaymentRow)
        End Function

        ''' <summary>
        ''' The base table calls this for each row it builds, through NewRow or while loading data,
        ''' so rows created by the table are GeneralLedgerPaymentRow instances.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GeneralLedgerPaymentRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(GeneralLedgerPaymentRow)
        End Function

        Friend Sub InitVars()
            Me.columnGeneralLedgerPaymentGUID = MyBase.Columns("GeneralLedgerPaymentGUID")
            Me.columnAmountPaid = MyBase.Columns("AmountPaid")
            Me.columnGeneralLedgerPaymentGST = MyBase.Columns("GeneralLedgerPaymentGST")
            Me.columnGLGUID = MyBase.Columns("GLGUID")
            Me.columnGLPaymentForGLGUID = MyBase.Columns("GLPaymentForGLGUID")
        End Sub

        Private Sub InitClass()
            ' The key column rejects nulls and duplicates. Together with the PrimaryKey assignment
            ' below, it backs FindByGeneralLedgerPaymentGUID.
            Me.columnGeneralLedgerPaymentGUID = New DataColumn("GeneralLedgerPaymentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnGeneralLedgerPaymentGUID.AllowDBNull = False
            Me.columnGeneralLedgerPaymentGUID.Unique = True
            Me.columnGeneralLedgerPaymentGUID.DefaultValue = System.Guid.Empty
            Me.columnGeneralLedgerPaymentGUID.Caption = "General Ledger Payment GUID"
            Me.Columns.Add(Me.columnGeneralLedgerPaymentGUID)
            ' The two amount columns and the two GUID reference columns keep the default
            ' AllowDBNull, so each may hold null. The row class pairs each of them with Is...Null
            ' and Set...Null helpers.
            Me.columnAmountPaid = New DataColumn("AmountPaid", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnAmountPaid.Caption = "Amount Paid"
            Me.Columns.Add(Me.columnAmountPaid)
            Me.columnGeneralLedgerPaymentGST = New DataColumn("GeneralLedgerPaymentGST", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnGeneralLedgerPaymentGST.Caption = "General Ledger Payment GST"
            Me.Columns.Add(Me.columnGeneralLedgerPaymentGST)
            Me.columnGLGUID = New DataColumn("GLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnGLGUID)
            Me.columnGLPaymentForGLGUID = New DataColumn("GLPaymentForGLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnGLPaymentForGLGUID.Caption = "GL Payment For GLGUID"
            Me.Columns.Add(Me.columnGLPaymentForGLGUID)
            ' Set after the key column has been added, because a primary key must refer to columns
            ' this table already owns.
            Me.PrimaryKey = New DataColumn() {Me.columnGeneralLedgerPaymentGUID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so ordinary RowChanged subscribers are told before the
        ''' typed event fires. The typed event carries the same row, cast to
        ''' GeneralLedgerPaymentRow, and the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent GeneralLedgerPaymentRowChanged(Me, New GeneralLedgerPaymentRowChangeEvent(CType(e.Row, GeneralLedgerPaymentRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent GeneralLedgerPaymentRowChanging(Me, New GeneralLedgerPaymentRowChangeEvent(CType(e.Row, GeneralLedgerPaymentRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent GeneralLedgerPaymentRowDeleted(Me, New GeneralLedgerPaymentRowChangeEvent(CType(e.Row, GeneralLedgerPaymentRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' Raised while the row is being deleted, before the base table's deleted notification.
            RaiseEvent GeneralLedgerPaymentRowDeleting(Me, New GeneralLedgerPaymentRowChangeEvent(CType(e.Row, GeneralLedgerPaymentRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view of one row. Each property reads or writes its column through the owning table's
    ''' cached column handles.
    ''' </summary>
    Public Class GeneralLedgerPaymentRow
        Inherits DataRow
        Private tableGeneralLedgerPayment As GeneralLedgerPaymentDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cached once here. The accessors depend on it, and on that
            ' table's column fields having been set by InitClass or InitVars.
            Me.tableGeneralLedgerPayment = CType(Me.Table, GeneralLedgerPaymentDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.GeneralLedgerPaymentGUID = System.Guid.NewGuid()
        End Sub

        Public Property GeneralLedgerPaymentGUID() As System.Guid
            Get
                ' The key column does not allow nulls, so this getter casts directly, without the
                ' DBNull guard the other properties use.
                Return CType(Me(Me.tableGeneralLedgerPayment.GeneralLedgerPaymentGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedgerPayment.GeneralLedgerPaymentGUIDColumn) = value
            End Set
        End Property

        Public Function IsGeneralLedgerPaymentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerPayment.GeneralLedgerPaymentGUIDColumn)
        End Function

        Public Property AmountPaid() As Decimal
            Get
                Try
                    ' A DBNull value makes the cast throw InvalidCastException, which is wrapped
                    ' as a StrongTypingException. For example, for a row loaded with no amount,
                    ' IsAmountPaidNull returns True and reading AmountPaid throws, so check the
                    ' flag first.
                    Return CType(Me(Me.tableGeneralLedgerPayment.AmountPaidColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AmountPaid because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableGeneralLedgerPayment.AmountPaidColumn) = value
            End Set
        End Property

        Public Function IsAmountPaidNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerPayment.AmountPaidColumn)
        End Function

        Public Sub SetAmountPaidNull()
            ' DBNull is written here because a Decimal property cannot carry a null. This is the
            ' typed way to clear the amount.
            Me(Me.tableGeneralLedgerPayment.AmountPaidColumn) = System.Convert.DBNull
        End Sub

        Public Property GeneralLedgerPaymentGST() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedgerPayment.GeneralLedgerPaymentGSTColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GeneralLedgerPaymentGST because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableGeneralLedgerPayment.GeneralLedgerPaymentGSTColumn) = value
            End Set
        End Property

        Public Function IsGeneralLedgerPaymentGSTNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerPayment.GeneralLedgerPaymentGSTColumn)
        End Function

        Public Sub SetGeneralLedgerPaymentGSTNull()
            Me(Me.tableGeneralLedgerPayment.GeneralLedgerPaymentGSTColumn) = System.Convert.DBNull
        End Sub

        Public Property GLGUID() As System.Guid
            Get
                Try
                    ' Same DBNull guard as AmountPaid. Test a missing reference with IsGLGUIDNull
                    ' and clear it with SetGLGUIDNull.
                    Return CType(Me(Me.tableGeneralLedgerPayment.GLGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedgerPayment.GLGUIDColumn) = value
            End Set
        End Property

        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerPayment.GLGUIDColumn)
        End Function

        Public Sub SetGLGUIDNull()
            Me(Me.tableGeneralLedgerPayment.GLGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property GLPaymentForGLGUID() As System.Guid
            Get
                Try
                    ' Same guard again. A null value here reads as a StrongTypingException, never
                    ' as a GUID.
                    Return CType(Me(Me.tableGeneralLedgerPayment.GLPaymentForGLGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLPaymentForGLGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedgerPayment.GLPaymentForGLGUIDColumn) = value
            End Set
        End Property

        Public Function IsGLPaymentForGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerPayment.GLPaymentForGLGUIDColumn)
        End Function

        Public Sub SetGLPaymentForGLGUIDNull()
            Me(Me.tableGeneralLedgerPayment.GLPaymentForGLGUIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed row events: the affected row and the DataRowAction reported by the
    ''' base table. Both are fixed when the object is built.
    ''' </summary>
    Public Class GeneralLedgerPaymentRowChangeEvent
        Inherits EventArgs
        Private eventRow As GeneralLedgerPaymentRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As GeneralLedgerPaymentRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GeneralLedgerPaymentRow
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
