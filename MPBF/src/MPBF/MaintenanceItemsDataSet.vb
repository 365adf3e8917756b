' Defines a typed DataSet that holds one table, MaintenanceItems, with an integer key and three
' length-limited text columns. It also defines a row class with typed accessors and an EventArgs
' class for row change events. The dataset constructor builds the table in InitClass. The dataset
' and the table cache their table and column objects in fields, and InitVars looks these up again
' by name after Clone or after a schema removal. The table creates every row as a
' MaintenanceItemsRow, so the casts in Item, FindByMaintenanceItemID and the typed events hold,
' and each row reaches its columns through its cached table.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the MaintenanceItems table, filled and saved by the MaintenanceItemsDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class MaintenanceItemsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Must refer to the same object as the "MaintenanceItems" entry in Tables, because InitVars
    ''' restores it from there by name.
    ''' </summary>
    Private tableMaintenanceItems As MaintenanceItemsDataTable

    ''' <summary>
    ''' Makes the designer serialize the table's contents rather than the property reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property MaintenanceItems() As MaintenanceItemsDataTable
        Get
            ' Returns the cached field rather than searching Tables, so after the table is removed
            ' and SchemaChanged has run, this is Nothing.
            Return Me.tableMaintenanceItems
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup so that the table and its settings are
        ' applied as one initialization.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As MaintenanceItemsDataSet = CType(MyBase.Clone, MaintenanceItemsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks up the table by name; if none has that name, the field becomes Nothing and the table's
    ''' column re-binding is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableMaintenanceItems = CType(Me.Tables("MaintenanceItems"), MaintenanceItemsDataTable)
        If (Not (Me.tableMaintenanceItems) Is Nothing) Then
            Me.tableMaintenanceItems.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals re-bind, so a table added later under the same name is not picked up here. The
    ''' handler is wired to both Tables and Relations, so removing a relation also re-binds.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs only from the constructor; a clone gets its tables from MyBase.Clone, and Clone then
    ''' calls InitVars.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "MaintenanceItemsDataSet"
        ' Used as the XML namespace when the dataset is written or read as XML.
        Me.Namespace = "http://www.tempuri.org/MaintenanceItems"
        Me.tableMaintenanceItems = New MaintenanceItemsDataTable()
        Me.Tables.Add(Me.tableMaintenanceItems)
    End Sub

    Public Delegate Sub MaintenanceItemsRowChangeEventHandler(ByVal sender As Object, ByVal e As MaintenanceItemsRowChangeEvent)

    ''' <summary>
    ''' Enumerating the table walks Rows directly, so a For Each over it also yields rows that are
    ''' in the Deleted state.
    ''' </summary>
    <Serializable()> Public Class MaintenanceItemsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnMaintenanceItemID As DataColumn
        Private columnMaintenanceItemDescription As DataColumn
        Private columnAppComponent As DataColumn
        Private columnMaintenanceItemDescriptionLong As DataColumn

        ''' <summary>
        ''' Each event is raised after the base DataTable handling in the matching On* override
        ''' below.
        ''' </summary>
        Public Event MaintenanceItemsRowChanged As MaintenanceItemsRowChangeEventHandler
        Public Event MaintenanceItemsRowChanging As MaintenanceItemsRowChangeEventHandler
        Public Event MaintenanceItemsRowDeleted As MaintenanceItemsRowChangeEventHandler
        Public Event MaintenanceItemsRowDeleting As MaintenanceItemsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "MaintenanceItems"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property grids; the value is the same as Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws from Rows. The cast succeeds because
        ''' NewRowFromBuilder creates only typed rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As MaintenanceItemsRow
            Get
                Return CType(Me.Rows(index), MaintenanceItemsRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As MaintenanceItemsDataTable = CType(MyBase.Clone, MaintenanceItemsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' DataTable calls this when it needs a new instance of the table, such as in Clone, so the
        ''' copy is typed rather than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New MaintenanceItemsDataTable()
        End Function

        Public ReadOnly Property MaintenanceItemIDColumn() As DataColumn
            Get
                Return Me.columnMaintenanceItemID
            End Get
        End Property

        Public ReadOnly Property MaintenanceItemDescriptionColumn() As DataColumn
            Get
                Return Me.columnMaintenanceItemDescription
            End Get
        End Property

        Public ReadOnly Property AppComponentColumn() As DataColumn
            Get
                Return Me.columnAppComponent
            End Get
        End Property

        Public ReadOnly Property MaintenanceItemDescriptionLongColumn() As DataColumn
            Get
                Return Me.columnMaintenanceItemDescriptionLong
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add enforces the primary key, so a second row with the same MaintenanceItemID
        ''' throws a ConstraintException.
        ''' </summary>
        Public Overloads Sub AddMaintenanceItemsRow(ByVal row As MaintenanceItemsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row that already holds its next auto-increment ID; it joins the table
        ''' only through AddMaintenanceItemsRow.
        ''' </summary>
        Public Function NewMaintenanceItemsRow() As MaintenanceItemsRow
            Return CType(Me.NewRow(), MaintenanceItemsRow)
        End Function

        Public Sub RemoveMaintenanceItemsRow(ByVal row As MaintenanceItemsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Searches on the primary key set in InitClass and returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByMaintenanceItemID(ByVal maintenanceItemID As Integer) As MaintenanceItemsRow
            Return CType(Me.Rows.Find(New Object() {maintenanceItemID}), MaintenanceItemsRow)
        End Function

        ''' <summary>
        ''' DataTable calls this for every new row, which is why rows from NewRow and from fills can
        ''' be cast to MaintenanceItemsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MaintenanceItemsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MaintenanceItemsRow)
        End Function

        ''' <summary>
        ''' A column name that is not found leaves its field as Nothing, and the row accessors that
        ''' use that field then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMaintenanceItemID = MyBase.Columns("MaintenanceItemID")
            Me.columnMaintenanceItemDescription = MyBase.Columns("MaintenanceItemDescription")
            Me.columnAppComponent = MyBase.Columns("AppComponent")
            Me.columnMaintenanceItemDescriptionLong = MyBase.Columns("MaintenanceItemDescriptionLong")
        End Sub

        ''' <summary>
        ''' Column order here sets the order of the fields in ItemArray. MaxLength is checked when a
        ''' value is set, so assigning a 51-character description throws.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMaintenanceItemID = New DataColumn("MaintenanceItemID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnMaintenanceItemID.AllowDBNull = False
            Me.columnMaintenanceItemID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnMaintenanceItemID.AutoIncrement = True
            ' Counting down from -1 gives new rows -1, -2, -3 and so on, which cannot clash with
            ' positive keys that are already stored.
            Me.columnMaintenanceItemID.AutoIncrementSeed = -1
            Me.columnMaintenanceItemID.AutoIncrementStep = -1
            Me.columnMaintenanceItemID.Caption = "Maintenance Item ID"
            Me.Columns.Add(Me.columnMaintenanceItemID)
            Me.columnMaintenanceItemDescription = New DataColumn("MaintenanceItemDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnMaintenanceItemDescription.Caption = "Maintenance Item Description"
            Me.columnMaintenanceItemDescription.MaxLength = 50
            Me.Columns.Add(Me.columnMaintenanceItemDescription)
            Me.columnAppComponent = New DataColumn("AppComponent", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAppComponent.Caption = "App Component"
            Me.columnAppComponent.MaxLength = 50
            Me.Columns.Add(Me.columnAppComponent)
            Me.columnMaintenanceItemDescriptionLong = New DataColumn("MaintenanceItemDescriptionLong", GetType(System.String), Nothing, MappingType.Element)
            Me.columnMaintenanceItemDescriptionLong.Caption = "Maintenance Item Description Long"
            Me.columnMaintenanceItemDescriptionLong.MaxLength = 200
            Me.Columns.Add(Me.columnMaintenanceItemDescriptionLong)
            ' Setting the primary key is what lets Rows.Find in FindByMaintenanceItemID work.
            Me.PrimaryKey = New DataColumn() {Me.columnMaintenanceItemID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' Handlers receive the same row and action as the base event, typed as
            ' MaintenanceItemsRow.
            RaiseEvent MaintenanceItemsRowChanged(Me, New MaintenanceItemsRowChangeEvent(CType(e.Row, MaintenanceItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MaintenanceItemsRowChanging(Me, New MaintenanceItemsRowChangeEvent(CType(e.Row, MaintenanceItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MaintenanceItemsRowDeleted(Me, New MaintenanceItemsRowChangeEvent(CType(e.Row, MaintenanceItemsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MaintenanceItemsRowDeleting(Me, New MaintenanceItemsRowChangeEvent(CType(e.Row, MaintenanceItemsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Created only through NewRowFromBuilder, so each instance belongs to a
    ''' MaintenanceItemsDataTable.
    ''' </summary>
    Public Class MaintenanceItemsRow
        Inherits DataRow
        Private tableMaintenanceItems As MaintenanceItemsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cached table supplies the column objects used by every accessor below.
            Me.tableMaintenanceItems = CType(Me.Table, MaintenanceItemsDataTable)
        End Sub

        Public Property MaintenanceItemID() As Integer
            Get
                ' No null guard is needed, because the column disallows DBNull and an
                ' auto-increment value is assigned on creation.
                Return CType(Me(Me.tableMaintenanceItems.MaintenanceItemIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableMaintenanceItems.MaintenanceItemIDColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceItemIDNull() As Boolean
            Return Me.IsNull(Me.tableMaintenanceItems.MaintenanceItemIDColumn)
        End Function

        Public Property MaintenanceItemDescription() As String
            Get
                ' A DBNull value fails the string cast, and the InvalidCastException is rethrown
                ' as a StrongTypingException. Callers should check
                ' IsMaintenanceItemDescriptionNull before reading.
                Try
                    Return CType(Me(Me.tableMaintenanceItems.MaintenanceItemDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceItemDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMaintenanceItems.MaintenanceItemDescriptionColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceItemDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMaintenanceItems.MaintenanceItemDescriptionColumn)
        End Function

        Public Sub SetMaintenanceItemDescriptionNull()
            ' Storing DBNull makes IsMaintenanceItemDescriptionNull return True and makes the
            ' getter throw.
            Me(Me.tableMaintenanceItems.MaintenanceItemDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property AppComponent() As String
            Get
                Try
                    ' Follows the same DBNull rule as MaintenanceItemDescription; check
                    ' IsAppComponentNull first.
                    Return CType(Me(Me.tableMaintenanceItems.AppComponentColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppComponent because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMaintenanceItems.AppComponentColumn) = value
            End Set
        End Property

        Public Function IsAppComponentNull() As Boolean
            Return Me.IsNull(Me.tableMaintenanceItems.AppComponentColumn)
        End Function

        Public Sub SetAppComponentNull()
            Me(Me.tableMaintenanceItems.AppComponentColumn) = System.Convert.DBNull
        End Sub

        Public Property MaintenanceItemDescriptionLong() As String
            Get
                Try
                    ' Follows the same DBNull rule, and the 200-character MaxLength applies when
                    ' setting.
                    Return CType(Me(Me.tableMaintenanceItems.MaintenanceItemDescriptionLongColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceItemDescriptionLong because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMaintenanceItems.MaintenanceItemDescriptionLongColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceItemDescriptionLongNull() As Boolean
            Return Me.IsNull(Me.tableMaintenanceItems.MaintenanceItemDescriptionLongColumn)
        End Function

        Public Sub SetMaintenanceItemDescriptionLongNull()
            Me(Me.tableMaintenanceItems.MaintenanceItemDescriptionLongColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the row and action for the four typed table events; both are fixed when the object
    ''' is constructed.
    ''' </summary>
    Public Class MaintenanceItemsRowChangeEvent
        Inherits EventArgs
        Private eventRow As MaintenanceItemsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As MaintenanceItemsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MaintenanceItemsRow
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
