' Defines a typed DataSet that holds one table, InvoicesItems, with 25 stored columns, along with
' its typed row and event-argument classes. Building the set runs its InitClass, which creates the
' table; the table's own InitClass then creates every column and caches each DataColumn in a
' field. The row class reads and writes values only through those cached columns. After a Clone,
' or after a table or relation is removed, InitVars re-binds the cached fields by name, so the
' names in InitClass and InitVars must stay identical. The table re-raises the base DataTable row
' events as typed events that carry an InvoicesItemsRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpItemSalesReport data provider: invoice items for the item sales report,
''' with client names and the per-line totals the adapter works out. Its adapters (MPBF.SQL,
''' MPBF.SQLCE) fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpItemSalesReportDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the set's only table. InitClass assigns it, and InitVars re-reads it
    ''' from Tables by the name "InvoicesItems", so it becomes Nothing once that table has been
    ''' removed from the set.
    ''' </summary>
    Private tableInvoicesItems As InvoicesItemsDataTable

    ''' <summary>
    ''' The order matters. BeginInit opens initialisation, InitClass adds the table, and only then
    ''' are the schema handlers attached, so the Add made inside InitClass never reaches
    ''' SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' Handlers go on both the Tables and the Relations collections, so a Remove in either one
        ' re-binds the cached fields through SchemaChanged.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes the designer serialise the table's contents rather than the
    ''' property reference itself, which is read-only.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property InvoicesItems() As InvoicesItemsDataTable
        Get
            ' Returns the cached field rather than looking the table up in Tables. Callers
            ' therefore get Nothing after the table has been removed and InitVars has run.
            Return Me.tableInvoicesItems
        End Get
    End Property

    ''' <summary>
    ''' The base Clone returns a set of the same type carrying the schema but no rows. InitVars then
    ''' points the copy's cached fields at the table the copy now holds under the name
    ''' InvoicesItems.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpItemSalesReportDataSet = CType(MyBase.Clone, dpItemSalesReportDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Friend so that Clone can call it on the copy. When no table named "InvoicesItems" exists,
    ''' the field stays Nothing and the table's column re-binding is skipped instead of failing on a
    ''' null reference.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableInvoicesItems = CType(MyBase.Tables("InvoicesItems"), InvoicesItemsDataTable)
        If (Not (Me.tableInvoicesItems) Is Nothing) Then
            Me.tableInvoicesItems.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions re-bind. Add and Refresh are ignored, so a table added later under the
    ''' same name is not picked up until something triggers InitVars.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The data set name and XML namespace set here are used when the set is written or read as
    ''' XML. Changing them changes the XML that existing readers expect.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpItemSalesReportDataSet"
        Me.Namespace = "http://www.tempuri.org/dpItemSalesReport"
        ' Creating the table also builds all 25 columns through the table's constructor, so the
        ' table is complete before it is added to Tables.
        Me.tableInvoicesItems = New InvoicesItemsDataTable()
        MyBase.Tables.Add(Me.tableInvoicesItems)
    End Sub

    ''' <summary>
    ''' A single delegate type serves all four row events; each handler receives the raising table
    ''' as sender and a typed argument object.
    ''' </summary>
    Public Delegate Sub InvoicesItemsRowChangeEventHandler(ByVal sender As Object, ByVal e As InvoicesItemsRowChangeEvent)

    ''' <summary>
    ''' A typed table. Implementing IEnumerable lets For Each walk Rows directly, although each item
    ''' comes back as Object and has to be treated as an InvoicesItemsRow.
    ''' </summary>
    <Serializable()> Public Class InvoicesItemsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Each column field is set when InitClass creates the column and re-read by name in
        ''' InitVars. The row properties reach values only through these fields, so renaming a
        ''' column means changing the name string in both InitClass and InitVars.
        ''' </summary>
        Private columnGLGUID As DataColumn
        Private columnGLID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnGLTransactionDateTime As DataColumn
        Private columnGLPractitionerID As DataColumn
        Private columnClientLastFirstName As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnInvoiceItemGUID As DataColumn
        Private columnItemGUID As DataColumn
        Private columnAccountGUID As DataColumn
        Private columnAccountAbbreviation As DataColumn
        Private columnInvoiceItemDescription As DataColumn
        Private columnInvoiceItemSellPrice As DataColumn
        Private columnInvoiceItemSellPriceTotal As DataColumn
        Private columnItemDiscount As DataColumn
        Private columnItemDiscountTotal As DataColumn
        Private columnItemGSTAmount As DataColumn
        Private columnItemGSTAmountTotal As DataColumn
        Private columnItemNettPrice As DataColumn
        Private columnItemQuantity As DataColumn
        Private columnItemTotal As DataColumn
        Private columnInvoiceItemCode As DataColumn
        Private columnConsultationTypeColour As DataColumn
        Private columnInvoiceItemAppointmentGUID As DataColumn
        Private columnGLLocationID As DataColumn

        ''' <summary>
        ''' These four typed events are raised from the OnRow overrides below, each after the base
        ''' method has run.
        ''' </summary>
        Public Event InvoicesItemsRowChanged As InvoicesItemsRowChangeEventHandler
        Public Event InvoicesItemsRowChanging As InvoicesItemsRowChangeEventHandler
        Public Event InvoicesItemsRowDeleted As InvoicesItemsRowChangeEventHandler
        Public Event InvoicesItemsRowDeleting As InvoicesItemsRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before InitClass because "InvoicesItems" is the name the data set's
        ''' InitVars uses to find this table again.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "InvoicesItems"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property grids. It returns the same value as Rows.Count, so an empty table
        ''' gives 0.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default indexer, so table(i) yields a typed row. The cast always succeeds because
        ''' NewRowFromBuilder makes every row of this table an InvoicesItemsRow. An index outside 0
        ''' to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As InvoicesItemsRow
            Get
                Return CType(Me.Rows(index), InvoicesItemsRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows in their current order, including rows marked Deleted; reading a Deleted
        ''' row's values then throws.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' As with the set's Clone, the base Clone copies the columns but not the rows. InitVars
        ''' re-binds the copy's column fields to its own columns so its rows do not read through the
        ''' original table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As InvoicesItemsDataTable = CType(MyBase.Clone, InvoicesItemsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from NewInvoicesItemsRow on this same table. Adding a row that already
        ''' belongs to a table raises an ArgumentException from Rows.Add.
        ''' </summary>
        Public Sub AddInvoicesItemsRow(ByVal row As InvoicesItemsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds, fills and adds a row in one call. No parameter can carry DBNull, so every column
        ''' receives a value; to leave a column null, use NewInvoicesItemsRow, the SetXNull methods
        ''' and the other overload.
        ''' </summary>
        Public Function AddInvoicesItemsRow(ByVal gLGUID As System.Guid, ByVal gLID As Integer, ByVal clientGUID As System.Guid, ByVal gLTransactionDateTime As Date, ByVal gLPractitionerID As Integer, ByVal clientLastFirstName As String, ByVal clientFirstLastName As String, ByVal invoiceItemGUID As System.Guid, ByVal itemGUID As System.Guid, ByVal accountGUID As System.Guid, ByVal accountAbbreviation As String, ByVal invoiceItemDescription As String, ByVal invoiceItemSellPrice As Decimal, ByVal invoiceItemSellPriceTotal As Decimal, ByVal itemDiscount As Decimal, ByVal itemDiscountTotal As Decimal, ByVal itemGSTAmount As Decimal, ByVal itemGSTAmountTotal As Decimal, ByVal itemNettPrice As Decimal, ByVal itemQuantity As Integer, ByVal itemTotal As Decimal, ByVal invoiceItemCode As String, ByVal consultationTypeColour As Integer, ByVal invoiceItemAppointmentGUID As System.Guid, ByVal gLLocationID As Integer) As InvoicesItemsRow
            Dim rowInvoicesItemsRow As InvoicesItemsRow = CType(Me.NewRow, InvoicesItemsRow)
            ' Values are matched to columns by position, in the order InitClass adds them. For
            ' example, itemQuantity is element 19, so it lands in ItemQuantity, the twentieth
            ' column. Reordering columns in InitClass means reordering this array too.
            rowInvoicesItemsRow.ItemArray = New Object() {gLGUID, gLID, clientGUID, gLTransactionDateTime, gLPractitionerID, clientLastFirstName, clientFirstLastName, invoiceItemGUID, itemGUID, accountGUID, accountAbbreviation, invoiceItemDescription, invoiceItemSellPrice, invoiceItemSellPriceTotal, itemDiscount, itemDiscountTotal, itemGSTAmount, itemGSTAmountTotal, itemNettPrice, itemQuantity, itemTotal, invoiceItemCode, consultationTypeColour, invoiceItemAppointmentGUID, gLLocationID}
            ' Adding raises RowChanging and RowChanged with action Add, which reach the typed
            ' events through the overrides below.
            Me.Rows.Add(rowInvoicesItemsRow)
            Return rowInvoicesItemsRow
        End Function

        ''' <summary>
        ''' Returns a detached row. No column sets a default, so every value starts as DBNull and
        ''' every typed getter throws until that column is set. The row joins the table only through
        ''' AddInvoicesItemsRow.
        ''' </summary>
        Public Function NewInvoicesItemsRow() As InvoicesItemsRow
            Return CType(Me.NewRow, InvoicesItemsRow)
        End Function

        ''' <summary>
        ''' NewRow and the base table's fill paths create rows through this hook. That is what makes
        ''' the casts to InvoicesItemsRow in the indexer and the event overrides valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New InvoicesItemsRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type it holds, for example when it builds row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(InvoicesItemsRow)
        End Function

        ''' <summary>
        ''' Takes the row out of Rows at once instead of marking it Deleted, so no pending deletion
        ''' is left for an adapter to send back.
        ''' </summary>
        Public Sub RemoveInvoicesItemsRow(ByVal row As InvoicesItemsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The column accessors below return the cached DataColumn objects for use in Select
        ''' filters, sorts, bindings or row indexers. Each is Nothing if InitVars could not find its
        ''' column by name.
        ''' </summary>
        Public ReadOnly Property GLGUIDColumn() As DataColumn
            Get
                Return Me.columnGLGUID
            End Get
        End Property

        Public ReadOnly Property GLIDColumn() As DataColumn
            Get
                Return Me.columnGLID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property GLTransactionDateTimeColumn() As DataColumn
            Get
                Return Me.columnGLTransactionDateTime
            End Get
        End Property

        Public ReadOnly Property GLPractitionerIDColumn() As DataColumn
            Get
                Return Me.columnGLPractitionerID
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property InvoiceItemGUIDColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemGUID
            End Get
        End Property

        Public ReadOnly Property ItemGUIDColumn() As DataColumn
            Get
                Return Me.columnItemGUID
            End Get
        End Property

        Public ReadOnly Property AccountGUIDColumn() As DataColumn
            Get
                Return Me.columnAccountGUID
            End Get
        End Property

        Public ReadOnly Property AccountAbbreviationColumn() As DataColumn
            Get
                Return Me.columnAccountAbbreviation
            End Get
        End Property

        Public ReadOnly Property InvoiceItemDescriptionColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemDescription
            End Get
        End Property

        Public ReadOnly Property InvoiceItemSellPriceColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemSellPrice
            End Get
        End Property

        Public ReadOnly Property InvoiceItemSellPriceTotalColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemSellPriceTotal
            End Get
        End Property

        Public ReadOnly Property ItemDiscountColumn() As DataColumn
            Get
                Return Me.columnItemDiscount
            End Get
        End Property

        Public ReadOnly Property ItemDiscountTotalColumn() As DataColumn
            Get
                Return Me.columnItemDiscountTotal
            End Get
        End Property

        Public ReadOnly Property ItemGSTAmountColumn() As DataColumn
            Get
                Return Me.columnItemGSTAmount
            End Get
        End Property

        Public ReadOnly Property ItemGSTAmountTotalColumn() As DataColumn
            Get
                Return Me.columnItemGSTAmountTotal
            End Get
        End Property

        Public ReadOnly Property ItemNettPriceColumn() As DataColumn
            Get
                Return Me.columnItemNettPrice
            End Get
        End Property

        Public ReadOnly Property ItemQuantityColumn() As DataColumn
            Get
                Return Me.columnItemQuantity
            End Get
        End Property

        Public ReadOnly Property ItemTotalColumn() As DataColumn
            Get
                Return Me.columnItemTotal
            End Get
        End Property

        Public ReadOnly Property InvoiceItemCodeColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemCode
            End Get
        End Property

        Public ReadOnly Property ConsultationTypeColourColumn() As DataColumn
            Get
                Return Me.columnConsultationTypeColour
            End Get
        End Property

        Public ReadOnly Property InvoiceItemAppointmentGUIDColumn() As DataColumn
            Get
                Return Me.columnInvoiceItemAppointmentGUID
            End Get
        End Property

        Public ReadOnly Property GLLocationIDColumn() As DataColumn
            Get
                Return Me.columnGLLocationID
            End Get
        End Property

        ''' <summary>
        ''' Re-binds each field by its column name. A name missing from Columns leaves that field
        ''' Nothing, and every row property using that column then fails instead of reading the
        ''' wrong column.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnGLGUID = MyBase.Columns("GLGUID")
            Me.columnGLID = MyBase.Columns("GLID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnGLTransactionDateTime = MyBase.Columns("GLTransactionDateTime")
            Me.columnGLPractitionerID = MyBase.Columns("GLPractitionerID")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnInvoiceItemGUID = MyBase.Columns("InvoiceItemGUID")
            Me.columnItemGUID = MyBase.Columns("ItemGUID")
            Me.columnAccountGUID = MyBase.Columns("AccountGUID")
            Me.columnAccountAbbreviation = MyBase.Columns("AccountAbbreviation")
            Me.columnInvoiceItemDescription = MyBase.Columns("InvoiceItemDescription")
            Me.columnInvoiceItemSellPrice = MyBase.Columns("InvoiceItemSellPrice")
            Me.columnInvoiceItemSellPriceTotal = MyBase.Columns("InvoiceItemSellPriceTotal")
            Me.columnItemDiscount = MyBase.Columns("ItemDiscount")
            Me.columnItemDiscountTotal = MyBase.Columns("ItemDiscountTotal")
            Me.columnItemGSTAmount = MyBase.Columns("ItemGSTAmount")
            Me.columnItemGSTAmountTotal = MyBase.Columns("ItemGSTAmountTotal")
            Me.columnItemNettPrice = MyBase.Columns("ItemNettPrice")
            Me.columnItemQuantity = MyBase.Columns("ItemQuantity")
            Me.columnItemTotal = MyBase.Columns("ItemTotal")
            Me.columnInvoiceItemCode = MyBase.Columns("InvoiceItemCode")
            Me.columnConsultationTypeColour = MyBase.Columns("ConsultationTypeColour")
            Me.columnInvoiceItemAppointmentGUID = MyBase.Columns("InvoiceItemAppointmentGUID")
            Me.columnGLLocationID = MyBase.Columns("GLLocationID")
        End Sub

        ''' <summary>
        ''' Adds the columns in a fixed order that sets their ordinals and the ItemArray positions
        ''' used by AddInvoicesItemsRow. No column is made non-null, unique or given a default, so
        ''' each one accepts DBNull.
        ''' </summary>
        Private Sub InitClass()
            ' The Nothing argument means a plain stored column rather than an expression. GLGUID
            ' and GLID get no caption, so their captions stay equal to their column names.
            Me.columnGLGUID = New DataColumn("GLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGLGUID)
            Me.columnGLID = New DataColumn("GLID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGLID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnGLTransactionDateTime = New DataColumn("GLTransactionDateTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnGLTransactionDateTime.Caption = "GL Transaction Date Time"
            MyBase.Columns.Add(Me.columnGLTransactionDateTime)
            Me.columnGLPractitionerID = New DataColumn("GLPractitionerID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnGLPractitionerID.Caption = "GL Practitioner ID"
            MyBase.Columns.Add(Me.columnGLPractitionerID)
            Me.columnClientLastFirstName = New DataColumn("ClientLastFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientLastFirstName.Caption = "Client Last First Name"
            MyBase.Columns.Add(Me.columnClientLastFirstName)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnInvoiceItemGUID = New DataColumn("InvoiceItemGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnInvoiceItemGUID.Caption = "Invoice Item GUID"
            MyBase.Columns.Add(Me.columnInvoiceItemGUID)
            Me.columnItemGUID = New DataColumn("ItemGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnItemGUID.Caption = "Item GUID"
            MyBase.Columns.Add(Me.columnItemGUID)
            Me.columnAccountGUID = New DataColumn("AccountGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAccountGUID.Caption = "Account GUID"
            MyBase.Columns.Add(Me.columnAccountGUID)
            Me.columnAccountAbbreviation = New DataColumn("AccountAbbreviation", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAccountAbbreviation.Caption = "Account Abbreviation"
            MyBase.Columns.Add(Me.columnAccountAbbreviation)
            Me.columnInvoiceItemDescription = New DataColumn("InvoiceItemDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnInvoiceItemDescription.Caption = "Invoice Item Description"
            MyBase.Columns.Add(Me.columnInvoiceItemDescription)
            ' The price, discount, GST and total columns are all stored values with no
            ' expressions, so nothing here recomputes them. For example, changing ItemQuantity
            ' from 1 to 2 leaves ItemTotal and the other total columns unchanged.
            Me.columnInvoiceItemSellPrice = New DataColumn("InvoiceItemSellPrice", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnInvoiceItemSellPrice.Caption = "Invoice Item Sell Price"
            MyBase.Columns.Add(Me.columnInvoiceItemSellPrice)
            Me.columnInvoiceItemSellPriceTotal = New DataColumn("InvoiceItemSellPriceTotal", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnInvoiceItemSellPriceTotal.Caption = "Invoice Item Sell Price Total"
            MyBase.Columns.Add(Me.columnInvoiceItemSellPriceTotal)
            Me.columnItemDiscount = New DataColumn("ItemDiscount", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemDiscount.Caption = "Item Discount"
            MyBase.Columns.Add(Me.columnItemDiscount)
            Me.columnItemDiscountTotal = New DataColumn("ItemDiscountTotal", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemDiscountTotal.Caption = "Item Discount Total"
            MyBase.Columns.Add(Me.columnItemDiscountTotal)
            Me.columnItemGSTAmount = New DataColumn("ItemGSTAmount", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemGSTAmount.Caption = "Item GST Amount"
            MyBase.Columns.Add(Me.columnItemGSTAmount)
            Me.columnItemGSTAmountTotal = New DataColumn("ItemGSTAmountTotal", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemGSTAmountTotal.Caption = "Item GST Amount Total"
            MyBase.Columns.Add(Me.columnItemGSTAmountTotal)
            Me.columnItemNettPrice = New DataColumn("ItemNettPrice", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemNettPrice.Caption = "Item Nett Price"
            MyBase.Columns.Add(Me.columnItemNettPrice)
            ' Quantity is held as Int32, while every money column is Decimal, so fractional
            ' quantities cannot be stored here.
            Me.columnItemQuantity = New DataColumn("ItemQuantity", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnItemQuantity.Caption = "Item Quantity"
            MyBase.Columns.Add(Me.columnItemQuantity)
            Me.columnItemTotal = New DataColumn("ItemTotal", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemTotal.Caption = "Item Total"
            MyBase.Columns.Add(Me.columnItemTotal)
            Me.columnInvoiceItemCode = New DataColumn("InvoiceItemCode", GetType(System.String), Nothing, MappingType.Element)
            Me.columnInvoiceItemCode.Caption = "Invoice Item Code"
            MyBase.Columns.Add(Me.columnInvoiceItemCode)
            ' Stored as a plain Int32 with no range check, so any Integer value is accepted.
            Me.columnConsultationTypeColour = New DataColumn("ConsultationTypeColour", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnConsultationTypeColour.Caption = "Consultation Type Colour"
            MyBase.Columns.Add(Me.columnConsultationTypeColour)
            Me.columnInvoiceItemAppointmentGUID = New DataColumn("InvoiceItemAppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnInvoiceItemAppointmentGUID.Caption = "Invoice Item Appointment GUID"
            MyBase.Columns.Add(Me.columnInvoiceItemAppointmentGUID)
            Me.columnGLLocationID = New DataColumn("GLLocationID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnGLLocationID.Caption = "GL Location ID"
            MyBase.Columns.Add(Me.columnGLLocationID)
        End Sub

        ''' <summary>
        ''' The base method runs first and raises the untyped RowChanged event, so handlers on that
        ''' event run before handlers on the typed event.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent InvoicesItemsRowChanged(Me, New InvoicesItemsRowChangeEvent(CType(e.Row, InvoicesItemsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Runs before the change is applied. An exception thrown by a typed Changing handler
        ''' propagates out of the operation that triggered it.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent InvoicesItemsRowChanging(Me, New InvoicesItemsRowChangeEvent(CType(e.Row, InvoicesItemsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised after Delete has marked the row, so the handler can see the row but cannot read
        ''' its values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent InvoicesItemsRowDeleted(Me, New InvoicesItemsRowChangeEvent(CType(e.Row, InvoicesItemsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted, so handlers can still read the row's values
        ''' here.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent InvoicesItemsRowDeleting(Me, New InvoicesItemsRowChangeEvent(CType(e.Row, InvoicesItemsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' A typed row. Each column has a getter that refuses DBNull, a setter, an IsXNull test and a
    ''' SetXNull method, so callers check IsXNull before reading any column that may be null.
    ''' </summary>
    Public Class InvoicesItemsRow
        Inherits DataRow
        ''' <summary>
        ''' The owning table, cached once at construction so every property can reach the column
        ''' fields without casting Me.Table each time.
        ''' </summary>
        Private tableInvoicesItems As InvoicesItemsDataTable

        ''' <summary>
        ''' Friend, so only NewRowFromBuilder can create rows. Callers outside the assembly obtain
        ''' them through NewInvoicesItemsRow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableInvoicesItems = CType(Me.Table, InvoicesItemsDataTable)
        End Sub

        ''' <summary>
        ''' When the stored value is DBNull the cast throws InvalidCastException, and the getter
        ''' rethrows it as a StrongTypingException that keeps the original as its inner exception.
        ''' Other errors, such as reading a Deleted row, pass through unchanged.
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
                ' Setting a value raises the table's RowChanging and RowChanged events with action
                ' Change. Outside BeginEdit, it also marks an Unchanged row as Modified.
                Me(Me.tableInvoicesItems.GLGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Test this before reading GLGUID. A row from NewInvoicesItemsRow returns True here until
        ''' a value is set.
        ''' </summary>
        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.GLGUIDColumn)
        End Function

        ''' <summary>
        ''' Needed because Guid is a value type, so the property setter cannot store a null.
        ''' Assigning Convert.DBNull is the only way to clear the column.
        ''' </summary>
        Public Sub SetGLGUIDNull()
            Me(Me.tableInvoicesItems.GLGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' An Integer value type, so a DBNull value cannot surface as 0 and is reported through the
        ''' StrongTypingException instead.
        ''' </summary>
        Public Property GLID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.GLIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableInvoicesItems.GLIDColumn) = value
            End Set
        End Property

        Public Function IsGLIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.GLIDColumn)
        End Function

        Public Sub SetGLIDNull()
            Me(Me.tableInvoicesItems.GLIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reads and writes the ClientGUID column through the cached table's column field,
        ''' following the same DBNull rules as GLGUID.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableInvoicesItems.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableInvoicesItems.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Date values are stored as they are given, and the column does no time-zone conversion.
        ''' </summary>
        Public Property GLTransactionDateTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.GLTransactionDateTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLTransactionDateTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableInvoicesItems.GLTransactionDateTimeColumn) = value
            End Set
        End Property

        Public Function IsGLTransactionDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.GLTransactionDateTimeColumn)
        End Function

        Public Sub SetGLTransactionDateTimeNull()
            Me(Me.tableInvoicesItems.GLTransactionDateTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Like GLID, an absent value is told apart from 0 only through IsGLPractitionerIDNull.
        ''' </summary>
        Public Property GLPractitionerID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.GLPractitionerIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLPractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableInvoicesItems.GLPractitionerIDColumn) = value
            End Set
        End Property

        Public Function IsGLPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.GLPractitionerIDColumn)
        End Function

        Public Sub SetGLPractitionerIDNull()
            Me(Me.tableInvoicesItems.GLPractitionerIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull value also fails the VB conversion to String, so this getter throws rather than
        ''' returning Nothing or an empty string. An empty string stored in the column is a real
        ''' value and is not treated as null.
        ''' </summary>
        Public Property ClientLastFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ClientLastFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableInvoicesItems.ClientLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ClientLastFirstNameColumn)
        End Function

        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableInvoicesItems.ClientLastFirstNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored separately from ClientLastFirstName. Setting one name column does not change the
        ''' other.
        ''' </summary>
        Public Property ClientFirstLastName() As String
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ClientFirstLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableInvoicesItems.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableInvoicesItems.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same getter, setter and null pattern as the other Guid columns.
        ''' </summary>
        Public Property InvoiceItemGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value InvoiceItemGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableInvoicesItems.InvoiceItemGUIDColumn) = value
            End Set
        End Property

        Public Function IsInvoiceItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemGUIDColumn)
        End Function

        Public Sub SetInvoiceItemGUIDNull()
            Me(Me.tableInvoicesItems.InvoiceItemGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Nothing in this table links ItemGUID to InvoiceItemGUID, so the two are set and cleared
        ''' independently.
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
        ''' Has no relation or constraint, so any Guid is accepted.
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
        ''' A nullable string column; check IsAccountAbbreviationNull before reading, since a DBNull
        ''' value makes the getter throw.
        ''' </summary>
        Public Property AccountAbbreviation() As String
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.AccountAbbreviationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountAbbreviation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableInvoicesItems.AccountAbbreviationColumn) = value
            End Set
        End Property

        Public Function IsAccountAbbreviationNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.AccountAbbreviationColumn)
        End Function

        Public Sub SetAccountAbbreviationNull()
            Me(Me.tableInvoicesItems.AccountAbbreviationColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' No length limit is set on the column, so strings of any length are stored.
        ''' </summary>
        Public Property InvoiceItemDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value InvoiceItemDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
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
        ''' A Decimal value with no scale or range rule applied by the column.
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

        ''' <summary>
        ''' Stored independently of InvoiceItemSellPrice and ItemQuantity, and not kept in step with
        ''' them.
        ''' </summary>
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

        ''' <summary>
        ''' Like the other money columns, a DBNull value throws on read rather than returning 0.
        ''' </summary>
        Public Property ItemDiscount() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.ItemDiscountColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemDiscount because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableInvoicesItems.ItemDiscountColumn) = value
            End Set
        End Property

        Public Function IsItemDiscountNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemDiscountColumn)
        End Function

        Public Sub SetItemDiscountNull()
            Me(Me.tableInvoicesItems.ItemDiscountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A stored value that the table never sums or derives.
        ''' </summary>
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

        ''' <summary>
        ''' Throws StrongTypingException when read while DBNull.
        ''' </summary>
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
        ''' Held independently of ItemGSTAmount and ItemQuantity.
        ''' </summary>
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

        ''' <summary>
        ''' A Decimal column with no rule linking it to the sell price or the discount.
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

        ''' <summary>
        ''' An Integer column; negative values and 0 are accepted, since the column sets no range.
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
        ''' Throws StrongTypingException when read while DBNull; setting it does not touch any other
        ''' column.
        ''' </summary>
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

        ''' <summary>
        ''' Follows the same null rules as the other string columns.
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
                Me(Me.tableInvoicesItems.InvoiceItemCodeColumn) = value
            End Set
        End Property

        Public Function IsInvoiceItemCodeNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemCodeColumn)
        End Function

        Public Sub SetInvoiceItemCodeNull()
            Me(Me.tableInvoicesItems.InvoiceItemCodeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' An Integer column with no range rule; a DBNull value throws on read.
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
        ''' Follows the same getter, setter and null pattern as the other Guid columns; check
        ''' IsInvoiceItemAppointmentGUIDNull before reading.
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
        ''' Like the other Integer columns, an absent value can only be detected through
        ''' IsGLLocationIDNull.
        ''' </summary>
        Public Property GLLocationID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableInvoicesItems.GLLocationIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLLocationID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableInvoicesItems.GLLocationIDColumn) = value
            End Set
        End Property

        Public Function IsGLLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.GLLocationIDColumn)
        End Function

        Public Sub SetGLLocationIDNull()
            Me(Me.tableInvoicesItems.GLLocationIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Built fresh for every typed event raised by the table, pairing the affected row with the
    ''' base event's action.
    ''' </summary>
    Public Class InvoicesItemsRowChangeEvent
        Inherits EventArgs
        Private eventRow As InvoicesItemsRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Keeps the row reference taken from the base event arguments, so changes made through Row
        ''' affect the row in the table.
        ''' </summary>
        Public Sub New(ByVal row As InvoicesItemsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As InvoicesItemsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' This is the base DataRowAction, for example Add when a row is added, Change when a value
        ''' is set, and Delete for both deletion events.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
