' Builds a typed DataSet holding one ClientSupplements table, whose rows pair a ClientGUID and a
' SupplementGUID with an optional SupplementQty string, keyed by a per-row ClientSupplementGUID.
' The set constructs the table, and the table constructs its four columns and its primary key.
' Rows are created through NewRowFromBuilder as ClientSupplementsRow objects, and their
' constructor gives each one a new key. The table reference in the set and the column references
' in the table are cached in fields that InitVars re-reads by name after cloning, deserialization
' or removal of the table. Row events are re-raised as typed events after the base handlers.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class ClientSupplementsDataSet
    Inherits DataSet
    ''' <summary>
    ''' The one typed table, found by the name "ClientSupplements" whenever InitVars runs; it is
    ''' Nothing while no such table is in Tables.
    ''' </summary>
    Private tableClientSupplements As ClientSupplementsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ClientSupplements() As ClientSupplementsDataTable
        Get
            Return Me.tableClientSupplements
        End Get
    End Property

    ''' <summary>
    ''' The table is added inside InitClass before the handlers are attached, so that addition does
    ''' not call SchemaChanged; EndInit follows once schema and handlers are both in place.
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
    ''' With constructSchema passed as False, the base builds no schema. Binary data needs only the
    ''' field rebound, because the table's deserializing constructor has already run its InitVars.
    ''' Any other format gets the full schema from InitClass before GetSerializationData loads the
    ''' serialized content.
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

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The copy produced by MyBase.Clone has rows left out and its private field not set from this
    ''' object, so InitVars binds the copy's field and columns to its own tables.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As ClientSupplementsDataSet = CType(MyBase.Clone, ClientSupplementsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' This and ShouldSerializeRelations return False so designers do not write the Tables and
    ''' Relations collections themselves; the Content-marked ClientSupplements property serializes
    ''' the table.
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

    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' A name with no matching table yields Nothing, the field stays Nothing and the table's
        ' InitVars is skipped; a table of that name that is not a ClientSupplementsDataTable fails
        ' the CType with InvalidCastException.
        Me.tableClientSupplements = CType(MyBase.Tables("ClientSupplements"), ClientSupplementsDataTable)
        If (initTable = True) AndAlso (Not (Me.tableClientSupplements) Is Nothing) Then
            Me.tableClientSupplements.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Rebinds on Remove only. Example: Tables.Remove("ClientSupplements") makes InitVars find
    ''' nothing, and ClientSupplements then returns Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' The set's name serves as the root element when written with WriteXml, and the following
        ' Namespace applies to that XML.
        Me.DataSetName = "ClientSupplementsDataSet"
        Me.Namespace = "http://www.tempuri.org/ClientSupplements"
        Me.tableClientSupplements = New ClientSupplementsDataTable()
        MyBase.Tables.Add(Me.tableClientSupplements)
    End Sub
    Public Delegate Sub ClientSupplementsRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientSupplementsRowChangeEvent)

    <Serializable()> Public Class ClientSupplementsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Fields give the row properties direct access to the columns; InitClass assigns them as
        ''' it creates the columns, and InitVars looks them up by name after cloning or
        ''' deserialization.
        ''' </summary>
        Private columnClientSupplementGUID As DataColumn
        Private columnSupplementQty As DataColumn
        Private columnClientGUID As DataColumn
        Private columnSupplementGUID As DataColumn

        Public Event ClientSupplementsRowChanged As ClientSupplementsRowChangeEventHandler
        Public Event ClientSupplementsRowChanging As ClientSupplementsRowChangeEventHandler
        Public Event ClientSupplementsRowDeleted As ClientSupplementsRowChangeEventHandler
        Public Event ClientSupplementsRowDeleting As ClientSupplementsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "ClientSupplements"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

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
        ''' The cast works because every row here comes from NewRowFromBuilder; indexes outside 0 to
        ''' Count-1 raise IndexOutOfRangeException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientSupplementsRow
            Get
                Return CType(Me.Rows(index), ClientSupplementsRow)
            End Get
        End Property

        Public ReadOnly Property ClientSupplementGUIDColumn() As DataColumn
            Get
                Return Me.columnClientSupplementGUID
            End Get
        End Property

        Public ReadOnly Property SupplementQtyColumn() As DataColumn
            Get
                Return Me.columnSupplementQty
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property SupplementGUIDColumn() As DataColumn
            Get
                Return Me.columnSupplementGUID
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As ClientSupplementsDataTable = CType(MyBase.Clone, ClientSupplementsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The primary key is checked on Add: rows from NewClientSupplementsRow each carry a new
        ''' GUID, while a row repeating an existing ClientSupplementGUID throws ConstraintException.
        ''' </summary>
        Public Overloads Sub AddClientSupplementsRow(ByVal row As ClientSupplementsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Uses the primary key declared in InitClass and yields Nothing when no row carries the
        ''' given value.
        ''' </summary>
        Public Function FindByClientSupplementGUID(ByVal clientSupplementGUID As System.Guid) As ClientSupplementsRow
            Return CType(Me.Rows.Find(New Object() {clientSupplementGUID}), ClientSupplementsRow)
        End Function

        ''' <summary>
        ''' The returned row stays detached, outside Count, until added, and already holds a new
        ''' ClientSupplementGUID in place of the Guid.Empty default.
        ''' </summary>
        Public Function NewClientSupplementsRow() As ClientSupplementsRow
            Return CType(Me.NewRow, ClientSupplementsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove amounts to Delete plus AcceptChanges, so an adapter sees no deletion to send
        ''' for this row; the row's Delete method leaves one pending.
        ''' </summary>
        Public Sub RemoveClientSupplementsRow(ByVal row As ClientSupplementsRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientSupplementsRow(builder)
        End Function

        ''' <summary>
        ''' Row arrays the base allocates use this type, so an array returned by Select can be cast
        ''' to ClientSupplementsRow elements.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientSupplementsRow)
        End Function

        Friend Sub InitVars()
            Me.columnClientSupplementGUID = MyBase.Columns("ClientSupplementGUID")
            Me.columnSupplementQty = MyBase.Columns("SupplementQty")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnSupplementGUID = MyBase.Columns("SupplementGUID")
        End Sub

        ''' <summary>
        ''' Ordinals follow the Add order: ClientSupplementGUID 0, SupplementQty 1, ClientGUID 2,
        ''' SupplementGUID 3. The key column alone disallows DBNull, and both other GUID columns
        ''' default to Guid.Empty.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientSupplementGUID = New DataColumn("ClientSupplementGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientSupplementGUID.AllowDBNull = False
            Me.columnClientSupplementGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientSupplementGUID)
            Me.columnSupplementQty = New DataColumn("SupplementQty", GetType(System.String), Nothing, MappingType.Element)
            ' Strings over 400 characters are refused with ArgumentException on assignment, so 400
            ' characters are accepted and 401 are not.
            Me.columnSupplementQty.MaxLength = 400
            MyBase.Columns.Add(Me.columnSupplementQty)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnSupplementGUID = New DataColumn("SupplementGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnSupplementGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnSupplementGUID)
            Me.PrimaryKey = New DataColumn() {Me.columnClientSupplementGUID}
        End Sub

        ''' <summary>
        ''' Calling the base first lets untyped RowChanged handlers run before
        ''' ClientSupplementsRowChanged; the Changing, Deleted and Deleting overrides follow the
        ''' same order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientSupplementsRowChanged(Me, New ClientSupplementsRowChangeEvent(CType(e.Row, ClientSupplementsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientSupplementsRowChanging(Me, New ClientSupplementsRowChangeEvent(CType(e.Row, ClientSupplementsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientSupplementsRowDeleted(Me, New ClientSupplementsRowChangeEvent(CType(e.Row, ClientSupplementsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientSupplementsRowDeleting(Me, New ClientSupplementsRowChangeEvent(CType(e.Row, ClientSupplementsRow), e.Action))
        End Sub
    End Class

    Public Class ClientSupplementsRow
        Inherits DataRow
        Private tableClientSupplements As ClientSupplementsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientSupplements = CType(Me.Table, ClientSupplementsDataTable)
            ' Replaces the Guid.Empty default placed by NewRow, so each new row is keyed uniquely
            ' before it is added.
            Me.ClientSupplementGUID = System.Guid.NewGuid()
        End Sub

        Public Property ClientSupplementGUID() As System.Guid
            Get
                Return CType(Me(Me.tableClientSupplements.ClientSupplementGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientSupplements.ClientSupplementGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientSupplementGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientSupplements.ClientSupplementGUIDColumn)
        End Function

        Public Sub SetClientSupplementGUIDNull()
            Me(Me.tableClientSupplements.ClientSupplementGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' SupplementQty has no default, so it is DBNull on a new row; the failed DBNull-to-String
        ''' conversion is rethrown as StrongTypingException. Call IsSupplementQtyNull before
        ''' reading.
        ''' </summary>
        Public Property SupplementQty() As String
            Get
                Try
                    Return CType(Me(Me.tableClientSupplements.SupplementQtyColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SupplementQty because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientSupplements.SupplementQtyColumn) = value
            End Set
        End Property

        Public Function IsSupplementQtyNull() As Boolean
            Return Me.IsNull(Me.tableClientSupplements.SupplementQtyColumn)
        End Function

        Public Sub SetSupplementQtyNull()
            Me(Me.tableClientSupplements.SupplementQtyColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reads Guid.Empty on a new row because of the column default; the getter throws only once
        ''' DBNull has been stored, for example through SetClientGUIDNull.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableClientSupplements.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientSupplements.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientSupplements.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableClientSupplements.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property SupplementGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableClientSupplements.SupplementGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SupplementGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientSupplements.SupplementGUIDColumn) = value
            End Set
        End Property

        Public Function IsSupplementGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientSupplements.SupplementGUIDColumn)
        End Function

        Public Sub SetSupplementGUIDNull()
            Me(Me.tableClientSupplements.SupplementGUIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data pairing the typed row with the DataRowAction passed in by the base row event.
    ''' </summary>
    Public Class ClientSupplementsRowChangeEvent
        Inherits EventArgs
        Private eventRow As ClientSupplementsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ClientSupplementsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientSupplementsRow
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
