' Holds snippet records in memory as a strongly typed ADO.NET DataSet with one Snippets table,
' keyed by a GUID and carrying a description of at most 100 characters and an unbounded text
' column. SnippetsDataSet creates and owns the table and rebinds its cached field through InitVars
' after a clone or after a table or relation is removed. The table caches its three DataColumn
' objects, and every SnippetsRow property reads and writes through them. Rows are built only by
' the table's NewRowFromBuilder override, so the casts to SnippetsRow in the indexer, Find and the
' event overrides hold. Each standard row event is forwarded as a typed event carrying the row and
' its DataRowAction.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Snippets table, filled and saved by the SnippetsDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class SnippetsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table in Tables, returned by the Snippets property; it becomes
    ''' Nothing if that table is removed, because SchemaChanged reruns InitVars.
    ''' </summary>
    Private tableSnippets As SnippetsDataTable

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than assign the
    ''' property, which it could not do because the property has no setter.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Snippets() As SnippetsDataTable
        Get
            Return Me.tableSnippets
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema setup so the DataSet treats it as a single
    ''' initialization.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema only, so the returned DataSet has an empty Snippets table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As SnippetsDataSet = CType(MyBase.Clone, SnippetsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the table by name rather than by reference, so after a clone the field points at the
    ''' clone's own table. The If check lets the lookup return Nothing without failing, which
    ''' happens once the table has been removed.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableSnippets = CType(Me.Tables("Snippets"), SnippetsDataTable)
        If (Not (Me.tableSnippets) Is Nothing) Then
            Me.tableSnippets.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals rebind the field. Adding a new table named Snippets leaves the field on the
    ''' old object until a later removal or clone calls InitVars.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Must run before the handlers are attached in New, because the Tables.Add here would
    ''' otherwise fire SchemaChanged.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "SnippetsDataSet"
        Me.Namespace = "http://www.tempuri.org/Snippets"
        Me.tableSnippets = New SnippetsDataTable()
        Me.Tables.Add(Me.tableSnippets)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events that the table raises.
    ''' </summary>
    Public Delegate Sub SnippetsRowChangeEventHandler(ByVal sender As Object, ByVal e As SnippetsRowChangeEvent)

    ''' <summary>
    ''' Typed table: the indexer, enumerator, Find and the events expose rows as SnippetsRow instead
    ''' of DataRow.
    ''' </summary>
    <Serializable()> Public Class SnippetsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached so the row properties avoid a lookup by name on each access; InitVars refills
        ''' them after a clone.
        ''' </summary>
        Private columnSnippetGUID As DataColumn
        Private columnSnippetDescription As DataColumn
        Private columnSnippetText As DataColumn

        ''' <summary>
        ''' Each event fires after the matching DataTable event, because the overrides call the base
        ''' handler first.
        ''' </summary>
        Public Event SnippetsRowChanged As SnippetsRowChangeEventHandler
        Public Event SnippetsRowChanging As SnippetsRowChangeEventHandler
        Public Event SnippetsRowDeleted As SnippetsRowChangeEventHandler
        Public Event SnippetsRowDeleting As SnippetsRowChangeEventHandler

        ''' <summary>
        ''' The name is set before InitClass so the table carries its name while its columns are
        ''' built.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Snippets"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Throws for an index outside 0 to Count - 1, as the underlying Rows indexer does.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As SnippetsRow
            Get
                Return CType(Me.Rows(index), SnippetsRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows, so a For Each loop can declare its variable as SnippetsRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As SnippetsDataTable = CType(MyBase.Clone, SnippetsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base Clone calls this to make the copy, so the clone is a SnippetsDataTable and the
        ''' cast in Clone succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New SnippetsDataTable()
        End Function

        Public ReadOnly Property SnippetGUIDColumn() As DataColumn
            Get
                Return Me.columnSnippetGUID
            End Get
        End Property

        Public ReadOnly Property SnippetDescriptionColumn() As DataColumn
            Get
                Return Me.columnSnippetDescription
            End Get
        End Property

        Public ReadOnly Property SnippetTextColumn() As DataColumn
            Get
                Return Me.columnSnippetText
            End Get
        End Property

        ''' <summary>
        ''' The row should come from NewSnippetsRow on this table. A row that already belongs to a
        ''' table is rejected by Rows.Add.
        ''' </summary>
        Public Overloads Sub AddSnippetsRow(ByVal row As SnippetsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The key is not a parameter, because the SnippetsRow constructor has already given the
        ''' new row a fresh GUID.
        ''' </summary>
        Public Overloads Function AddSnippetsRow(ByVal snippetDescription As String, ByVal snippetText As String) As SnippetsRow
            Dim rowSnippetsRow As SnippetsRow = CType(Me.NewRow(), SnippetsRow)
            ' A description longer than the column's MaxLength of 100 is rejected when it is
            ' assigned here, before the row is added.
            rowSnippetsRow("SnippetDescription") = snippetDescription
            rowSnippetsRow("SnippetText") = snippetText
            Me.Rows.Add(rowSnippetsRow)
            Return rowSnippetsRow
        End Function

        ''' <summary>
        ''' The row is detached until it is passed to AddSnippetsRow, but it already holds a new
        ''' GUID.
        ''' </summary>
        Public Function NewSnippetsRow() As SnippetsRow
            Return CType(Me.NewRow(), SnippetsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row entirely instead of marking it Deleted, so a later adapter
        ''' update sees no change for it.
        ''' </summary>
        Public Sub RemoveSnippetsRow(ByVal row As SnippetsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Relies on the primary key set in InitClass and returns Nothing when no row has that
        ''' GUID.
        ''' </summary>
        Public Function FindBySnippetGUID(ByVal snippetGUID As System.Guid) As SnippetsRow
            Return CType(Me.Rows.Find(New Object() {snippetGUID}), SnippetsRow)
        End Function

        ''' <summary>
        ''' DataTable.NewRow and row loading both build rows here, which is why every row in the
        ''' table is a SnippetsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SnippetsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SnippetsRow)
        End Function

        ''' <summary>
        ''' The names must match those used in InitClass, or the cached fields become Nothing and
        ''' the row properties fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnSnippetGUID = MyBase.Columns("SnippetGUID")
            Me.columnSnippetDescription = MyBase.Columns("SnippetDescription")
            Me.columnSnippetText = MyBase.Columns("SnippetText")
        End Sub

        ''' <summary>
        ''' SnippetGUID is both Unique and the primary key, so adding a second row with the same
        ''' GUID throws a ConstraintException.
        ''' </summary>
        Private Sub InitClass()
            Me.columnSnippetGUID = New DataColumn("SnippetGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnSnippetGUID.AllowDBNull = False
            Me.columnSnippetGUID.Unique = True
            ' The SnippetsRow constructor overwrites this default, so a newly created row does not
            ' keep Guid.Empty.
            Me.columnSnippetGUID.DefaultValue = System.Guid.Empty
            Me.columnSnippetGUID.Caption = "Snippet GUID"
            Me.Columns.Add(Me.columnSnippetGUID)
            Me.columnSnippetDescription = New DataColumn("SnippetDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnSnippetDescription.Caption = "Snippet Description"
            Me.columnSnippetDescription.MaxLength = 100
            Me.Columns.Add(Me.columnSnippetDescription)
            Me.columnSnippetText = New DataColumn("SnippetText", GetType(System.String), Nothing, MappingType.Element)
            Me.columnSnippetText.Caption = "Snippet Text"
            Me.Columns.Add(Me.columnSnippetText)
            Me.PrimaryKey = New DataColumn() {Me.columnSnippetGUID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so the standard RowChanged subscribers see the change
        ''' before the typed subscribers do.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SnippetsRowChanged(Me, New SnippetsRowChangeEvent(CType(e.Row, SnippetsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is committed, so an exception thrown by a handler propagates
        ''' out of the edit that caused it.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SnippetsRowChanging(Me, New SnippetsRowChangeEvent(CType(e.Row, SnippetsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SnippetsRowDeleted(Me, New SnippetsRowChangeEvent(CType(e.Row, SnippetsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SnippetsRowDeleting(Me, New SnippetsRowChangeEvent(CType(e.Row, SnippetsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties read and write through the column objects cached on its table.
    ''' </summary>
    Public Class SnippetsRow
        Inherits DataRow
        ''' <summary>
        ''' Set once in the constructor, so each property reaches its column without casting
        ''' Me.Table again.
        ''' </summary>
        Private tableSnippets As SnippetsDataTable

        ''' <summary>
        ''' Friend because rows are created only by the table through NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableSnippets = CType(Me.Table, SnippetsDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.SnippetGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' The getter has no DBNull guard, because the column's AllowDBNull is False.
        ''' </summary>
        Public Property SnippetGUID() As System.Guid
            Get
                Return CType(Me(Me.tableSnippets.SnippetGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableSnippets.SnippetGUIDColumn) = value
            End Set
        End Property

        Public Function IsSnippetGUIDNull() As Boolean
            Return Me.IsNull(Me.tableSnippets.SnippetGUIDColumn)
        End Function

        ''' <summary>
        ''' Casting a DBNull value to String raises InvalidCastException, which is rethrown as
        ''' StrongTypingException, so callers should check IsSnippetDescriptionNull first.
        ''' </summary>
        Public Property SnippetDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableSnippets.SnippetDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SnippetDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSnippets.SnippetDescriptionColumn) = value
            End Set
        End Property

        Public Function IsSnippetDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSnippets.SnippetDescriptionColumn)
        End Function

        ''' <summary>
        ''' DBNull is the only way to empty the column, since its AllowDBNull keeps the default of
        ''' True.
        ''' </summary>
        Public Sub SetSnippetDescriptionNull()
            Me(Me.tableSnippets.SnippetDescriptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same DBNull rule as SnippetDescription, but it has no MaxLength, so text of
        ''' any length is accepted.
        ''' </summary>
        Public Property SnippetText() As String
            Get
                Try
                    Return CType(Me(Me.tableSnippets.SnippetTextColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SnippetText because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSnippets.SnippetTextColumn) = value
            End Set
        End Property

        Public Function IsSnippetTextNull() As Boolean
            Return Me.IsNull(Me.tableSnippets.SnippetTextColumn)
        End Function

        Public Sub SetSnippetTextNull()
            Me(Me.tableSnippets.SnippetTextColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Immutable pair of the affected row and its DataRowAction, created for each typed event.
    ''' </summary>
    Public Class SnippetsRowChangeEvent
        Inherits EventArgs
        Private eventRow As SnippetsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As SnippetsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SnippetsRow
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
