' Keeps a list of consultation items in memory as one typed table, each row offering typed
' properties for its seven fields. The data set creates the Items table in its constructor and
' caches it. The table caches its column objects, and each row caches its table, so every accessor
' reaches its column without a name lookup. After cloning, or after a table or relation is
' removed, InitVars refreshes these caches by name, so the names in InitClass and InitVars must
' match. Base row events are raised again as typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpConsultationItems data provider: the saleable consultation items, with
''' their account name and colours. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or
''' relations.
''' </summary>
<Serializable()> _
Public Class dpConsultationItemsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached Items table. InitVars resets it by name, leaving Nothing once the table is gone from
    ''' Tables.
    ''' </summary>
    Private tableItems As ItemsDataTable

    Public Sub New()
        MyBase.New()
        ' Init is bracketed by BeginInit and EndInit. The schema handlers are hooked only after
        ' the Items table exists, so its initial add does not reach SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        ' Both the table and relation collections report here, but only a removal leads to any
        ' work.
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Items() As ItemsDataTable
        Get
            ' Can return Nothing once the Items table has been removed, since SchemaChanged
            ' rebinds the field by a name that then finds nothing.
            Return Me.tableItems
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The base Clone yields a new instance of this class with the same schema and no rows.
        ' InitVars rebinds tableItems and the column fields to that instance's own table.
        Dim cln As dpConsultationItemsDataSet = CType(MyBase.Clone, dpConsultationItemsDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup string must equal the TableName set in the ItemsDataTable constructor. An
        ' unknown name gives Nothing, hence the check before rebinding the columns.
        Me.tableItems = CType(MyBase.Tables("Items"), ItemsDataTable)
        If (Not (Me.tableItems) Is Nothing) Then
            Me.tableItems.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' After a removal the cached table may no longer belong to this set, so it is fetched
        ' again.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' These two values name the root and namespace of the XML the set writes and reads. Any
        ' change alters that format.
        Me.DataSetName = "dpConsultationItemsDataSet"
        Me.Namespace = "http://www.tempuri.org/dpConsultationItems"
        Me.tableItems = New ItemsDataTable()
        MyBase.Tables.Add(Me.tableItems)
    End Sub

    ''' <summary>
    ''' Handler type for the four typed row events. The argument exposes the row as ItemsRow.
    ''' </summary>
    Public Delegate Sub ItemsRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemsRowChangeEvent)

    ''' <summary>
    ''' Enumerable over its rows so For Each can be used on the table itself. Column objects are
    ''' held in fields for the row accessors.
    ''' </summary>
    <Serializable()> Public Class ItemsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Set in InitClass when the table is built and reset by InitVars on a clone. ItemsRow
        ''' reaches them through the Column properties.
        ''' </summary>
        Private columnItemGUID As DataColumn
        Private columnItemCode As DataColumn
        Private columnItemDescription As DataColumn
        Private columnDefaultConsultationDuration As DataColumn
        Private columnAccountName As DataColumn
        Private columnConsultationTypeColour As DataColumn
        Private columnAccountColour As DataColumn

        ''' <summary>
        ''' Raised from the overrides at the end of the class, each after the corresponding base
        ''' event.
        ''' </summary>
        Public Event ItemsRowChanged As ItemsRowChangeEventHandler
        Public Event ItemsRowChanging As ItemsRowChangeEventHandler
        Public Event ItemsRowDeleted As ItemsRowChangeEventHandler
        Public Event ItemsRowDeleting As ItemsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name must be set before InitClass, and it is the name the data set's InitVars
            ' searches for.
            Me.TableName = "Items"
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As ItemsRow
            Get
                ' Rows made by this table are ItemsRow, so the cast holds. Out-of-range indexes
                ' throw from the Rows collection.
                Return CType(Me.Rows(index), ItemsRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Items come out as Object, and a For Each loop typed as ItemsRow casts them.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone gives the structure without data. InitVars must run so the column
            ' fields refer to the copy's columns; with the source's columns, indexing the copy's
            ' rows would throw.
            Dim cln As ItemsDataTable = CType(MyBase.Clone, ItemsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddItemsRow(ByVal row As ItemsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function AddItemsRow(ByVal itemGUID As System.Guid, ByVal itemCode As String, ByVal itemDescription As String, ByVal defaultConsultationDuration As Integer, ByVal accountName As String, ByVal consultationTypeColour As Integer, ByVal accountColour As Integer) As ItemsRow
            Dim rowItemsRow As ItemsRow = CType(Me.NewRow, ItemsRow)
            ' The array follows the column order of InitClass. For example,
            ' defaultConsultationDuration is the fourth value and fills
            ' DefaultConsultationDuration, the fourth column, while the two colours take the sixth
            ' and seventh places. A new column must be added here at the matching position.
            rowItemsRow.ItemArray = New Object() {itemGUID, itemCode, itemDescription, defaultConsultationDuration, accountName, consultationTypeColour, accountColour}
            ' The add raises the changing and changed events with action Add, so the typed Items
            ' events also fire.
            Me.Rows.Add(rowItemsRow)
            Return rowItemsRow
        End Function

        Public Function NewItemsRow() As ItemsRow
            ' The new row is not yet in the table and has DBNull in every column until it is
            ' filled and added.
            Return CType(Me.NewRow, ItemsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Called by NewRow, so every row this table creates is an ItemsRow.
            Return New ItemsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Reports the row class to the base table for building typed row arrays.
            Return GetType(ItemsRow)
        End Function

        Public Sub RemoveItemsRow(ByVal row As ItemsRow)
            ' Removes the row outright rather than marking it Deleted, so it leaves no pending
            ' change behind.
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property ItemGUIDColumn() As DataColumn
            Get
                Return Me.columnItemGUID
            End Get
        End Property

        Public ReadOnly Property ItemCodeColumn() As DataColumn
            Get
                Return Me.columnItemCode
            End Get
        End Property

        Public ReadOnly Property ItemDescriptionColumn() As DataColumn
            Get
                Return Me.columnItemDescription
            End Get
        End Property

        Public ReadOnly Property DefaultConsultationDurationColumn() As DataColumn
            Get
                Return Me.columnDefaultConsultationDuration
            End Get
        End Property

        Public ReadOnly Property AccountNameColumn() As DataColumn
            Get
                Return Me.columnAccountName
            End Get
        End Property

        Public ReadOnly Property ConsultationTypeColourColumn() As DataColumn
            Get
                Return Me.columnConsultationTypeColour
            End Get
        End Property

        Public ReadOnly Property AccountColourColumn() As DataColumn
            Get
                Return Me.columnAccountColour
            End Get
        End Property

        Friend Sub InitVars()
            ' Each field is found by name. A missing name leaves the field Nothing, and row
            ' accessors on that column then fail.
            Me.columnItemGUID = MyBase.Columns("ItemGUID")
            Me.columnItemCode = MyBase.Columns("ItemCode")
            Me.columnItemDescription = MyBase.Columns("ItemDescription")
            Me.columnDefaultConsultationDuration = MyBase.Columns("DefaultConsultationDuration")
            Me.columnAccountName = MyBase.Columns("AccountName")
            Me.columnConsultationTypeColour = MyBase.Columns("ConsultationTypeColour")
            Me.columnAccountColour = MyBase.Columns("AccountColour")
        End Sub

        Private Sub InitClass()
            ' Columns allow DBNull and have no default, so each gets Is…Null and Set…Null methods.
            ' Element mapping writes values as child elements in XML. The order of the adds is the
            ' ItemArray order used by AddItemsRow.
            Me.columnItemGUID = New DataColumn("ItemGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnItemGUID.Caption = "Item GUID"
            MyBase.Columns.Add(Me.columnItemGUID)
            Me.columnItemCode = New DataColumn("ItemCode", GetType(System.String), Nothing, MappingType.Element)
            Me.columnItemCode.Caption = "Item Code"
            MyBase.Columns.Add(Me.columnItemCode)
            Me.columnItemDescription = New DataColumn("ItemDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnItemDescription.Caption = "Item Description"
            MyBase.Columns.Add(Me.columnItemDescription)
            Me.columnDefaultConsultationDuration = New DataColumn("DefaultConsultationDuration", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnDefaultConsultationDuration.Caption = "Default Consultation Duration"
            MyBase.Columns.Add(Me.columnDefaultConsultationDuration)
            Me.columnAccountName = New DataColumn("AccountName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAccountName.Caption = "Account Name"
            MyBase.Columns.Add(Me.columnAccountName)
            ' Both colour columns hold plain Int32 values; nothing here checks their range.
            Me.columnConsultationTypeColour = New DataColumn("ConsultationTypeColour", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnConsultationTypeColour.Caption = "Consultation Type Colour"
            MyBase.Columns.Add(Me.columnConsultationTypeColour)
            Me.columnAccountColour = New DataColumn("AccountColour", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnAccountColour.Caption = "Account Colour"
            MyBase.Columns.Add(Me.columnAccountColour)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handlers run first, then the typed ItemsRowChanged handlers with the row
            ' cast to ItemsRow.
            MyBase.OnRowChanged(e)
            RaiseEvent ItemsRowChanged(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' A handler that throws during RowChanging stops the change before it is applied.
            MyBase.OnRowChanging(e)
            RaiseEvent ItemsRowChanging(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' This fires once the row is in the Deleted state, where the typed getters can no
            ' longer read its current values.
            MyBase.OnRowDeleted(e)
            RaiseEvent ItemsRowDeleted(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ItemsRowDeleting(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed wrapper over one row. Each field has a getter that throws on DBNull, a setter, and
    ''' methods to test for and to store DBNull.
    ''' </summary>
    Public Class ItemsRow
        Inherits DataRow
        Private tableItems As ItemsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The row keeps its ItemsDataTable so accessors reach the column fields. The builder
            ' always comes from ItemsDataTable, so the cast holds.
            Me.tableItems = CType(Me.Table, ItemsDataTable)
        End Sub

        Public Property ItemGUID() As System.Guid
            Get
                ' A DBNull value makes the cast fail with InvalidCastException, which is rethrown
                ' as StrongTypingException wrapping it. Check IsItemGUIDNull first if the value
                ' can be absent.
                Try
                    Return CType(Me(Me.tableItems.ItemGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableItems.ItemGUIDColumn) = value
            End Set
        End Property

        Public Function IsItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemGUIDColumn)
        End Function

        Public Sub SetItemGUIDNull()
            ' DBNull is the only way to mark a missing value, since a Guid cannot be Nothing in
            ' the setter.
            Me(Me.tableItems.ItemGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemCode() As String
            Get
                ' An empty code string reads back normally; only a DBNull field throws.
                Try
                    Return CType(Me(Me.tableItems.ItemCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableItems.ItemCodeColumn) = value
            End Set
        End Property

        Public Function IsItemCodeNull() As Boolean
            Return Me.IsNull(Me.tableItems.ItemCodeColumn)
        End Function

        Public Sub SetItemCodeNull()
            Me(Me.tableItems.ItemCodeColumn) = System.Convert.DBNull
        End Sub

        Public Property ItemDescription() As String
            Get
                Try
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

        Public Property DefaultConsultationDuration() As Integer
            Get
                ' The duration is a plain Int32 with no unit or range enforced here. DBNull
                ' throws, so test IsDefaultConsultationDurationNull first.
                Try
                    Return CType(Me(Me.tableItems.DefaultConsultationDurationColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DefaultConsultationDuration because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableItems.DefaultConsultationDurationColumn) = value
            End Set
        End Property

        Public Function IsDefaultConsultationDurationNull() As Boolean
            Return Me.IsNull(Me.tableItems.DefaultConsultationDurationColumn)
        End Function

        Public Sub SetDefaultConsultationDurationNull()
            Me(Me.tableItems.DefaultConsultationDurationColumn) = System.Convert.DBNull
        End Sub

        Public Property AccountName() As String
            Get
                Try
                    Return CType(Me(Me.tableItems.AccountNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableItems.AccountNameColumn) = value
            End Set
        End Property

        Public Function IsAccountNameNull() As Boolean
            Return Me.IsNull(Me.tableItems.AccountNameColumn)
        End Function

        Public Sub SetAccountNameNull()
            Me(Me.tableItems.AccountNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ConsultationTypeColour() As Integer
            Get
                ' A stored Int32 comes back as the same number. DBNull throws, so check
                ' IsConsultationTypeColourNull first.
                Try
                    Return CType(Me(Me.tableItems.ConsultationTypeColourColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ConsultationTypeColour because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableItems.ConsultationTypeColourColumn) = value
            End Set
        End Property

        Public Function IsConsultationTypeColourNull() As Boolean
            Return Me.IsNull(Me.tableItems.ConsultationTypeColourColumn)
        End Function

        Public Sub SetConsultationTypeColourNull()
            Me(Me.tableItems.ConsultationTypeColourColumn) = System.Convert.DBNull
        End Sub

        Public Property AccountColour() As Integer
            Get
                Try
                    Return CType(Me(Me.tableItems.AccountColourColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccountColour because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableItems.AccountColourColumn) = value
            End Set
        End Property

        Public Function IsAccountColourNull() As Boolean
            Return Me.IsNull(Me.tableItems.AccountColourColumn)
        End Function

        Public Sub SetAccountColourNull()
            Me(Me.tableItems.AccountColourColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and the DataRowAction from the base event, for example Change for an
    ''' edit or Delete from the deleting events. Both values are fixed when the object is
    ''' constructed.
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
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
