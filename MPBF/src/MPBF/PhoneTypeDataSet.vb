' Holds phone types in memory as a typed DataSet with one table. Each row has a GUID key, a
' nullable Boolean flag and a name of at most 20 characters. The DataSet constructor creates the
' table, and the table's constructor defines the three columns and the key. Rows are made by
' NewRowFromBuilder as PhoneTypeRow objects, which cache their table at construction and use its
' column fields for every read and write. InitVars runs after Clone and after any table or
' relation removal to re-read the cached table and column fields by name. Base row events are
' forwarded as typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the PhoneType table, filled and saved by the PhoneTypeDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class PhoneTypeDataSet
    Inherits DataSet
    ''' <summary>
    ''' Table reference returned by the PhoneType property. InitVars may reset it to Nothing when
    ''' the PhoneType table is no longer in Tables.
    ''' </summary>
    Private tablePhoneType As PhoneTypeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property PhoneType() As PhoneTypeDataTable
        Get
            Return Me.tablePhoneType
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit defers the DataSet's initialization handling until EndInit, after the table
        ' exists and the handlers are attached.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone yields the same schema with no rows; the clone's own table is then bound by
    ''' InitVars.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As PhoneTypeDataSet = CType(MyBase.Clone, PhoneTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Resolves the table by its name. If no such table exists, CType passes Nothing through and
    ''' the If skips the column rebinding. If a table of another type has that name, the cast fails
    ''' with InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tablePhoneType = CType(Me.Tables("PhoneType"), PhoneTypeDataTable)
        If (Not (Me.tablePhoneType) Is Nothing) Then
            Me.tablePhoneType.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Receives both Tables and Relations change notifications but acts only on Remove. For
    ''' example, after Tables.Remove("PhoneType") the field and the PhoneType property become
    ''' Nothing, while adding a table leaves the field unchanged.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Names the DataSet and sets its XML namespace for reading and writing XML, then adds the
    ''' single table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "PhoneTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/PhoneType"
        Me.tablePhoneType = New PhoneTypeDataTable()
        Me.Tables.Add(Me.tablePhoneType)
    End Sub

    ''' <summary>
    ''' Delegate type for the four typed PhoneType row events.
    ''' </summary>
    Public Delegate Sub PhoneTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As PhoneTypeRowChangeEvent)

    ''' <summary>
    ''' For Each over this table enumerates Rows, so each item is a PhoneTypeRow.
    ''' </summary>
    <Serializable()> Public Class PhoneTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnPhoneTypeGUID As DataColumn
        Private columnIsMobilePhoneType As DataColumn
        Private columnPhoneType As DataColumn

        Public Event PhoneTypeRowChanged As PhoneTypeRowChangeEventHandler
        Public Event PhoneTypeRowChanging As PhoneTypeRowChangeEventHandler
        Public Event PhoneTypeRowDeleted As PhoneTypeRowChangeEventHandler
        Public Event PhoneTypeRowDeleting As PhoneTypeRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "PhoneType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Kept out of designer property grids. Because it is Rows.Count, it includes rows that are
        ''' marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast relies on NewRowFromBuilder producing PhoneTypeRow objects. An index below 0 or
        ''' at Count or above throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PhoneTypeRow
            Get
                Return CType(Me.Rows(index), PhoneTypeRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' CreateInstance gives the base clone a new PhoneTypeDataTable to fill with the copied
        ''' columns. InitVars then rebinds the three column fields to those copies.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As PhoneTypeDataTable = CType(MyBase.Clone, PhoneTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New PhoneTypeDataTable()
        End Function

        Public ReadOnly Property PhoneTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnPhoneTypeGUID
            End Get
        End Property

        ''' <summary>
        ''' Column of the nullable Boolean flag; the name gives no rule for how the flag is set.
        ''' </summary>
        Public ReadOnly Property IsMobilePhoneTypeColumn() As DataColumn
            Get
                Return Me.columnIsMobilePhoneType
            End Get
        End Property

        Public ReadOnly Property PhoneTypeColumn() As DataColumn
            Get
                Return Me.columnPhoneType
            End Get
        End Property

        ''' <summary>
        ''' Fails if the row's GUID duplicates one already in the table or if the row belongs to
        ''' another table, because Rows.Add checks the key constraint and ownership.
        ''' </summary>
        Public Overloads Sub AddPhoneTypeRow(ByVal row As PhoneTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row already carries a fresh GUID from its constructor and stays detached until
        ''' it is added.
        ''' </summary>
        Public Function NewPhoneTypeRow() As PhoneTypeRow
            Return CType(Me.NewRow(), PhoneTypeRow)
        End Function

        ''' <summary>
        ''' Removing through Rows.Remove discards the row rather than marking it Deleted, so a later
        ''' adapter update will not delete it from the database.
        ''' </summary>
        Public Sub RemovePhoneTypeRow(ByVal row As PhoneTypeRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Uses the primary key on PhoneTypeGUID; returns Nothing when the GUID is not present.
        ''' </summary>
        Public Function FindByPhoneTypeGUID(ByVal phoneTypeGUID As System.Guid) As PhoneTypeRow
            Return CType(Me.Rows.Find(New Object() {phoneTypeGUID}), PhoneTypeRow)
        End Function

        ''' <summary>
        ''' Every row the table creates, including rows from loads and merges, is built here as a
        ''' PhoneTypeRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PhoneTypeRow(builder)
        End Function

        ''' <summary>
        ''' Gives the framework the row type to use when it builds typed row arrays, such as Select
        ''' results.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PhoneTypeRow)
        End Function

        ''' <summary>
        ''' Looks each column up by name, so renaming a column in InitClass without changing it here
        ''' would leave that field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnPhoneTypeGUID = MyBase.Columns("PhoneTypeGUID")
            Me.columnIsMobilePhoneType = MyBase.Columns("IsMobilePhoneType")
            Me.columnPhoneType = MyBase.Columns("PhoneType")
        End Sub

        ''' <summary>
        ''' The key is set last, after all columns are in the table. PhoneTypeGUID is non-null and
        ''' unique. IsMobilePhoneType has no default, so a new row holds DBNull there until a value
        ''' is set. PhoneType is capped at 20 characters, so a 21-character string throws
        ''' ArgumentException.
        ''' </summary>
        Private Sub InitClass()
            Me.columnPhoneTypeGUID = New DataColumn("PhoneTypeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnPhoneTypeGUID.AllowDBNull = False
            Me.columnPhoneTypeGUID.Unique = True
            Me.columnPhoneTypeGUID.DefaultValue = System.Guid.Empty
            Me.columnPhoneTypeGUID.Caption = "Phone Type GUID"
            Me.Columns.Add(Me.columnPhoneTypeGUID)
            Me.columnIsMobilePhoneType = New DataColumn("IsMobilePhoneType", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsMobilePhoneType.Caption = "Is Mobile Phone Type"
            Me.Columns.Add(Me.columnIsMobilePhoneType)
            Me.columnPhoneType = New DataColumn("PhoneType", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPhoneType.Caption = "Phone Type"
            Me.columnPhoneType.MaxLength = 20
            Me.Columns.Add(Me.columnPhoneType)
            Me.PrimaryKey = New DataColumn() {Me.columnPhoneTypeGUID}
        End Sub

        ''' <summary>
        ''' For all four row events, the base handler runs before the typed event, which wraps the
        ''' same row and action. Changing and Deleting come before the edit takes effect; Changed
        ''' and Deleted come after it.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PhoneTypeRowChanged(Me, New PhoneTypeRowChangeEvent(CType(e.Row, PhoneTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PhoneTypeRowChanging(Me, New PhoneTypeRowChangeEvent(CType(e.Row, PhoneTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PhoneTypeRowDeleted(Me, New PhoneTypeRowChangeEvent(CType(e.Row, PhoneTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PhoneTypeRowDeleting(Me, New PhoneTypeRowChangeEvent(CType(e.Row, PhoneTypeRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row exposing the three columns as properties, with an Is...Null and Set...Null pair
    ''' for each nullable column.
    ''' </summary>
    Public Class PhoneTypeRow
        Inherits DataRow
        Private tablePhoneType As PhoneTypeDataTable

        ''' <summary>
        ''' tablePhoneType is assigned before the GUID, because the GUID setter reaches its column
        ''' through that field.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablePhoneType = CType(Me.Table, PhoneTypeDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.PhoneTypeGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' The column rejects DBNull, so no StrongTypingException wrapping is used here.
        ''' </summary>
        Public Property PhoneTypeGUID() As System.Guid
            Get
                Return CType(Me(Me.tablePhoneType.PhoneTypeGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tablePhoneType.PhoneTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPhoneTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhoneType.PhoneTypeGUIDColumn)
        End Function

        ''' <summary>
        ''' For a row whose flag was never set, the getter finds DBNull; CType(DBNull, Boolean)
        ''' throws InvalidCastException, which is rethrown as StrongTypingException. Check
        ''' IsIsMobilePhoneTypeNull before reading.
        ''' </summary>
        Public Property IsMobilePhoneType() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePhoneType.IsMobilePhoneTypeColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value IsMobilePhoneType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablePhoneType.IsMobilePhoneTypeColumn) = value
            End Set
        End Property

        Public Function IsIsMobilePhoneTypeNull() As Boolean
            Return Me.IsNull(Me.tablePhoneType.IsMobilePhoneTypeColumn)
        End Function

        ''' <summary>
        ''' Returns the flag to DBNull, a third state distinct from True and False. On an attached
        ''' row this raises the change events like any other edit.
        ''' </summary>
        Public Sub SetIsMobilePhoneTypeNull()
            Me(Me.tablePhoneType.IsMobilePhoneTypeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The getter wraps the DBNull cast failure in StrongTypingException, and the setter is
        ''' subject to the 20-character limit.
        ''' </summary>
        Public Property PhoneType() As String
            Get
                Try
                    Return CType(Me(Me.tablePhoneType.PhoneTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PhoneType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhoneType.PhoneTypeColumn) = value
            End Set
        End Property

        Public Function IsPhoneTypeNull() As Boolean
            Return Me.IsNull(Me.tablePhoneType.PhoneTypeColumn)
        End Function

        ''' <summary>
        ''' Storing DBNull here makes IsPhoneTypeNull return True and the getter throw.
        ''' </summary>
        Public Sub SetPhoneTypeNull()
            Me(Me.tablePhoneType.PhoneTypeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the changed row and its DataRowAction to handlers of the typed events; neither can
    ''' be changed after construction.
    ''' </summary>
    Public Class PhoneTypeRowChangeEvent
        Inherits EventArgs
        Private eventRow As PhoneTypeRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As PhoneTypeRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PhoneTypeRow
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
