' Defines a typed, serializable DataSet holding one CalendarVisibility table with seven columns: a
' Guid primary key, two Boolean flags and four integers. InitClass on the data set creates the
' table, and the table's InitClass builds the columns and key. InitVars refreshes the cached table
' and column fields by name after a clone, a deserialization or a table removal, and each row
' accessor reads through those fields. The table wraps base row notifications in typed events, and
' all helper types are nested in the data set class.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class CalendarVisibilityDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference. It is refreshed by InitVars and becomes Nothing when the
    ''' "CalendarVisibility" table is removed.
    ''' </summary>
    Private tableCalendarVisibility As CalendarVisibilityDataTable

    ''' <summary>
    ''' Returns the cached field, which stays current only because Clone and SchemaChanged call
    ''' InitVars. The Content attribute has a designer persist the table through this property,
    ''' since Tables itself is not persisted.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property CalendarVisibility() As CalendarVisibilityDataTable
        Get
            Return Me.tableCalendarVisibility
        End Get
    End Property

    ''' <summary>
    ''' Builds the schema inside BeginInit/EndInit, then subscribes SchemaChanged to the table and
    ''' relation collections.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base does not build the schema. For binary data the tables already exist, so only the
    ''' table field is rebound and the table's deserialization constructor binds the columns. For
    ''' other formats InitClass builds the schema and GetSerializationData loads it.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        ' Attached after the tables exist, so the restore itself raises nothing here.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' The base DataSet calls this to set up a derived data set; it runs the same InitClass as the
    ''' public constructor.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Refreshes the copy's cached table and column fields by name so its accessors use the copy's
    ''' own objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As CalendarVisibilityDataSet = CType(MyBase.Clone, CalendarVisibilityDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Suppresses designer persistence of Tables and Relations; the schema is rebuilt by InitClass.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks up the table by the name set in the table's constructor. If none exists the field
    ''' becomes Nothing and column rebinding is skipped; False refreshes the table field only.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableCalendarVisibility = CType(MyBase.Tables("CalendarVisibility"), CalendarVisibilityDataTable)
        If (initTable = True) AndAlso (Not (Me.tableCalendarVisibility) Is Nothing) Then
            Me.tableCalendarVisibility.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals matter. Example: removing the table raises Remove, InitVars finds nothing, and
    ''' the CalendarVisibility property returns Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Names the data set, sets its XML namespace and adds the single table, whose columns and key
    ''' its constructor has already built.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "CalendarVisibilityDataSet"
        Me.Namespace = "http://www.tempuri.org/CalendarVisibility"
        Me.tableCalendarVisibility = New CalendarVisibilityDataTable()
        MyBase.Tables.Add(Me.tableCalendarVisibility)
    End Sub
    ''' <summary>
    ''' Typed signature for the four row events of CalendarVisibilityDataTable.
    ''' </summary>
    Public Delegate Sub CalendarVisibilityRowChangeEventHandler(ByVal sender As Object, ByVal e As CalendarVisibilityRowChangeEvent)

    <Serializable()> Public Class CalendarVisibilityDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached column objects, set by InitClass and looked up again by name in InitVars.
        ''' </summary>
        Private columnUserCalendarViewGUID As DataColumn
        Private columnShowCalendar As DataColumn
        Private columnCalendarReadOnly As DataColumn
        Private columnCalendarBackColour As DataColumn
        Private columnCalendarOrder As DataColumn
        Private columnUserID As DataColumn
        Private columnPractitionerID As DataColumn

        ''' <summary>
        ''' Raised after the matching base handler, with the row cast to CalendarVisibilityRow.
        ''' </summary>
        Public Event CalendarVisibilityRowChanged As CalendarVisibilityRowChangeEventHandler
        Public Event CalendarVisibilityRowChanging As CalendarVisibilityRowChangeEventHandler
        Public Event CalendarVisibilityRowDeleted As CalendarVisibilityRowChangeEventHandler
        Public Event CalendarVisibilityRowDeleting As CalendarVisibilityRowChangeEventHandler

        ''' <summary>
        ''' The table name is set before the columns are built, because the data set finds the table
        ''' by this name.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CalendarVisibility"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns, so only the cached fields are rebound.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positional indexer; an index outside 0 to Count - 1 fails inside Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As CalendarVisibilityRow
            Get
                Return CType(Me.Rows(index), CalendarVisibilityRow)
            End Get
        End Property

        Public ReadOnly Property UserCalendarViewGUIDColumn() As DataColumn
            Get
                Return Me.columnUserCalendarViewGUID
            End Get
        End Property

        Public ReadOnly Property ShowCalendarColumn() As DataColumn
            Get
                Return Me.columnShowCalendar
            End Get
        End Property

        Public ReadOnly Property CalendarReadOnlyColumn() As DataColumn
            Get
                Return Me.columnCalendarReadOnly
            End Get
        End Property

        Public ReadOnly Property CalendarBackColourColumn() As DataColumn
            Get
                Return Me.columnCalendarBackColour
            End Get
        End Property

        Public ReadOnly Property CalendarOrderColumn() As DataColumn
            Get
                Return Me.columnCalendarOrder
            End Get
        End Property

        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property

        Public ReadOnly Property PractitionerIDColumn() As DataColumn
            Get
                Return Me.columnPractitionerID
            End Get
        End Property

        ''' <summary>
        ''' Yields rows as Object, so callers cast each item to CalendarVisibilityRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Copies the schema, then rebinds the copy's column fields by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As CalendarVisibilityDataTable = CType(MyBase.Clone, CalendarVisibilityDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' A row whose UserCalendarViewGUID is already present violates the primary key and is
        ''' rejected by Rows.Add.
        ''' </summary>
        Public Overloads Sub AddCalendarVisibilityRow(ByVal row As CalendarVisibilityRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Primary-key lookup that returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByUserCalendarViewGUID(ByVal userCalendarViewGUID As System.Guid) As CalendarVisibilityRow
            Return CType(Me.Rows.Find(New Object() {userCalendarViewGUID}), CalendarVisibilityRow)
        End Function

        ''' <summary>
        ''' The returned row is detached and already keyed by the row constructor; it joins the
        ''' table only through AddCalendarVisibilityRow.
        ''' </summary>
        Public Function NewCalendarVisibilityRow() As CalendarVisibilityRow
            Return CType(Me.NewRow, CalendarVisibilityRow)
        End Function

        ''' <summary>
        ''' Removes the row from the collection at once instead of marking it Deleted.
        ''' </summary>
        Public Sub RemoveCalendarVisibilityRow(ByVal row As CalendarVisibilityRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' All rows the table builds go through here, so each one gets a fresh key from the typed
        ''' constructor.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CalendarVisibilityRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CalendarVisibilityRow)
        End Function

        ''' <summary>
        ''' The names must match those used in InitClass; an absent column leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnUserCalendarViewGUID = MyBase.Columns("UserCalendarViewGUID")
            Me.columnShowCalendar = MyBase.Columns("ShowCalendar")
            Me.columnCalendarReadOnly = MyBase.Columns("CalendarReadOnly")
            Me.columnCalendarBackColour = MyBase.Columns("CalendarBackColour")
            Me.columnCalendarOrder = MyBase.Columns("CalendarOrder")
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnPractitionerID = MyBase.Columns("PractitionerID")
        End Sub

        ''' <summary>
        ''' UserCalendarViewGUID is the non-null primary key, and its Guid.Empty default is
        ''' overwritten by each row constructor. The six other columns have no default and no
        ''' MaxLength, so a new row starts with DBNull in each of them.
        ''' </summary>
        Private Sub InitClass()
            Me.columnUserCalendarViewGUID = New DataColumn("UserCalendarViewGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnUserCalendarViewGUID.AllowDBNull = False
            Me.columnUserCalendarViewGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnUserCalendarViewGUID)
            Me.columnShowCalendar = New DataColumn("ShowCalendar", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnShowCalendar)
            Me.columnCalendarReadOnly = New DataColumn("CalendarReadOnly", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendarReadOnly)
            Me.columnCalendarBackColour = New DataColumn("CalendarBackColour", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendarBackColour)
            Me.columnCalendarOrder = New DataColumn("CalendarOrder", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendarOrder)
            Me.columnUserID = New DataColumn("UserID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnUserID)
            Me.columnPractitionerID = New DataColumn("PractitionerID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPractitionerID)
            Me.PrimaryKey = New DataColumn() {Me.columnUserCalendarViewGUID}
        End Sub

        ''' <summary>
        ''' The base handler and untyped RowChanged run first; the typed event then passes the cast
        ''' row and the same e.Action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CalendarVisibilityRowChanged(Me, New CalendarVisibilityRowChangeEvent(CType(e.Row, CalendarVisibilityRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is applied, so a handler that throws here stops it.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CalendarVisibilityRowChanging(Me, New CalendarVisibilityRowChangeEvent(CType(e.Row, CalendarVisibilityRow), e.Action))
        End Sub

        ''' <summary>
        ''' Uses the same base-then-typed order for deletions; OnRowDeleting below follows it as
        ''' well.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CalendarVisibilityRowDeleted(Me, New CalendarVisibilityRowChangeEvent(CType(e.Row, CalendarVisibilityRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CalendarVisibilityRowDeleting(Me, New CalendarVisibilityRowChangeEvent(CType(e.Row, CalendarVisibilityRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row that caches its table at construction and routes every accessor through that
    ''' table's column fields.
    ''' </summary>
    Public Class CalendarVisibilityRow
        Inherits DataRow
        Private tableCalendarVisibility As CalendarVisibilityDataTable

        ''' <summary>
        ''' Runs for every row the table builds and assigns a fresh Guid key before the row is
        ''' added.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableCalendarVisibility = CType(Me.Table, CalendarVisibilityDataTable)
            Me.UserCalendarViewGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' This accessor has no StrongTypingException wrapper; the key column disallows DBNull.
        ''' </summary>
        Public Property UserCalendarViewGUID() As System.Guid
            Get
                Return CType(Me(Me.tableCalendarVisibility.UserCalendarViewGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableCalendarVisibility.UserCalendarViewGUIDColumn) = value
            End Set
        End Property

        Public Function IsUserCalendarViewGUIDNull() As Boolean
            Return Me.IsNull(Me.tableCalendarVisibility.UserCalendarViewGUIDColumn)
        End Function

        Public Sub SetUserCalendarViewGUIDNull()
            Me(Me.tableCalendarVisibility.UserCalendarViewGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Example: for a row from NewCalendarVisibilityRow, ShowCalendar is still DBNull, so the
        ''' cast fails and StrongTypingException is thrown. Test IsShowCalendarNull first, or assign
        ''' a value. Every wrapped property below behaves the same way.
        ''' </summary>
        Public Property ShowCalendar() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableCalendarVisibility.ShowCalendarColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ShowCalendar because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableCalendarVisibility.ShowCalendarColumn) = value
            End Set
        End Property

        Public Function IsShowCalendarNull() As Boolean
            Return Me.IsNull(Me.tableCalendarVisibility.ShowCalendarColumn)
        End Function

        Public Sub SetShowCalendarNull()
            Me(Me.tableCalendarVisibility.ShowCalendarColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Like ShowCalendar, this Boolean has no column default, so it must be assigned before it
        ''' is read.
        ''' </summary>
        Public Property CalendarReadOnly() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableCalendarVisibility.CalendarReadOnlyColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CalendarReadOnly because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableCalendarVisibility.CalendarReadOnlyColumn) = value
            End Set
        End Property

        Public Function IsCalendarReadOnlyNull() As Boolean
            Return Me.IsNull(Me.tableCalendarVisibility.CalendarReadOnlyColumn)
        End Function

        Public Sub SetCalendarReadOnlyNull()
            Me(Me.tableCalendarVisibility.CalendarReadOnlyColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored as a plain Int32 with no range or default set by the column.
        ''' </summary>
        Public Property CalendarBackColour() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCalendarVisibility.CalendarBackColourColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CalendarBackColour because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCalendarVisibility.CalendarBackColourColumn) = value
            End Set
        End Property

        Public Function IsCalendarBackColourNull() As Boolean
            Return Me.IsNull(Me.tableCalendarVisibility.CalendarBackColourColumn)
        End Function

        Public Sub SetCalendarBackColourNull()
            Me(Me.tableCalendarVisibility.CalendarBackColourColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Int32 with no default; the table enforces no ordering or uniqueness on this value.
        ''' </summary>
        Public Property CalendarOrder() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCalendarVisibility.CalendarOrderColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CalendarOrder because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCalendarVisibility.CalendarOrderColumn) = value
            End Set
        End Property

        Public Function IsCalendarOrderNull() As Boolean
            Return Me.IsNull(Me.tableCalendarVisibility.CalendarOrderColumn)
        End Function

        Public Sub SetCalendarOrderNull()
            Me(Me.tableCalendarVisibility.CalendarOrderColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Int32 with no default and no constraint tying it to other rows.
        ''' </summary>
        Public Property UserID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCalendarVisibility.UserIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCalendarVisibility.UserIDColumn) = value
            End Set
        End Property

        Public Function IsUserIDNull() As Boolean
            Return Me.IsNull(Me.tableCalendarVisibility.UserIDColumn)
        End Function

        Public Sub SetUserIDNull()
            Me(Me.tableCalendarVisibility.UserIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A new row reads DBNull here until a value is assigned, so reading first throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property PractitionerID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCalendarVisibility.PractitionerIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCalendarVisibility.PractitionerIDColumn) = value
            End Set
        End Property

        Public Function IsPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableCalendarVisibility.PractitionerIDColumn)
        End Function

        Public Sub SetPractitionerIDNull()
            Me(Me.tableCalendarVisibility.PractitionerIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments holding the row and the DataRowAction taken from the base event, both fixed
    ''' at construction.
    ''' </summary>
    Public Class CalendarVisibilityRowChangeEvent
        Inherits EventArgs
        Private eventRow As CalendarVisibilityRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As CalendarVisibilityRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CalendarVisibilityRow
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
