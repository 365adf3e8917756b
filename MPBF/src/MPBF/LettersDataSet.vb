' Wraps an ADO.NET DataSet around one Letters table whose rows expose LetterID, LetterDescription
' and LetterFileLocation as typed properties. The set's constructor builds its schema through
' InitClass. The nested table builds its three columns and primary key, and because it overrides
' NewRowFromBuilder, every row it creates is a LettersRow. The set and the table cache their table
' and column objects in fields, and InitVars must re-read those fields by name after Clone or
' after a table or relation is removed. The table re-raises row notifications from the base
' DataTable as typed events that carry a LettersRowChangeEvent.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Letters table, filled and saved by the LettersDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class LettersDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached Letters table. InitClass sets it for a new set and InitVars for a cloned one, and it
    ''' becomes Nothing once no table named "Letters" remains.
    ''' </summary>
    Private tableLetters As LettersDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Letters() As LettersDataTable
        Get
            ' Returns the cached field instead of looking up Tables("Letters"), so it is current
            ' only while InitVars keeps the field in step.
            Return Me.tableLetters
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit mark the set as initializing while its table is added.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As LettersDataSet = CType(MyBase.Clone, LettersDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the table by its name, so the TableName set in the LettersDataTable constructor must
    ''' stay "Letters" or this field ends up Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableLetters = CType(Me.Tables("Letters"), LettersDataTable)
        ' After the table has been removed, Tables("Letters") yields Nothing, and this guard skips
        ' the column refresh rather than calling through a null reference.
        If (Not (Me.tableLetters) Is Nothing) Then
            ' Cascades so that the table's column fields point at the columns of this set's own
            ' table.
            Me.tableLetters.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals refresh the cached fields. A table added later under the name "Letters" is
        ' not picked up until something else calls InitVars.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "LettersDataSet"
        Me.Namespace = "http://www.tempuri.org/Letters"
        ' The table's constructor already builds every column and the key, so the set only has to
        ' add it.
        Me.tableLetters = New LettersDataTable()
        Me.Tables.Add(Me.tableLetters)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events; handlers receive the table as sender.
    ''' </summary>
    Public Delegate Sub LettersRowChangeEventHandler(ByVal sender As Object, ByVal e As LettersRowChangeEvent)

    <Serializable()> Public Class LettersDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' InitClass fills these column fields for a new table and InitVars for a cloned one. The
        ''' row properties read through them, so they must point at columns of this very table.
        ''' </summary>
        Private columnLetterID As DataColumn
        Private columnLetterDescription As DataColumn
        Private columnLetterFileLocation As DataColumn

        Public Event LettersRowChanged As LettersRowChangeEventHandler
        Public Event LettersRowChanging As LettersRowChangeEventHandler
        Public Event LettersRowDeleted As LettersRowChangeEventHandler
        Public Event LettersRowDeleting As LettersRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Letters"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers; it gives the same number as Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default property, so table(0) gives the first row already cast to LettersRow. An index
        ''' outside 0 to Count - 1 throws from the underlying Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As LettersRow
            Get
                Return CType(Me.Rows(index), LettersRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the underlying DataRow objects, so a For Each over the table needs a
        ''' LettersRow loop variable, or a cast, to reach the typed properties.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone copies the schema into a table made by CreateInstance, and InitVars
            ' then points the column fields at the clone's own columns.
            Dim cln As LettersDataTable = CType(MyBase.Clone, LettersDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' The base DataTable calls this when it needs a fresh table of the same kind, so
            ' copies and clones remain LettersDataTable.
            Return New LettersDataTable()
        End Function

        Public ReadOnly Property LetterIDColumn() As DataColumn
            Get
                Return Me.columnLetterID
            End Get
        End Property

        Public ReadOnly Property LetterDescriptionColumn() As DataColumn
            Get
                Return Me.columnLetterDescription
            End Get
        End Property

        Public ReadOnly Property LetterFileLocationColumn() As DataColumn
            Get
                Return Me.columnLetterFileLocation
            End Get
        End Property

        Public Overloads Sub AddLettersRow(ByVal row As LettersRow)
            ' The row must come from NewLettersRow on this table. A LetterID that is already
            ' present breaks the unique primary key, and the add throws a ConstraintException.
            Me.Rows.Add(row)
        End Sub

        Public Function NewLettersRow() As LettersRow
            ' Returns a detached row that already holds the next auto-increment LetterID; the row
            ' joins the table only through AddLettersRow.
            Return CType(Me.NewRow(), LettersRow)
        End Function

        Public Sub RemoveLettersRow(ByVal row As LettersRow)
            ' Rows.Remove takes the row out entirely instead of marking it Deleted, so it no
            ' longer appears as a pending deletion among the table's changes.
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByLetterID(ByVal letterID As Integer) As LettersRow
            ' Searches on the primary key set in InitClass and returns Nothing when no row
            ' matches. For example, on a fresh table FindByLetterID(-1) finds the first row made
            ' by NewLettersRow, once that row has been added.
            Return CType(Me.Rows.Find(New Object() {letterID}), LettersRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow calls this, which is why NewLettersRow can cast its result safely.
            Return New LettersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells DataTable which element type to use when it builds row arrays, such as the
            ' result of Select.
            Return GetType(LettersRow)
        End Function

        Friend Sub InitVars()
            ' Re-reads each column field by name from the current Columns collection. A name that
            ' is missing leaves its field Nothing, and the matching row property then fails.
            Me.columnLetterID = MyBase.Columns("LetterID")
            Me.columnLetterDescription = MyBase.Columns("LetterDescription")
            Me.columnLetterFileLocation = MyBase.Columns("LetterFileLocation")
        End Sub

        Private Sub InitClass()
            ' LetterID refuses DBNull and must be unique; it also becomes the primary key at the
            ' end of this method.
            Me.columnLetterID = New DataColumn("LetterID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnLetterID.AllowDBNull = False
            Me.columnLetterID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnLetterID.AutoIncrement = True
            ' With seed -1 and step -1, the first new row gets -1, the next -2 and the one after
            ' -3, so each new row in the table gets a distinct number.
            Me.columnLetterID.AutoIncrementSeed = -1
            Me.columnLetterID.AutoIncrementStep = -1
            Me.columnLetterID.Caption = "Letter ID"
            Me.Columns.Add(Me.columnLetterID)
            ' No MaxLength and no AllowDBNull setting, so the description accepts text of any
            ' length and starts as DBNull in a new row.
            Me.columnLetterDescription = New DataColumn("LetterDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLetterDescription.Caption = "Letter Description"
            Me.Columns.Add(Me.columnLetterDescription)
            Me.columnLetterFileLocation = New DataColumn("LetterFileLocation", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLetterFileLocation.Caption = "Letter File Location"
            ' The column refuses a value longer than 200 characters with an ArgumentException when
            ' it is assigned.
            Me.columnLetterFileLocation.MaxLength = 200
            Me.Columns.Add(Me.columnLetterFileLocation)
            ' Setting the primary key is what lets Rows.Find serve FindByLetterID.
            Me.PrimaryKey = New DataColumn() {Me.columnLetterID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first and raises the ordinary RowChanged event, so its
            ' listeners hear of the change before LettersRowChanged listeners do.
            MyBase.OnRowChanged(e)
            RaiseEvent LettersRowChanged(Me, New LettersRowChangeEvent(CType(e.Row, LettersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Raised while the change is still pending, so handlers see the row before the new
            ' values are accepted.
            MyBase.OnRowChanging(e)
            RaiseEvent LettersRowChanging(Me, New LettersRowChangeEvent(CType(e.Row, LettersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' By the time this fires, the row state is Deleted, and its current values can no
            ' longer be read; handlers must ask for DataRowVersion.Original.
            MyBase.OnRowDeleted(e)
            RaiseEvent LettersRowDeleted(Me, New LettersRowChangeEvent(CType(e.Row, LettersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Fires before the deletion takes effect, while the row's values are still readable.
            MyBase.OnRowDeleting(e)
            RaiseEvent LettersRowDeleting(Me, New LettersRowChangeEvent(CType(e.Row, LettersRow), e.Action))
        End Sub
    End Class

    Public Class LettersRow
        Inherits DataRow
        ''' <summary>
        ''' Typed table captured when the row is built. Every property goes through that table's
        ''' column fields, so the row depends on the table's InitVars being current.
        ''' </summary>
        Private tableLetters As LettersDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already linked the row to its table, so Me.Table here is the owning
            ' LettersDataTable.
            Me.tableLetters = CType(Me.Table, LettersDataTable)
        End Sub

        Public Property LetterID() As Integer
            Get
                ' Unlike the other getters, no Try wraps this cast, so a DBNull value would
                ' surface as InvalidCastException rather than StrongTypingException.
                Return CType(Me(Me.tableLetters.LetterIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableLetters.LetterIDColumn) = value
            End Set
        End Property

        Public Function IsLetterIDNull() As Boolean
            Return Me.IsNull(Me.tableLetters.LetterIDColumn)
        End Function

        Public Property LetterDescription() As String
            Get
                Try
                    ' CType throws InvalidCastException on a DBNull description, and the Catch
                    ' rewraps it as StrongTypingException with the original kept as the inner
                    ' exception; call IsLetterDescriptionNull first to avoid it.
                    Return CType(Me(Me.tableLetters.LetterDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LetterDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLetters.LetterDescriptionColumn) = value
            End Set
        End Property

        Public Function IsLetterDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableLetters.LetterDescriptionColumn)
        End Function

        Public Sub SetLetterDescriptionNull()
            ' After this, IsLetterDescriptionNull returns True and the LetterDescription getter
            ' throws until a new value is set.
            Me(Me.tableLetters.LetterDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property LetterFileLocation() As String
            Get
                Try
                    Return CType(Me(Me.tableLetters.LetterFileLocationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LetterFileLocation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' The assignment goes through the column, so the 200-character MaxLength is
                ' enforced here.
                Me(Me.tableLetters.LetterFileLocationColumn) = value
            End Set
        End Property

        Public Function IsLetterFileLocationNull() As Boolean
            Return Me.IsNull(Me.tableLetters.LetterFileLocationColumn)
        End Function

        Public Sub SetLetterFileLocationNull()
            Me(Me.tableLetters.LetterFileLocationColumn) = System.Convert.DBNull
        End Sub
    End Class

    Public Class LettersRowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' Holds the row and action given to the constructor and exposes them read-only, without
        ''' copying the row.
        ''' </summary>
        Private eventRow As LettersRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As LettersRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LettersRow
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
