' Holds access levels in a typed in-memory table with an integer key column and a text column,
' plus strongly typed rows and row events. The dataset builds its one table in InitClass and
' caches a reference to it. The table caches its two columns the same way, and each row caches its
' table. After a clone, deserialization or table removal, InitVars looks the table and columns up
' again by name, so the names used in InitClass and InitVars must match exactly.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class AccessLevelsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Returned by AccessLevels without any lookup, so InitVars must refresh it whenever the Tables
    ''' collection changes underneath it.
    ''' </summary>
    Private tableAccessLevels As AccessLevelsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property AccessLevels() As AccessLevelsDataTable
        Get
            Return Me.tableAccessLevels
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' Schema creation runs between BeginInit and EndInit. The handlers are attached after
        ' InitClass, so adding the table here never reaches SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor. The False argument leaves schema construction to this class.
    ''' For a binary payload only the table field is re-fetched by name, and InitVars(False) skips
    ''' rebinding its columns. Otherwise InitClass rebuilds the schema first, so
    ''' GetSerializationData has a typed table with columns to load into.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Rebuilds the same fixed schema inside BeginInit/EndInit when the base class asks the derived
    ''' dataset to initialise itself.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The copy must rebind its cached fields. InitVars looks up "AccessLevels" in the clone's own
    ''' Tables, so the clone's AccessLevels returns the clone's table and not a stale reference.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As AccessLevelsDataSet = CType(MyBase.Clone, AccessLevelsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps Tables and Relations out of property serialization, because InitClass
    ''' recreates them.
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
    ''' With initTable False only the dataset-level field is refreshed. If the table has been
    ''' removed, the lookup yields Nothing and column rebinding is skipped.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAccessLevels = CType(MyBase.Tables("AccessLevels"), AccessLevelsDataTable)
        If (initTable = True) AndAlso (Not (Me.tableAccessLevels) Is Nothing) Then
            Me.tableAccessLevels.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Acts on removals only. For example, removing the AccessLevels table makes AccessLevels()
    ''' return Nothing instead of the detached table.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "AccessLevelsDataSet"
        Me.Namespace = "http://www.tempuri.org/AccessLevels"
        Me.tableAccessLevels = New AccessLevelsDataTable()
        MyBase.Tables.Add(Me.tableAccessLevels)
    End Sub
    ''' <summary>
    ''' Signature shared by the four typed row events, which hand receivers the row already cast to
    ''' AccessLevelsRow.
    ''' </summary>
    Public Delegate Sub AccessLevelsRowChangeEventHandler(ByVal sender As Object, ByVal e As AccessLevelsRowChangeEvent)

    <Serializable()> Public Class AccessLevelsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Set by InitClass or InitVars. Every row property reads through these fields, so they
        ''' must point at columns that belong to this table.
        ''' </summary>
        Private columnAccessLevelID As DataColumn
        Private columnAccessLevel As DataColumn

        Public Event AccessLevelsRowChanged As AccessLevelsRowChangeEventHandler
        Public Event AccessLevelsRowChanging As AccessLevelsRowChangeEventHandler
        Public Event AccessLevelsRowDeleted As AccessLevelsRowChangeEventHandler
        Public Event AccessLevelsRowDeleting As AccessLevelsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "AccessLevels"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Rows and columns come back from the serialized data, so only the column fields need
        ''' rebinding by name.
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
        ''' Casts the untyped row. An index outside 0 to Count-1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AccessLevelsRow
            Get
                Return CType(Me.Rows(index), AccessLevelsRow)
            End Get
        End Property

        Public ReadOnly Property AccessLevelIDColumn() As DataColumn
            Get
                Return Me.columnAccessLevelID
            End Get
        End Property

        Public ReadOnly Property AccessLevelColumn() As DataColumn
            Get
                Return Me.columnAccessLevel
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As AccessLevelsDataTable = CType(MyBase.Clone, AccessLevelsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddAccessLevelsRow(ByVal row As AccessLevelsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches by the primary key set in InitClass and returns Nothing when no row has that
        ''' ID.
        ''' </summary>
        Public Function FindByAccessLevelID(ByVal accessLevelID As Integer) As AccessLevelsRow
            Return CType(Me.Rows.Find(New Object() {accessLevelID}), AccessLevelsRow)
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is an AccessLevelsRow. It stays
        ''' detached until it is passed to AddAccessLevelsRow.
        ''' </summary>
        Public Function NewAccessLevelsRow() As AccessLevelsRow
            Return CType(Me.NewRow, AccessLevelsRow)
        End Function

        Public Sub RemoveAccessLevelsRow(ByVal row As AccessLevelsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row this table creates, including rows created while loading data, becomes an
        ''' AccessLevelsRow. The casts in Item and NewAccessLevelsRow depend on this.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AccessLevelsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AccessLevelsRow)
        End Function

        Friend Sub InitVars()
            Me.columnAccessLevelID = MyBase.Columns("AccessLevelID")
            Me.columnAccessLevel = MyBase.Columns("AccessLevel")
        End Sub

        Private Sub InitClass()
            Me.columnAccessLevelID = New DataColumn("AccessLevelID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnAccessLevelID.AllowDBNull = False
            ' Locally assigned keys count down from -1. Three rows added without an ID get -1, -2
            ' and -3, which keeps them apart from any non-negative IDs loaded into the table.
            Me.columnAccessLevelID.AutoIncrement = True
            Me.columnAccessLevelID.AutoIncrementSeed = -1
            Me.columnAccessLevelID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnAccessLevelID)
            Me.columnAccessLevel = New DataColumn("AccessLevel", GetType(System.String), Nothing, MappingType.Element)
            ' The DataColumn rejects any string longer than 50 characters assigned to this column.
            Me.columnAccessLevel.MaxLength = 50
            MyBase.Columns.Add(Me.columnAccessLevel)
            ' FindByAccessLevelID needs this key for Rows.Find, and it also makes adding a
            ' duplicate ID fail.
            Me.PrimaryKey = New DataColumn() {Me.columnAccessLevelID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so untyped RowChanged subscribers run before the typed
            ' event. The three overrides below keep the same order.
            MyBase.OnRowChanged(e)
            RaiseEvent AccessLevelsRowChanged(Me, New AccessLevelsRowChangeEvent(CType(e.Row, AccessLevelsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AccessLevelsRowChanging(Me, New AccessLevelsRowChangeEvent(CType(e.Row, AccessLevelsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AccessLevelsRowDeleted(Me, New AccessLevelsRowChangeEvent(CType(e.Row, AccessLevelsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AccessLevelsRowDeleting(Me, New AccessLevelsRowChangeEvent(CType(e.Row, AccessLevelsRow), e.Action))
        End Sub
    End Class

    Public Class AccessLevelsRow
        Inherits DataRow
        Private tableAccessLevels As AccessLevelsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table once, so each property reaches its column without casting
            ' Me.Table again.
            Me.tableAccessLevels = CType(Me.Table, AccessLevelsDataTable)
        End Sub

        Public Property AccessLevelID() As Integer
            Get
                ' Unlike AccessLevel, this getter has no StrongTypingException wrapper, so a
                ' DBNull here surfaces as a plain InvalidCastException.
                Return CType(Me(Me.tableAccessLevels.AccessLevelIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAccessLevels.AccessLevelIDColumn) = value
            End Set
        End Property

        Public Function IsAccessLevelIDNull() As Boolean
            Return Me.IsNull(Me.tableAccessLevels.AccessLevelIDColumn)
        End Function

        Public Sub SetAccessLevelIDNull()
            Me(Me.tableAccessLevels.AccessLevelIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AccessLevel() As String
            Get
                ' DBNull cannot be cast to String, so the cast failure is rethrown as
                ' StrongTypingException. A new row holds DBNull here until a value is assigned, so
                ' check IsAccessLevelNull first.
                Try
                    Return CType(Me(Me.tableAccessLevels.AccessLevelColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AccessLevel because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAccessLevels.AccessLevelColumn) = value
            End Set
        End Property

        Public Function IsAccessLevelNull() As Boolean
            Return Me.IsNull(Me.tableAccessLevels.AccessLevelColumn)
        End Function

        Public Sub SetAccessLevelNull()
            Me(Me.tableAccessLevels.AccessLevelColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and its DataRowAction, such as Add, Change or Delete, from the base
    ''' event args to the typed event subscribers.
    ''' </summary>
    Public Class AccessLevelsRowChangeEvent
        Inherits EventArgs
        Private eventRow As AccessLevelsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As AccessLevelsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AccessLevelsRow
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
