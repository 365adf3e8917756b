' Defines a strongly typed ADO.NET DataSet holding one AddressType table, whose rows pair a Guid
' primary key with a text name of at most 50 characters. The DataSet owns the table and caches it
' in a field, the table caches its two DataColumn objects, and each row reads and writes its
' values through those cached columns. Those fields are rebound by name with InitVars whenever the
' schema is rebuilt by cloning, deserialization or table removal. Otherwise the typed accessors
' would point at stale objects. Row changes are re-raised as typed events carrying the row and its
' action.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class AddressTypeDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the owned table. InitClass sets it when the schema is built, and
    ''' InitVars sets it when the table is looked up by name; it is Nothing if no table named
    ''' AddressType exists.
    ''' </summary>
    Private tableAddressType As AddressTypeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property AddressType() As AddressTypeDataTable
        Get
            Return Me.tableAddressType
        End Get
    End Property

    ''' <summary>
    ''' Builds the schema between BeginInit and EndInit, then subscribes to table and relation
    ''' collection changes so the cached table field follows removals.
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
    ''' Deserialization constructor; the base call passes False so the schema is not built from the
    ''' stream automatically. For binary data the base has already restored the tables, so only the
    ''' table field is rebound, without re-reading columns. Otherwise InitClass creates the empty
    ''' table first and GetSerializationData then loads schema and rows into it.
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
    ''' Called by the framework when the schema of a derived DataSet must be rebuilt; repeats the
    ''' constructor's schema setup but adds no event subscriptions.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base copy creates the structure; InitVars then rebinds the cached table and column
    ''' fields by name to the clone's own objects so they do not refer to the source's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As AddressTypeDataSet = CType(MyBase.Clone, AddressTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations keeps designers from persisting the
    ''' Tables and Relations collections, which InitClass recreates anyway.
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
    ''' Looks the table up by name, and CType of a missing table yields Nothing. Column fields are
    ''' refreshed only when initTable is True and the table exists, so a removed table leaves the
    ''' field Nothing without raising an exception.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAddressType = CType(MyBase.Tables("AddressType"), AddressTypeDataTable)
        If (initTable = True) AndAlso (Not (Me.tableAddressType) Is Nothing) Then
            Me.tableAddressType.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals trigger a rebind; additions leave the cached fields as they are.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Also sets the DataSet name and XML namespace used when the data is written to or read from
    ''' XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "AddressTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/AddressType"
        Me.tableAddressType = New AddressTypeDataTable()
        MyBase.Tables.Add(Me.tableAddressType)
    End Sub
    Public Delegate Sub AddressTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As AddressTypeRowChangeEvent)

    ''' <summary>
    ''' Typed table; enumerating it yields the underlying rows, which are AddressTypeRow instances
    ''' because NewRowFromBuilder creates them.
    ''' </summary>
    <Serializable()> Public Class AddressTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnAddressTypeGUID As DataColumn
        Private columnAddressType As DataColumn

        Public Event AddressTypeRowChanged As AddressTypeRowChangeEventHandler
        Public Event AddressTypeRowChanging As AddressTypeRowChangeEventHandler
        Public Event AddressTypeRowDeleted As AddressTypeRowChangeEventHandler
        Public Event AddressTypeRowDeleting As AddressTypeRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "AddressType"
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
        ''' The index must lie in 0 to Count - 1, as for the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AddressTypeRow
            Get
                Return CType(Me.Rows(index), AddressTypeRow)
            End Get
        End Property

        Public ReadOnly Property AddressTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnAddressTypeGUID
            End Get
        End Property

        Public ReadOnly Property AddressTypeColumn() As DataColumn
            Get
                Return Me.columnAddressType
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As AddressTypeDataTable = CType(MyBase.Clone, AddressTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddAddressTypeRow(ByVal row As AddressTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches by the primary key set in InitClass and returns Nothing when no row has the
        ''' given Guid.
        ''' </summary>
        Public Function FindByAddressTypeGUID(ByVal addressTypeGUID As System.Guid) As AddressTypeRow
            Return CType(Me.Rows.Find(New Object() {addressTypeGUID}), AddressTypeRow)
        End Function

        ''' <summary>
        ''' Goes through NewRow, which calls NewRowFromBuilder, so the row arrives typed and with a
        ''' generated Guid; it stays detached until passed to AddAddressTypeRow.
        ''' </summary>
        Public Function NewAddressTypeRow() As AddressTypeRow
            Return CType(Me.NewRow, AddressTypeRow)
        End Function

        Public Sub RemoveAddressTypeRow(ByVal row As AddressTypeRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AddressTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AddressTypeRow)
        End Function

        ''' <summary>
        ''' Rebinds column fields by name after cloning or deserialization; an absent column leaves
        ''' its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAddressTypeGUID = MyBase.Columns("AddressTypeGUID")
            Me.columnAddressType = MyBase.Columns("AddressType")
        End Sub

        ''' <summary>
        ''' The Guid key rejects DBNull and defaults to Guid.Empty, while the name column allows
        ''' DBNull and caps values at 50 characters. Because the Guid is the primary key, adding a
        ''' row whose Guid is already present throws.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAddressTypeGUID = New DataColumn("AddressTypeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAddressTypeGUID.AllowDBNull = False
            Me.columnAddressTypeGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAddressTypeGUID)
            Me.columnAddressType = New DataColumn("AddressType", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAddressType.MaxLength = 50
            MyBase.Columns.Add(Me.columnAddressType)
            Me.PrimaryKey = New DataColumn() {Me.columnAddressTypeGUID}
        End Sub

        ''' <summary>
        ''' Each of these four overrides runs the base logic first, so the untyped event fires
        ''' before the typed one, which wraps the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AddressTypeRowChanged(Me, New AddressTypeRowChangeEvent(CType(e.Row, AddressTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AddressTypeRowChanging(Me, New AddressTypeRowChangeEvent(CType(e.Row, AddressTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AddressTypeRowDeleted(Me, New AddressTypeRowChangeEvent(CType(e.Row, AddressTypeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AddressTypeRowDeleting(Me, New AddressTypeRowChangeEvent(CType(e.Row, AddressTypeRow), e.Action))
        End Sub
    End Class

    Public Class AddressTypeRow
        Inherits DataRow
        Private tableAddressType As AddressTypeDataTable

        ''' <summary>
        ''' Assigns a fresh Guid over the Guid.Empty default, so rows created through the table
        ''' start with distinct keys.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAddressType = CType(Me.Table, AddressTypeDataTable)
            Me.AddressTypeGUID = System.Guid.NewGuid()
        End Sub

        Public Property AddressTypeGUID() As System.Guid
            Get
                ' No DBNull guard here, since the column disallows DBNull.
                Return CType(Me(Me.tableAddressType.AddressTypeGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddressType.AddressTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddressType.AddressTypeGUIDColumn)
        End Function

        Public Sub SetAddressTypeGUIDNull()
            Me(Me.tableAddressType.AddressTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressType() As String
            Get
                ' A DBNull value fails the cast with InvalidCastException, which is rewrapped as
                ' StrongTypingException; calling IsAddressTypeNull first avoids it.
                Try
                    Return CType(Me(Me.tableAddressType.AddressTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddressType.AddressTypeColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeNull() As Boolean
            Return Me.IsNull(Me.tableAddressType.AddressTypeColumn)
        End Function

        Public Sub SetAddressTypeNull()
            Me(Me.tableAddressType.AddressTypeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data passed to the four typed row events; Row and Action are fixed at construction.
    ''' </summary>
    Public Class AddressTypeRowChangeEvent
        Inherits EventArgs
        Private eventRow As AddressTypeRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As AddressTypeRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AddressTypeRow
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
