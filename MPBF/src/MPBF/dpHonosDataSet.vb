' Holds one table of consultation rows, each with three typed columns, and gives typed access to
' the table, its columns and each row's values. The constructor builds the table and its columns
' through the two InitClass methods. It then watches the Tables and Relations collections so that
' removing a table re-reads the cached table and column fields through InitVars. Clone re-reads
' the same fields so they point at the copy's objects. The table creates every row through
' NewRowFromBuilder, so each row is a ConsultationRow, and it re-raises the base row events as
' typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpHonos data provider: one client's HoNOS scores per consultation, with
''' the appointment date, for the history chart. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has
''' no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpHonosDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached so the Consultation property needs no name lookup. InitVars re-reads it, and it
    ''' becomes Nothing once the "Consultation" table is removed from Tables.
    ''' </summary>
    Private tableConsultation As ConsultationDataTable

    Public Sub New()
        MyBase.New()
        ' BeginInit/EndInit bracket the schema setup. The handlers are attached only after
        ' InitClass has added the table.
        Me.BeginInit()
        Me.InitClass()
        ' Changes to both Tables and Relations go to SchemaChanged, which acts only on removals.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than the
    ''' property itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Consultation() As ConsultationDataTable
        Get
            ' Can be Nothing after the table has been removed from Tables.
            Return Me.tableConsultation
        End Get
    End Property

    ''' <summary>
    ''' The base clone copies the schema but not the data. InitVars then points the cached table and
    ''' column fields at the clone's own objects, so its accessors do not reach the original.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpHonosDataSet = CType(MyBase.Clone, dpHonosDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup is by name. If the table is missing, the field becomes Nothing and the column
        ' refresh is skipped.
        Me.tableConsultation = CType(MyBase.Tables("Consultation"), ConsultationDataTable)
        If (Not (Me.tableConsultation) Is Nothing) Then
            Me.tableConsultation.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions leave the cached table valid, but a removal could leave it pointing at a
        ' detached table, so only removals trigger a refresh.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dpHonosDataSet"
        Me.Namespace = "http://www.tempuri.org/dpHonos"
        Me.tableConsultation = New ConsultationDataTable()
        MyBase.Tables.Add(Me.tableConsultation)
    End Sub

    ''' <summary>
    ''' One typed handler signature is shared by all four row events of the table.
    ''' </summary>
    Public Delegate Sub ConsultationRowChangeEventHandler(ByVal sender As Object, ByVal e As ConsultationRowChangeEvent)

    <Serializable()> Public Class ConsultationDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references are cached for the row properties. The name lookups in InitVars
        ''' refresh them after cloning.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnAppointmentDate As DataColumn
        Private columnCNumeric20 As DataColumn

        Public Event ConsultationRowChanged As ConsultationRowChangeEventHandler
        Public Event ConsultationRowChanging As ConsultationRowChangeEventHandler
        Public Event ConsultationRowDeleted As ConsultationRowChangeEventHandler
        Public Event ConsultationRowDeleting As ConsultationRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name is set before InitClass and must match the name the data set's InitVars
            ' looks up.
            Me.TableName = "Consultation"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Reads Rows.Count, so rows marked Deleted but not yet accepted are counted too.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ConsultationRow
            Get
                ' An out-of-range index throws from Rows. The cast holds because this table builds
                ' its rows through NewRowFromBuilder.
                Return CType(Me.Rows(index), ConsultationRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields rows typed as Object, so callers cast each one to ConsultationRow.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As ConsultationDataTable = CType(MyBase.Clone, ConsultationDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from NewConsultationRow on this table, because Rows.Add rejects a row
        ''' that belongs to another table.
        ''' </summary>
        Public Sub AddConsultationRow(ByVal row As ConsultationRow)
            Me.Rows.Add(row)
        End Sub

        Public Function AddConsultationRow(ByVal clientGUID As System.Guid, ByVal appointmentDate As Date, ByVal cNumeric20 As Decimal) As ConsultationRow
            Dim rowConsultationRow As ConsultationRow = CType(Me.NewRow, ConsultationRow)
            ' ItemArray is positional and must follow the column order in InitClass. For example,
            ' AddConsultationRow(g, d, 12.5D) puts g in ClientGUID, d in AppointmentDate and 12.5
            ' in CNumeric20.
            rowConsultationRow.ItemArray = New Object() {clientGUID, appointmentDate, cNumeric20}
            ' Adding the row raises RowChanging and RowChanged with Action Add, which the
            ' overrides below turn into typed events.
            Me.Rows.Add(rowConsultationRow)
            Return rowConsultationRow
        End Function

        Public Function NewConsultationRow() As ConsultationRow
            Return CType(Me.NewRow, ConsultationRow)
        End Function

        ''' <summary>
        ''' NewRow and adapter fills both build rows here, so the table holds only ConsultationRow
        ''' objects.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ConsultationRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ConsultationRow)
        End Function

        Public Sub RemoveConsultationRow(ByVal row As ConsultationRow)
            ' Rows.Remove detaches the row at once instead of marking it Deleted, so no pending
            ' delete is left for an adapter to send.
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentDate
            End Get
        End Property

        Public ReadOnly Property CNumeric20Column() As DataColumn
            Get
                Return Me.columnCNumeric20
            End Get
        End Property

        Friend Sub InitVars()
            ' Each name must match the name used in InitClass. A missing column leaves its field
            ' Nothing.
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAppointmentDate = MyBase.Columns("AppointmentDate")
            Me.columnCNumeric20 = MyBase.Columns("CNumeric20")
        End Sub

        Private Sub InitClass()
            ' The columns keep the default AllowDBNull, so cells can hold DBNull and the row
            ' getters throw on them. Captions affect display only.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnAppointmentDate = New DataColumn("AppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentDate.Caption = "Appointment Date"
            MyBase.Columns.Add(Me.columnAppointmentDate)
            Me.columnCNumeric20 = New DataColumn("CNumeric20", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric20.Caption = "C Numeric20"
            MyBase.Columns.Add(Me.columnCNumeric20)
        End Sub

        ''' <summary>
        ''' The base handlers run first, then the typed event follows with the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ConsultationRowChanged(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ConsultationRowChanging(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ConsultationRowDeleted(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted, so typed handlers can still read its current
        ''' values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ConsultationRowDeleting(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub
    End Class

    Public Class ConsultationRow
        Inherits DataRow
        ''' <summary>
        ''' Captured once in the constructor so the property accessors can reach the column objects.
        ''' </summary>
        Private tableConsultation As ConsultationDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableConsultation = CType(Me.Table, ConsultationDataTable)
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' DBNull cannot be cast to Guid. The InvalidCastException therefore means an
                    ' empty cell and is rewrapped as StrongTypingException, so callers should test
                    ' IsClientGUIDNull first.
                    Return CType(Me(Me.tableConsultation.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Writing through the indexer raises the table's RowChanging and RowChanged
                ' events.
                Me(Me.tableConsultation.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableConsultation.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            ' Convert.DBNull is the DBNull.Value marker that IsClientGUIDNull tests for.
            Me(Me.tableConsultation.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentDate() As Date
            Get
                Try
                    ' A DBNull cell fails this cast in the same way as ClientGUID.
                    Return CType(Me(Me.tableConsultation.AppointmentDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableConsultation.AppointmentDateColumn) = value
            End Set
        End Property

        Public Function IsAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableConsultation.AppointmentDateColumn)
        End Function

        Public Sub SetAppointmentDateNull()
            Me(Me.tableConsultation.AppointmentDateColumn) = System.Convert.DBNull
        End Sub

        Public Property CNumeric20() As Decimal
            Get
                Try
                    ' An empty score cell surfaces as StrongTypingException here, so check
                    ' IsCNumeric20Null before reading it.
                    Return CType(Me(Me.tableConsultation.CNumeric20Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric20 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric20Column) = value
            End Set
        End Property

        Public Function IsCNumeric20Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric20Column)
        End Function

        Public Sub SetCNumeric20Null()
            ' Stores DBNull, after which IsCNumeric20Null returns True and the getter throws.
            Me(Me.tableConsultation.CNumeric20Column) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Passes the typed row and the base event's DataRowAction to the typed handlers.
    ''' </summary>
    Public Class ConsultationRowChangeEvent
        Inherits EventArgs
        Private eventRow As ConsultationRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Both values are fixed at construction and exposed only through read-only properties.
        ''' </summary>
        Public Sub New(ByVal row As ConsultationRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ConsultationRow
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
