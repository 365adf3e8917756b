' Holds appointment rows in one strongly typed table with three nullable columns (a cancelled
' flag, a referral Guid and a first appointment date) for the invoice printing code to read.
' InvoicePrint5DataSet owns a single AppointmentsDataTable. That table's InitClass builds the
' columns and keeps each in a field, and AppointmentsRow reads and writes cells through those
' fields. The table raises typed events that carry the row and its action. The table and column
' fields are only cached references, so InitVars looks them up again by name after Clone or after
' a table leaves the set.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Appointments table, filled by the InvoicePrint5DataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicePrint5DataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one table. It stays valid only because InitVars reruns after a clone
    ''' and after any removal from Tables, and it becomes Nothing if the Appointments table itself
    ''' is removed.
    ''' </summary>
    Private tableAppointments As AppointmentsDataTable

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than try to
    ''' assign this read-only property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Appointments() As AppointmentsDataTable
        Get
            Return Me.tableAppointments
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup, so the table is added while the set is
        ' marked as initializing.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicePrint5DataSet = CType(MyBase.Clone, InvoicePrint5DataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name, so the field becomes Nothing once Appointments is removed; a
    ''' plain DataTable left under that name would make the CType throw InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableAppointments = CType(Me.Tables("Appointments"), AppointmentsDataTable)
        ' When the table exists, its own column fields are re-read by name as well, so row
        ' accessors follow the current columns.
        If (Not (Me.tableAppointments) Is Nothing) Then
            Me.tableAppointments.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions re-bind the fields; an Add or Refresh on the Tables or Relations
    ''' collection leaves the cached table as it was.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "InvoicePrint5DataSet"
        ' DataSetName and Namespace set the root element name and the XML namespace used when the
        ' set is written or read as XML.
        Me.Namespace = "http://www.tempuri.org/InvoicePrint5"
        Me.tableAppointments = New AppointmentsDataTable()
        Me.Tables.Add(Me.tableAppointments)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events that AppointmentsDataTable raises.
    ''' </summary>
    Public Delegate Sub AppointmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentsRowChangeEvent)

    ''' <summary>
    ''' Enumerating yields the entries of Rows, which are AppointmentsRow instances because
    ''' NewRowFromBuilder creates every row of this table.
    ''' </summary>
    <Serializable()> Public Class AppointmentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references set by InitClass at construction and refreshed by InitVars; every
        ''' AppointmentsRow accessor reads them.
        ''' </summary>
        Private columnAppointmentCancelled As DataColumn
        Private columnAppointmentReferralGUID As DataColumn
        Private columnFirstAppointmentDate As DataColumn

        Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Appointments"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers; it mirrors Rows.Count, so a freshly built table reports
        ''' 0.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 fails inside Rows before the cast runs.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AppointmentsRow
            Get
                Return CType(Me.Rows(index), AppointmentsRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base clone copies the schema without rows; InitVars then points the column fields at
        ''' the clone's own columns instead of this table's.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As AppointmentsDataTable = CType(MyBase.Clone, AppointmentsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Makes the base class build AppointmentsDataTable instances when it clones or copies, so
        ''' the CType in both Clone methods succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New AppointmentsDataTable()
        End Function

        Public ReadOnly Property AppointmentCancelledColumn() As DataColumn
            Get
                Return Me.columnAppointmentCancelled
            End Get
        End Property

        Public ReadOnly Property AppointmentReferralGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentReferralGUID
            End Get
        End Property

        Public ReadOnly Property FirstAppointmentDateColumn() As DataColumn
            Get
                Return Me.columnFirstAppointmentDate
            End Get
        End Property

        ''' <summary>
        ''' The row should come from this table's NewAppointmentsRow; Rows.Add throws
        ''' ArgumentException for a row that is already in a table or belongs to another table.
        ''' </summary>
        Public Overloads Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast holds. The returned row is detached,
        ''' and every cell starts as DBNull because InitClass sets no default values.
        ''' </summary>
        Public Function NewAppointmentsRow() As AppointmentsRow
            Return CType(Me.NewRow(), AppointmentsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright rather than marking it Deleted, so no deleted row
        ''' remains for a later update to act on.
        ''' </summary>
        Public Sub RemoveAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row this table creates is an AppointmentsRow, which the casts in Item,
        ''' NewAppointmentsRow and the four event overrides depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AppointmentsRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class which row type to use when it allocates arrays of rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AppointmentsRow)
        End Function

        ''' <summary>
        ''' Looks each column up by name; a name that is not found leaves its field Nothing, and the
        ''' row accessors for that column then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAppointmentCancelled = MyBase.Columns("AppointmentCancelled")
            Me.columnAppointmentReferralGUID = MyBase.Columns("AppointmentReferralGUID")
            Me.columnFirstAppointmentDate = MyBase.Columns("FirstAppointmentDate")
        End Sub

        ''' <summary>
        ''' No column sets AllowDBNull to False, a default value or a unique constraint, and no
        ''' primary key is defined. All three columns therefore accept DBNull, and duplicate rows
        ''' are allowed. Element mapping writes each value as a child element in XML.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAppointmentCancelled = New DataColumn("AppointmentCancelled", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnAppointmentCancelled.Caption = "Appointment Cancelled"
            Me.Columns.Add(Me.columnAppointmentCancelled)
            Me.columnAppointmentReferralGUID = New DataColumn("AppointmentReferralGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentReferralGUID.Caption = "Appointment Referral GUID"
            Me.Columns.Add(Me.columnAppointmentReferralGUID)
            Me.columnFirstAppointmentDate = New DataColumn("FirstAppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnFirstAppointmentDate.Caption = "First Appointment Date"
            Me.Columns.Add(Me.columnFirstAppointmentDate)
        End Sub

        ''' <summary>
        ''' The base handler runs first, so untyped RowChanged subscribers see the change before
        ''' AppointmentsRowChanged is raised with the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AppointmentsRowChanged(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised while the change is still pending, after the base RowChanging subscribers have
        ''' run.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AppointmentsRowChanging(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Follows the same order as OnRowChanged: base subscribers first, then the typed
        ''' AppointmentsRowDeleted event.
        ''' </summary>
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
    ''' Caches its owning table at construction, so each accessor reaches its column through that
    ''' table's fields.
    ''' </summary>
    Public Class AppointmentsRow
        Inherits DataRow
        Private tableAppointments As AppointmentsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
        End Sub

        Public Property AppointmentCancelled() As Boolean
            Get
                Try
                    ' A DBNull cell cannot be cast to Boolean, and the resulting
                    ' InvalidCastException is rethrown as StrongTypingException. Callers should
                    ' check IsAppointmentCancelledNull first: a row fresh from NewAppointmentsRow
                    ' throws here until a value is set.
                    Return CType(Me(Me.tableAppointments.AppointmentCancelledColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentCancelled because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Writing through the indexer raises the table's changing and changed events when
                ' the row is attached. A Boolean cannot carry null, so SetAppointmentCancelledNull
                ' is what clears the cell.
                Me(Me.tableAppointments.AppointmentCancelledColumn) = value
            End Set
        End Property

        Public Function IsAppointmentCancelledNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentCancelledColumn)
        End Function

        Public Sub SetAppointmentCancelledNull()
            ' System.Convert.DBNull is DBNull.Value, the marker that IsNull tests for.
            Me(Me.tableAppointments.AppointmentCancelledColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentReferralGUID() As System.Guid
            Get
                Try
                    ' Follows the same null rule as AppointmentCancelled: a DBNull referral Guid
                    ' surfaces as StrongTypingException, so test IsAppointmentReferralGUIDNull
                    ' before reading.
                    Return CType(Me(Me.tableAppointments.AppointmentReferralGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentReferralGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointments.AppointmentReferralGUIDColumn) = value
            End Set
        End Property

        Public Function IsAppointmentReferralGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentReferralGUIDColumn)
        End Function

        Public Sub SetAppointmentReferralGUIDNull()
            Me(Me.tableAppointments.AppointmentReferralGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FirstAppointmentDate() As Date
            Get
                Try
                    ' Reading a DBNull date throws StrongTypingException;
                    ' IsFirstAppointmentDateNull tells the caller whether a date is stored.
                    Return CType(Me(Me.tableAppointments.FirstAppointmentDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstAppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.FirstAppointmentDateColumn) = value
            End Set
        End Property

        Public Function IsFirstAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.FirstAppointmentDateColumn)
        End Function

        Public Sub SetFirstAppointmentDateNull()
            Me(Me.tableAppointments.FirstAppointmentDateColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the row and action passed in by the table's event overrides; both are fixed at
    ''' construction and exposed read-only.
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
