' Holds one typed table of ethnicity records keyed by a Guid, with typed row access and typed
' row-change events. The outer dataset builds the table in InitClass and re-binds its cached table
' field through InitVars after cloning, after deserialization or when a table or relation is
' removed. The table creates EthnicityRow objects through NewRowFromBuilder. Each row reads and
' writes its values through the column references its table caches, so InitClass or InitVars must
' have set them before a row is used. The base DataTable row events are raised again with
' EthnicityRowChangeEvent arguments.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class EthnicityDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table named "Ethnicity". InitVars refreshes it, and it becomes
    ''' Nothing if that table is no longer in Tables.
    ''' </summary>
    Private tableEthnicity As EthnicityDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Ethnicity() As EthnicityDataTable
        Get
            Return Me.tableEthnicity
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket schema construction so the table and its columns are set
        ' up as one unit.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached only after InitClass has added the table, and SchemaChanged
        ' reacts only to removals.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor. The base call passes False so the schema is not built from info
    ''' at this point.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' For binary serialization the base has already restored the tables, so only the table
        ' field is re-bound. InitVars(False) skips the column fields, which the table's own
        ' deserialization constructor sets.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            ' For other formats the schema is built fresh and then filled from the serialized
            ' data.
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' The base calls this when the derived dataset must rebuild its schema; it does the same work
    ''' as the parameterless constructor, without the handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        Dim cln As EthnicityDataSet = CType(MyBase.Clone, EthnicityDataSet)
        ' Re-binds the clone's cached fields so its typed accessors refer to the clone's own
        ' table.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' The schema is rebuilt by InitClass, so the Tables and Relations collections are reported as
    ''' not needing separate serialization.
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
    ''' The lookup by name yields Nothing when no "Ethnicity" table exists, which is why the table
    ''' is checked before its columns are refreshed.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableEthnicity = CType(MyBase.Tables("Ethnicity"), EthnicityDataTable)
        If (initTable = True) AndAlso (Not (Me.tableEthnicity) Is Nothing) Then
            Me.tableEthnicity.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only a removal can leave the cached table field stale. Looking it up again sets the
        ' field to Nothing if the table itself was removed.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "EthnicityDataSet"
        ' This namespace URI is used when the dataset is written to or read from XML.
        Me.Namespace = "http://www.tempuri.org/Ethnicity"
        Me.tableEthnicity = New EthnicityDataTable()
        MyBase.Tables.Add(Me.tableEthnicity)
    End Sub
    ''' <summary>
    ''' Signature shared by all four typed row events of the table.
    ''' </summary>
    Public Delegate Sub EthnicityRowChangeEventHandler(ByVal sender As Object, ByVal e As EthnicityRowChangeEvent)

    <Serializable()> Public Class EthnicityDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnEthnicityGUID As DataColumn
        Private columnEthnicity As DataColumn

        Public Event EthnicityRowChanged As EthnicityRowChangeEventHandler
        Public Event EthnicityRowChanging As EthnicityRowChangeEventHandler
        Public Event EthnicityRowDeleted As EthnicityRowChangeEventHandler
        Public Event EthnicityRowDeleting As EthnicityRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Ethnicity"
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
        ''' Default indexer over Rows; an out-of-range index throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As EthnicityRow
            Get
                Return CType(Me.Rows(index), EthnicityRow)
            End Get
        End Property

        Public ReadOnly Property EthnicityGUIDColumn() As DataColumn
            Get
                Return Me.columnEthnicityGUID
            End Get
        End Property

        Public ReadOnly Property EthnicityColumn() As DataColumn
            Get
                Return Me.columnEthnicity
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As EthnicityDataTable = CType(MyBase.Clone, EthnicityDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from NewEthnicityRow on this table. Adding it enforces the primary
        ''' key, so a duplicate EthnicityGUID throws.
        ''' </summary>
        Public Overloads Sub AddEthnicityRow(ByVal row As EthnicityRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Find searches by the primary key set in InitClass and returns Nothing when no row has
        ''' that Guid.
        ''' </summary>
        Public Function FindByEthnicityGUID(ByVal ethnicityGUID As System.Guid) As EthnicityRow
            Return CType(Me.Rows.Find(New Object() {ethnicityGUID}), EthnicityRow)
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is an EthnicityRow with a fresh
        ''' Guid that is not yet in Rows until AddEthnicityRow is called.
        ''' </summary>
        Public Function NewEthnicityRow() As EthnicityRow
            Return CType(Me.NewRow, EthnicityRow)
        End Function

        Public Sub RemoveEthnicityRow(ByVal row As EthnicityRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' This override makes every row this table creates an EthnicityRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New EthnicityRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(EthnicityRow)
        End Function

        ''' <summary>
        ''' Re-binds the column fields by name after deserialization or cloning, where InitClass
        ''' does not run.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnEthnicityGUID = MyBase.Columns("EthnicityGUID")
            Me.columnEthnicity = MyBase.Columns("Ethnicity")
        End Sub

        Private Sub InitClass()
            Me.columnEthnicityGUID = New DataColumn("EthnicityGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnEthnicityGUID.AllowDBNull = False
            ' The column rejects nulls and defaults to Guid.Empty, but each EthnicityRow
            ' overwrites the default with a new Guid when it is built.
            Me.columnEthnicityGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnEthnicityGUID)
            Me.columnEthnicity = New DataColumn("Ethnicity", GetType(System.String), Nothing, MappingType.Element)
            ' A string longer than 50 characters is rejected when it is assigned to this column.
            Me.columnEthnicity.MaxLength = 50
            MyBase.Columns.Add(Me.columnEthnicity)
            ' Making the Guid the primary key enforces uniqueness and enables FindByEthnicityGUID.
            Me.PrimaryKey = New DataColumn() {Me.columnEthnicityGUID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, then the typed event is raised with the same row and
            ' action. The other three overrides follow the same pattern.
            MyBase.OnRowChanged(e)
            RaiseEvent EthnicityRowChanged(Me, New EthnicityRowChangeEvent(CType(e.Row, EthnicityRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent EthnicityRowChanging(Me, New EthnicityRowChangeEvent(CType(e.Row, EthnicityRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent EthnicityRowDeleted(Me, New EthnicityRowChangeEvent(CType(e.Row, EthnicityRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent EthnicityRowDeleting(Me, New EthnicityRowChangeEvent(CType(e.Row, EthnicityRow), e.Action))
        End Sub
    End Class

    Public Class EthnicityRow
        Inherits DataRow
        ''' <summary>
        ''' The owning table, cached so each property can reach its column references.
        ''' </summary>
        Private tableEthnicity As EthnicityDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableEthnicity = CType(Me.Table, EthnicityDataTable)
            ' Every row built by the table gets a new Guid, so callers need not assign a key
            ' before adding it.
            Me.EthnicityGUID = System.Guid.NewGuid()
        End Sub

        Public Property EthnicityGUID() As System.Guid
            Get
                Return CType(Me(Me.tableEthnicity.EthnicityGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableEthnicity.EthnicityGUIDColumn) = value
            End Set
        End Property

        Public Function IsEthnicityGUIDNull() As Boolean
            Return Me.IsNull(Me.tableEthnicity.EthnicityGUIDColumn)
        End Function

        Public Sub SetEthnicityGUIDNull()
            Me(Me.tableEthnicity.EthnicityGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property Ethnicity() As String
            Get
                ' A DBNull value fails the cast to String and is rethrown as
                ' StrongTypingException, so callers should check IsEthnicityNull first.
                Try
                    Return CType(Me(Me.tableEthnicity.EthnicityColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Ethnicity because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableEthnicity.EthnicityColumn) = value
            End Set
        End Property

        Public Function IsEthnicityNull() As Boolean
            Return Me.IsNull(Me.tableEthnicity.EthnicityColumn)
        End Function

        Public Sub SetEthnicityNull()
            Me(Me.tableEthnicity.EthnicityColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments that pass the typed row and the DataRowAction to handlers of the four table
    ''' events.
    ''' </summary>
    Public Class EthnicityRowChangeEvent
        Inherits EventArgs
        Private eventRow As EthnicityRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As EthnicityRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As EthnicityRow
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
