' Holds one table of appointment rows and gives typed access to it. The data set builds and owns
' an AppointmentsDataTable, the table creates AppointmentsRow objects through its row-builder
' override, and each row reads and writes its cells through column objects that the table caches.
' Both levels keep cached references: the table field here and the column fields in the table.
' InitVars must re-point these by name after a clone or after a table is removed. Row changes on
' the table are re-raised as typed events that carry an AppointmentsRowChangeEvent. A DBNull cell
' makes its typed getter throw, so callers should test the matching IsXNull method first.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpPsych_MHS_ProgressReport data provider: appointments for the mental
''' health services progress report, with client names, age, gender, ethnicity and location. Its
''' adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpPsych_MHS_ProgressReportDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the only table the constructor adds. The Appointments property returns
    ''' it directly, so InitVars must keep it in step with the Tables collection.
    ''' </summary>
    Private tableAppointments As AppointmentsDataTable

    ''' <summary>
    ''' Builds the schema between BeginInit and EndInit so adding the table counts as
    ''' initialization. It then hooks both collection events so that a later removal re-syncs the
    ''' cached table field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' Both the table and relation collections route to SchemaChanged. Only Remove actions do
        ' anything there, so tables or relations added after construction leave the cached field
        ' untouched.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility tells the designer to serialize the table's contents rather than the
    ''' property reference itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Appointments() As AppointmentsDataTable
        Get
            Return Me.tableAppointments
        End Get
    End Property

    ''' <summary>
    ''' The base clone copies the schema into a new instance of this type. InitVars then re-reads
    ''' the table named "Appointments" so the copy's Appointments property and its column fields
    ''' point at the copy's own objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpPsych_MHS_ProgressReportDataSet = CType(MyBase.Clone, dpPsych_MHS_ProgressReportDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name. If no table named Appointments is in the collection, the lookup
    ''' yields Nothing, so the field and the Appointments property become Nothing rather than
    ''' keeping a table that is no longer in the set.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableAppointments = CType(MyBase.Tables("Appointments"), AppointmentsDataTable)
        ' The columns are re-bound only when the table exists, because calling InitVars on Nothing
        ' would throw.
        If (Not (Me.tableAppointments) Is Nothing) Then
            Me.tableAppointments.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs on removal from either collection. Re-reading by name means that once the Appointments
    ''' table is removed, the property no longer hands out the removed object.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Names the data set and its XML namespace, then creates and adds the one table. The table
    ''' names itself in its own constructor, and that name is the key InitVars uses later.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpPsych_MHS_ProgressReportDataSet"
        Me.Namespace = "http://www.tempuri.org/dpPsych_MHS_ProgressReport"
        Me.tableAppointments = New AppointmentsDataTable()
        MyBase.Tables.Add(Me.tableAppointments)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events on AppointmentsDataTable.
    ''' </summary>
    Public Delegate Sub AppointmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentsRowChangeEvent)

    ''' <summary>
    ''' Typed table with eight columns defined in InitClass. The rows it creates are AppointmentsRow
    ''' objects, and its IEnumerable implementation lets a For Each run directly over the table.
    ''' </summary>
    <Serializable()> Public Class AppointmentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references set in InitClass and re-read by InitVars. Every typed row accessor
        ''' reaches its cell through one of these fields.
        ''' </summary>
        Private columnAppointmentGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnClientLastFirstName As DataColumn
        Private columnClientAge As DataColumn
        Private columnGender As DataColumn
        Private columnEthnicity As DataColumn
        Private columnLocation As DataColumn

        ''' <summary>
        ''' Raised from the OnRow overrides after the matching base DataTable event, with the row
        ''' already cast to AppointmentsRow.
        ''' </summary>
        Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

        ''' <summary>
        ''' The table name is set before InitClass, so the name is in place both when the data set
        ''' adds this table and when InitVars looks it up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Appointments"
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

        ''' <summary>
        ''' The index is zero-based. The cast succeeds because NewRowFromBuilder makes every row of
        ''' this table an AppointmentsRow. An index outside 0 to Count minus 1 makes the row
        ''' collection throw.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AppointmentsRow
            Get
                Return CType(Me.Rows(index), AppointmentsRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows, so each item arrives typed as Object and needs a cast to
        ''' AppointmentsRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Re-binds the copy's column fields from its own Columns collection, for the same reason
        ''' the data set's Clone calls InitVars.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As AppointmentsDataTable = CType(MyBase.Clone, AppointmentsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates, fills and adds a row in one call and returns it. The age is an Integer
        ''' parameter, so this overload cannot store a DBNull age; for that, use NewAppointmentsRow,
        ''' call SetClientAgeNull, then pass the row to the other overload.
        ''' </summary>
        Public Function AddAppointmentsRow(ByVal appointmentGUID As System.Guid, ByVal clientGUID As System.Guid, ByVal clientFirstLastName As String, ByVal clientLastFirstName As String, ByVal clientAge As Integer, ByVal gender As String, ByVal ethnicity As String, ByVal location As String) As AppointmentsRow
            Dim rowAppointmentsRow As AppointmentsRow = CType(Me.NewRow, AppointmentsRow)
            ' The array is positional and must follow the column order in InitClass. Element 0
            ' goes to AppointmentGUID, element 4 (clientAge) goes to the Int32 ClientAge column,
            ' and element 7 goes to Location. Reordering InitClass without changing this array
            ' would put values in the wrong cells or fail type conversion.
            rowAppointmentsRow.ItemArray = New Object() {appointmentGUID, clientGUID, clientFirstLastName, clientLastFirstName, clientAge, gender, ethnicity, location}
            Me.Rows.Add(rowAppointmentsRow)
            Return rowAppointmentsRow
        End Function

        ''' <summary>
        ''' Returns a detached row whose cells are all DBNull. The row joins Rows only when it is
        ''' passed to AddAppointmentsRow.
        ''' </summary>
        Public Function NewAppointmentsRow() As AppointmentsRow
            Return CType(Me.NewRow, AppointmentsRow)
        End Function

        ''' <summary>
        ''' NewRow calls this for each new row, which is what makes the casts to AppointmentsRow
        ''' throughout this file valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AppointmentsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AppointmentsRow)
        End Function

        ''' <summary>
        ''' Takes the row out of Rows, which raises the deleting and deleted events along the way.
        ''' </summary>
        Public Sub RemoveAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Exposes the cached column so callers can index rows or build filters without repeating
        ''' the column name as a string.
        ''' </summary>
        Public ReadOnly Property AppointmentGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentGUID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property ClientAgeColumn() As DataColumn
            Get
                Return Me.columnClientAge
            End Get
        End Property

        Public ReadOnly Property GenderColumn() As DataColumn
            Get
                Return Me.columnGender
            End Get
        End Property

        Public ReadOnly Property EthnicityColumn() As DataColumn
            Get
                Return Me.columnEthnicity
            End Get
        End Property

        Public ReadOnly Property LocationColumn() As DataColumn
            Get
                Return Me.columnLocation
            End Get
        End Property

        ''' <summary>
        ''' Re-reads each column by the same name InitClass used. A name that no longer matches
        ''' leaves its field Nothing, and the row accessors that use that field then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAppointmentGUID = MyBase.Columns("AppointmentGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnClientAge = MyBase.Columns("ClientAge")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columnEthnicity = MyBase.Columns("Ethnicity")
            Me.columnLocation = MyBase.Columns("Location")
        End Sub

        ''' <summary>
        ''' Creates the columns in the order that AddAppointmentsRow's ItemArray expects. Every
        ''' column has no expression and no AllowDBNull restriction, so any cell may hold DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAppointmentGUID = New DataColumn("AppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentGUID.Caption = "Appointment GUID"
            MyBase.Columns.Add(Me.columnAppointmentGUID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnClientLastFirstName = New DataColumn("ClientLastFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientLastFirstName.Caption = "Client Last First Name"
            MyBase.Columns.Add(Me.columnClientLastFirstName)
            Me.columnClientAge = New DataColumn("ClientAge", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnClientAge.Caption = "Client Age"
            MyBase.Columns.Add(Me.columnClientAge)
            ' Gender, Ethnicity and Location set no Caption, so their captions fall back to their
            ' column names.
            Me.columnGender = New DataColumn("Gender", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGender)
            Me.columnEthnicity = New DataColumn("Ethnicity", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnEthnicity)
            Me.columnLocation = New DataColumn("Location", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnLocation)
        End Sub

        ''' <summary>
        ''' Calls the base first so ordinary RowChanged handlers run, then raises the typed event
        ''' with the same row and action. For example, after AddAppointmentsRow the action is
        ''' DataRowAction.Add.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AppointmentsRowChanged(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AppointmentsRowChanging(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' DataRow refuses to read current values from a deleted row, so handlers of this event
        ''' should not call the typed getters on it.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AppointmentsRowDeleted(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before the deletion, while the row's values can still be read through the typed
        ''' properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AppointmentsRowDeleting(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row in which each column gets a property plus IsXNull and SetXNull methods, all routed
    ''' through the owning table's column fields.
    ''' </summary>
    Public Class AppointmentsRow
        Inherits DataRow
        ''' <summary>
        ''' The owning table, cast once in the constructor so each accessor reaches the column
        ''' fields without casting again.
        ''' </summary>
        Private tableAppointments As AppointmentsDataTable

        ''' <summary>
        ''' NewRowFromBuilder calls this constructor, so Me.Table is the AppointmentsDataTable that
        ''' is building the row.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
        End Sub

        ''' <summary>
        ''' With Option Strict Off, CType from the Object cell goes through the VB runtime
        ''' conversion. The column is typed Guid, so the cell holds either a Guid or DBNull, and
        ''' DBNull makes the cast throw InvalidCastException.
        ''' </summary>
        Public Property AppointmentGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    ' Turns the cast failure into a StrongTypingException that names the column.
                    ' Calling IsAppointmentGUIDNull first avoids it.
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
        ''' Writes DBNull, because the Guid-typed setter cannot express a missing value.
        ''' </summary>
        Public Sub SetAppointmentGUIDNull()
            Me(Me.tableAppointments.AppointmentGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointments.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableAppointments.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull cell throws here rather than returning Nothing or an empty string.
        ''' </summary>
        Public Property ClientFirstLastName() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ClientFirstLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableAppointments.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientLastFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ClientLastFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.ClientLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ClientLastFirstNameColumn)
        End Function

        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableAppointments.ClientLastFirstNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull age throws rather than reading as 0, so a stored 0 and a missing age stay
        ''' distinct; IsClientAgeNull tells them apart.
        ''' </summary>
        Public Property ClientAge() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ClientAgeColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientAge because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.ClientAgeColumn) = value
            End Set
        End Property

        Public Function IsClientAgeNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ClientAgeColumn)
        End Function

        Public Sub SetClientAgeNull()
            Me(Me.tableAppointments.ClientAgeColumn) = System.Convert.DBNull
        End Sub

        Public Property Gender() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.GenderColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Gender because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.GenderColumn) = value
            End Set
        End Property

        Public Function IsGenderNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.GenderColumn)
        End Function

        Public Sub SetGenderNull()
            Me(Me.tableAppointments.GenderColumn) = System.Convert.DBNull
        End Sub

        Public Property Ethnicity() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.EthnicityColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Ethnicity because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.EthnicityColumn) = value
            End Set
        End Property

        Public Function IsEthnicityNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.EthnicityColumn)
        End Function

        Public Sub SetEthnicityNull()
            Me(Me.tableAppointments.EthnicityColumn) = System.Convert.DBNull
        End Sub

        Public Property Location() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.LocationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Location because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.LocationColumn) = value
            End Set
        End Property

        Public Function IsLocationNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.LocationColumn)
        End Function

        ''' <summary>
        ''' After this call, IsLocationNull returns True and the Location getter throws until a
        ''' value is set again.
        ''' </summary>
        Public Sub SetLocationNull()
            Me(Me.tableAppointments.LocationColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the four typed row events. Both values are fixed at construction and exposed
    ''' read-only.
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
