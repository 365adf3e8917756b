' Defines a typed DataSet that holds one table of appointment rows with five nullable columns, and
' gives typed access to each column along with typed row-change events. The DataSet constructor
' builds the table through InitClass and caches it in a field. The table caches its five
' DataColumn objects the same way, and each row reads and writes through those cached references.
' Clone and any removal from the Tables or Relations collections call InitVars, which re-binds the
' cached fields by name so they keep matching the objects the DataSet actually holds.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Appointments table, filled by the InvoicePrint8DataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicePrint8DataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the Appointments table that all typed access goes through; InitVars
    ''' keeps it equal to the table stored under that name in Tables.
    ''' </summary>
    Private tableAppointments As AppointmentsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Appointments() As AppointmentsDataTable
        Get
            ' Becomes Nothing once the table is removed from Tables, because SchemaChanged then
            ' re-runs InitVars and the name lookup finds nothing.
            Return Me.tableAppointments
        End Get
    End Property

    ''' <summary>
    ''' A new instance always starts with an empty Appointments table; rows come only from whatever
    ''' fills it afterwards.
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
    ''' DataSet.Clone copies the schema but no rows, so the returned DataSet has an empty
    ''' Appointments table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicePrint8DataSet = CType(MyBase.Clone, InvoicePrint8DataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by its name rather than by position; when no such table exists the field
    ''' becomes Nothing and the column re-binding is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableAppointments = CType(Me.Tables("Appointments"), AppointmentsDataTable)
        If (Not (Me.tableAppointments) Is Nothing) Then
            Me.tableAppointments.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Handles changes to both the Tables and Relations collections but acts only on removals,
    ''' since only a removal can leave the cached field pointing at a table no longer in this
    ''' DataSet.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace become the root element name and its XML namespace when the
    ''' DataSet is written or read as XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "InvoicePrint8DataSet"
        Me.Namespace = "http://www.tempuri.org/InvoicePrint8"
        Me.tableAppointments = New AppointmentsDataTable()
        Me.Tables.Add(Me.tableAppointments)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events; it is declared inside the DataSet class, so outside
    ''' code refers to it through InvoicePrint8DataSet.
    ''' </summary>
    Public Delegate Sub AppointmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentsRowChangeEvent)

    ''' <summary>
    ''' No column is marked non-null and there is no primary key, so any column of any row may hold
    ''' DBNull and the table offers no Find method.
    ''' </summary>
    <Serializable()> Public Class AppointmentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references filled by InitClass and re-bound by InitVars; the row accessors read
        ''' through these instead of looking columns up by name each time.
        ''' </summary>
        Private columnAppointmentGUID As DataColumn
        Private columnAppointmentDate As DataColumn
        Private columnAppointmentNotes As DataColumn
        Private columnAppointmentStartTime As DataColumn
        Private columnAppointmentEndTime As DataColumn

        ''' <summary>
        ''' Typed counterparts of the DataTable row events, raised right after the base events by
        ''' the overrides at the end of this class.
        ''' </summary>
        Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

        ''' <summary>
        ''' The table name is set before InitClass so that the DataSet's InitVars can find this
        ''' table under "Appointments".
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Appointments"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted but not yet accepted;
        ''' Browsable(False) keeps it out of property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder creates every row of this table as an
        ''' AppointmentsRow; an index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AppointmentsRow
            Get
                Return CType(Me.Rows(index), AppointmentsRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the same Rows collection, so deleted-but-unaccepted rows come back too, each
        ''' typed as Object.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Copies the schema without rows, then points the clone's column fields at the clone's own
        ''' columns by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As AppointmentsDataTable = CType(MyBase.Clone, AppointmentsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Called by the base class whenever it needs a fresh table of this type, which is why the
        ''' cast in Clone succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New AppointmentsDataTable()
        End Function

        Public ReadOnly Property AppointmentGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentDate
            End Get
        End Property

        Public ReadOnly Property AppointmentNotesColumn() As DataColumn
            Get
                Return Me.columnAppointmentNotes
            End Get
        End Property

        Public ReadOnly Property AppointmentStartTimeColumn() As DataColumn
            Get
                Return Me.columnAppointmentStartTime
            End Get
        End Property

        Public ReadOnly Property AppointmentEndTimeColumn() As DataColumn
            Get
                Return Me.columnAppointmentEndTime
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add rejects a row that already belongs to a table, so rows should come from
        ''' NewAppointmentsRow and be added once.
        ''' </summary>
        Public Overloads Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is a detached AppointmentsRow whose
        ''' five columns are all DBNull until set.
        ''' </summary>
        Public Function NewAppointmentsRow() As AppointmentsRow
            Return CType(Me.NewRow(), AppointmentsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of Rows entirely instead of marking it Deleted.
        ''' </summary>
        Public Sub RemoveAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row this table creates, whether through NewRow or while data is loaded, is built
        ''' here.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AppointmentsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AppointmentsRow)
        End Function

        ''' <summary>
        ''' Lookups are by column name, so a missing or renamed column leaves its field Nothing and
        ''' its typed accessor failing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAppointmentGUID = MyBase.Columns("AppointmentGUID")
            Me.columnAppointmentDate = MyBase.Columns("AppointmentDate")
            Me.columnAppointmentNotes = MyBase.Columns("AppointmentNotes")
            Me.columnAppointmentStartTime = MyBase.Columns("AppointmentStartTime")
            Me.columnAppointmentEndTime = MyBase.Columns("AppointmentEndTime")
        End Sub

        ''' <summary>
        ''' The third DataColumn argument is the expression; Nothing makes every column a plain
        ''' stored value, and the captions are display text only.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAppointmentGUID = New DataColumn("AppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentGUID.Caption = "Appointment GUID"
            Me.Columns.Add(Me.columnAppointmentGUID)
            Me.columnAppointmentDate = New DataColumn("AppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentDate.Caption = "Appointment Date"
            Me.Columns.Add(Me.columnAppointmentDate)
            Me.columnAppointmentNotes = New DataColumn("AppointmentNotes", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAppointmentNotes.Caption = "Appointment Notes"
            Me.Columns.Add(Me.columnAppointmentNotes)
            Me.columnAppointmentStartTime = New DataColumn("AppointmentStartTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentStartTime.Caption = "Appointment Start Time"
            Me.Columns.Add(Me.columnAppointmentStartTime)
            Me.columnAppointmentEndTime = New DataColumn("AppointmentEndTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentEndTime.Caption = "Appointment End Time"
            Me.Columns.Add(Me.columnAppointmentEndTime)
        End Sub

        ''' <summary>
        ''' The base call comes first, so handlers on the ordinary RowChanged event run before
        ''' AppointmentsRowChanged handlers.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AppointmentsRowChanged(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' If a base RowChanging handler throws, the change is cancelled and the typed event is
        ''' never raised.
        ''' </summary>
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
    ''' Row type with a typed getter and setter plus an Is...Null check and a Set...Null method for
    ''' each of the five columns.
    ''' </summary>
    Public Class AppointmentsRow
        Inherits DataRow
        ''' <summary>
        ''' Set once in the constructor from the row's Table and used by every accessor.
        ''' </summary>
        Private tableAppointments As AppointmentsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is available here because the builder binds the row to its table before the
            ' constructor body runs.
            Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
        End Sub

        Public Property AppointmentGUID() As System.Guid
            Get
                ' Reading DBNull fails the conversion with InvalidCastException, which is rethrown
                ' as StrongTypingException with the original as its inner exception; calling
                ' IsAppointmentGUIDNull first avoids the throw.
                Try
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

        ''' <summary>
        ''' Storing DBNull is the only way to clear this column, because a Guid value cannot itself
        ''' be empty of data.
        ''' </summary>
        Public Sub SetAppointmentGUIDNull()
            Me(Me.tableAppointments.AppointmentGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentDate() As Date
            Get
                ' Example: an appointment loaded with a NULL date makes this getter throw
                ' StrongTypingException, while IsAppointmentDateNull returns True.
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentDateColumn) = value
            End Set
        End Property

        Public Function IsAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentDateColumn)
        End Function

        Public Sub SetAppointmentDateNull()
            Me(Me.tableAppointments.AppointmentDateColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentNotes() As String
            Get
                Try
                    ' Although the property is a String, DBNull does not convert to one, so a NULL
                    ' note throws here rather than returning Nothing.
                    Return CType(Me(Me.tableAppointments.AppointmentNotesColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentNotes because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.AppointmentNotesColumn) = value
            End Set
        End Property

        Public Function IsAppointmentNotesNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentNotesColumn)
        End Function

        Public Sub SetAppointmentNotesNull()
            Me(Me.tableAppointments.AppointmentNotesColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentStartTime() As Date
            Get
                Try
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

        Public Property AppointmentEndTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentEndTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentEndTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentEndTimeColumn) = value
            End Set
        End Property

        Public Function IsAppointmentEndTimeNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentEndTimeColumn)
        End Function

        Public Sub SetAppointmentEndTimeNull()
            Me(Me.tableAppointments.AppointmentEndTimeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments pairing the affected row with the DataRowAction that the base event
    ''' reported, such as Add, Change or Delete.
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
