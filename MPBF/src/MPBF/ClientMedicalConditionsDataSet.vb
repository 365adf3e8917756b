' Defines a typed in-memory dataset with one table of links between a client and a medical
' condition, each link keyed by its own GUID. The dataset creates or re-binds its single table,
' and the table creates or re-binds its three columns. The row class reads and writes those
' columns through the cached column fields. Row changes are raised again as typed events carrying
' a typed event-args object. Whenever the schema is built, cloned, deserialized or has a table
' removed, the cached table and column fields must be re-bound so the typed accessors keep
' pointing at objects actually in the collections.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class ClientMedicalConditionsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one table; InitClass, InitVars and SchemaChanged keep it in step
    ''' with MyBase.Tables.
    ''' </summary>
    Private tableClientMedicalConditions As ClientMedicalConditionsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ClientMedicalConditions() As ClientMedicalConditionsDataTable
        Get
            Return Me.tableClientMedicalConditions
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit/EndInit wrap schema creation so the table is added as one initialization step.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so adding the table here raises nothing;
        ' later removals re-bind the cached field.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' In binary form the table already exists in Tables, so it is only looked up by name;
        ' otherwise an empty table is created first and GetSerializationData fills it from the
        ' serialized data.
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
    ''' Base-class hook that builds the typed schema by the same InitClass path as the public
    ''' constructor.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The copy's cached field must be re-bound to the table in its own Tables collection, and
        ' that table's column fields refreshed, or the typed properties would not match the
        ' clone's contents.
        Dim cln As ClientMedicalConditionsDataSet = CType(MyBase.Clone, ClientMedicalConditionsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Tables and Relations are kept out of designer serialization; the typed
    ''' ClientMedicalConditions property, marked Content, is serialized instead.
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
        ' Looks the table up by name; if it is absent the indexer yields Nothing, the field
        ' becomes Nothing and the column fields are left untouched.
        Me.tableClientMedicalConditions = CType(MyBase.Tables("ClientMedicalConditions"), ClientMedicalConditionsDataTable)
        If (initTable = True) AndAlso (Not (Me.tableClientMedicalConditions) Is Nothing) Then
            Me.tableClientMedicalConditions.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals need handling: after the table is removed the lookup in InitVars finds
        ' nothing and the ClientMedicalConditions property then returns Nothing.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' The dataset and table names set here must match the name InitVars looks up, or
        ' re-binding would find no table.
        Me.DataSetName = "ClientMedicalConditionsDataSet"
        Me.Namespace = "http://www.tempuri.org/ClientMedicalConditions"
        Me.tableClientMedicalConditions = New ClientMedicalConditionsDataTable()
        MyBase.Tables.Add(Me.tableClientMedicalConditions)
    End Sub
    ''' <summary>
    ''' Signature shared by the four typed row events raised from the table's row-change overrides.
    ''' </summary>
    Public Delegate Sub ClientMedicalConditionsRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientMedicalConditionsRowChangeEvent)

    <Serializable()> Public Class ClientMedicalConditionsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached columns read by the row properties; InitClass creates them and InitVars re-binds
        ''' them by name after cloning or deserialization.
        ''' </summary>
        Private columnClientMedicalConditionGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnMedicalConditionGUID As DataColumn

        Public Event ClientMedicalConditionsRowChanged As ClientMedicalConditionsRowChangeEventHandler
        Public Event ClientMedicalConditionsRowChanging As ClientMedicalConditionsRowChangeEventHandler
        Public Event ClientMedicalConditionsRowDeleted As ClientMedicalConditionsRowChangeEventHandler
        Public Event ClientMedicalConditionsRowDeleting As ClientMedicalConditionsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "ClientMedicalConditions"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns, so only the cached fields are re-bound
            ' here.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientMedicalConditionsRow
            Get
                ' Rows are created through NewRowFromBuilder, so the cast holds for rows of this
                ' table; an index outside 0 to Count minus 1 throws from the Rows collection.
                Return CType(Me.Rows(index), ClientMedicalConditionsRow)
            End Get
        End Property

        Public ReadOnly Property ClientMedicalConditionGUIDColumn() As DataColumn
            Get
                Return Me.columnClientMedicalConditionGUID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property MedicalConditionGUIDColumn() As DataColumn
            Get
                Return Me.columnMedicalConditionGUID
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As ClientMedicalConditionsDataTable = CType(MyBase.Clone, ClientMedicalConditionsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddClientMedicalConditionsRow(ByVal row As ClientMedicalConditionsRow)
            ' The row must come from NewClientMedicalConditionsRow on this table; a key already
            ' present makes the add fail on the primary-key constraint.
            Me.Rows.Add(row)
        End Sub

        Public Function FindByClientMedicalConditionGUID(ByVal clientMedicalConditionGUID As System.Guid) As ClientMedicalConditionsRow
            ' Rows.Find searches on the primary key set in InitClass and returns Nothing when no
            ' row has that GUID.
            Return CType(Me.Rows.Find(New Object() {clientMedicalConditionGUID}), ClientMedicalConditionsRow)
        End Function

        Public Function NewClientMedicalConditionsRow() As ClientMedicalConditionsRow
            ' NewRow calls NewRowFromBuilder, so the returned row already has a fresh GUID key but
            ' is detached until added.
            Return CType(Me.NewRow, ClientMedicalConditionsRow)
        End Function

        Public Sub RemoveClientMedicalConditionsRow(ByVal row As ClientMedicalConditionsRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientMedicalConditionsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientMedicalConditionsRow)
        End Function

        Friend Sub InitVars()
            Me.columnClientMedicalConditionGUID = MyBase.Columns("ClientMedicalConditionGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnMedicalConditionGUID = MyBase.Columns("MedicalConditionGUID")
        End Sub

        Private Sub InitClass()
            ' Only the key column forbids DBNull; the other two columns accept it, which is why
            ' their row getters translate DBNull.
            Me.columnClientMedicalConditionGUID = New DataColumn("ClientMedicalConditionGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientMedicalConditionGUID.AllowDBNull = False
            Me.columnClientMedicalConditionGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientMedicalConditionGUID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            ' A new row therefore reads Guid.Empty for ClientGUID and MedicalConditionGUID until
            ' they are set, rather than DBNull.
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnMedicalConditionGUID = New DataColumn("MedicalConditionGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnMedicalConditionGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnMedicalConditionGUID)
            ' Making the GUID column the primary key enforces uniqueness and enables
            ' FindByClientMedicalConditionGUID.
            Me.PrimaryKey = New DataColumn() {Me.columnClientMedicalConditionGUID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, then the typed event wraps the same row and action;
            ' e.Row is always a ClientMedicalConditionsRow because of GetRowType and
            ' NewRowFromBuilder.
            MyBase.OnRowChanged(e)
            RaiseEvent ClientMedicalConditionsRowChanged(Me, New ClientMedicalConditionsRowChangeEvent(CType(e.Row, ClientMedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientMedicalConditionsRowChanging(Me, New ClientMedicalConditionsRowChangeEvent(CType(e.Row, ClientMedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientMedicalConditionsRowDeleted(Me, New ClientMedicalConditionsRowChangeEvent(CType(e.Row, ClientMedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientMedicalConditionsRowDeleting(Me, New ClientMedicalConditionsRowChangeEvent(CType(e.Row, ClientMedicalConditionsRow), e.Action))
        End Sub
    End Class

    Public Class ClientMedicalConditionsRow
        Inherits DataRow
        Private tableClientMedicalConditions As ClientMedicalConditionsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table so each property can reach its column object directly.
            Me.tableClientMedicalConditions = CType(Me.Table, ClientMedicalConditionsDataTable)
            ' Each new row starts with a unique key, so two rows created back to back do not
            ' collide on the primary key; callers may overwrite it before adding.
            Me.ClientMedicalConditionGUID = System.Guid.NewGuid()
        End Sub

        Public Property ClientMedicalConditionGUID() As System.Guid
            Get
                ' No DBNull translation here, as the key column forbids nulls.
                Return CType(Me(Me.tableClientMedicalConditions.ClientMedicalConditionGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientMedicalConditions.ClientMedicalConditionGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientMedicalConditionGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedicalConditions.ClientMedicalConditionGUIDColumn)
        End Function

        Public Sub SetClientMedicalConditionGUIDNull()
            Me(Me.tableClientMedicalConditions.ClientMedicalConditionGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' A DBNull value cannot be cast to Guid, so the InvalidCastException is
                    ' rethrown as StrongTypingException; check IsClientGUIDNull first to avoid it.
                    Return CType(Me(Me.tableClientMedicalConditions.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientMedicalConditions.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedicalConditions.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            ' Stores DBNull, after which the ClientGUID getter throws until a GUID is assigned
            ' again.
            Me(Me.tableClientMedicalConditions.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property MedicalConditionGUID() As System.Guid
            Get
                Try
                    ' Same DBNull handling as ClientGUID: reading a nulled value throws
                    ' StrongTypingException, so test IsMedicalConditionGUIDNull first.
                    Return CType(Me(Me.tableClientMedicalConditions.MedicalConditionGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MedicalConditionGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientMedicalConditions.MedicalConditionGUIDColumn) = value
            End Set
        End Property

        Public Function IsMedicalConditionGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedicalConditions.MedicalConditionGUIDColumn)
        End Function

        Public Sub SetMedicalConditionGUIDNull()
            Me(Me.tableClientMedicalConditions.MedicalConditionGUIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    Public Class ClientMedicalConditionsRowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' Both fields are set only in the constructor and exposed read-only, so handlers see the
        ''' row and action exactly as raised.
        ''' </summary>
        Private eventRow As ClientMedicalConditionsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ClientMedicalConditionsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientMedicalConditionsRow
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
