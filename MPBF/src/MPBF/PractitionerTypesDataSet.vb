' Keeps the PractitionerTypes table in memory with typed access: integer IDs as the primary key,
' names of up to 50 characters, lookup by ID and typed row events. The outer DataSet builds its
' one table in the constructor and caches it in a field. The table caches its two DataColumn
' objects, and each row caches its table, so the typed properties never search collections by
' name. InitVars refreshes those caches. Clone calls it after the base class has copied the
' schema, and SchemaChanged calls it whenever a table or relation is removed.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the PractitionerTypes table, filled and saved by the PractitionerTypesDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class PractitionerTypesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table. SchemaChanged re-reads it by name, so it becomes Nothing once the
    ''' PractitionerTypes table is removed from Tables, and the property then returns Nothing.
    ''' </summary>
    Private tablePractitionerTypes As PractitionerTypesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property PractitionerTypes() As PractitionerTypesDataTable
        Get
            Return Me.tablePractitionerTypes
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit wrap the schema setup so the table and its key are created as one
    ''' initialisation step.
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

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As PractitionerTypesDataSet = CType(MyBase.Clone, PractitionerTypesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name. With no such table the field becomes Nothing and the column
    ''' rebinding is skipped; a plain DataTable of that name makes the cast throw.
    ''' </summary>
    Friend Sub InitVars()
        Me.tablePractitionerTypes = CType(Me.Tables("PractitionerTypes"), PractitionerTypesDataTable)
        If (Not (Me.tablePractitionerTypes) Is Nothing) Then
            Me.tablePractitionerTypes.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals are handled. An added table or relation cannot change what the cached field
    ''' should point to, while a removed one can leave it pointing at a table outside this DataSet.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace are written to, and matched against, XML read or written through
    ''' this DataSet; the table is added after they are set.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "PractitionerTypesDataSet"
        Me.Namespace = "http://www.tempuri.org/PractitionerTypes"
        Me.tablePractitionerTypes = New PractitionerTypesDataTable()
        Me.Tables.Add(Me.tablePractitionerTypes)
    End Sub

    Public Delegate Sub PractitionerTypesRowChangeEventHandler(ByVal sender As Object, ByVal e As PractitionerTypesRowChangeEvent)

    ''' <summary>
    ''' Typed table. For Each runs over Rows, so it yields every row there, including rows in the
    ''' Deleted state, and each is a PractitionerTypesRow because NewRowFromBuilder creates them.
    ''' </summary>
    <Serializable()> Public Class PractitionerTypesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnPractitionerTypeID As DataColumn
        Private columnPractitionerType As DataColumn

        Public Event PractitionerTypesRowChanged As PractitionerTypesRowChangeEventHandler
        Public Event PractitionerTypesRowChanging As PractitionerTypesRowChangeEventHandler
        Public Event PractitionerTypesRowDeleted As PractitionerTypesRowChangeEventHandler
        Public Event PractitionerTypesRowDeleting As PractitionerTypesRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "PractitionerTypes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Counts all rows in Rows, deleted ones included; Browsable(False) keeps it out of
        ''' property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is a position in Rows, not a PractitionerTypeID; a position outside 0 to Count
        ''' - 1 throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PractitionerTypesRow
            Get
                Return CType(Me.Rows(index), PractitionerTypesRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema without rows and gets the new instance from
        ''' CreateInstance. InitVars then points the clone's column fields at the clone's own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As PractitionerTypesDataTable = CType(MyBase.Clone, PractitionerTypesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets the base Clone and Copy produce a PractitionerTypesDataTable instead of a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New PractitionerTypesDataTable()
        End Function

        Public ReadOnly Property PractitionerTypeIDColumn() As DataColumn
            Get
                Return Me.columnPractitionerTypeID
            End Get
        End Property

        Public ReadOnly Property PractitionerTypeColumn() As DataColumn
            Get
                Return Me.columnPractitionerType
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add enforces the primary key, so a row whose ID is already present throws a
        ''' ConstraintException; a row already in a table cannot be added again.
        ''' </summary>
        Public Overloads Sub AddPractitionerTypesRow(ByVal row As PractitionerTypesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The row stays detached until added, but it already holds the next negative ID, e.g. -1
        ''' for the first new row and -2 for the second.
        ''' </summary>
        Public Function NewPractitionerTypesRow() As PractitionerTypesRow
            Return CType(Me.NewRow(), PractitionerTypesRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out completely instead of marking it Deleted, so no pending
        ''' delete remains for a later save; the row's own Delete keeps it as a Deleted row.
        ''' </summary>
        Public Sub RemovePractitionerTypesRow(ByVal row As PractitionerTypesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Uses the primary-key index and returns Nothing when no row has that ID; negative IDs
        ''' find rows added locally.
        ''' </summary>
        Public Function FindByPractitionerTypeID(ByVal practitionerTypeID As Integer) As PractitionerTypesRow
            Return CType(Me.Rows.Find(New Object() {practitionerTypeID}), PractitionerTypesRow)
        End Function

        ''' <summary>
        ''' The base table calls this for each row it creates, so rows made by NewRow, loading or
        ''' merging are PractitionerTypesRow objects.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PractitionerTypesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PractitionerTypesRow)
        End Function

        Friend Sub InitVars()
            Me.columnPractitionerTypeID = MyBase.Columns("PractitionerTypeID")
            Me.columnPractitionerType = MyBase.Columns("PractitionerType")
        End Sub

        Private Sub InitClass()
            Me.columnPractitionerTypeID = New DataColumn("PractitionerTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnPractitionerTypeID.AllowDBNull = False
            Me.columnPractitionerTypeID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnPractitionerTypeID.AutoIncrement = True
            ' Seed -1 with step -1 gives new rows -1, -2, -3 and so on, which cannot collide with
            ' any positive ID already loaded.
            Me.columnPractitionerTypeID.AutoIncrementSeed = -1
            Me.columnPractitionerTypeID.AutoIncrementStep = -1
            Me.columnPractitionerTypeID.Caption = "Practitioner Type ID"
            Me.Columns.Add(Me.columnPractitionerTypeID)
            Me.columnPractitionerType = New DataColumn("PractitionerType", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPractitionerType.Caption = "Practitioner Type"
            ' Assigning a string longer than 50 characters to a row throws instead of truncating.
            Me.columnPractitionerType.MaxLength = 50
            Me.Columns.Add(Me.columnPractitionerType)
            Me.PrimaryKey = New DataColumn() {Me.columnPractitionerTypeID}
        End Sub

        ''' <summary>
        ''' Each override calls the base first, so untyped RowChanged handlers run before the typed
        ''' event; the typed args wrap the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PractitionerTypesRowChanged(Me, New PractitionerTypesRowChangeEvent(CType(e.Row, PractitionerTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PractitionerTypesRowChanging(Me, New PractitionerTypesRowChangeEvent(CType(e.Row, PractitionerTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PractitionerTypesRowDeleted(Me, New PractitionerTypesRowChangeEvent(CType(e.Row, PractitionerTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PractitionerTypesRowDeleting(Me, New PractitionerTypesRowChangeEvent(CType(e.Row, PractitionerTypesRow), e.Action))
        End Sub
    End Class

    Public Class PractitionerTypesRow
        Inherits DataRow
        Private tablePractitionerTypes As PractitionerTypesDataTable

        ''' <summary>
        ''' Created only by the table through NewRowFromBuilder. The cast relies on the builder's
        ''' table being a PractitionerTypesDataTable, and every accessor uses the columns that table
        ''' cached.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablePractitionerTypes = CType(Me.Table, PractitionerTypesDataTable)
        End Sub

        ''' <summary>
        ''' No DBNull guard: the column disallows nulls and is auto-incremented, so a row always
        ''' holds an ID.
        ''' </summary>
        Public Property PractitionerTypeID() As Integer
            Get
                Return CType(Me(Me.tablePractitionerTypes.PractitionerTypeIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablePractitionerTypes.PractitionerTypeIDColumn) = value
            End Set
        End Property

        Public Function IsPractitionerTypeIDNull() As Boolean
            Return Me.IsNull(Me.tablePractitionerTypes.PractitionerTypeIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value makes the cast throw, and the getter rethrows it as
        ''' StrongTypingException. New rows start as DBNull because the column has no default, so
        ''' check IsPractitionerTypeNull first.
        ''' </summary>
        Public Property PractitionerType() As String
            Get
                Try
                    Return CType(Me(Me.tablePractitionerTypes.PractitionerTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePractitionerTypes.PractitionerTypeColumn) = value
            End Set
        End Property

        Public Function IsPractitionerTypeNull() As Boolean
            Return Me.IsNull(Me.tablePractitionerTypes.PractitionerTypeColumn)
        End Function

        ''' <summary>
        ''' After this IsPractitionerTypeNull returns True, and the getter throws until a string is
        ''' assigned.
        ''' </summary>
        Public Sub SetPractitionerTypeNull()
            Me(Me.tablePractitionerTypes.PractitionerTypeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Args for the four typed events; Action is the DataRowAction the base event reported for the
    ''' row.
    ''' </summary>
    Public Class PractitionerTypesRowChangeEvent
        Inherits EventArgs
        Private eventRow As PractitionerTypesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As PractitionerTypesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PractitionerTypesRow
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
