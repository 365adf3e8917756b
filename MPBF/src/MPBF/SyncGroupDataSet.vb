' Defines a typed DataSet with a single SyncGroup table, which has an Int32 key column and an
' optional text column of up to 50 characters. The constructor builds the table. Each layer keeps
' a direct reference to the layer below it: the DataSet to its table, the table to its columns,
' and each row to its table. InitVars rebuilds these references after cloning or after a table is
' removed. Rows are created through the table's NewRowFromBuilder override, so they arrive as
' SyncGroupRow, whose typed properties read values through the cached column fields. The table
' re-raises each row change and deletion as a typed event that carries a SyncGroupRowChangeEvent.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the SyncGroup table, filled and saved by the SyncGroupDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class SyncGroupDataSet
    Inherits DataSet
    ''' <summary>
    ''' Set by InitClass and refreshed by InitVars. It becomes Nothing once the SyncGroup table has
    ''' been removed from Tables.
    ''' </summary>
    Private tableSyncGroup As SyncGroupDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SyncGroup() As SyncGroupDataTable
        Get
            Return Me.tableSyncGroup
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit wrap the schema setup so the DataSet treats table creation as one
        ' initialization.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Base Clone copies schema only, with no rows, and creates an instance of the same runtime
    ''' type, which is why the CType below succeeds.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As SyncGroupDataSet = CType(MyBase.Clone, SyncGroupDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name instead of trusting the field. After a removal the field becomes
    ''' Nothing and the guard skips the column refresh; when the table is present, its column fields
    ''' are re-read as well.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableSyncGroup = CType(Me.Tables("SyncGroup"), SyncGroupDataTable)
        If (Not (Me.tableSyncGroup) Is Nothing) Then
            Me.tableSyncGroup.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals refresh the cached fields; added tables or relations leave the SyncGroup
    ''' property pointing at the existing table.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "SyncGroupDataSet"
        Me.Namespace = "http://www.tempuri.org/SyncGroup"
        Me.tableSyncGroup = New SyncGroupDataTable()
        Me.Tables.Add(Me.tableSyncGroup)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events of SyncGroupDataTable.
    ''' </summary>
    Public Delegate Sub SyncGroupRowChangeEventHandler(ByVal sender As Object, ByVal e As SyncGroupRowChangeEvent)

    <Serializable()> Public Class SyncGroupDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references cached by InitClass and InitVars. SyncGroupRow reads every value
        ''' through them, so they must point at the columns actually in Columns.
        ''' </summary>
        Private columnSyncGroupID As DataColumn
        Private columnSyncGroup As DataColumn

        Public Event SyncGroupRowChanged As SyncGroupRowChangeEventHandler
        Public Event SyncGroupRowChanging As SyncGroupRowChangeEventHandler
        Public Event SyncGroupRowDeleted As SyncGroupRowChangeEventHandler
        Public Event SyncGroupRowDeleting As SyncGroupRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before InitClass so that the DataSet's InitVars can later find this
        ''' table under "SyncGroup".
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "SyncGroup"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted, which stay until
        ''' AcceptChanges.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positional access. An index outside 0 to Count - 1 throws from the Rows collection, and
        ''' a deleted row is returned but its values cannot be read through the typed properties.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As SyncGroupRow
            Get
                Return CType(Me.Rows(index), SyncGroupRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the untyped Rows collection, so each item arrives as DataRow and must be cast
        ''' to SyncGroupRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As SyncGroupDataTable = CType(MyBase.Clone, SyncGroupDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' DataTable.Clone and Copy call this to create the new table, which is what lets Clone
        ''' cast its result to SyncGroupDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New SyncGroupDataTable()
        End Function

        Public ReadOnly Property SyncGroupIDColumn() As DataColumn
            Get
                Return Me.columnSyncGroupID
            End Get
        End Property

        Public ReadOnly Property SyncGroupColumn() As DataColumn
            Get
                Return Me.columnSyncGroup
            End Get
        End Property

        ''' <summary>
        ''' A duplicate SyncGroupID makes Rows.Add throw, because the column is unique and the
        ''' primary key. A row from NewSyncGroupRow already carries a fresh generated ID.
        ''' </summary>
        Public Overloads Sub AddSyncGroupRow(ByVal row As SyncGroupRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row stays detached until it is passed to AddSyncGroupRow. Its ID is drawn from
        ''' the auto-increment sequence when the row is created.
        ''' </summary>
        Public Function NewSyncGroupRow() As SyncGroupRow
            Return CType(Me.NewRow(), SyncGroupRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted, so a later adapter
        ''' update sends no delete for it. Calling the row's Delete keeps the removal as a pending
        ''' change.
        ''' </summary>
        Public Sub RemoveSyncGroupRow(ByVal row As SyncGroupRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Searches on the primary key and returns Nothing when no row has the ID. For example,
        ''' FindBySyncGroupID(-1) returns the first row made by NewSyncGroupRow for as long as it
        ''' keeps that generated ID.
        ''' </summary>
        Public Function FindBySyncGroupID(ByVal syncGroupID As Integer) As SyncGroupRow
            Return CType(Me.Rows.Find(New Object() {syncGroupID}), SyncGroupRow)
        End Function

        ''' <summary>
        ''' NewRow calls this, so every row the table builds is a SyncGroupRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SyncGroupRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class which type to use when it allocates typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SyncGroupRow)
        End Function

        ''' <summary>
        ''' Re-reads the column references by name. A missing column leaves its field Nothing, and
        ''' typed access to that column then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnSyncGroupID = MyBase.Columns("SyncGroupID")
            Me.columnSyncGroup = MyBase.Columns("SyncGroup")
        End Sub

        Private Sub InitClass()
            ' Int32, required and unique; the primary key set at the end makes it the lookup
            ' column for FindBySyncGroupID.
            Me.columnSyncGroupID = New DataColumn("SyncGroupID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnSyncGroupID.AllowDBNull = False
            Me.columnSyncGroupID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnSyncGroupID.AutoIncrement = True
            ' A seed of -1 and a step of -1 number new rows -1, -2, -3 in creation order, keeping
            ' them apart from any positive keys already loaded.
            Me.columnSyncGroupID.AutoIncrementSeed = -1
            Me.columnSyncGroupID.AutoIncrementStep = -1
            Me.columnSyncGroupID.Caption = "Sync Group ID"
            Me.Columns.Add(Me.columnSyncGroupID)
            ' Nullable text. New rows start as DBNull, and storing a value longer than 50
            ' characters throws.
            Me.columnSyncGroup = New DataColumn("SyncGroup", GetType(System.String), Nothing, MappingType.Element)
            Me.columnSyncGroup.Caption = "Sync Group"
            Me.columnSyncGroup.MaxLength = 50
            Me.Columns.Add(Me.columnSyncGroup)
            Me.PrimaryKey = New DataColumn() {Me.columnSyncGroupID}
        End Sub

        ''' <summary>
        ''' The base call comes first, so handlers of the untyped RowChanged event run before
        ''' SyncGroupRowChanged. The cast holds because NewRowFromBuilder only builds SyncGroupRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SyncGroupRowChanged(Me, New SyncGroupRowChangeEvent(CType(e.Row, SyncGroupRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is committed. An exception from a handler propagates out of the
        ''' edit, and the change is not applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SyncGroupRowChanging(Me, New SyncGroupRowChangeEvent(CType(e.Row, SyncGroupRow), e.Action))
        End Sub

        ''' <summary>
        ''' By now the row is Deleted, so handlers that read its values through the typed properties
        ''' get a DeletedRowInaccessibleException.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SyncGroupRowDeleted(Me, New SyncGroupRowChangeEvent(CType(e.Row, SyncGroupRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires while the row still holds its current values, so handlers can read them before the
        ''' deletion takes effect.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SyncGroupRowDeleting(Me, New SyncGroupRowChangeEvent(CType(e.Row, SyncGroupRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view over one data row. Each property indexes the row by a column object cached in the
    ''' owning table.
    ''' </summary>
    Public Class SyncGroupRow
        Inherits DataRow
        Private tableSyncGroup As SyncGroupDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table once; the typed accessors rely on that table's column fields
            ' being current.
            Me.tableSyncGroup = CType(Me.Table, SyncGroupDataTable)
        End Sub

        Public Property SyncGroupID() As Integer
            Get
                ' No Try block here, because the column disallows DBNull for rows in the table.
                Return CType(Me(Me.tableSyncGroup.SyncGroupIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                ' A new key must stay unique within the table, or the assignment throws.
                Me(Me.tableSyncGroup.SyncGroupIDColumn) = value
            End Set
        End Property

        Public Function IsSyncGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableSyncGroup.SyncGroupIDColumn)
        End Function

        Public Property SyncGroup() As String
            Get
                ' CType of DBNull to String raises InvalidCastException, which is rethrown as
                ' StrongTypingException. Calling IsSyncGroupNull first avoids this.
                Try
                    Return CType(Me(Me.tableSyncGroup.SyncGroupColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SyncGroup because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSyncGroup.SyncGroupColumn) = value
            End Set
        End Property

        Public Function IsSyncGroupNull() As Boolean
            Return Me.IsNull(Me.tableSyncGroup.SyncGroupColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull; afterwards IsSyncGroupNull returns True and the SyncGroup getter throws.
        ''' </summary>
        Public Sub SetSyncGroupNull()
            Me(Me.tableSyncGroup.SyncGroupColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Argument for the typed row events. It holds the affected row and the DataRowAction copied
    ''' from the base event, for example Add when a row joins the table or Delete when it is
    ''' deleted.
    ''' </summary>
    Public Class SyncGroupRowChangeEvent
        Inherits EventArgs
        Private eventRow As SyncGroupRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As SyncGroupRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SyncGroupRow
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
