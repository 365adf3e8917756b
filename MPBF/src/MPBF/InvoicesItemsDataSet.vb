' Defines a typed DataSet that holds one table of invoice line items with eighteen columns keyed
' by InvoiceItemGUID, plus typed rows and typed row-change events. The DataSet constructor builds
' the table through InitClass and caches it. The table caches its DataColumn objects, and each row
' reads and writes through those cached references. InvoiceItemGUID is non-null, unique and the
' primary key, and each row gets a fresh GUID in its constructor, which lets FindByInvoiceItemGUID
' look rows up by key. Clone and any removal from the Tables or Relations collections re-run
' InitVars to re-bind the cached fields by name.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the InvoicesItems table, filled and saved by the InvoicesItemsDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicesItemsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference behind the InvoicesItems property; InitVars keeps it equal to the
    ''' table stored under that name in Tables.
    ''' </summary>
    Private tableInvoicesItems As InvoicesItemsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property InvoicesItems() As InvoicesItemsDataTable
        Get
            ' Returns Nothing after the table is removed from Tables, because SchemaChanged then
            ' re-runs InitVars and the name lookup finds nothing.
            Return Me.tableInvoicesItems
        End Get
    End Property

    ''' <summary>
    ''' A new instance starts with an empty InvoicesItems table whose columns, key and defaults are
    ''' already in place.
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
    ''' DataSet.Clone copies the schema, including the primary key, but no rows.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicesItemsDataSet = CType(MyBase.Clone, InvoicesItemsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name, not position; when it is absent the field becomes Nothing and
    ''' the column re-binding is skipped rather than called on Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableInvoicesItems = CType(Me.Tables("InvoicesItems"), InvoicesItemsDataTable)
        If (Not (Me.tableInvoicesItems) Is Nothing) Then
            Me.tableInvoicesItems.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Acts only on removals from the Tables or Relations collections; an add cannot invalidate the
    ''' cached field, but a removal can leave it pointing at a table no longer in this DataSet.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace name the root element and its XML namespace when the DataSet is
    ''' written or read as XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "InvoicesItemsDataSet"
        Me.Namespace = "http://www.tempuri.org/InvoicesItems"
        Me.tableInvoicesItems = New InvoicesItemsDataTable()
        Me.Tables.Add(Me.tableInvoicesItems)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events, declared inside the DataSet class so outside
    ''' code reaches it through InvoicesItemsDataSet.
    ''' </summary>
    Public Delegate Sub InvoicesItemsRowChangeEventHandler(ByVal sender As Object, ByVal e As InvoicesItemsRowChangeEvent)

    ''' <summary>
    ''' Only InvoiceItemGUID is non-null and unique; every other column accepts DBNull.
    ''' </summary>
    <Serializable()> Public Class InvoicesItemsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached column references filled by InitClass and re-bound by InitVars; every typed row
        ''' accessor goes through one of these.
        ''' </summary>
        Private columnInvoiceItemGUID As DataColumn
        Private columnGLGUID As DataColumn
        Private columnInvoiceItemSellPrice As DataColumn
        Private columnItemDiscount As DataColumn
        Private columnItemGSTAmount As DataColumn
        Private columnItemQuantity As DataColumn
        Private columnInvoiceItemCode As DataColumn
        Private columnInvoiceItemDescription As DataColumn
        Private columnItemGUID As DataColumn
        Private columnInvoiceItemAppointmentGUID As DataColumn
        Private columnConsultationTypeColour As DataColumn
        Private columnAccountGUID As DataColumn
        Private columnItemNettPrice As DataColumn
        Private columnItemTotal As DataColumn
        Private columnInvoiceItemSellPriceTotal As DataColumn
        Private columnItemDiscountTotal As DataColumn
        Private columnItemSellPriceLessDiscount As DataColumn
        Private columnItemGSTAmountTotal As DataColumn

        ''' <summary>
        ''' Typed counterparts of the DataTable row events, raised right after the base events by
        ''' the overrides at the end of this class.
        ''' </summary>
        Public Event InvoicesItemsRowChanged As InvoicesItemsRowChangeEventHandler
        Public Event InvoicesItemsRowChanging As InvoicesItemsRowChangeEventHandler
        Public Event InvoicesItemsRowDeleted As InvoicesItemsRowChangeEventHandler
        Public Event InvoicesItemsRowDeleting As InvoicesItemsRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before InitClass so that the DataSet's InitVars can find this table
        ''' under "InvoicesItems".
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "InvoicesItems"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Counts all entries in Rows, including rows marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder creates every row of this table as an
        ''' InvoicesItemsRow; an index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As InvoicesItemsRow
            Get
                Return CType(Me.Rows(index), InvoicesItemsRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields the rows typed as Object, deleted-but-unaccepted rows included; a For Each with
        ''' an InvoicesItemsRow loop variable casts each one.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Copies the schema and key without rows, then points the clone's column fields at the
        ''' clone's own columns by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As InvoicesItemsDataTable = CType(MyBase.Clone, InvoicesItemsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Called by the base class whenever it needs a new table of this type, which is why the
        ''' cast in Clone succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New InvoicesItemsDataTable()
        End Function

        ''' <summary>
        ''' The primary-key column; both FindByInvoiceItemGUID and the uniqueness check work on it.
        ''' </summary>
        Public ReadOnly Property InvoiceItemGUIDColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemGUID
            End Get
        End Property

        Public ReadOnly Property GLGUIDColumn() As DataColumn
            Get
                Return Me.columnGLGUID
            End Get
        End Property

        Public ReadOnly Property InvoiceItemSellPriceColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemSellPrice
            End Get
        End Property

        Public ReadOnly Property ItemDiscountColumn() As DataColumn
            Get
                Return Me.columnItemDiscount
            End Get
        End Property

        Public ReadOnly Property ItemGSTAmountColumn() As DataColumn
            Get
                Return Me.columnItemGSTAmount
            End Get
        End Property

        Public ReadOnly Property ItemQuantityColumn() As DataColumn
            Get
                Return Me.columnItemQuantity
            End Get
        End Property

        Public ReadOnly Property InvoiceItemCodeColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemCode
            End Get
        End Property

        Public ReadOnly Property InvoiceItemDescriptionColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemDescription
            End Get
        End Property

        Public ReadOnly Property ItemGUIDColumn() As DataColumn
            Get
                Return Me.columnItemGUID
            End Get
        End Property

        Public ReadOnly Property InvoiceItemAppointmentGUIDColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemAppointmentGUID
            End Get
        End Property

        Public ReadOnly Property ConsultationTypeColourColumn() As DataColumn
            Get
                Return Me.columnConsultationTypeColour
            End Get
        End Property

        Public ReadOnly Property AccountGUIDColumn() As DataColumn
            Get
                Return Me.columnAccountGUID
            End Get
        End Property

        Public ReadOnly Property ItemNettPriceColumn() As DataColumn
            Get
                Return Me.columnItemNettPrice
            End Get
        End Property

        Public ReadOnly Property ItemTotalColumn() As DataColumn
            Get
                Return Me.columnItemTotal
            End Get
        End Property

        Public ReadOnly Property InvoiceItemSellPriceTotalColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemSellPriceTotal
            End Get
        End Property

        Public ReadOnly Property ItemDiscountTotalColumn() As DataColumn
            Get
                Return Me.columnItemDiscountTotal
            End Get
        End Property

        Public ReadOnly Property ItemSellPriceLessDiscountColumn() As DataColumn
            Get
                Return Me.columnItemSellPriceLessDiscount
            End Get
        End Property

        Public ReadOnly Property ItemGSTAmountTotalColumn() As DataColumn
            Get
                Return Me.columnItemGSTAmountTotal
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add checks constraints: a row whose InvoiceItemGUID already exists in the table
        ''' throws ConstraintException while EnforceConstraints is on, and a row already in a table
        ''' is rejected.
        ''' </summary>
        Public Overloads Sub AddInvoicesItemsRow(ByVal row As InvoicesItemsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The returned row is detached and already carries a fresh InvoiceItemGUID, with
        ''' Guid.Empty in GLGUID, ItemGUID and InvoiceItemAppointmentGUID; every other column is
        ''' DBNull until set.
        ''' </summary>
        Public Function NewInvoicesItemsRow() As InvoicesItemsRow
            Return CType(Me.NewRow(), InvoicesItemsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row from Rows outright instead of marking it Deleted.
        ''' </summary>
        Public Sub RemoveInvoicesItemsRow(ByVal row As InvoicesItemsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Rows.Find relies on the primary key set in InitClass and matches on InvoiceItemGUID
        ''' only; when nothing matches it returns Nothing, which the CType passes through, so
        ''' callers must test for Nothing.
        ''' </summary>
        Public Function FindByInvoiceItemGUID(ByVal invoiceItemGUID As System.Guid) As InvoicesItemsRow
            Return CType(Me.Rows.Find(New Object() {invoiceItemGUID}), InvoicesItemsRow)
        End Function

        ''' <summary>
        ''' Every row this table makes, through NewRow or while data is loaded, is built here, so
        ''' each one runs the InvoicesItemsRow constructor and receives a new GUID first.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New InvoicesItemsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(InvoicesItemsRow)
        End Function

        ''' <summary>
        ''' Lookups are by name, so a missing or renamed column leaves its field Nothing and its
        ''' typed accessor failing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnInvoiceItemGUID = MyBase.Columns("InvoiceItemGUID")
            Me.columnGLGUID = MyBase.Columns("GLGUID")
            Me.columnInvoiceItemSellPrice = MyBase.Columns("InvoiceItemSellPrice")
            Me.columnItemDiscount = MyBase.Columns("ItemDiscount")
            Me.columnItemGSTAmount = MyBase.Columns("ItemGSTAmount")
            Me.columnItemQuantity = MyBase.Columns("ItemQuantity")
            Me.columnInvoiceItemCode = MyBase.Columns("InvoiceItemCode")
            Me.columnInvoiceItemDescription = MyBase.Columns("InvoiceItemDescription")
            Me.columnItemGUID = MyBase.Columns("ItemGUID")
            Me.columnInvoiceItemAppointmentGUID = MyBase.Columns("InvoiceItemAppointmentGUID")
            Me.columnConsultationTypeColour = MyBase.Columns("ConsultationTypeColour")
            Me.columnAccountGUID = MyBase.Columns("AccountGUID")
            Me.columnItemNettPrice = MyBase.Columns("ItemNettPrice")
            Me.columnItemTotal = MyBase.Columns("ItemTotal")
            Me.columnInvoiceItemSellPriceTotal = MyBase.Columns("InvoiceItemSellPriceTotal")
            Me.columnItemDiscountTotal = MyBase.Columns("ItemDiscountTotal")
            Me.columnItemSellPriceLessDiscount = MyBase.Columns("ItemSellPriceLessDiscount")
            Me.columnItemGSTAmountTotal = MyBase.Columns("ItemGSTAmountTotal")
        End Sub

        ''' <summary>
        ''' All columns are added before PrimaryKey is set, because a key column must already belong
        ''' to the table.
        ''' </summary>
        Private Sub InitClass()
            Me.columnInvoiceItemGUID = New DataColumn("InvoiceItemGUID", GetType(System.Guid), Nothing, MappingType.Element)
            ' Together with Unique, this makes the key rule: every row needs its own distinct,
            ' non-null InvoiceItemGUID.
            Me.columnInvoiceItemGUID.AllowDBNull = False
            Me.columnInvoiceItemGUID.Unique = True
            ' A new record starts with Guid.Empty here, and the row constructor then replaces it
            ' with a new GUID.
            Me.columnInvoiceItemGUID.DefaultValue = System.Guid.Empty
            Me.columnInvoiceItemGUID.Caption = "Invoice Item GUID"
            Me.Columns.Add(Me.columnInvoiceItemGUID)
            Me.columnGLGUID = New DataColumn("GLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            ' With this default, a new row reads GLGUID as Guid.Empty instead of throwing, and
            ' IsGLGUIDNull returns False until SetGLGUIDNull is called.
            Me.columnGLGUID.DefaultValue = System.Guid.Empty
            Me.Columns.Add(Me.columnGLGUID)
            Me.columnInvoiceItemSellPrice = New DataColumn("InvoiceItemSellPrice", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnInvoiceItemSellPrice.Caption = "Invoice Item Sell Price"
            Me.Columns.Add(Me.columnInvoiceItemSellPrice)
            Me.columnItemDiscount = New DataColumn("ItemDiscount", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemDiscount.Caption = "Item Discount"
            Me.Columns.Add(Me.columnItemDiscount)
            Me.columnItemGSTAmount = New DataColumn("ItemGSTAmount", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemGSTAmount.Caption = "Item GST Amount"
            Me.Columns.Add(Me.columnItemGSTAmount)
            Me.columnItemQuantity = New DataColumn("ItemQuantity", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnItemQuantity.Caption = "Item Quantity"
            Me.Columns.Add(Me.columnItemQuantity)
            Me.columnInvoiceItemCode = New DataColumn("InvoiceItemCode", GetType(System.String), Nothing, MappingType.Element)
            Me.columnInvoiceItemCode.Caption = "Invoice Item Code"
            ' MaxLength is checked on assignment: setting a 51-character code throws
            ' ArgumentException rather than storing a shortened value.
            Me.columnInvoiceItemCode.MaxLength = 50
            Me.Columns.Add(Me.columnInvoiceItemCode)
            Me.columnInvoiceItemDescription = New DataColumn("InvoiceItemDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnInvoiceItemDescription.Caption = "Invoice Item Description"
            ' The same check applies here with a limit of 250 characters.
            Me.columnInvoiceItemDescription.MaxLength = 250
            Me.Columns.Add(Me.columnInvoiceItemDescription)
            Me.columnItemGUID = New DataColumn("ItemGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnItemGUID.DefaultValue = System.Guid.Empty
            Me.columnItemGUID.Caption = "Item GUID"
            Me.Columns.Add(Me.columnItemGUID)
            Me.columnInvoiceItemAppointmentGUID = New DataColumn("InvoiceItemAppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnInvoiceItemAppointmentGUID.DefaultValue = System.Guid.Empty
            Me.columnInvoiceItemAppointmentGUID.Caption = "Invoice Item Appointment GUID"
            Me.Columns.Add(Me.columnInvoiceItemAppointmentGUID)
            Me.columnConsultationTypeColour = New DataColumn("ConsultationTypeColour", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnConsultationTypeColour.Caption = "Consultation Type Colour"
            Me.Columns.Add(Me.columnConsultationTypeColour)
            ' AccountGUID has no default, unlike the other GUID columns, so it is DBNull on a new
            ' row.
            Me.columnAccountGUID = New DataColumn("AccountGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAccountGUID.Caption = "Account GUID"
            Me.Columns.Add(Me.columnAccountGUID)
            Me.columnItemNettPrice = New DataColumn("ItemNettPrice", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemNettPrice.Caption = "Item Nett Price"
            Me.Columns.Add(Me.columnItemNettPrice)
            ' The third DataColumn argument is the expression, and it is Nothing for ItemTotal and
            ' every other total column, so these are plain stored decimals and nothing in this
            ' table computes them from price, discount or quantity.
            Me.columnItemTotal = New DataColumn("ItemTotal", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemTotal.Caption = "Item Total"
            Me.Columns.Add(Me.columnItemTotal)
            Me.columnInvoiceItemSellPriceTotal = New DataColumn("InvoiceItemSellPriceTotal", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnInvoiceItemSellPriceTotal.Caption = "Invoice Item Sell Price Total"
            Me.Columns.Add(Me.columnInvoiceItemSellPriceTotal)
            Me.columnItemDiscountTotal = New DataColumn("ItemDiscountTotal", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemDiscountTotal.Caption = "Item Discount Total"
            Me.Columns.Add(Me.columnItemDiscountTotal)
            Me.columnItemSellPriceLessDiscount = New DataColumn("ItemSellPriceLessDiscount", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemSellPriceLessDiscount.Caption = "Item Sell Price Less Discount"
            Me.Columns.Add(Me.columnItemSellPriceLessDiscount)
            Me.columnItemGSTAmountTotal = New DataColumn("ItemGSTAmountTotal", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemGSTAmountTotal.Caption = "Item GST Amount Total"
            Me.Columns.Add(Me.columnItemGSTAmountTotal)
            ' Setting PrimaryKey enables Rows.Find and makes InvoiceItemGUID the value that
            ' ConstraintException checks on Add.
            Me.PrimaryKey = New DataColumn() {Me.columnInvoiceItemGUID}
        End Sub

        ''' <summary>
        ''' The base call comes first, so handlers on the ordinary RowChanged event run before
        ''' InvoicesItemsRowChanged handlers.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent InvoicesItemsRowChanged(Me, New InvoicesItemsRowChangeEvent(CType(e.Row, InvoicesItemsRow), e.Action))
        End Sub

        ''' <summary>
        ''' If a base RowChanging handler throws, the change stops there and the typed event is
        ''' never raised.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent InvoicesItemsRowChanging(Me, New InvoicesItemsRowChangeEvent(CType(e.Row, InvoicesItemsRow), e.Action))
        End Sub

        ''' <summary>
        ''' By the time this runs the row has been deleted, so reading its current values through
        ''' the typed accessors can throw; handlers can still use the row reference and the Action.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent InvoicesItemsRowDeleted(Me, New InvoicesItemsRowChangeEvent(CType(e.Row, InvoicesItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent InvoicesItemsRowDeleting(Me, New InvoicesItemsRowChangeEvent(CType(e.Row, InvoicesItemsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Row type with typed accessors for all eighteen columns; the key column has no Set...Null
    ''' method, while every other column has both an Is...Null check and a Set...Null method.
    ''' </summary>
    Public Class InvoicesItemsRow
        Inherits DataRow
        ''' <summary>
        ''' Set once in the constructor from the row's Table and used by every accessor.
        ''' </summary>
        Private tableInvoicesItems As InvoicesItemsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is ready here because the builder binds the row to its table before the
            ' constructor body runs.
            Me.tableInvoicesItems = CType(Me.Table, InvoicesItemsDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.InvoiceItemGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' There is no Try block, because the column rejects DBNull and a stored value converts to
        ''' Guid directly.
        ''' </summary>
        Public Property InvoiceItemGUID() As System.Guid
            Get
                Return CType(Me(Me.tableInvoicesItems.InvoiceItemGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableInvoicesItems.InvoiceItemGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' There is no SetInvoiceItemGUIDNull, because the column does not allow DBNull.
        ''' </summary>
        Public Function IsInvoiceItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemGUIDColumn)
        End Function

        ''' <summary>
        ''' DBNull fails the conversion with InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original inside; IsGLGUIDNull tells beforehand whether
        ''' this getter will throw.
        ''' </summary>
        Public Property GLGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.GLGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableInvoicesItems.GLGUIDColumn) = value
            End Set
        End Property

        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.GLGUIDColumn)
        End Function

        ''' <summary>
        ''' Clearing the value overrides the Guid.Empty default, after which the getter throws until
        ''' a value is set again.
        ''' </summary>
        Public Sub SetGLGUIDNull()
            Me(Me.tableInvoicesItems.GLGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Price columns have no default. Example: on a fresh row from NewInvoicesItemsRow,
        ''' IsInvoiceItemSellPriceNull returns True and this getter throws until a price is
        ''' assigned.
        ''' </summary>
        Public Property InvoiceItemSellPrice() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemSellPriceColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value InvoiceItemSellPrice because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.InvoiceItemSellPriceColumn) = value
            End Set
        End Property

        Public Function IsInvoiceItemSellPriceNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemSellPriceColumn)
        End Function

        Public Sub SetInvoiceItemSellPriceNull()
            Me(Me.tableInvoicesItems.InvoiceItemSellPriceColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemDiscount() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemDiscountColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemDiscount because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' Any Decimal is accepted; the column sets no range, so a negative discount is
                ' stored exactly as given.
                Me(Me.tableInvoicesItems.ItemDiscountColumn) = value
            End Set
        End Property

        Public Function IsItemDiscountNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemDiscountColumn)
        End Function

        Public Sub SetItemDiscountNull()
            Me(Me.tableInvoicesItems.ItemDiscountColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemGSTAmount() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemGSTAmountColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemGSTAmount because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.ItemGSTAmountColumn) = value
            End Set
        End Property

        Public Function IsItemGSTAmountNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemGSTAmountColumn)
        End Function

        Public Sub SetItemGSTAmountNull()
            Me(Me.tableInvoicesItems.ItemGSTAmountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Option Strict Off makes CType use Visual Basic conversion rules, but DBNull still has no
        ''' conversion to Integer and takes the StrongTypingException path.
        ''' </summary>
        Public Property ItemQuantity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemQuantityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemQuantity because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableInvoicesItems.ItemQuantityColumn) = value
            End Set
        End Property

        Public Function IsItemQuantityNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemQuantityColumn)
        End Function

        Public Sub SetItemQuantityNull()
            Me(Me.tableInvoicesItems.ItemQuantityColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A NULL code throws here instead of returning Nothing, because DBNull does not convert to
        ''' String.
        ''' </summary>
        Public Property InvoiceItemCode() As String
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value InvoiceItemCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning a string longer than 50 characters fails against the column's
                ' MaxLength.
                Me(Me.tableInvoicesItems.InvoiceItemCodeColumn) = value
            End Set
        End Property

        Public Function IsInvoiceItemCodeNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemCodeColumn)
        End Function

        Public Sub SetInvoiceItemCodeNull()
            Me(Me.tableInvoicesItems.InvoiceItemCodeColumn) = System.Convert.DBNull
        End Sub

        Public Property InvoiceItemDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value InvoiceItemDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Limited to 250 characters by the column's MaxLength.
                Me(Me.tableInvoicesItems.InvoiceItemDescriptionColumn) = value
            End Set
        End Property

        Public Function IsInvoiceItemDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemDescriptionColumn)
        End Function

        Public Sub SetInvoiceItemDescriptionNull()
            Me(Me.tableInvoicesItems.InvoiceItemDescriptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Like GLGUID, this column reads Guid.Empty on a new row instead of throwing, because of
        ''' its default.
        ''' </summary>
        Public Property ItemGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableInvoicesItems.ItemGUIDColumn) = value
            End Set
        End Property

        Public Function IsItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemGUIDColumn)
        End Function

        Public Sub SetItemGUIDNull()
            Me(Me.tableInvoicesItems.ItemGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guid.Empty and DBNull are different states, so with the default in place
        ''' IsInvoiceItemAppointmentGUIDNull returns False and this getter returns Guid.Empty.
        ''' </summary>
        Public Property InvoiceItemAppointmentGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemAppointmentGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value InvoiceItemAppointmentGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableInvoicesItems.InvoiceItemAppointmentGUIDColumn) = value
            End Set
        End Property

        Public Function IsInvoiceItemAppointmentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemAppointmentGUIDColumn)
        End Function

        Public Sub SetInvoiceItemAppointmentGUIDNull()
            Me(Me.tableInvoicesItems.InvoiceItemAppointmentGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored as a plain Int32; the column places no range on the number.
        ''' </summary>
        Public Property ConsultationTypeColour() As Integer
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ConsultationTypeColourColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ConsultationTypeColour because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableInvoicesItems.ConsultationTypeColourColumn) = value
            End Set
        End Property

        Public Function IsConsultationTypeColourNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ConsultationTypeColourColumn)
        End Function

        Public Sub SetConsultationTypeColourNull()
            Me(Me.tableInvoicesItems.ConsultationTypeColourColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' With no column default, reading this on a new row throws until a value is assigned.
        ''' </summary>
        Public Property AccountGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.AccountGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableInvoicesItems.AccountGUIDColumn) = value
            End Set
        End Property

        Public Function IsAccountGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.AccountGUIDColumn)
        End Function

        Public Sub SetAccountGUIDNull()
            Me(Me.tableInvoicesItems.AccountGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The decimal accessors from here to ItemGSTAmountTotal only store and return what was
        ''' assigned; nothing keeps them consistent with one another.
        ''' </summary>
        Public Property ItemNettPrice() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemNettPriceColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemNettPrice because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.ItemNettPriceColumn) = value
            End Set
        End Property

        Public Function IsItemNettPriceNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemNettPriceColumn)
        End Function

        Public Sub SetItemNettPriceNull()
            Me(Me.tableInvoicesItems.ItemNettPriceColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemTotal() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemTotalColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemTotal because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.ItemTotalColumn) = value
            End Set
        End Property

        Public Function IsItemTotalNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemTotalColumn)
        End Function

        Public Sub SetItemTotalNull()
            Me(Me.tableInvoicesItems.ItemTotalColumn) = System.Convert.DBNull
        End Sub

        Public Property InvoiceItemSellPriceTotal() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemSellPriceTotalColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value InvoiceItemSellPriceTotal because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.InvoiceItemSellPriceTotalColumn) = value
            End Set
        End Property

        Public Function IsInvoiceItemSellPriceTotalNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemSellPriceTotalColumn)
        End Function

        Public Sub SetInvoiceItemSellPriceTotalNull()
            Me(Me.tableInvoicesItems.InvoiceItemSellPriceTotalColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemDiscountTotal() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemDiscountTotalColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemDiscountTotal because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.ItemDiscountTotalColumn) = value
            End Set
        End Property

        Public Function IsItemDiscountTotalNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemDiscountTotalColumn)
        End Function

        Public Sub SetItemDiscountTotalNull()
            Me(Me.tableInvoicesItems.ItemDiscountTotalColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemSellPriceLessDiscount() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemSellPriceLessDiscountColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemSellPriceLessDiscount because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.ItemSellPriceLessDiscountColumn) = value
            End Set
        End Property

        Public Function IsItemSellPriceLessDiscountNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemSellPriceLessDiscountColumn)
        End Function

        Public Sub SetItemSellPriceLessDiscountNull()
            Me(Me.tableInvoicesItems.ItemSellPriceLessDiscountColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemGSTAmountTotal() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemGSTAmountTotalColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemGSTAmountTotal because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.ItemGSTAmountTotalColumn) = value
            End Set
        End Property

        Public Function IsItemGSTAmountTotalNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemGSTAmountTotalColumn)
        End Function

        Public Sub SetItemGSTAmountTotalNull()
            Me(Me.tableInvoicesItems.ItemGSTAmountTotalColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments pairing the affected row with the DataRowAction that the base event
    ''' reported.
    ''' </summary>
    Public Class InvoicesItemsRowChangeEvent
        Inherits EventArgs
        Private eventRow As InvoicesItemsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As InvoicesItemsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' The reference stored here is the table's own row, so changes made through it show up in
        ''' the table.
        ''' </summary>
        Public ReadOnly Property Row() As InvoicesItemsRow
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
