' Defines a strongly typed ADO.NET DataSet with one AppointmentAlterations table. Each row holds
' two Int32 appointment IDs (original and new), an altered date, Int32 AppointmentAlteredBy and
' AppointmentAlterationReason values, and a client Guid. The table's integer key is generated
' locally, counting down from -1, while every other column accepts DBNull. The DataSet owns and
' caches the table, the table caches its seven columns, and each row reads and writes through
' those cached columns. For that reason InitVars must rebind them by name after cloning,
' deserialization or a table removal. Row changes are re-raised as typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class AppointmentAlterationsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference, filled by InitClass or by the name lookup in InitVars. It becomes
    ''' Nothing once the AppointmentAlterations table is removed and SchemaChanged has run.
    ''' </summary>
    Private tableAppointmentAlterations As AppointmentAlterationsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property AppointmentAlterations() As AppointmentAlterationsDataTable
        Get
            Return Me.tableAppointmentAlterations
        End Get
    End Property

    ''' <summary>
    ''' Builds the schema inside BeginInit/EndInit so column and key setup is treated as one
    ''' initialization, then hooks both collection-changed events to SchemaChanged.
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
    ''' Binary payloads already carry the restored tables, so only the table field is rebound here.
    ''' InitVars(False) leaves the column fields to the table's own deserialization constructor.
    ''' Other payloads need InitClass to create the typed table before GetSerializationData can read
    ''' data into it.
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
    ''' Rebuilds the schema on the framework's request; unlike the public constructor it does not
    ''' subscribe to schema changes.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' After the base copy, InitVars points the clone's cached table and column fields at the
    ''' clone's own objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As AppointmentAlterationsDataSet = CType(MyBase.Clone, AppointmentAlterationsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' The schema comes from InitClass, so the Tables and Relations collections are kept out of
    ''' designer serialization.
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
    ''' A missing table gives Nothing through CType, and the guard then skips the column rebind
    ''' instead of calling into Nothing.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAppointmentAlterations = CType(MyBase.Tables("AppointmentAlterations"), AppointmentAlterationsDataTable)
        If (initTable = True) AndAlso (Not (Me.tableAppointmentAlterations) Is Nothing) Then
            Me.tableAppointmentAlterations.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Adding a table or relation changes no cached field, so only Remove actions rebind.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Fixes the DataSet name and XML namespace and adds the single typed table, which the DataSet
    ''' then owns through its Tables collection.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "AppointmentAlterationsDataSet"
        Me.Namespace = "http://www.tempuri.org/AppointmentAlterations"
        Me.tableAppointmentAlterations = New AppointmentAlterationsDataTable()
        MyBase.Tables.Add(Me.tableAppointmentAlterations)
    End Sub
    ''' <summary>
    ''' Signature shared by the table's four typed row events.
    ''' </summary>
    Public Delegate Sub AppointmentAlterationsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentAlterationsRowChangeEvent)

    ''' <summary>
    ''' Typed table; its enumerator walks Rows, whose entries are AppointmentAlterationsRow because
    ''' NewRowFromBuilder creates them.
    ''' </summary>
    <Serializable()> Public Class AppointmentAlterationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached column objects, assigned when InitClass builds the schema and reassigned by name
        ''' in InitVars; every typed row accessor reads through these fields.
        ''' </summary>
        Private columnAppointmentAlterationID As DataColumn
        Private columnAppointmentID_Original As DataColumn
        Private columnAppointmentID_New As DataColumn
        Private columnAppointmentAlteredDate As DataColumn
        Private columnAppointmentAlteredBy As DataColumn
        Private columnAppointmentAlterationReason As DataColumn
        Private columnClientGUID As DataColumn

        ''' <summary>
        ''' One typed event per change or deletion stage, each raised after the matching base
        ''' handler.
        ''' </summary>
        Public Event AppointmentAlterationsRowChanged As AppointmentAlterationsRowChangeEventHandler
        Public Event AppointmentAlterationsRowChanging As AppointmentAlterationsRowChangeEventHandler
        Public Event AppointmentAlterationsRowDeleted As AppointmentAlterationsRowChangeEventHandler
        Public Event AppointmentAlterationsRowDeleting As AppointmentAlterationsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "AppointmentAlterations"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base restores columns and rows from the stream; InitVars then fills the cached
        ''' column fields, which would otherwise stay Nothing and break the row accessors.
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
        ''' The index must lie in 0 to Count - 1, as for the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AppointmentAlterationsRow
            Get
                Return CType(Me.Rows(index), AppointmentAlterationsRow)
            End Get
        End Property

        Public ReadOnly Property AppointmentAlterationIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentAlterationID
            End Get
        End Property

        Public ReadOnly Property AppointmentID_OriginalColumn() As DataColumn
            Get
                Return Me.columnAppointmentID_Original
            End Get
        End Property

        Public ReadOnly Property AppointmentID_NewColumn() As DataColumn
            Get
                Return Me.columnAppointmentID_New
            End Get
        End Property

        Public ReadOnly Property AppointmentAlteredDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentAlteredDate
            End Get
        End Property

        Public ReadOnly Property AppointmentAlteredByColumn() As DataColumn
            Get
                Return Me.columnAppointmentAlteredBy
            End Get
        End Property

        Public ReadOnly Property AppointmentAlterationReasonColumn() As DataColumn
            Get
                Return Me.columnAppointmentAlterationReason
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As AppointmentAlterationsDataTable = CType(MyBase.Clone, AppointmentAlterationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddAppointmentAlterationsRow(ByVal row As AppointmentAlterationsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Uses the auto-increment primary key, so rows added locally have negative IDs. For
        ''' example, the first row created gets -1 and FindByAppointmentAlterationID(-1) returns it;
        ''' an unknown ID returns Nothing.
        ''' </summary>
        Public Function FindByAppointmentAlterationID(ByVal appointmentAlterationID As Integer) As AppointmentAlterationsRow
            Return CType(Me.Rows.Find(New Object() {appointmentAlterationID}), AppointmentAlterationsRow)
        End Function

        ''' <summary>
        ''' The row receives its AppointmentAlterationID from the auto-increment sequence and
        ''' ClientGUID defaults to Guid.Empty. The other five fields stay DBNull until set, and the
        ''' row stays detached until AddAppointmentAlterationsRow.
        ''' </summary>
        Public Function NewAppointmentAlterationsRow() As AppointmentAlterationsRow
            Return CType(Me.NewRow, AppointmentAlterationsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once, unlike DataRow.Delete, which
        ''' keeps it marked Deleted for change tracking.
        ''' </summary>
        Public Sub RemoveAppointmentAlterationsRow(ByVal row As AppointmentAlterationsRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AppointmentAlterationsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AppointmentAlterationsRow)
        End Function

        ''' <summary>
        ''' Rebinds each of the seven column fields by name; a column absent from the restored
        ''' schema leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAppointmentAlterationID = MyBase.Columns("AppointmentAlterationID")
            Me.columnAppointmentID_Original = MyBase.Columns("AppointmentID_Original")
            Me.columnAppointmentID_New = MyBase.Columns("AppointmentID_New")
            Me.columnAppointmentAlteredDate = MyBase.Columns("AppointmentAlteredDate")
            Me.columnAppointmentAlteredBy = MyBase.Columns("AppointmentAlteredBy")
            Me.columnAppointmentAlterationReason = MyBase.Columns("AppointmentAlterationReason")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
        End Sub

        ''' <summary>
        ''' Seed -1 with step -1 makes new keys run -1, -2, -3, so locally created keys are negative
        ''' and cannot equal any zero-or-positive key loaded into the table. Only this key column
        ''' disallows DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAppointmentAlterationID = New DataColumn("AppointmentAlterationID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnAppointmentAlterationID.AllowDBNull = False
            Me.columnAppointmentAlterationID.AutoIncrement = True
            Me.columnAppointmentAlterationID.AutoIncrementSeed = -1
            Me.columnAppointmentAlterationID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnAppointmentAlterationID)
            Me.columnAppointmentID_Original = New DataColumn("AppointmentID_Original", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentID_Original)
            Me.columnAppointmentID_New = New DataColumn("AppointmentID_New", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentID_New)
            Me.columnAppointmentAlteredDate = New DataColumn("AppointmentAlteredDate", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentAlteredDate)
            Me.columnAppointmentAlteredBy = New DataColumn("AppointmentAlteredBy", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentAlteredBy)
            Me.columnAppointmentAlterationReason = New DataColumn("AppointmentAlterationReason", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentAlterationReason)
            ' ClientGUID defaults to Guid.Empty, so a new row has a non-null ClientGUID while the
            ' other nullable columns start as DBNull.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            ' Setting the key makes the table reject a second row with an ID already present and
            ' enables Rows.Find.
            Me.PrimaryKey = New DataColumn() {Me.columnAppointmentAlterationID}
        End Sub

        ''' <summary>
        ''' Each override runs the base logic first, then raises the typed event with the same row
        ''' cast to AppointmentAlterationsRow and the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AppointmentAlterationsRowChanged(Me, New AppointmentAlterationsRowChangeEvent(CType(e.Row, AppointmentAlterationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AppointmentAlterationsRowChanging(Me, New AppointmentAlterationsRowChangeEvent(CType(e.Row, AppointmentAlterationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AppointmentAlterationsRowDeleted(Me, New AppointmentAlterationsRowChangeEvent(CType(e.Row, AppointmentAlterationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AppointmentAlterationsRowDeleting(Me, New AppointmentAlterationsRowChangeEvent(CType(e.Row, AppointmentAlterationsRow), e.Action))
        End Sub
    End Class

    Public Class AppointmentAlterationsRow
        Inherits DataRow
        Private tableAppointmentAlterations As AppointmentAlterationsDataTable

        ''' <summary>
        ''' Only caches the typed table; unlike the address type row it sets no value, since the key
        ''' comes from the auto-increment column.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAppointmentAlterations = CType(Me.Table, AppointmentAlterationsDataTable)
        End Sub

        Public Property AppointmentAlterationID() As Integer
            Get
                ' No DBNull guard here, since the key column disallows DBNull.
                Return CType(Me(Me.tableAppointmentAlterations.AppointmentAlterationIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointmentAlterations.AppointmentAlterationIDColumn) = value
            End Set
        End Property

        Public Function IsAppointmentAlterationIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentAlterations.AppointmentAlterationIDColumn)
        End Function

        Public Sub SetAppointmentAlterationIDNull()
            Me(Me.tableAppointmentAlterations.AppointmentAlterationIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentID_Original() As Integer
            Get
                Try
                    ' This getter and those below turn the InvalidCastException raised when
                    ' casting DBNull into a StrongTypingException; calling the matching Is...Null
                    ' method first avoids the exception.
                    Return CType(Me(Me.tableAppointmentAlterations.AppointmentID_OriginalColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentID_Original because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointmentAlterations.AppointmentID_OriginalColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True when the column holds DBNull, as on a new row where this value was never set.
        ''' </summary>
        Public Function IsAppointmentID_OriginalNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentAlterations.AppointmentID_OriginalColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, after which the AppointmentID_Original getter throws until a value is
        ''' assigned again.
        ''' </summary>
        Public Sub SetAppointmentID_OriginalNull()
            Me(Me.tableAppointmentAlterations.AppointmentID_OriginalColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentID_New() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointmentAlterations.AppointmentID_NewColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentID_New because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointmentAlterations.AppointmentID_NewColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True when the column holds DBNull, as on a new row where this value was never set.
        ''' </summary>
        Public Function IsAppointmentID_NewNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentAlterations.AppointmentID_NewColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, after which the AppointmentID_New getter throws until a value is assigned
        ''' again.
        ''' </summary>
        Public Sub SetAppointmentID_NewNull()
            Me(Me.tableAppointmentAlterations.AppointmentID_NewColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentAlteredDate() As Date
            Get
                Try
                    ' The column type is System.DateTime, which is what VB Date maps to, so the
                    ' cast succeeds for any stored non-null value.
                    Return CType(Me(Me.tableAppointmentAlterations.AppointmentAlteredDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentAlteredDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointmentAlterations.AppointmentAlteredDateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True when no altered date has been stored or it was cleared with
        ''' SetAppointmentAlteredDateNull.
        ''' </summary>
        Public Function IsAppointmentAlteredDateNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentAlterations.AppointmentAlteredDateColumn)
        End Function

        Public Sub SetAppointmentAlteredDateNull()
            Me(Me.tableAppointmentAlterations.AppointmentAlteredDateColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentAlteredBy() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointmentAlterations.AppointmentAlteredByColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentAlteredBy because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointmentAlterations.AppointmentAlteredByColumn) = value
            End Set
        End Property

        Public Function IsAppointmentAlteredByNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentAlterations.AppointmentAlteredByColumn)
        End Function

        Public Sub SetAppointmentAlteredByNull()
            ' Stores DBNull, after which the AppointmentAlteredBy getter throws until a value is
            ' assigned again.
            Me(Me.tableAppointmentAlterations.AppointmentAlteredByColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentAlterationReason() As Integer
            Get
                Try
                    ' Stored as a plain Int32 code; nothing in this table restricts its range.
                    Return CType(Me(Me.tableAppointmentAlterations.AppointmentAlterationReasonColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentAlterationReason because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointmentAlterations.AppointmentAlterationReasonColumn) = value
            End Set
        End Property

        Public Function IsAppointmentAlterationReasonNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentAlterations.AppointmentAlterationReasonColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, after which the AppointmentAlterationReason getter throws until a value
        ''' is assigned again.
        ''' </summary>
        Public Sub SetAppointmentAlterationReasonNull()
            Me(Me.tableAppointmentAlterations.AppointmentAlterationReasonColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' A new row holds Guid.Empty by default, so this getter throws only after
                    ' SetClientGUIDNull or when DBNull was loaded.
                    Return CType(Me(Me.tableAppointmentAlterations.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointmentAlterations.ClientGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns False for Guid.Empty, so an unset ClientGUID on a new row counts as not null.
        ''' </summary>
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentAlterations.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableAppointmentAlterations.ClientGUIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data passed to the four typed row events; Row and Action are set once in the
    ''' constructor and only exposed read-only.
    ''' </summary>
    Public Class AppointmentAlterationsRowChangeEvent
        Inherits EventArgs
        Private eventRow As AppointmentAlterationsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As AppointmentAlterationsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AppointmentAlterationsRow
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
