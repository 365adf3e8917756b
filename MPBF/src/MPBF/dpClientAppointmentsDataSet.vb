' Holds one client's appointment rows in memory as a single seven-column table and exposes them
' through typed classes. The outer DataSet creates one AppointmentsDataTable at construction and
' caches it. The table caches its seven DataColumn objects, and each AppointmentsRow caches its
' table and reads and writes cells through those column fields. Both caches are rebuilt by name
' through InitVars after Clone or when a table or relation is removed; the data set's InitVars
' calls the table's, so the two stay in step. Row changes raise the base DataTable events first,
' then typed events that carry the AppointmentsRow and its action.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpClientAppointments data provider: one client's appointments, as offered
''' for invoicing and letters. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or
''' relations.
''' </summary>
<Serializable()> _
Public Class dpClientAppointmentsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table that InitClass creates. The Appointments property returns it,
    ''' and InitVars rebinds it after cloning or schema removal.
    ''' </summary>
    Private tableAppointments As AppointmentsDataTable

    Public Sub New()
        MyBase.New()
        ' Schema setup is wrapped in BeginInit/EndInit. The handlers are attached after InitClass,
        ' so adding the initial table never reaches SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        ' Any removal from Tables or Relations makes SchemaChanged rebind the cached table and
        ' column fields.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes a designer serialise the table's contents, not a new reference; the
    ''' property has no setter to take one.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Appointments() As AppointmentsDataTable
        Get
            Return Me.tableAppointments
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The base Clone copies the schema but not the rows. The CType throws InvalidCastException
        ' if the copy is not this type, and InitVars then points the clone's cached fields at its
        ' own table and columns.
        Dim cln As dpClientAppointmentsDataSet = CType(MyBase.Clone, dpClientAppointmentsDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Finds the table by the name "Appointments". If no table has that name, the field becomes
        ' Nothing, column rebinding is skipped, and the Appointments property returns Nothing.
        Me.tableAppointments = CType(MyBase.Tables("Appointments"), AppointmentsDataTable)
        If (Not (Me.tableAppointments) Is Nothing) Then
            Me.tableAppointments.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions cannot make the cached references stale. A removed table would leave the field
        ' pointing at a table that is no longer in this set, so only Remove triggers a rebind.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' The set name and namespace name the root element and XML namespace when the set is
        ' written to or read from XML.
        Me.DataSetName = "dpClientAppointmentsDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientAppointments"
        Me.tableAppointments = New AppointmentsDataTable()
        MyBase.Tables.Add(Me.tableAppointments)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events; the handler gets the table as sender and the row
    ''' with its DataRowAction.
    ''' </summary>
    Public Delegate Sub AppointmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentsRowChangeEvent)

    ''' <summary>
    ''' A DataTable whose rows are AppointmentsRow objects. NewRowFromBuilder makes every row
    ''' created or filled through this table that type, which the casts in Item and the event
    ''' overrides rely on.
    ''' </summary>
    <Serializable()> Public Class AppointmentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column fields let the row properties index cells by DataColumn instead of by name.
        ''' InitClass creates them and InitVars rebinds them to the clone's columns.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnAppointmentGUID As DataColumn
        Private columnAppointmentStartTime As DataColumn
        Private columnAppointmentCancelled As DataColumn
        Private columnAppointmentGLGUID As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Raised after the base RowChanged handling, for adds, changes, commits and rollbacks on a
        ''' row.
        ''' </summary>
        Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' "Appointments" is the key the data set's InitVars uses to find this table again, so
            ' the two names must match.
            Me.TableName = "Appointments"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Rows.Count also counts rows marked Deleted until changes are accepted. Browsable(False)
        ''' hides the property from property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As AppointmentsRow
            Get
                ' Rows(index) throws for an index outside 0 to Count-1. The cast succeeds for rows
                ' this table built.
                Return CType(Me.Rows(index), AppointmentsRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields rows typed as Object, each one an AppointmentsRow, in Rows order, including
            ' rows marked Deleted.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' Copies the columns without rows, then rebinds the clone's column fields by name so
            ' its rows' typed properties use the clone's columns.
            Dim cln As AppointmentsDataTable = CType(MyBase.Clone, AppointmentsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from NewAppointmentsRow on this table and must not already be in a
        ''' table. Adding it raises RowChanging and RowChanged with the Add action.
        ''' </summary>
        Public Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function AddAppointmentsRow(ByVal clientGUID As System.Guid, ByVal appointmentGUID As System.Guid, ByVal appointmentStartTime As Date, ByVal appointmentCancelled As Boolean, ByVal appointmentGLGUID As System.Guid, ByVal friendlyClientID As String, ByVal preferredName As String) As AppointmentsRow
            Dim rowAppointmentsRow As AppointmentsRow = CType(Me.NewRow, AppointmentsRow)
            ' Values go in by position, so their order must match the order InitClass adds the
            ' columns: clientGUID fills column 0, appointmentStartTime column 2 and preferredName
            ' column 6. Reordering the columns without reordering this array stores values in the
            ' wrong cells or fails type conversion.
            rowAppointmentsRow.ItemArray = New Object() {clientGUID, appointmentGUID, appointmentStartTime, appointmentCancelled, appointmentGLGUID, friendlyClientID, preferredName}
            Me.Rows.Add(rowAppointmentsRow)
            Return rowAppointmentsRow
        End Function

        Public Function NewAppointmentsRow() As AppointmentsRow
            ' The new row is detached; it is not in Rows and raises no events until it is passed
            ' to AddAppointmentsRow.
            Return CType(Me.NewRow, AppointmentsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Called by NewRow and by fills; this is where every row in the table becomes an
            ' AppointmentsRow.
            Return New AppointmentsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base DataTable which row type to create when it builds arrays of rows.
            Return GetType(AppointmentsRow)
        End Function

        Public Sub RemoveAppointmentsRow(ByVal row As AppointmentsRow)
            ' Removes the row outright instead of marking it Deleted, so no pending delete is left
            ' for an adapter to send.
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentStartTimeColumn() As DataColumn
            Get
                Return Me.columnAppointmentStartTime
            End Get
        End Property

        Public ReadOnly Property AppointmentCancelledColumn() As DataColumn
            Get
                Return Me.columnAppointmentCancelled
            End Get
        End Property

        Public ReadOnly Property AppointmentGLGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentGLGUID
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        Friend Sub InitVars()
            ' Lookups by name; a column missing from the collection leaves its field Nothing.
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAppointmentGUID = MyBase.Columns("AppointmentGUID")
            Me.columnAppointmentStartTime = MyBase.Columns("AppointmentStartTime")
            Me.columnAppointmentCancelled = MyBase.Columns("AppointmentCancelled")
            Me.columnAppointmentGLGUID = MyBase.Columns("AppointmentGLGUID")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        Private Sub InitClass()
            ' Each column has no expression and maps to an XML element. None is marked
            ' non-nullable or unique, and the table has no primary key, so DBNull values and
            ' duplicate rows are both accepted. The Add order sets the positions used by
            ' ItemArray.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnAppointmentGUID = New DataColumn("AppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentGUID.Caption = "Appointment GUID"
            MyBase.Columns.Add(Me.columnAppointmentGUID)
            Me.columnAppointmentStartTime = New DataColumn("AppointmentStartTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentStartTime.Caption = "Appointment Start Time"
            MyBase.Columns.Add(Me.columnAppointmentStartTime)
            Me.columnAppointmentCancelled = New DataColumn("AppointmentCancelled", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnAppointmentCancelled.Caption = "Appointment Cancelled"
            MyBase.Columns.Add(Me.columnAppointmentCancelled)
            Me.columnAppointmentGLGUID = New DataColumn("AppointmentGLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentGLGUID.Caption = "Appointment GLGUID"
            MyBase.Columns.Add(Me.columnAppointmentGLGUID)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, then the typed event. The cast relies on every row
            ' being an AppointmentsRow.
            MyBase.OnRowChanged(e)
            RaiseEvent AppointmentsRowChanged(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AppointmentsRowChanging(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AppointmentsRowDeleted(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AppointmentsRowDeleting(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view of one row. Each property reads or writes one cell through the column cached on
    ''' the table, and each nullable cell has an Is…Null test and a Set…Null writer.
    ''' </summary>
    Public Class AppointmentsRow
        Inherits DataRow
        Private tableAppointments As AppointmentsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Cached once, when the row is built; the builder has already tied the row to its
            ' table.
            Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' A DBNull cell fails this cast with InvalidCastException, which is rethrown
                    ' as StrongTypingException. Callers should test IsClientGUIDNull before
                    ' reading.
                    Return CType(Me(Me.tableAppointments.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' For a row in the table, assigning a value raises RowChanging and RowChanged with
                ' the Change action.
                Me(Me.tableAppointments.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ClientGUIDColumn)
        End Function

        ''' <summary>
        ''' Convert.DBNull is DBNull.Value, so IsClientGUIDNull returns True afterwards and the
        ''' getter throws.
        ''' </summary>
        Public Sub SetClientGUIDNull()
            Me(Me.tableAppointments.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentGUID() As System.Guid
            Get
                Try
                    ' As with ClientGUID, a DBNull cell ends in StrongTypingException, not
                    ' Guid.Empty.
                    Return CType(Me(Me.tableAppointments.AppointmentGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointments.AppointmentGUIDColumn) = value
            End Set
        End Property

        Public Function IsAppointmentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentGUIDColumn)
        End Function

        Public Sub SetAppointmentGUIDNull()
            Me(Me.tableAppointments.AppointmentGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentStartTime() As Date
            Get
                Try
                    ' A NULL start time is never turned into a default date; the getter throws, so
                    ' check IsAppointmentStartTimeNull first.
                    Return CType(Me(Me.tableAppointments.AppointmentStartTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentStartTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentStartTimeColumn) = value
            End Set
        End Property

        Public Function IsAppointmentStartTimeNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentStartTimeColumn)
        End Function

        Public Sub SetAppointmentStartTimeNull()
            Me(Me.tableAppointments.AppointmentStartTimeColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentCancelled() As Boolean
            Get
                Try
                    ' DBNull is not read as False; the getter throws. Code that decides on
                    ' cancellation must test IsAppointmentCancelledNull first.
                    Return CType(Me(Me.tableAppointments.AppointmentCancelledColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentCancelled because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentCancelledColumn) = value
            End Set
        End Property

        Public Function IsAppointmentCancelledNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentCancelledColumn)
        End Function

        Public Sub SetAppointmentCancelledNull()
            Me(Me.tableAppointments.AppointmentCancelledColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentGLGUID() As System.Guid
            Get
                Try
                    ' Same null rule: a DBNull cell throws instead of returning Guid.Empty.
                    Return CType(Me(Me.tableAppointments.AppointmentGLGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentGLGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointments.AppointmentGLGUIDColumn) = value
            End Set
        End Property

        Public Function IsAppointmentGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentGLGUIDColumn)
        End Function

        Public Sub SetAppointmentGLGUIDNull()
            Me(Me.tableAppointments.AppointmentGLGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FriendlyClientID() As String
            Get
                Try
                    ' An empty string is a stored value that reads back as ""; only DBNull makes
                    ' this getter throw.
                    Return CType(Me(Me.tableAppointments.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableAppointments.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        Public Property PreferredName() As String
            Get
                Try
                    ' As with FriendlyClientID, an empty string reads back normally and only
                    ' DBNull throws.
                    Return CType(Me(Me.tableAppointments.PreferredNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableAppointments.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Arguments for the typed row events: the row and the DataRowAction from the base event, both
    ''' fixed at construction.
    ''' </summary>
    Public Class AppointmentsRowChangeEvent
        Inherits EventArgs
        Private eventRow As AppointmentsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As AppointmentsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AppointmentsRow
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
