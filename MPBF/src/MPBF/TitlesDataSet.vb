' Typed ADO.NET DataSet holding one Titles table of Guid-keyed titles, with nested typed table,
' row and event-argument classes. The table builds its two columns and the TitleGUID primary key
' in its constructor. Each TitlesRow reads and writes through the column fields its table caches.
' InitVars refreshes those fields, and the DataSet's table field, after cloning or after a schema
' removal. Every row the table constructs is given a freshly generated TitleGUID.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Titles table, filled and saved by the TitlesDataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class TitlesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference returned by Titles; it becomes Nothing if the Titles table is removed
    ''' and InitVars runs.
    ''' </summary>
    Private tableTitles As TitlesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Titles() As TitlesDataTable
        Get
            Return Me.tableTitles
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As TitlesDataSet = CType(MyBase.Clone, TitlesDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableTitles = CType(Me.Tables("Titles"), TitlesDataTable)
        ' With no table named Titles present, the column refresh is skipped and the Titles
        ' property returns Nothing.
        If (Not (Me.tableTitles) Is Nothing) Then
            Me.tableTitles.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions are ignored; only a removal from Tables or Relations makes the cached table be
        ' looked up again.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' Names the DataSet and its XML namespace, then creates and registers the single table,
        ' whose columns already exist at this point.
        Me.DataSetName = "TitlesDataSet"
        Me.Namespace = "http://www.tempuri.org/Titles"
        Me.tableTitles = New TitlesDataTable()
        Me.Tables.Add(Me.tableTitles)
    End Sub

    ''' <summary>
    ''' Handler signature for the four typed Titles row events: the sender is the table, and the
    ''' argument holds the row and action.
    ''' </summary>
    Public Delegate Sub TitlesRowChangeEventHandler(ByVal sender As Object, ByVal e As TitlesRowChangeEvent)

    <Serializable()> Public Class TitlesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Set in InitClass and re-read by name in InitVars; every TitlesRow accessor goes through
        ''' them.
        ''' </summary>
        Private columnTitleGUID As DataColumn
        Private columnTitle As DataColumn

        ''' <summary>
        ''' Raised by the OnRow overrides below, each after the matching base DataTable event.
        ''' </summary>
        Public Event TitlesRowChanged As TitlesRowChangeEventHandler
        Public Event TitlesRowChanging As TitlesRowChangeEventHandler
        Public Event TitlesRowDeleted As TitlesRowChangeEventHandler
        Public Event TitlesRowDeleting As TitlesRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Titles"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted but not yet accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As TitlesRow
            Get
                ' An index outside 0 to Count - 1 throws from Rows.
                Return CType(Me.Rows(index), TitlesRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As TitlesDataTable = CType(MyBase.Clone, TitlesDataTable)
            ' The base Clone copies the schema but no rows; the copy's column fields are then
            ' looked up again by name.
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Makes the base Clone produce a TitlesDataTable, so the cast in Clone succeeds.
            Return New TitlesDataTable()
        End Function

        Public ReadOnly Property TitleGUIDColumn() As DataColumn
            Get
                Return Me.columnTitleGUID
            End Get
        End Property

        Public ReadOnly Property TitleColumn() As DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property

        Public Overloads Sub AddTitlesRow(ByVal row As TitlesRow)
            ' Adding a row whose TitleGUID is already in the table throws a ConstraintException
            ' from the unique key.
            Me.Rows.Add(row)
        End Sub

        Public Function NewTitlesRow() As TitlesRow
            ' The new row already holds a new Guid from the TitlesRow constructor, so it can be
            ' added at once; Title stays DBNull until set.
            Return CType(Me.NewRow(), TitlesRow)
        End Function

        Public Sub RemoveTitlesRow(ByVal row As TitlesRow)
            ' Removes the row without leaving it in the Deleted state, so no deletion remains
            ' pending.
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByTitleGUID(ByVal titleGUID As System.Guid) As TitlesRow
            ' Searches through the primary key set in InitClass; returns Nothing when no row holds
            ' that Guid.
            Return CType(Me.Rows.Find(New Object() {titleGUID}), TitlesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Each row built here generates a Guid in its constructor, so materializing many rows
            ' costs one NewGuid call per row.
            Return New TitlesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Reports the row type so row arrays allocated by the base class are typed TitlesRow.
            Return GetType(TitlesRow)
        End Function

        Friend Sub InitVars()
            ' Names must match those in InitClass, or the field becomes Nothing and the matching
            ' TitlesRow property fails.
            Me.columnTitleGUID = MyBase.Columns("TitleGUID")
            Me.columnTitle = MyBase.Columns("Title")
        End Sub

        Private Sub InitClass()
            ' TitleGUID is required and unique, and becomes the primary key at the end of this
            ' method.
            Me.columnTitleGUID = New DataColumn("TitleGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnTitleGUID.AllowDBNull = False
            Me.columnTitleGUID.Unique = True
            ' For rows built through TitlesRow this default is overwritten by the Guid the
            ' constructor assigns.
            Me.columnTitleGUID.DefaultValue = System.Guid.Empty
            Me.columnTitleGUID.Caption = "Title GUID"
            Me.Columns.Add(Me.columnTitleGUID)
            Me.columnTitle = New DataColumn("Title", GetType(System.String), Nothing, MappingType.Element)
            ' A Title longer than 50 characters is refused on assignment. The column is nullable
            ' and has no caption set, so its caption falls back to the column name.
            Me.columnTitle.MaxLength = 50
            Me.Columns.Add(Me.columnTitle)
            ' The primary key is what Rows.Find and FindByTitleGUID rely on.
            Me.PrimaryKey = New DataColumn() {Me.columnTitleGUID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Base RowChanged handlers run before the typed TitlesRowChanged event.
            MyBase.OnRowChanged(e)
            RaiseEvent TitlesRowChanged(Me, New TitlesRowChangeEvent(CType(e.Row, TitlesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' An exception thrown by a handler of either changing event stops the pending change.
            RaiseEvent TitlesRowChanging(Me, New TitlesRowChangeEvent(CType(e.Row, TitlesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' When Deleted fires, the row's current values can no longer be read.
            RaiseEvent TitlesRowDeleted(Me, New TitlesRowChangeEvent(CType(e.Row, TitlesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TitlesRowDeleting(Me, New TitlesRowChangeEvent(CType(e.Row, TitlesRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row. Its constructor gives it a new Guid key, and the nullable Title is wrapped with a
    ''' throwing getter, an IsTitleNull test and a SetTitleNull writer.
    ''' </summary>
    Public Class TitlesRow
        Inherits DataRow
        Private tableTitles As TitlesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The table reference must be cached before the Guid assignment below, because the
            ' TitleGUID property reads its column through it.
            Me.tableTitles = CType(Me.Table, TitlesDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.TitleGUID = System.Guid.NewGuid()
        End Sub

        Public Property TitleGUID() As System.Guid
            Get
                ' No StrongTypingException wrapper: the column disallows DBNull, and each
                ' constructed row receives a Guid.
                Return CType(Me(Me.tableTitles.TitleGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                ' On an attached row, assigning a Guid already held by another row is rejected by
                ' the unique constraint.
                Me(Me.tableTitles.TitleGUIDColumn) = value
            End Set
        End Property

        Public Function IsTitleGUIDNull() As Boolean
            Return Me.IsNull(Me.tableTitles.TitleGUIDColumn)
        End Function

        Public Property Title() As String
            Get
                Try
                    ' A DBNull Title makes the cast fail, and the failure is rethrown as
                    ' StrongTypingException with the original as the inner exception; check
                    ' IsTitleNull first.
                    Return CType(Me(Me.tableTitles.TitleColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Title because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Values longer than 50 characters are refused by the column's MaxLength.
                Me(Me.tableTitles.TitleColumn) = value
            End Set
        End Property

        Public Function IsTitleNull() As Boolean
            ' True for a new row until Title is assigned, and again after SetTitleNull.
            Return Me.IsNull(Me.tableTitles.TitleColumn)
        End Function

        Public Sub SetTitleNull()
            ' System.Convert.DBNull is DBNull.Value, so after this the getter throws until a value
            ' is assigned again.
            Me(Me.tableTitles.TitleColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the row and action of a Titles change; both are fixed at construction.
    ''' </summary>
    Public Class TitlesRowChangeEvent
        Inherits EventArgs
        Private eventRow As TitlesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As TitlesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TitlesRow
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
