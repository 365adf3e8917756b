' Defines a typed, serializable DataSet holding one BenefitType table with two columns: a Guid
' primary key and a string of at most 100 characters. InitClass on the data set creates the table,
' and the table's InitClass builds the columns. InitVars refreshes the cached table and column
' fields by name after a clone, a deserialization or a table removal. The table turns base row
' notifications into typed events, and all helper types are nested in the data set class.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class BenefitTypeDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference. It is refreshed by InitVars and becomes Nothing if the "BenefitType"
    ''' table is removed from Tables.
    ''' </summary>
    Private tableBenefitType As BenefitTypeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property BenefitType() As BenefitTypeDataTable
        Get
            Return Me.tableBenefitType
        End Get
    End Property

    ''' <summary>
    ''' Builds the schema between BeginInit and EndInit, then subscribes SchemaChanged so that later
    ''' removals refresh the cached field.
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
    ''' The base is told not to build the schema. Binary data has already restored the tables, so
    ''' only the table field is rebound; otherwise InitClass builds the schema and
    ''' GetSerializationData fills it.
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
    ''' After the base copies the schema, InitVars re-reads the copy's table and columns by name so
    ''' its accessors use the copy's own objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As BenefitTypeDataSet = CType(MyBase.Clone, BenefitTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Suppresses designer persistence of Tables and Relations; the schema comes from InitClass
    ''' instead.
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
    ''' Finds the table by name; False refreshes only the table field, and a missing table leaves
    ''' the field Nothing and skips the column rebinding.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableBenefitType = CType(MyBase.Tables("BenefitType"), BenefitTypeDataTable)
        If (initTable = True) AndAlso (Not (Me.tableBenefitType) Is Nothing) Then
            Me.tableBenefitType.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to Remove. Example: after the table is removed, InitVars finds no "BenefitType"
    ''' table and the BenefitType property returns Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "BenefitTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/BenefitType"
        Me.tableBenefitType = New BenefitTypeDataTable()
        MyBase.Tables.Add(Me.tableBenefitType)
    End Sub
    ''' <summary>
    ''' Typed signature for the four row events of BenefitTypeDataTable.
    ''' </summary>
    Public Delegate Sub BenefitTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As BenefitTypeRowChangeEvent)

    <Serializable()> Public Class BenefitTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnBenefitTypeGUID As DataColumn
        Private columnBenefitType As DataColumn

        Public Event BenefitTypeRowChanged As BenefitTypeRowChangeEventHandler
        Public Event BenefitTypeRowChanging As BenefitTypeRowChangeEventHandler
        Public Event BenefitTypeRowDeleted As BenefitTypeRowChangeEventHandler
        Public Event BenefitTypeRowDeleting As BenefitTypeRowChangeEventHandler

        ''' <summary>
        ''' The table name must be set before InitClass; the data set's InitVars finds the table by
        ''' this name.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "BenefitType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns, so only the cached column fields are rebound.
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As BenefitTypeRow
            Get
                Return CType(Me.Rows(index), BenefitTypeRow)
            End Get
        End Property

        Public ReadOnly Property BenefitTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnBenefitTypeGUID
            End Get
        End Property

        Public ReadOnly Property BenefitTypeColumn() As DataColumn
            Get
                Return Me.columnBenefitType
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As BenefitTypeDataTable = CType(MyBase.Clone, BenefitTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' A row whose BenefitTypeGUID already exists in the table violates the primary key and is
        ''' rejected by Rows.Add.
        ''' </summary>
        Public Overloads Sub AddBenefitTypeRow(ByVal row As BenefitTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Primary-key lookup that returns Nothing when no row has that Guid.
        ''' </summary>
        Public Function FindByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As BenefitTypeRow
            Return CType(Me.Rows.Find(New Object() {benefitTypeGUID}), BenefitTypeRow)
        End Function

        ''' <summary>
        ''' Returns a detached row that already carries a new Guid; it must be passed to
        ''' AddBenefitTypeRow to join the table.
        ''' </summary>
        Public Function NewBenefitTypeRow() As BenefitTypeRow
            Return CType(Me.NewRow, BenefitTypeRow)
        End Function

        Public Sub RemoveBenefitTypeRow(ByVal row As BenefitTypeRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row the table builds passes through here, so each one gets the typed constructor
        ''' and its fresh key.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BenefitTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BenefitTypeRow)
        End Function

        ''' <summary>
        ''' The names must match those in InitClass; an absent column leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnBenefitTypeGUID = MyBase.Columns("BenefitTypeGUID")
            Me.columnBenefitType = MyBase.Columns("BenefitType")
        End Sub

        ''' <summary>
        ''' BenefitTypeGUID is the non-null primary key, and its Guid.Empty default is overwritten
        ''' by each row constructor. The BenefitType column has no default and a 100-character
        ''' MaxLength.
        ''' </summary>
        Private Sub InitClass()
            Me.columnBenefitTypeGUID = New DataColumn("BenefitTypeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnBenefitTypeGUID.AllowDBNull = False
            Me.columnBenefitTypeGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnBenefitTypeGUID)
            Me.columnBenefitType = New DataColumn("BenefitType", GetType(System.String), Nothing, MappingType.Element)
            Me.columnBenefitType.MaxLength = 100
            MyBase.Columns.Add(Me.columnBenefitType)
            Me.PrimaryKey = New DataColumn() {Me.columnBenefitTypeGUID}
        End Sub

        ''' <summary>
        ''' The base handler and untyped event run first; the typed event then carries the cast row
        ''' and the unchanged action. The other three overrides follow the same order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent BenefitTypeRowChanged(Me, New BenefitTypeRowChangeEvent(CType(e.Row, BenefitTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent BenefitTypeRowChanging(Me, New BenefitTypeRowChangeEvent(CType(e.Row, BenefitTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent BenefitTypeRowDeleted(Me, New BenefitTypeRowChangeEvent(CType(e.Row, BenefitTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent BenefitTypeRowDeleting(Me, New BenefitTypeRowChangeEvent(CType(e.Row, BenefitTypeRow), e.Action))
        End Sub
    End Class

    Public Class BenefitTypeRow
        Inherits DataRow
        Private tableBenefitType As BenefitTypeDataTable

        ''' <summary>
        ''' Caches the owning table for the accessors, then assigns a new Guid so a freshly built
        ''' row has a unique key.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableBenefitType = CType(Me.Table, BenefitTypeDataTable)
            Me.BenefitTypeGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' Unlike BenefitType, this accessor has no StrongTypingException wrapper; the column
        ''' disallows DBNull.
        ''' </summary>
        Public Property BenefitTypeGUID() As System.Guid
            Get
                Return CType(Me(Me.tableBenefitType.BenefitTypeGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableBenefitType.BenefitTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsBenefitTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableBenefitType.BenefitTypeGUIDColumn)
        End Function

        Public Sub SetBenefitTypeGUIDNull()
            Me(Me.tableBenefitType.BenefitTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A new row holds DBNull here because the column has no default, so reading it before
        ''' assignment throws StrongTypingException; check IsBenefitTypeNull first.
        ''' </summary>
        Public Property BenefitType() As String
            Get
                Try
                    Return CType(Me(Me.tableBenefitType.BenefitTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value BenefitType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableBenefitType.BenefitTypeColumn) = value
            End Set
        End Property

        Public Function IsBenefitTypeNull() As Boolean
            Return Me.IsNull(Me.tableBenefitType.BenefitTypeColumn)
        End Function

        Public Sub SetBenefitTypeNull()
            Me(Me.tableBenefitType.BenefitTypeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments holding the row and its DataRowAction, both set in the constructor.
    ''' </summary>
    Public Class BenefitTypeRowChangeEvent
        Inherits EventArgs
        Private eventRow As BenefitTypeRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As BenefitTypeRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As BenefitTypeRow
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
