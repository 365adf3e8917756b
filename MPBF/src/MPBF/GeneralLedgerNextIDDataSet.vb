' Defines a typed DataSet with one GeneralLedgerNextID table: a Guid primary key plus three
' integer columns that accept DBNull, with typed row and event-args classes. InitClass builds the
' schema once at construction. InitVars re-fetches the cached table and column references by name
' after a clone or a table removal. Each row built by the table receives a new Guid key. Base row
' events are re-raised as typed events carrying a GeneralLedgerNextIDRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the GeneralLedgerNextID table, filled and saved by the GeneralLedgerNextIDDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class GeneralLedgerNextIDDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the single table, kept in step with Tables("GeneralLedgerNextID") by
    ''' InitVars.
    ''' </summary>
    Private tableGeneralLedgerNextID As GeneralLedgerNextIDDataTable

    ''' <summary>
    ''' Content visibility lets the designer persist the table's contents through this typed
    ''' property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property GeneralLedgerNextID() As GeneralLedgerNextIDDataTable
        Get
            Return Me.tableGeneralLedgerNextID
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
        Dim cln As GeneralLedgerNextIDDataSet = CType(MyBase.Clone, GeneralLedgerNextIDDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' If the table has been removed, the lookup yields Nothing and the column rebinding below
        ' is skipped; when the table is present, its column fields are refreshed as well.
        Me.tableGeneralLedgerNextID = CType(Me.Tables("GeneralLedgerNextID"), GeneralLedgerNextIDDataTable)
        If (Not (Me.tableGeneralLedgerNextID) Is Nothing) Then
            Me.tableGeneralLedgerNextID.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Adding a table or relation leaves the cached references valid; only a removal can orphan
        ' them.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' DataSetName and Namespace set the root element name and XML namespace used in XML
        ' output.
        Me.DataSetName = "GeneralLedgerNextIDDataSet"
        Me.Namespace = "http://www.tempuri.org/GeneralLedgerNextID"
        Me.tableGeneralLedgerNextID = New GeneralLedgerNextIDDataTable()
        Me.Tables.Add(Me.tableGeneralLedgerNextID)
    End Sub

    ''' <summary>
    ''' Handler type shared by the table's four typed row events.
    ''' </summary>
    Public Delegate Sub GeneralLedgerNextIDRowChangeEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerNextIDRowChangeEvent)

    <Serializable()> Public Class GeneralLedgerNextIDDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' The column fields are set by InitClass when the table is built and by InitVars after a
        ''' clone, so the row properties never need to look up columns by name.
        ''' </summary>
        Private columnPKGLNextID As DataColumn
        Private columnGLNextIDTransactionTypeID As DataColumn
        Private columnGLNextIDLocationID As DataColumn
        Private columnGLNextID As DataColumn

        ''' <summary>
        ''' Each event fires after the matching base DataTable event, with the row already cast to
        ''' the typed row class.
        ''' </summary>
        Public Event GeneralLedgerNextIDRowChanged As GeneralLedgerNextIDRowChangeEventHandler
        Public Event GeneralLedgerNextIDRowChanging As GeneralLedgerNextIDRowChangeEventHandler
        Public Event GeneralLedgerNextIDRowDeleted As GeneralLedgerNextIDRowChangeEventHandler
        Public Event GeneralLedgerNextIDRowDeleting As GeneralLedgerNextIDRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "GeneralLedgerNextID"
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As GeneralLedgerNextIDRow
            Get
                ' The cast holds because NewRowFromBuilder creates every row as a
                ' GeneralLedgerNextIDRow; an index outside 0 to Count-1 throws from the Rows
                ' collection.
                Return CType(Me.Rows(index), GeneralLedgerNextIDRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone copies the schema through CreateInstance, and InitVars then binds the
            ' copy's column fields to its own columns.
            Dim cln As GeneralLedgerNextIDDataTable = CType(MyBase.Clone, GeneralLedgerNextIDDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Table copies made by the base class are built through this override, so they are
            ' GeneralLedgerNextIDDataTable instances and the cast in Clone succeeds.
            Return New GeneralLedgerNextIDDataTable()
        End Function

        Public ReadOnly Property PKGLNextIDColumn() As DataColumn
            Get
                Return Me.columnPKGLNextID
            End Get
        End Property

        Public ReadOnly Property GLNextIDTransactionTypeIDColumn() As DataColumn
            Get
                Return Me.columnGLNextIDTransactionTypeID
            End Get
        End Property

        Public ReadOnly Property GLNextIDLocationIDColumn() As DataColumn
            Get
                Return Me.columnGLNextIDLocationID
            End Get
        End Property

        Public ReadOnly Property GLNextIDColumn() As DataColumn
            Get
                Return Me.columnGLNextID
            End Get
        End Property

        Public Overloads Sub AddGeneralLedgerNextIDRow(ByVal row As GeneralLedgerNextIDRow)
            ' Adding checks that PKGLNextID is unique; a row whose Guid duplicates an existing key
            ' raises an exception and is not added.
            Me.Rows.Add(row)
        End Sub

        Public Function NewGeneralLedgerNextIDRow() As GeneralLedgerNextIDRow
            ' NewRow goes through NewRowFromBuilder, so the returned detached row already carries
            ' a fresh Guid in PKGLNextID and DBNull in the three integer columns.
            Return CType(Me.NewRow(), GeneralLedgerNextIDRow)
        End Function

        Public Sub RemoveGeneralLedgerNextIDRow(ByVal row As GeneralLedgerNextIDRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByPKGLNextID(ByVal pKGLNextID As System.Guid) As GeneralLedgerNextIDRow
            ' The lookup uses the Guid primary key and returns Nothing when no row has that key.
            Return CType(Me.Rows.Find(New Object() {pKGLNextID}), GeneralLedgerNextIDRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row the table creates passes through here, so the row constructor's key
            ' assignment runs for each one.
            Return New GeneralLedgerNextIDRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(GeneralLedgerNextIDRow)
        End Function

        Friend Sub InitVars()
            Me.columnPKGLNextID = MyBase.Columns("PKGLNextID")
            Me.columnGLNextIDTransactionTypeID = MyBase.Columns("GLNextIDTransactionTypeID")
            Me.columnGLNextIDLocationID = MyBase.Columns("GLNextIDLocationID")
            Me.columnGLNextID = MyBase.Columns("GLNextID")
        End Sub

        Private Sub InitClass()
            ' PKGLNextID is required and unique; rows built through this table replace the
            ' Guid.Empty default in their constructor.
            Me.columnPKGLNextID = New DataColumn("PKGLNextID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnPKGLNextID.AllowDBNull = False
            Me.columnPKGLNextID.Unique = True
            Me.columnPKGLNextID.DefaultValue = System.Guid.Empty
            Me.columnPKGLNextID.Caption = "PKGL Next ID"
            Me.Columns.Add(Me.columnPKGLNextID)
            ' The three Int32 columns keep the default AllowDBNull True, so rows may leave them
            ' unset, and their typed getters must guard against DBNull.
            Me.columnGLNextIDTransactionTypeID = New DataColumn("GLNextIDTransactionTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnGLNextIDTransactionTypeID.Caption = "GL Next ID Transaction Type ID"
            Me.Columns.Add(Me.columnGLNextIDTransactionTypeID)
            Me.columnGLNextIDLocationID = New DataColumn("GLNextIDLocationID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnGLNextIDLocationID.Caption = "GL Next ID Location ID"
            Me.Columns.Add(Me.columnGLNextIDLocationID)
            Me.columnGLNextID = New DataColumn("GLNextID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnGLNextID.Caption = "GL Next ID"
            Me.Columns.Add(Me.columnGLNextID)
            ' The primary key on PKGLNextID is what Rows.Find in FindByPKGLNextID searches.
            Me.PrimaryKey = New DataColumn() {Me.columnPKGLNextID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so plain DataTable RowChanged listeners see the change
            ' before the typed event fires.
            MyBase.OnRowChanged(e)
            RaiseEvent GeneralLedgerNextIDRowChanged(Me, New GeneralLedgerNextIDRowChangeEvent(CType(e.Row, GeneralLedgerNextIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' The base RowChanging listeners run first, then the typed event fires with the same
            ' action.
            MyBase.OnRowChanging(e)
            RaiseEvent GeneralLedgerNextIDRowChanging(Me, New GeneralLedgerNextIDRowChangeEvent(CType(e.Row, GeneralLedgerNextIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' The typed deleted event follows the base RowDeleted notification for the same row.
            MyBase.OnRowDeleted(e)
            RaiseEvent GeneralLedgerNextIDRowDeleted(Me, New GeneralLedgerNextIDRowChangeEvent(CType(e.Row, GeneralLedgerNextIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' The typed deleting event fires after the base RowDeleting listeners have run.
            MyBase.OnRowDeleting(e)
            RaiseEvent GeneralLedgerNextIDRowDeleting(Me, New GeneralLedgerNextIDRowChangeEvent(CType(e.Row, GeneralLedgerNextIDRow), e.Action))
        End Sub
    End Class

    Public Class GeneralLedgerNextIDRow
        Inherits DataRow
        ''' <summary>
        ''' The owning table, cached at construction so each property can reach its column objects.
        ''' </summary>
        Private tableGeneralLedgerNextID As GeneralLedgerNextIDDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableGeneralLedgerNextID = CType(Me.Table, GeneralLedgerNextIDDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.PKGLNextID = System.Guid.NewGuid()
        End Sub

        Public Property PKGLNextID() As System.Guid
            Get
                ' The getter has no DBNull guard; rows built here always start with a Guid key.
                Return CType(Me(Me.tableGeneralLedgerNextID.PKGLNextIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedgerNextID.PKGLNextIDColumn) = value
            End Set
        End Property

        Public Function IsPKGLNextIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerNextID.PKGLNextIDColumn)
        End Function

        Public Property GLNextIDTransactionTypeID() As Integer
            Get
                Try
                    ' A DBNull value fails the Integer cast, and that failure is rethrown as
                    ' StrongTypingException. For a row loaded with no transaction type, for
                    ' example, IsGLNextIDTransactionTypeIDNull returns True, so test it before
                    ' reading.
                    Return CType(Me(Me.tableGeneralLedgerNextID.GLNextIDTransactionTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLNextIDTransactionTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedgerNextID.GLNextIDTransactionTypeIDColumn) = value
            End Set
        End Property

        Public Function IsGLNextIDTransactionTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerNextID.GLNextIDTransactionTypeIDColumn)
        End Function

        Public Sub SetGLNextIDTransactionTypeIDNull()
            ' This column accepts DBNull, so clearing it succeeds even after the row has been
            ' added to the table.
            Me(Me.tableGeneralLedgerNextID.GLNextIDTransactionTypeIDColumn) = System.Convert.DBNull
        End Sub

        Public Property GLNextIDLocationID() As Integer
            Get
                Try
                    ' Reading a DBNull location raises StrongTypingException; check
                    ' IsGLNextIDLocationIDNull first.
                    Return CType(Me(Me.tableGeneralLedgerNextID.GLNextIDLocationIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLNextIDLocationID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedgerNextID.GLNextIDLocationIDColumn) = value
            End Set
        End Property

        Public Function IsGLNextIDLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerNextID.GLNextIDLocationIDColumn)
        End Function

        Public Sub SetGLNextIDLocationIDNull()
            Me(Me.tableGeneralLedgerNextID.GLNextIDLocationIDColumn) = System.Convert.DBNull
        End Sub

        Public Property GLNextID() As Integer
            Get
                Try
                    ' Reading a DBNull GLNextID raises StrongTypingException, so callers that
                    ' increment or compare it should test IsGLNextIDNull before reading.
                    Return CType(Me(Me.tableGeneralLedgerNextID.GLNextIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLNextID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedgerNextID.GLNextIDColumn) = value
            End Set
        End Property

        Public Function IsGLNextIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedgerNextID.GLNextIDColumn)
        End Function

        Public Sub SetGLNextIDNull()
            Me(Me.tableGeneralLedgerNextID.GLNextIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments for the typed row events, pairing the affected row with the DataRowAction
    ''' reported by the base event.
    ''' </summary>
    Public Class GeneralLedgerNextIDRowChangeEvent
        Inherits EventArgs
        Private eventRow As GeneralLedgerNextIDRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As GeneralLedgerNextIDRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GeneralLedgerNextIDRow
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
