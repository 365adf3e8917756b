' Wraps an ADO.NET DataSet around a single "Items" table and gives it typed access, so each column
' is read and written through a typed property. The data set's constructor builds the table, and
' the table's constructor builds nine columns and keeps references to them in fields. Each
' ItemsRow keeps a reference to its owning table and reads and writes its values through those
' cached column objects. After a Clone, or after a table is removed from the Tables collection,
' InitVars looks the table and columns up again by name so that the cached fields point at objects
' this instance actually holds. Row notifications from the base DataTable are raised again as
' typed events that carry an ItemsRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpSaleableItems data provider: the items that can be sold on an invoice.
''' Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpSaleableItemsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the Items table, set by InitClass during construction and refreshed by
    ''' InitVars. It becomes Nothing once no table named "Items" remains in Tables, and from then on
    ''' the Items property also returns Nothing.
    ''' </summary>
    Private tableItems As ItemsDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass has added the table. From then on, removing a
        ' table or relation makes SchemaChanged refresh the cached field.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes the designer serializer write out the table's contents instead of
    ''' treating the property as a plain reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Items() As ItemsDataTable
        Get
            Return Me.tableItems
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The base clone yields a dpSaleableItemsDataSet that holds its own copied tables.
        ' InitVars re-reads "Items" from the clone's collection so that the clone's tableItems and
        ' column fields refer to the copy and not to this instance's objects.
        Dim cln As dpSaleableItemsDataSet = CType(MyBase.Clone, dpSaleableItemsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name, so the "Items" TableName set in the table constructor must not
    ''' change. When the lookup fails, the column refresh is skipped and the field is left as
    ''' Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableItems = CType(MyBase.Tables("Items"), ItemsDataTable)
        If (Not (Me.tableItems) Is Nothing) Then
            Me.tableItems.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Shared by both the Tables and Relations collections. It reacts only to Remove, so adds and
    ''' refreshes leave the cached field as it is.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs once from the constructor inside BeginInit/EndInit, and creates the only table this
    ''' data set defines.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpSaleableItemsDataSet"
        Me.Namespace = "http://www.tempuri.org/dpSaleableItems"
        Me.tableItems = New ItemsDataTable()
        MyBase.Tables.Add(Me.tableItems)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events that ItemsDataTable raises.
    ''' </summary>
    Public Delegate Sub ItemsRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemsRowChangeEvent)

    ''' <summary>
    ''' Every row this table creates is an ItemsRow because of NewRowFromBuilder. For that reason,
    ''' enumerating it (the enumeration is delegated to Rows) yields ItemsRow objects, typed as
    ''' Object.
    ''' </summary>
    <Serializable()> Public Class ItemsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references that the row properties read through. InitClass sets them on
        ''' construction and InitVars sets them after Clone.
        ''' </summary>
        Private columnItemGUID As DataColumn
        Private columnItemDescription As DataColumn
        Private columnItemLongDescription As DataColumn
        Private columnGSTApplicable As DataColumn
        Private columnIsConsultationType As DataColumn
        Private columnIsSaleable As DataColumn
        Private columnItemSellPrice As DataColumn
        Private columnSellPriceIncludesGST As DataColumn
        Private columnAccountGUID As DataColumn

        ''' <summary>
        ''' Each typed event fires after the matching base-class event handlers have run.
        ''' </summary>
        Public Event ItemsRowChanged As ItemsRowChangeEventHandler
        Public Event ItemsRowChanging As ItemsRowChangeEventHandler
        Public Event ItemsRowDeleted As ItemsRowChangeEventHandler
        Public Event ItemsRowDeleting As ItemsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name is set before the columns are built. The data set's InitVars finds this
            ' table only by this exact name.
            Me.TableName = "Items"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count also counts rows that were deleted but not yet accepted, because they
                ' stay in the collection until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ItemsRow
            Get
                ' The cast holds for any row made by this table. An index outside 0 to Count - 1
                ' throws from the Rows collection.
                Return CType(Me.Rows(index), ItemsRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' Same pattern as the data set clone: the column fields are re-bound to the copy's own
            ' columns.
            Dim cln As ItemsDataTable = CType(MyBase.Clone, ItemsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddItemsRow(ByVal row As ItemsRow)
            ' The row should come from NewItemsRow on this table and must not already belong to a
            ' table.
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The ItemArray values are assigned by position, so this array must follow the column
        ''' order in InitClass. For example, itemSellPrice 12.50 is the seventh element and lands in
        ''' ItemSellPrice. Reordering either side would shift values into the wrong columns or fail
        ''' type conversion. The table has no key, so duplicate itemGUID values are accepted.
        ''' </summary>
        Public Function AddItemsRow(ByVal itemGUID As System.Guid, ByVal itemDescription As String, ByVal itemLongDescription As String, ByVal gSTApplicable As Boolean, ByVal isConsultationType As Boolean, ByVal isSaleable As Boolean, ByVal itemSellPrice As Decimal, ByVal sellPriceIncludesGST As Boolean, ByVal accountGUID As System.Guid) As ItemsRow
            Dim rowItemsRow As ItemsRow = CType(Me.NewRow, ItemsRow)
            rowItemsRow.ItemArray = New Object() {itemGUID, itemDescription, itemLongDescription, gSTApplicable, isConsultationType, isSaleable, itemSellPrice, sellPriceIncludesGST, accountGUID}
            Me.Rows.Add(rowItemsRow)
            Return rowItemsRow
        End Function

        Public Function NewItemsRow() As ItemsRow
            ' Returns a detached row whose columns all hold DBNull, since no defaults are set. It
            ' joins the table only when it is passed to AddItemsRow.
            Return CType(Me.NewRow, ItemsRow)
        End Function

        ''' <summary>
        ''' This override is what makes every row an ItemsRow. Without it, the casts in the indexer
        ''' and in the event overrides would fail.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ItemsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ItemsRow)
        End Function

        Public Sub RemoveItemsRow(ByVal row As ItemsRow)
            ' Remove takes the row out at once, unlike Delete, which only marks it. A removed row
            ' is therefore not left in the table as a pending deletion.
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' These column accessors let callers use row indexers, filters or bindings without
        ''' repeating the column name strings.
        ''' </summary>
        Public ReadOnly Property ItemGUIDColumn() As DataColumn
            Get
                Return Me.columnItemGUID
            End Get
        End Property

        Public ReadOnly Property ItemDescriptionColumn() As DataColumn
            Get
                Return Me.columnItemDescription
            End Get
        End Property

        Public ReadOnly Property ItemLongDescriptionColumn() As DataColumn
            Get
                Return Me.columnItemLongDescription
            End Get
        End Property

        Public ReadOnly Property GSTApplicableColumn() As DataColumn
            Get
                Return Me.columnGSTApplicable
            End Get
        End Property

        Public ReadOnly Property IsConsultationTypeColumn() As DataColumn
            Get
                Return Me.columnIsConsultationType
            End Get
        End Property

        Public ReadOnly Property IsSaleableColumn() As DataColumn
            Get
                Return Me.columnIsSaleable
            End Get
        End Property

        Public ReadOnly Property ItemSellPriceColumn() As DataColumn
            Get
                Return Me.columnItemSellPrice
            End Get
        End Property

        Public ReadOnly Property SellPriceIncludesGSTColumn() As DataColumn
            Get
                Return Me.columnSellPriceIncludesGST
            End Get
        End Property

        Public ReadOnly Property AccountGUIDColumn() As DataColumn
            Get
                Return Me.columnAccountGUID
            End Get
        End Property

        ''' <summary>
        ''' Re-binds every field by column name. A name that is not found leaves that field as
        ''' Nothing, because the name-based column lookup returns Nothing for unknown names.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnItemGUID = MyBase.Columns("ItemGUID")
            Me.columnItemDescription = MyBase.Columns("ItemDescription")
            Me.columnItemLongDescription = MyBase.Columns("ItemLongDescription")
            Me.columnGSTApplicable = MyBase.Columns("GSTApplicable")
            Me.columnIsConsultationType = MyBase.Columns("IsConsultationType")
            Me.columnIsSaleable = MyBase.Columns("IsSaleable")
            Me.columnItemSellPrice = MyBase.Columns("ItemSellPrice")
            Me.columnSellPriceIncludesGST = MyBase.Columns("SellPriceIncludesGST")
            Me.columnAccountGUID = MyBase.Columns("AccountGUID")
        End Sub

        Private Sub InitClass()
            ' The order of the Add calls below defines the column positions that AddItemsRow
            ' relies on. AllowDBNull is left at its default of true, so every column accepts
            ' DBNull. The captions are display text only and play no part in lookups.
            Me.columnItemGUID = New DataColumn("ItemGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnItemGUID.Caption = "Item GUID"
            MyBase.Columns.Add(Me.columnItemGUID)
            Me.columnItemDescription = New DataColumn("ItemDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnItemDescription.Caption = "Item Description"
            MyBase.Columns.Add(Me.columnItemDescription)
            Me.columnItemLongDescription = New DataColumn("ItemLongDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnItemLongDescription.Caption = "Item Long Description"
            MyBase.Columns.Add(Me.columnItemLongDescription)
            Me.columnGSTApplicable = New DataColumn("GSTApplicable", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnGSTApplicable.Caption = "GST Applicable"
            MyBase.Columns.Add(Me.columnGSTApplicable)
            Me.columnIsConsultationType = New DataColumn("IsConsultationType", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsConsultationType.Caption = "Is Consultation Type"
            MyBase.Columns.Add(Me.columnIsConsultationType)
            Me.columnIsSaleable = New DataColumn("IsSaleable", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsSaleable.Caption = "Is Saleable"
            MyBase.Columns.Add(Me.columnIsSaleable)
            Me.columnItemSellPrice = New DataColumn("ItemSellPrice", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnItemSellPrice.Caption = "Item Sell Price"
            MyBase.Columns.Add(Me.columnItemSellPrice)
            Me.columnSellPriceIncludesGST = New DataColumn("SellPriceIncludesGST", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnSellPriceIncludesGST.Caption = "Sell Price Includes GST"
            MyBase.Columns.Add(Me.columnSellPriceIncludesGST)
            Me.columnAccountGUID = New DataColumn("AccountGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAccountGUID.Caption = "Account GUID"
            MyBase.Columns.Add(Me.columnAccountGUID)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call runs first so that ordinary RowChanged subscribers see the change
            ' before the typed event fires. The cast of e.Row holds because every row is an
            ' ItemsRow.
            MyBase.OnRowChanged(e)
            RaiseEvent ItemsRowChanged(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ItemsRowChanging(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' By the time this event fires the row is in the Deleted state. Reading its current
            ' values inside a handler throws, so handlers should rely on the Action or on original
            ' values.
            MyBase.OnRowDeleted(e)
            RaiseEvent ItemsRowDeleted(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ItemsRowDeleting(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Every typed property goes through the owning table's cached column objects, so it depends on
    ''' that table's fields being bound correctly.
    ''' </summary>
    Public Class ItemsRow
        Inherits DataRow
        Private tableItems As ItemsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The row is always built by its table's NewRowFromBuilder, which is why this cast
            ' holds.
            Me.tableItems = CType(Me.Table, ItemsDataTable)
        End Sub

        Public Property ItemGUID() As System.Guid
            Get
                ' When the column holds DBNull, CType throws InvalidCastException, and that is
                ' rethrown as StrongTypingException. For example, reading ItemGUID on a fresh
                ' NewItemsRow before it has been assigned throws, so callers should check
                ' IsItemGUIDNull first.
                Try
                    Return CType(Me(Me.tableItems.ItemGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Assigning through the DataRow indexer raises the RowChanging and RowChanged
                ' notifications. Those reach the typed events unless the row is inside BeginEdit.
                Me(Me.tableItems.ItemGUIDColumn) = value
            End Set
        End Property

        Public Function IsItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemGUIDColumn)
        End Function

        Public Sub SetItemGUIDNull()
            ' Stores DBNull, after which IsItemGUIDNull returns true and the ItemGUID getter
            ' throws.
            Me(Me.tableItems.ItemGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemDescription() As String
            Get
                Try
                    ' An empty string is a real value and is returned normally. Only DBNull makes
                    ' this getter throw.
                    Return CType(Me(Me.tableItems.ItemDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableItems.ItemDescriptionColumn) = value
            End Set
        End Property

        Public Function IsItemDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemDescriptionColumn)
        End Function

        Public Sub SetItemDescriptionNull()
            Me(Me.tableItems.ItemDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemLongDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableItems.ItemLongDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemLongDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableItems.ItemLongDescriptionColumn) = value
            End Set
        End Property

        Public Function IsItemLongDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemLongDescriptionColumn)
        End Function

        Public Sub SetItemLongDescriptionNull()
            Me(Me.tableItems.ItemLongDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property GSTApplicable() As Boolean
            Get
                Try
                    ' DBNull is not read as False here. The getter throws instead of supplying a
                    ' default, so IsGSTApplicableNull is the only way to tell the two apart.
                    Return CType(Me(Me.tableItems.GSTApplicableColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GSTApplicable because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableItems.GSTApplicableColumn) = value
            End Set
        End Property

        Public Function IsGSTApplicableNull() As Boolean
            Return Me.IsNull(Me.tableItems.GSTApplicableColumn)
        End Function

        Public Sub SetGSTApplicableNull()
            Me(Me.tableItems.GSTApplicableColumn) = System.Convert.DBNull
        End Sub

        Public Property IsConsultationType() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableItems.IsConsultationTypeColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value IsConsultationType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableItems.IsConsultationTypeColumn) = value
            End Set
        End Property

        Public Function IsIsConsultationTypeNull() As Boolean
            Return Me.IsNull(Me.tableItems.IsConsultationTypeColumn)
        End Function

        Public Sub SetIsConsultationTypeNull()
            Me(Me.tableItems.IsConsultationTypeColumn) = System.Convert.DBNull
        End Sub

        Public Property IsSaleable() As Boolean
            Get
                Try
                    ' Same DBNull rule as the other Boolean flags: an unset IsSaleable throws on
                    ' read instead of returning False.
                    Return CType(Me(Me.tableItems.IsSaleableColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value IsSaleable because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableItems.IsSaleableColumn) = value
            End Set
        End Property

        Public Function IsIsSaleableNull() As Boolean
            Return Me.IsNull(Me.tableItems.IsSaleableColumn)
        End Function

        Public Sub SetIsSaleableNull()
            Me(Me.tableItems.IsSaleableColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemSellPrice() As Decimal
            Get
                Try
                    ' DBNull does not read as zero; it throws. Nothing here computes tax: whether
                    ' this price already includes GST is held separately in SellPriceIncludesGST.
                    Return CType(Me(Me.tableItems.ItemSellPriceColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemSellPrice because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableItems.ItemSellPriceColumn) = value
            End Set
        End Property

        Public Function IsItemSellPriceNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemSellPriceColumn)
        End Function

        Public Sub SetItemSellPriceNull()
            Me(Me.tableItems.ItemSellPriceColumn) = System.Convert.DBNull
        End Sub

        Public Property SellPriceIncludesGST() As Boolean
            Get
                Try
                    ' Like the other flags, this must be set before it is read, because a DBNull
                    ' value throws instead of defaulting.
                    Return CType(Me(Me.tableItems.SellPriceIncludesGSTColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SellPriceIncludesGST because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableItems.SellPriceIncludesGSTColumn) = value
            End Set
        End Property

        Public Function IsSellPriceIncludesGSTNull() As Boolean
            Return Me.IsNull(Me.tableItems.SellPriceIncludesGSTColumn)
        End Function

        Public Sub SetSellPriceIncludesGSTNull()
            Me(Me.tableItems.SellPriceIncludesGSTColumn) = System.Convert.DBNull
        End Sub

        Public Property AccountGUID() As System.Guid
            Get
                Try
                    ' The data set defines no relation, so any Guid is accepted here without being
                    ' checked against another table.
                    Return CType(Me(Me.tableItems.AccountGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableItems.AccountGUIDColumn) = value
            End Set
        End Property

        Public Function IsAccountGUIDNull() As Boolean
            Return Me.IsNull(Me.tableItems.AccountGUIDColumn)
        End Function

        Public Sub SetAccountGUIDNull()
            Me(Me.tableItems.AccountGUIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the four typed row events. Row and action are fixed by the constructor and
    ''' exposed read-only.
    ''' </summary>
    Public Class ItemsRowChangeEvent
        Inherits EventArgs
        Private eventRow As ItemsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ItemsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ItemsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                ' Carries the DataRowAction passed through from the base event arguments.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
