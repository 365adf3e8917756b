' Defines a typed ADO.NET DataSet that holds one table of cancellation reasons keyed by a Guid,
' together with its typed row class and an event-args class for row changes. The set builds its
' table through InitClass. When it is rebuilt from serialized data, it either re-binds to the
' restored table or rebuilds the schema and then loads the data. The set and the table both cache
' table and column references in fields, so every path that creates, clones, deserializes or
' removes tables calls InitVars to refresh them. The table re-raises each base row event as a
' typed event carrying the row cast to CancellationReasonRow.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class CancellationReasonDataSet
    Inherits DataSet
    ''' <summary>
    ''' The CancellationReason property returns this cached field rather than looking the table up
    ''' by name, so InitVars must re-bind it after cloning, deserializing or removing tables.
    ''' </summary>
    Private tableCancellationReason As CancellationReasonDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property CancellationReason() As CancellationReasonDataTable
        Get
            Return Me.tableCancellationReason
        End Get
    End Property

    ''' <summary>
    ''' BeginInit/EndInit bracket the schema setup. The collection handlers are attached only after
    ''' InitClass has added the table, and they react only to removals.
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
    ''' Passing False asks the base not to build the schema itself. A binary payload only needs the
    ''' cached table field re-bound, without re-reading the table's column fields. Other payloads
    ''' get the schema from InitClass first and then their data from GetSerializationData, which
    ''' needs the table to exist.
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
    ''' Repeats the default constructor's schema setup when the base asks for a derived set's
    ''' schema. It does not attach the schema-change handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The base Clone yields a new CancellationReasonDataSet with the copied schema, but its
        ' cached table field must be pointed at the copy's table by InitVars.
        Dim cln As CancellationReasonDataSet = CType(MyBase.Clone, CancellationReasonDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations keeps the base from serializing Tables
    ''' and Relations as properties, because InitClass recreates them.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same as InitVars(True): it also refreshes the table's cached column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by the fixed name "CancellationReason". If the table has been
        ' removed, the field becomes Nothing and the table's own fields are not touched.
        Me.tableCancellationReason = CType(MyBase.Tables("CancellationReason"), CancellationReasonDataTable)
        If (initTable = True) AndAlso (Not (Me.tableCancellationReason) Is Nothing) Then
            Me.tableCancellationReason.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only a removal can leave the cached field pointing at a table that is no longer in the
        ' set. For example, removing the CancellationReason table makes InitVars set the field,
        ' and so the property, to Nothing.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "CancellationReasonDataSet"
        Me.Namespace = "http://www.tempuri.org/CancellationReason"
        ' The table names itself "CancellationReason" in its constructor, which matches the name
        ' InitVars looks up.
        Me.tableCancellationReason = New CancellationReasonDataTable()
        MyBase.Tables.Add(Me.tableCancellationReason)
    End Sub
    Public Delegate Sub CancellationReasonRowChangeEventHandler(ByVal sender As Object, ByVal e As CancellationReasonRowChangeEvent)

    ''' <summary>
    ''' Typed table with a Guid primary-key column and a text column. Enumerating it yields the
    ''' objects of its Rows collection.
    ''' </summary>
    <Serializable()> Public Class CancellationReasonDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached column references used by the row accessors. InitClass sets them on construction,
        ''' and InitVars re-binds them after cloning or deserialization.
        ''' </summary>
        Private columnCancellationReasonGUID As DataColumn
        Private columnCancellationReason As DataColumn

        ''' <summary>
        ''' Typed counterparts of the base row events. Each is raised after the base handler has
        ''' run.
        ''' </summary>
        Public Event CancellationReasonRowChanged As CancellationReasonRowChangeEventHandler
        Public Event CancellationReasonRowChanging As CancellationReasonRowChangeEventHandler
        Public Event CancellationReasonRowDeleted As CancellationReasonRowChangeEventHandler
        Public Event CancellationReasonRowDeleting As CancellationReasonRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "CancellationReason"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization constructor. The base restores the columns, so InitVars only re-binds
        ''' the cached column fields by name.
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As CancellationReasonRow
            Get
                Return CType(Me.Rows(index), CancellationReasonRow)
            End Get
        End Property

        Public ReadOnly Property CancellationReasonGUIDColumn() As DataColumn
            Get
                Return Me.columnCancellationReasonGUID
            End Get
        End Property

        Public ReadOnly Property CancellationReasonColumn() As DataColumn
            Get
                Return Me.columnCancellationReason
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As CancellationReasonDataTable = CType(MyBase.Clone, CancellationReasonDataTable)
            ' The base Clone copies columns but not these cached fields, so InitVars re-binds them
            ' on the copy.
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddCancellationReasonRow(ByVal row As CancellationReasonRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByCancellationReasonGUID(ByVal cancellationReasonGUID As System.Guid) As CancellationReasonRow
            ' Find searches on the primary key set in InitClass and returns Nothing when no row
            ' has that Guid.
            Return CType(Me.Rows.Find(New Object() {cancellationReasonGUID}), CancellationReasonRow)
        End Function

        Public Function NewCancellationReasonRow() As CancellationReasonRow
            ' NewRow goes through NewRowFromBuilder, so the result is a detached
            ' CancellationReasonRow that already holds a fresh Guid. It joins the table only
            ' through AddCancellationReasonRow.
            Return CType(Me.NewRow, CancellationReasonRow)
        End Function

        Public Sub RemoveCancellationReasonRow(ByVal row As CancellationReasonRow)
            ' Rows.Remove drops the row at once instead of marking it Deleted, so no pending
            ' delete remains for it in the table's changes.
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row this table builds is a CancellationReasonRow, which the typed casts in
            ' Item, Find and the events rely on.
            Return New CancellationReasonRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CancellationReasonRow)
        End Function

        Friend Sub InitVars()
            ' Looks the columns up by the exact names InitClass gives them. A differently named
            ' column would leave its field Nothing.
            Me.columnCancellationReasonGUID = MyBase.Columns("CancellationReasonGUID")
            Me.columnCancellationReason = MyBase.Columns("CancellationReason")
        End Sub

        Private Sub InitClass()
            ' The key rejects nulls and defaults to Guid.Empty, but the row constructor overwrites
            ' it with a new Guid. The reason text is capped at 50 characters, so longer text is
            ' rejected. Making the Guid column the primary key also makes it unique, so a second
            ' row with the same Guid cannot be added.
            Me.columnCancellationReasonGUID = New DataColumn("CancellationReasonGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnCancellationReasonGUID.AllowDBNull = False
            Me.columnCancellationReasonGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnCancellationReasonGUID)
            Me.columnCancellationReason = New DataColumn("CancellationReason", GetType(System.String), Nothing, MappingType.Element)
            Me.columnCancellationReason.MaxLength = 50
            MyBase.Columns.Add(Me.columnCancellationReason)
            Me.PrimaryKey = New DataColumn() {Me.columnCancellationReasonGUID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base is called first, so untyped handlers see each change before the typed
            ' event. The cast holds because this table only builds CancellationReasonRow objects.
            MyBase.OnRowChanged(e)
            RaiseEvent CancellationReasonRowChanged(Me, New CancellationReasonRowChangeEvent(CType(e.Row, CancellationReasonRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CancellationReasonRowChanging(Me, New CancellationReasonRowChangeEvent(CType(e.Row, CancellationReasonRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CancellationReasonRowDeleted(Me, New CancellationReasonRowChangeEvent(CType(e.Row, CancellationReasonRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CancellationReasonRowDeleting(Me, New CancellationReasonRowChangeEvent(CType(e.Row, CancellationReasonRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row that reads and writes its two columns through the column fields cached on its
    ''' owning table.
    ''' </summary>
    Public Class CancellationReasonRow
        Inherits DataRow
        Private tableCancellationReason As CancellationReasonDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The typed accessors below depend on this cached table, since they read its column
            ' properties.
            Me.tableCancellationReason = CType(Me.Table, CancellationReasonDataTable)
            ' A fresh random Guid is assigned to each new row, so rows added without setting the
            ' key do not collide on the primary key.
            Me.CancellationReasonGUID = System.Guid.NewGuid()
        End Sub

        Public Property CancellationReasonGUID() As System.Guid
            Get
                Return CType(Me(Me.tableCancellationReason.CancellationReasonGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableCancellationReason.CancellationReasonGUIDColumn) = value
            End Set
        End Property

        Public Function IsCancellationReasonGUIDNull() As Boolean
            Return Me.IsNull(Me.tableCancellationReason.CancellationReasonGUIDColumn)
        End Function

        Public Sub SetCancellationReasonGUIDNull()
            Me(Me.tableCancellationReason.CancellationReasonGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property CancellationReason() As String
            Get
                Try
                    ' A DBNull value fails the String cast with InvalidCastException, which is
                    ' rethrown as StrongTypingException. Call IsCancellationReasonNull first to
                    ' avoid it.
                    Return CType(Me(Me.tableCancellationReason.CancellationReasonColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CancellationReason because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCancellationReason.CancellationReasonColumn) = value
            End Set
        End Property

        Public Function IsCancellationReasonNull() As Boolean
            Return Me.IsNull(Me.tableCancellationReason.CancellationReasonColumn)
        End Function

        Public Sub SetCancellationReasonNull()
            Me(Me.tableCancellationReason.CancellationReasonColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the four typed row events: the row and the DataRowAction reported by the base
    ''' event.
    ''' </summary>
    Public Class CancellationReasonRowChangeEvent
        Inherits EventArgs
        Private eventRow As CancellationReasonRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As CancellationReasonRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CancellationReasonRow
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
