' Provides a strongly typed ADO.NET DataSet with one table, ClientEntryType, keyed by a non-null
' Int32 ID and carrying one nullable string of at most 50 characters. The DataSet, its nested
' table, row and event-args classes share state through cached references: the DataSet caches its
' table, the table caches its two columns, and each row caches its table. InitClass fills those
' caches when the schema is built fresh, and the InitVars methods refill them when the schema
' arrives another way, such as deserialization, Clone or removal from the Tables or Relations
' collections. Row changes raised by the base DataTable are re-raised as typed events carrying the
' row and its DataRowAction.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class ClientEntryTypeDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the single table; every typed access goes through it, so it must be
    ''' re-pointed whenever the Tables collection is rebuilt or altered.
    ''' </summary>
    Private tableClientEntryType As ClientEntryTypeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ClientEntryType() As ClientEntryTypeDataTable
        Get
            Return Me.tableClientEntryType
        End Get
    End Property

    ''' <summary>
    ''' BeginInit/EndInit bracket the schema build so the base class treats it as one
    ''' initialization; the handlers are attached only after InitClass has added the table, so that
    ''' first add does not run SchemaChanged.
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
    ''' Passing False tells the base constructor not to rebuild the schema itself. For a binary
    ''' payload the tables already exist, so only the cached table reference is re-read; otherwise
    ''' the schema is built by InitClass and GetSerializationData then loads the serialized content
    ''' into it.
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
    ''' Rebuilds the typed schema the same way the public constructor does, but attaches no
    ''' SchemaChanged handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema into a new instance of this type, but its cached table
    ''' field still needs binding to its own copied table, which InitVars does.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As ClientEntryTypeDataSet = CType(MyBase.Clone, ClientEntryTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations keeps designer serialization from
    ''' writing the raw collections; the typed ClientEntryType property is marked for content
    ''' serialization instead.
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
    ''' Looks the table up by name, so the field becomes Nothing if no table called ClientEntryType
    ''' is present; the guard then skips column re-binding rather than failing.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableClientEntryType = CType(MyBase.Tables("ClientEntryType"), ClientEntryTypeDataTable)
        If (initTable = True) AndAlso (Not (Me.tableClientEntryType) Is Nothing) Then
            Me.tableClientEntryType.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals refresh the caches; adding a table or relation leaves the cached references
    ''' untouched.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "ClientEntryTypeDataSet"
        ' Sets the XML namespace used when this DataSet is written as XML or as an XML schema.
        Me.Namespace = "http://www.tempuri.org/ClientEntryType"
        Me.tableClientEntryType = New ClientEntryTypeDataTable()
        MyBase.Tables.Add(Me.tableClientEntryType)
    End Sub
    Public Delegate Sub ClientEntryTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientEntryTypeRowChangeEvent)

    ''' <summary>
    ''' Typed table whose enumerator and default indexer expose rows from the underlying Rows
    ''' collection; the Item indexer casts each row to ClientEntryTypeRow.
    ''' </summary>
    <Serializable()> Public Class ClientEntryTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnClientEntryTypeID As DataColumn
        Private columnClientEntryType As DataColumn

        Public Event ClientEntryTypeRowChanged As ClientEntryTypeRowChangeEventHandler
        Public Event ClientEntryTypeRowChanging As ClientEntryTypeRowChangeEventHandler
        Public Event ClientEntryTypeRowDeleted As ClientEntryTypeRowChangeEventHandler
        Public Event ClientEntryTypeRowDeleting As ClientEntryTypeRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "ClientEntryType"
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientEntryTypeRow
            Get
                Return CType(Me.Rows(index), ClientEntryTypeRow)
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeIDColumn() As DataColumn
            Get
                Return Me.columnClientEntryTypeID
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeColumn() As DataColumn
            Get
                Return Me.columnClientEntryType
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As ClientEntryTypeDataTable = CType(MyBase.Clone, ClientEntryTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddClientEntryTypeRow(ByVal row As ClientEntryTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches on the primary key set in InitClass; returns Nothing when no row has that ID,
        ''' for example FindByClientEntryTypeID(7) on a table holding only IDs 1 and 2.
        ''' </summary>
        Public Function FindByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As ClientEntryTypeRow
            Return CType(Me.Rows.Find(New Object() {clientEntryTypeID}), ClientEntryTypeRow)
        End Function

        ''' <summary>
        ''' The row is created through NewRowFromBuilder, so it is typed, but it stays detached
        ''' until AddClientEntryTypeRow is called.
        ''' </summary>
        Public Function NewClientEntryTypeRow() As ClientEntryTypeRow
            Return CType(Me.NewRow, ClientEntryTypeRow)
        End Function

        Public Sub RemoveClientEntryTypeRow(ByVal row As ClientEntryTypeRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientEntryTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientEntryTypeRow)
        End Function

        Friend Sub InitVars()
            Me.columnClientEntryTypeID = MyBase.Columns("ClientEntryTypeID")
            Me.columnClientEntryType = MyBase.Columns("ClientEntryType")
        End Sub

        Private Sub InitClass()
            Me.columnClientEntryTypeID = New DataColumn("ClientEntryTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnClientEntryTypeID.AllowDBNull = False
            MyBase.Columns.Add(Me.columnClientEntryTypeID)
            Me.columnClientEntryType = New DataColumn("ClientEntryType", GetType(System.String), Nothing, MappingType.Element)
            ' Assigning a string longer than 50 characters to this column raises an
            ' ArgumentException from the column.
            Me.columnClientEntryType.MaxLength = 50
            MyBase.Columns.Add(Me.columnClientEntryType)
            ' Making the ID the primary key enforces uniqueness, so adding a second row with ID 3
            ' throws a ConstraintException, and it is what Rows.Find in FindByClientEntryTypeID
            ' searches.
            Me.PrimaryKey = New DataColumn() {Me.columnClientEntryTypeID}
        End Sub

        ''' <summary>
        ''' The base handler runs first so untyped RowChanged subscribers are notified before the
        ''' typed event; the same order holds in the three overrides below.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientEntryTypeRowChanged(Me, New ClientEntryTypeRowChangeEvent(CType(e.Row, ClientEntryTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientEntryTypeRowChanging(Me, New ClientEntryTypeRowChangeEvent(CType(e.Row, ClientEntryTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientEntryTypeRowDeleted(Me, New ClientEntryTypeRowChangeEvent(CType(e.Row, ClientEntryTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientEntryTypeRowDeleting(Me, New ClientEntryTypeRowChangeEvent(CType(e.Row, ClientEntryTypeRow), e.Action))
        End Sub
    End Class

    Public Class ClientEntryTypeRow
        Inherits DataRow
        Private tableClientEntryType As ClientEntryTypeDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientEntryType = CType(Me.Table, ClientEntryTypeDataTable)
        End Sub

        ''' <summary>
        ''' The getter has no Try block, so a DBNull value surfaces as a plain InvalidCastException
        ''' rather than a StrongTypingException.
        ''' </summary>
        Public Property ClientEntryTypeID() As Integer
            Get
                Return CType(Me(Me.tableClientEntryType.ClientEntryTypeIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClientEntryType.ClientEntryTypeIDColumn) = value
            End Set
        End Property

        Public Function IsClientEntryTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableClientEntryType.ClientEntryTypeIDColumn)
        End Function

        Public Sub SetClientEntryTypeIDNull()
            Me(Me.tableClientEntryType.ClientEntryTypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A new row has DBNull here because the column has no default; reading it before
        ''' assignment throws StrongTypingException, so call IsClientEntryTypeNull first.
        ''' </summary>
        Public Property ClientEntryType() As String
            Get
                Try
                    Return CType(Me(Me.tableClientEntryType.ClientEntryTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientEntryType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientEntryType.ClientEntryTypeColumn) = value
            End Set
        End Property

        Public Function IsClientEntryTypeNull() As Boolean
            Return Me.IsNull(Me.tableClientEntryType.ClientEntryTypeColumn)
        End Function

        Public Sub SetClientEntryTypeNull()
            Me(Me.tableClientEntryType.ClientEntryTypeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the row and its DataRowAction to typed event handlers; both values are fixed at
    ''' construction.
    ''' </summary>
    Public Class ClientEntryTypeRowChangeEvent
        Inherits EventArgs
        Private eventRow As ClientEntryTypeRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ClientEntryTypeRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientEntryTypeRow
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
