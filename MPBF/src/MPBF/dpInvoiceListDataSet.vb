' Holds one table of general-ledger rows, each with a GUID column and an integer column, and gives
' typed access to the table, its columns and each row's values. The constructor builds the table
' and columns through the InitClass methods, then watches the Tables and Relations collections so
' that a removal re-reads the cached fields through InitVars. Clone re-reads the same fields so
' the copy's accessors point at its own objects. The table creates its rows through
' NewRowFromBuilder and re-raises the base row events as GeneralLedger-typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpInvoiceList data provider: the invoice numbers and GUIDs of the general
''' ledger. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpInvoiceListDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached for the GeneralLedger property. It is Nothing after the "GeneralLedger" table has
    ''' been removed from Tables.
    ''' </summary>
    Private tableGeneralLedger As GeneralLedgerDataTable

    Public Sub New()
        MyBase.New()
        ' Schema setup runs between BeginInit and EndInit, and the collection handlers are
        ' attached only after the table exists.
        Me.BeginInit()
        Me.InitClass()
        ' Both collections feed SchemaChanged, which refreshes only on removals.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property GeneralLedger() As GeneralLedgerDataTable
        Get
            Return Me.tableGeneralLedger
        End Get
    End Property

    ''' <summary>
    ''' The base clone carries the schema without the data. InitVars then rebinds the cached table
    ''' and column fields to the clone's own objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpInvoiceListDataSet = CType(MyBase.Clone, dpInvoiceListDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' A name lookup that finds no table sets the field to Nothing and skips the column
        ' refresh.
        Me.tableGeneralLedger = CType(MyBase.Tables("GeneralLedger"), GeneralLedgerDataTable)
        If (Not (Me.tableGeneralLedger) Is Nothing) Then
            Me.tableGeneralLedger.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only a removal can leave the cached table stale, so additions are ignored.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dpInvoiceListDataSet"
        Me.Namespace = "http://www.tempuri.org/dpInvoiceList"
        Me.tableGeneralLedger = New GeneralLedgerDataTable()
        MyBase.Tables.Add(Me.tableGeneralLedger)
    End Sub

    ''' <summary>
    ''' Handler signature shared by the table's four typed row events.
    ''' </summary>
    Public Delegate Sub GeneralLedgerRowChangeEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerRowChangeEvent)

    <Serializable()> Public Class GeneralLedgerDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached column references, refreshed by name in InitVars after a clone.
        ''' </summary>
        Private columnGLGUID As DataColumn
        Private columnGLID As DataColumn

        Public Event GeneralLedgerRowChanged As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowChanging As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowDeleted As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowDeleting As GeneralLedgerRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' Must equal the name the data set's InitVars looks up.
            Me.TableName = "GeneralLedger"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including rows marked Deleted but not yet accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As GeneralLedgerRow
            Get
                ' Throws for an index outside Rows. The cast holds because NewRowFromBuilder
                ' creates every row.
                Return CType(Me.Rows(index), GeneralLedgerRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields rows as Object, so each one needs a cast to GeneralLedgerRow.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As GeneralLedgerDataTable = CType(MyBase.Clone, GeneralLedgerDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Accepts only a row made by this table's NewGeneralLedgerRow, because Rows.Add rejects
        ''' rows owned by another table.
        ''' </summary>
        Public Sub AddGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            Me.Rows.Add(row)
        End Sub

        Public Function AddGeneralLedgerRow(ByVal gLGUID As System.Guid, ByVal gLID As Integer) As GeneralLedgerRow
            Dim rowGeneralLedgerRow As GeneralLedgerRow = CType(Me.NewRow, GeneralLedgerRow)
            ' Positional, in InitClass column order. For example, AddGeneralLedgerRow(g, 1042)
            ' sets GLGUID to g and GLID to 1042.
            rowGeneralLedgerRow.ItemArray = New Object() {gLGUID, gLID}
            Me.Rows.Add(rowGeneralLedgerRow)
            Return rowGeneralLedgerRow
        End Function

        Public Function NewGeneralLedgerRow() As GeneralLedgerRow
            Return CType(Me.NewRow, GeneralLedgerRow)
        End Function

        ''' <summary>
        ''' Used by NewRow and by fills, so every row here is a GeneralLedgerRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GeneralLedgerRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(GeneralLedgerRow)
        End Function

        Public Sub RemoveGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            ' Removes the row outright rather than marking it Deleted, so an adapter sees no
            ' pending delete.
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property GLGUIDColumn() As DataColumn
            Get
                Return Me.columnGLGUID
            End Get
        End Property

        Public ReadOnly Property GLIDColumn() As DataColumn
            Get
                Return Me.columnGLID
            End Get
        End Property

        Friend Sub InitVars()
            ' These names must match InitClass. A missing column leaves its field Nothing.
            Me.columnGLGUID = MyBase.Columns("GLGUID")
            Me.columnGLID = MyBase.Columns("GLID")
        End Sub

        Private Sub InitClass()
            ' Both columns allow DBNull by default, which the row getters report as
            ' StrongTypingException.
            Me.columnGLGUID = New DataColumn("GLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGLGUID)
            Me.columnGLID = New DataColumn("GLID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGLID)
        End Sub

        ''' <summary>
        ''' The base handlers fire first, then the typed event follows with the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent GeneralLedgerRowChanged(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent GeneralLedgerRowChanging(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent GeneralLedgerRowDeleted(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before the row is marked Deleted, while its values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent GeneralLedgerRowDeleting(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub
    End Class

    Public Class GeneralLedgerRow
        Inherits DataRow
        ''' <summary>
        ''' Set once in the constructor and used by every accessor to find its column.
        ''' </summary>
        Private tableGeneralLedger As GeneralLedgerDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableGeneralLedger = CType(Me.Table, GeneralLedgerDataTable)
        End Sub

        Public Property GLGUID() As System.Guid
            Get
                Try
                    ' A DBNull cell makes the cast throw InvalidCastException, which is rewrapped
                    ' as StrongTypingException. Call IsGLGUIDNull first to avoid it.
                    Return CType(Me(Me.tableGeneralLedger.GLGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Writes through the indexer, which raises the table's change events.
                Me(Me.tableGeneralLedger.GLGUIDColumn) = value
            End Set
        End Property

        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLGUIDColumn)
        End Function

        Public Sub SetGLGUIDNull()
            ' Stores DBNull.Value, which IsGLGUIDNull then reports as True.
            Me(Me.tableGeneralLedger.GLGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property GLID() As Integer
            Get
                Try
                    ' An empty GLID cell fails the Integer cast and is reported as
                    ' StrongTypingException.
                    Return CType(Me(Me.tableGeneralLedger.GLIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLIDColumn) = value
            End Set
        End Property

        Public Function IsGLIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLIDColumn)
        End Function

        Public Sub SetGLIDNull()
            ' After this call IsGLIDNull returns True and the GLID getter throws.
            Me(Me.tableGeneralLedger.GLIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Passes the typed row and the base event's DataRowAction to the typed handlers.
    ''' </summary>
    Public Class GeneralLedgerRowChangeEvent
        Inherits EventArgs
        Private eventRow As GeneralLedgerRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Row and action are fixed at construction and exposed read-only.
        ''' </summary>
        Public Sub New(ByVal row As GeneralLedgerRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GeneralLedgerRow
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
