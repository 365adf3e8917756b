' Defines a typed, serializable DataSet that holds one table, AuditLog, with nine columns keyed by
' a Guid. The data set's InitClass creates the table, and the table's own InitClass builds the
' columns and the primary key. After a clone, a deserialization or a table removal, the InitVars
' methods look the table and columns up again by name and refresh the cached fields that every
' typed accessor reads. The table turns each base row notification into a typed event that carries
' the AuditLogRow and its action. The table, row, event-argument and delegate types are all nested
' inside the data set class.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class AuditLogDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the AuditLog table. InitClass sets it on construction, and InitVars
    ''' re-reads it from Tables by name, so it becomes Nothing if that table is removed.
    ''' </summary>
    Private tableAuditLog As AuditLogDataTable

    ''' <summary>
    ''' Returns the cached field rather than doing a fresh lookup, so it stays correct only because
    ''' SchemaChanged and Clone call InitVars. The Content attribute has a designer persist the
    ''' table through this property, in place of the Tables collection that ShouldSerializeTables
    ''' suppresses.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property AuditLog() As AuditLogDataTable
        Get
            Return Me.tableAuditLog
        End Get
    End Property

    ''' <summary>
    ''' Builds the schema between BeginInit and EndInit. It then subscribes SchemaChanged to both
    ''' the table and relation collections, so that later removals refresh the cached field.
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
    ''' Deserialization constructor; the False argument tells the base not to build the schema. For
    ''' binary data the base has already restored the tables, so only the table field is rebound,
    ''' and the table's own deserialization constructor binds its columns. For other formats,
    ''' InitClass builds the schema and GetSerializationData then fills it from the serialized data.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        ' The handlers are attached only once the tables are in place, so restoring them raises
        ' nothing here. From this point on, removing a table or relation reaches SchemaChanged.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' The base DataSet calls this to set up a derived data set's schema. It runs the same
    ''' InitClass as the public constructor, inside a BeginInit/EndInit pair.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema into a new AuditLogDataSet. InitVars then re-reads the
    ''' copy's table and columns by name, so that its typed accessors use the copy's own objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As AuditLogDataSet = CType(MyBase.Clone, AuditLogDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations keeps a designer from persisting these
    ''' collections; InitClass rebuilds the schema instead.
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
    ''' Finds the table by the name "AuditLog", which the table's constructor sets. If no such table
    ''' exists, the field becomes Nothing and column rebinding is skipped. With False only the table
    ''' field is refreshed, which is what the binary deserialization path uses because the table has
    ''' already bound its own columns.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAuditLog = CType(MyBase.Tables("AuditLog"), AuditLogDataTable)
        If (initTable = True) AndAlso (Not (Me.tableAuditLog) Is Nothing) Then
            Me.tableAuditLog.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only a Remove action matters: an added table or relation leaves the cached fields valid.
    ''' Example: Tables.Remove on this table raises Remove, InitVars finds no "AuditLog" table, and
    ''' the AuditLog property then returns Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Names the data set and sets its XML namespace, then creates the single table and adds it to
    ''' Tables. The table's constructor has already built its columns and primary key by the time it
    ''' is added.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "AuditLogDataSet"
        Me.Namespace = "http://www.tempuri.org/AuditLog"
        Me.tableAuditLog = New AuditLogDataTable()
        MyBase.Tables.Add(Me.tableAuditLog)
    End Sub
    ''' <summary>
    ''' Typed signature shared by the four row events of AuditLogDataTable.
    ''' </summary>
    Public Delegate Sub AuditLogRowChangeEventHandler(ByVal sender As Object, ByVal e As AuditLogRowChangeEvent)

    <Serializable()> Public Class AuditLogDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached column objects. InitClass sets them when the table is built, and InitVars looks
        ''' them up again by name after a clone or deserialization.
        ''' </summary>
        Private columnAuditID As DataColumn
        Private columnAuditDateTime As DataColumn
        Private columnAuditUserID As DataColumn
        Private columnAuditItem As DataColumn
        Private columnAuditAction As DataColumn
        Private columnAuditClientGUID As DataColumn
        Private columnAuditFieldName As DataColumn
        Private columnAuditOrigValue As DataColumn
        Private columnAuditCurrValue As DataColumn

        ''' <summary>
        ''' Each of these is raised by the matching OnRow override, after the base handler has run,
        ''' with the row cast to AuditLogRow.
        ''' </summary>
        Public Event AuditLogRowChanged As AuditLogRowChangeEventHandler
        Public Event AuditLogRowChanging As AuditLogRowChangeEventHandler
        Public Event AuditLogRowDeleted As AuditLogRowChangeEventHandler
        Public Event AuditLogRowDeleting As AuditLogRowChangeEventHandler

        ''' <summary>
        ''' The table name is set before the columns are built; the data set's InitVars needs this
        ''' exact name to find the table.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "AuditLog"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns from the serialized data, so only the cached
        ''' column fields need rebinding.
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
        ''' Positional indexer that casts the stored row; an index outside 0 to Count - 1 fails
        ''' inside Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AuditLogRow
            Get
                Return CType(Me.Rows(index), AuditLogRow)
            End Get
        End Property

        Public ReadOnly Property AuditIDColumn() As DataColumn
            Get
                Return Me.columnAuditID
            End Get
        End Property

        Public ReadOnly Property AuditDateTimeColumn() As DataColumn
            Get
                Return Me.columnAuditDateTime
            End Get
        End Property

        Public ReadOnly Property AuditUserIDColumn() As DataColumn
            Get
                Return Me.columnAuditUserID
            End Get
        End Property

        Public ReadOnly Property AuditItemColumn() As DataColumn
            Get
                Return Me.columnAuditItem
            End Get
        End Property

        Public ReadOnly Property AuditActionColumn() As DataColumn
            Get
                Return Me.columnAuditAction
            End Get
        End Property

        Public ReadOnly Property AuditClientGUIDColumn() As DataColumn
            Get
                Return Me.columnAuditClientGUID
            End Get
        End Property

        Public ReadOnly Property AuditFieldNameColumn() As DataColumn
            Get
                Return Me.columnAuditFieldName
            End Get
        End Property

        Public ReadOnly Property AuditOrigValueColumn() As DataColumn
            Get
                Return Me.columnAuditOrigValue
            End Get
        End Property

        Public ReadOnly Property AuditCurrValueColumn() As DataColumn
            Get
                Return Me.columnAuditCurrValue
            End Get
        End Property

        ''' <summary>
        ''' Yields the rows as Object, so callers cast each item to AuditLogRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As AuditLogDataTable = CType(MyBase.Clone, AuditLogDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Attaches a row made by NewAuditLogRow. A second row whose AuditID is already present
        ''' violates the primary key, and Rows.Add rejects it.
        ''' </summary>
        Public Overloads Sub AddAuditLogRow(ByVal row As AuditLogRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches on the primary key set in InitClass and returns Nothing when no row has that
        ''' AuditID.
        ''' </summary>
        Public Function FindByAuditID(ByVal auditID As System.Guid) As AuditLogRow
            Return CType(Me.Rows.Find(New Object() {auditID}), AuditLogRow)
        End Function

        ''' <summary>
        ''' The returned row is detached but already holds a new AuditID from the row constructor;
        ''' it joins the table only through AddAuditLogRow.
        ''' </summary>
        Public Function NewAuditLogRow() As AuditLogRow
            Return CType(Me.NewRow, AuditLogRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once, rather than marking it Deleted
        ''' as DataRow.Delete would.
        ''' </summary>
        Public Sub RemoveAuditLogRow(ByVal row As AuditLogRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row the table builds passes through here, so every row is an AuditLogRow and runs
        ''' its constructor.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AuditLogRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AuditLogRow)
        End Function

        ''' <summary>
        ''' The names here must match those used in InitClass; a missing column leaves its field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAuditID = MyBase.Columns("AuditID")
            Me.columnAuditDateTime = MyBase.Columns("AuditDateTime")
            Me.columnAuditUserID = MyBase.Columns("AuditUserID")
            Me.columnAuditItem = MyBase.Columns("AuditItem")
            Me.columnAuditAction = MyBase.Columns("AuditAction")
            Me.columnAuditClientGUID = MyBase.Columns("AuditClientGUID")
            Me.columnAuditFieldName = MyBase.Columns("AuditFieldName")
            Me.columnAuditOrigValue = MyBase.Columns("AuditOrigValue")
            Me.columnAuditCurrValue = MyBase.Columns("AuditCurrValue")
        End Sub

        ''' <summary>
        ''' Builds the nine columns and makes AuditID the single-column primary key. AuditID
        ''' disallows DBNull, and its Guid.Empty default is replaced by the Guid that the row
        ''' constructor assigns. String limits are AuditItem 50, AuditAction 1 and AuditFieldName
        ''' 100 characters. Example: assigning "UP" to AuditAction exceeds MaxLength 1, so the
        ''' assignment fails.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAuditID = New DataColumn("AuditID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAuditID.AllowDBNull = False
            Me.columnAuditID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAuditID)
            Me.columnAuditDateTime = New DataColumn("AuditDateTime", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditDateTime)
            Me.columnAuditUserID = New DataColumn("AuditUserID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditUserID)
            Me.columnAuditItem = New DataColumn("AuditItem", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAuditItem.MaxLength = 50
            MyBase.Columns.Add(Me.columnAuditItem)
            Me.columnAuditAction = New DataColumn("AuditAction", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAuditAction.MaxLength = 1
            MyBase.Columns.Add(Me.columnAuditAction)
            Me.columnAuditClientGUID = New DataColumn("AuditClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAuditClientGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAuditClientGUID)
            Me.columnAuditFieldName = New DataColumn("AuditFieldName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAuditFieldName.MaxLength = 100
            MyBase.Columns.Add(Me.columnAuditFieldName)
            Me.columnAuditOrigValue = New DataColumn("AuditOrigValue", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditOrigValue)
            Me.columnAuditCurrValue = New DataColumn("AuditCurrValue", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditCurrValue)
            Me.PrimaryKey = New DataColumn() {Me.columnAuditID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so the untyped RowChanged event fires before the typed one.
        ''' e.Action passes through unchanged, for example Add when a row is first attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AuditLogRowChanged(Me, New AuditLogRowChangeEvent(CType(e.Row, AuditLogRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is applied, so a handler that throws here stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AuditLogRowChanging(Me, New AuditLogRowChangeEvent(CType(e.Row, AuditLogRow), e.Action))
        End Sub

        ''' <summary>
        ''' Uses the same order as OnRowChanged (base first, then typed), here for deletions;
        ''' OnRowDeleting below follows it too.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AuditLogRowDeleted(Me, New AuditLogRowChangeEvent(CType(e.Row, AuditLogRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AuditLogRowDeleting(Me, New AuditLogRowChangeEvent(CType(e.Row, AuditLogRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row that caches its table in the constructor. Every property reads or writes through
    ''' that table's cached column objects.
    ''' </summary>
    Public Class AuditLogRow
        Inherits DataRow
        Private tableAuditLog As AuditLogDataTable

        ''' <summary>
        ''' Runs for every row the table builds and gives it a fresh Guid as AuditID, so each new
        ''' row has its own key before it is added.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAuditLog = CType(Me.Table, AuditLogDataTable)
            Me.AuditID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' Unlike the other properties, this key accessor has no StrongTypingException wrapper; the
        ''' column itself disallows DBNull.
        ''' </summary>
        Public Property AuditID() As System.Guid
            Get
                Return CType(Me(Me.tableAuditLog.AuditIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAuditLog.AuditIDColumn) = value
            End Set
        End Property

        Public Function IsAuditIDNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditIDColumn)
        End Function

        Public Sub SetAuditIDNull()
            Me(Me.tableAuditLog.AuditIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' When the value is DBNull the cast fails, and the InvalidCastException is rethrown as
        ''' StrongTypingException. Call IsAuditDateTimeNull first if the value may be empty; the
        ''' same rule holds for every wrapped property below.
        ''' </summary>
        Public Property AuditDateTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableAuditLog.AuditDateTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AuditDateTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAuditLog.AuditDateTimeColumn) = value
            End Set
        End Property

        Public Function IsAuditDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditDateTimeColumn)
        End Function

        Public Sub SetAuditDateTimeNull()
            Me(Me.tableAuditLog.AuditDateTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A new row has no value here because the column has no default, so reading it before any
        ''' assignment throws StrongTypingException.
        ''' </summary>
        Public Property AuditUserID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAuditLog.AuditUserIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AuditUserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAuditLog.AuditUserIDColumn) = value
            End Set
        End Property

        Public Function IsAuditUserIDNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditUserIDColumn)
        End Function

        Public Sub SetAuditUserIDNull()
            Me(Me.tableAuditLog.AuditUserIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The column's MaxLength rejects an assigned string longer than 50 characters.
        ''' </summary>
        Public Property AuditItem() As String
            Get
                Try
                    Return CType(Me(Me.tableAuditLog.AuditItemColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AuditItem because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAuditLog.AuditItemColumn) = value
            End Set
        End Property

        Public Function IsAuditItemNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditItemColumn)
        End Function

        Public Sub SetAuditItemNull()
            Me(Me.tableAuditLog.AuditItemColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Holds at most one character (MaxLength 1).
        ''' </summary>
        Public Property AuditAction() As String
            Get
                Try
                    Return CType(Me(Me.tableAuditLog.AuditActionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AuditAction because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAuditLog.AuditActionColumn) = value
            End Set
        End Property

        Public Function IsAuditActionNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditActionColumn)
        End Function

        Public Sub SetAuditActionNull()
            Me(Me.tableAuditLog.AuditActionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The column defaults to Guid.Empty, so a new row reads Guid.Empty here rather than
        ''' throwing, until a value is assigned.
        ''' </summary>
        Public Property AuditClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAuditLog.AuditClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AuditClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAuditLog.AuditClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsAuditClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditClientGUIDColumn)
        End Function

        Public Sub SetAuditClientGUIDNull()
            Me(Me.tableAuditLog.AuditClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The column's MaxLength rejects names longer than 100 characters.
        ''' </summary>
        Public Property AuditFieldName() As String
            Get
                Try
                    Return CType(Me(Me.tableAuditLog.AuditFieldNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AuditFieldName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAuditLog.AuditFieldNameColumn) = value
            End Set
        End Property

        Public Function IsAuditFieldNameNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditFieldNameColumn)
        End Function

        Public Sub SetAuditFieldNameNull()
            Me(Me.tableAuditLog.AuditFieldNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' No MaxLength is set on this column or on AuditCurrValue, so strings of any length are
        ''' accepted.
        ''' </summary>
        Public Property AuditOrigValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAuditLog.AuditOrigValueColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AuditOrigValue because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAuditLog.AuditOrigValueColumn) = value
            End Set
        End Property

        Public Function IsAuditOrigValueNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditOrigValueColumn)
        End Function

        Public Sub SetAuditOrigValueNull()
            Me(Me.tableAuditLog.AuditOrigValueColumn) = System.Convert.DBNull
        End Sub

        Public Property AuditCurrValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAuditLog.AuditCurrValueColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AuditCurrValue because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAuditLog.AuditCurrValueColumn) = value
            End Set
        End Property

        Public Function IsAuditCurrValueNull() As Boolean
            Return Me.IsNull(Me.tableAuditLog.AuditCurrValueColumn)
        End Function

        Public Sub SetAuditCurrValueNull()
            Me(Me.tableAuditLog.AuditCurrValueColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments that hold the row and the DataRowAction taken from the base event; both are
    ''' fixed at construction.
    ''' </summary>
    Public Class AuditLogRowChangeEvent
        Inherits EventArgs
        Private eventRow As AuditLogRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As AuditLogRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AuditLogRow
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
