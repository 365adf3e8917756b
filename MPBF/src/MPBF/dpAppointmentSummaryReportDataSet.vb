' Holds one row per appointment in a single table named Appointments, with 19 typed columns that
' mix Guid, DateTime, Boolean, Int32 and String values, and exposes each column as a typed
' property on the row. The data set's constructor builds the table through InitClass, then hooks
' removal events so that InitVars re-reads the cached table and column objects by name. Rows come
' only from the table's NewRowFromBuilder, and each row reads and writes its cells through the
' column objects its table caches. Every getter turns a DBNull cell into a StrongTypingException,
' so callers test the matching IsXNull method first. Each row change raises the base events and
' then four typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpAppointmentSummaryReport data provider: appointments for the appointment
''' summary report, with item, location, ethnicity, cancellation reason and practitioner and client
''' names. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpAppointmentSummaryReportDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached Appointments table. InitClass sets it, and InitVars refreshes it by name; it is
    ''' Nothing once that table has been removed.
    ''' </summary>
    Private tableAppointments As AppointmentsDataTable

    ''' <summary>
    ''' The schema is built between BeginInit and EndInit. The change handlers are added only after
    ''' the table exists, so building it does not run SchemaChanged.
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
    ''' Content visibility makes the designer serialize the table's contents, because this property
    ''' has no setter to assign.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Appointments() As AppointmentsDataTable
        Get
            Return Me.tableAppointments
        End Get
    End Property

    ''' <summary>
    ''' The base clone copies the schema into a new instance of this type. InitVars then rebinds the
    ''' clone's cached table and columns to its own objects, so they do not keep pointing at this
    ''' set's table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpAppointmentSummaryReportDataSet = CType(MyBase.Clone, dpAppointmentSummaryReportDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the table by name. If no table named Appointments exists, the field becomes Nothing
    ''' and the column refresh is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableAppointments = CType(MyBase.Tables("Appointments"), AppointmentsDataTable)
        If (Not (Me.tableAppointments) Is Nothing) Then
            Me.tableAppointments.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only a removal can leave the cached table or column objects detached from the schema, so
    ''' only CollectionChangeAction.Remove triggers the re-read.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' This is the only place the table field is assigned without a name lookup; later refreshes
    ''' rely on the name Appointments set in the table's constructor.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpAppointmentSummaryReportDataSet"
        Me.Namespace = "http://www.tempuri.org/dpAppointmentSummaryReport"
        Me.tableAppointments = New AppointmentsDataTable()
        MyBase.Tables.Add(Me.tableAppointments)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events; the argument carries the row already cast to
    ''' AppointmentsRow.
    ''' </summary>
    Public Delegate Sub AppointmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentsRowChangeEvent)

    ''' <summary>
    ''' All 19 columns allow DBNull, and no primary key or unique constraint is set. Several rows
    ''' can therefore share a ClientGUID, a practitioner or any other value.
    ''' </summary>
    <Serializable()> Public Class AppointmentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' One cached DataColumn per column. InitClass sets them and InitVars refreshes them by
        ''' name; the row properties read cells only through these fields.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnAppointmentStartTime As DataColumn
        Private columnAppointmentEndTime As DataColumn
        Private columnAppointmentItemGUID As DataColumn
        Private columnItemDescription As DataColumn
        Private columnAppointmentCancelled As DataColumn
        Private columnEthnicity As DataColumn
        Private columnEthnicityGUID As DataColumn
        Private columnPractitionerID As DataColumn
        Private columnLabelID As DataColumn
        Private columnLocation As DataColumn
        Private columnTypeID As DataColumn
        Private columnAppointmentDate As DataColumn
        Private columnPractitionerFullName As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnClientLastFirstName As DataColumn
        Private columnCancellationReason As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Raised after the base row events by the four OnRow overrides at the end of this class.
        ''' </summary>
        Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before InitClass, so the name Appointments is already in place when the
        ''' columns are added and whenever InitVars looks the table up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Appointments"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers. It counts every entry in Rows, including rows marked
        ''' Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast always holds because NewRowFromBuilder creates every row of this table as
        ''' AppointmentsRow. An index outside 0 to Count-1 fails in the Rows indexer.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AppointmentsRow
            Get
                Return CType(Me.Rows(index), AppointmentsRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields the Rows entries as Object, so For Each code casts each item to AppointmentsRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base clone copies columns but not these cached fields, so InitVars binds them to the
        ''' clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As AppointmentsDataTable = CType(MyBase.Clone, AppointmentsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Intended for rows made by NewAppointmentsRow. Rows.Add rejects a row that already
        ''' belongs to a table.
        ''' </summary>
        Public Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Every parameter is required, and the Guid, Date, Boolean and Integer arguments cannot
        ''' carry DBNull. A row with a missing time, Guid, flag or number must instead be built with
        ''' NewAppointmentsRow and the SetXNull methods.
        ''' </summary>
        Public Function AddAppointmentsRow(ByVal clientGUID As System.Guid, ByVal appointmentStartTime As Date, ByVal appointmentEndTime As Date, ByVal appointmentItemGUID As System.Guid, ByVal itemDescription As String, ByVal appointmentCancelled As Boolean, ByVal ethnicity As String, ByVal ethnicityGUID As System.Guid, ByVal practitionerID As Integer, ByVal labelID As Integer, ByVal location As String, ByVal typeID As Integer, ByVal appointmentDate As Date, ByVal practitionerFullName As String, ByVal clientFirstLastName As String, ByVal clientLastFirstName As String, ByVal cancellationReason As String, ByVal friendlyClientID As String, ByVal preferredName As String) As AppointmentsRow
            Dim rowAppointmentsRow As AppointmentsRow = CType(Me.NewRow, AppointmentsRow)
            ' Positions follow the InitClass order: clientGUID at 0, start and end times at 1 and
            ' 2, practitionerID at 8, labelID at 9, typeID at 11, appointmentDate at 12 and
            ' preferredName at 18. Arguments of the same type can be swapped without error, so
            ' argument order must match the column order exactly.
            rowAppointmentsRow.ItemArray = New Object() {clientGUID, appointmentStartTime, appointmentEndTime, appointmentItemGUID, itemDescription, appointmentCancelled, ethnicity, ethnicityGUID, practitionerID, labelID, location, typeID, appointmentDate, practitionerFullName, clientFirstLastName, clientLastFirstName, cancellationReason, friendlyClientID, preferredName}
            ' Rows.Add raises RowChanging and then RowChanged with the Add action, so the typed
            ' events fire once for each row added.
            Me.Rows.Add(rowAppointmentsRow)
            Return rowAppointmentsRow
        End Function

        ''' <summary>
        ''' The row is detached: it has the table's columns and is unset until filled, and it joins
        ''' the table only through AddAppointmentsRow.
        ''' </summary>
        Public Function NewAppointmentsRow() As AppointmentsRow
            Return CType(Me.NewRow, AppointmentsRow)
        End Function

        ''' <summary>
        ''' NewRow routes through here, which makes every row created for this table an
        ''' AppointmentsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AppointmentsRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use when it creates typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AppointmentsRow)
        End Function

        ''' <summary>
        ''' Removes the row from the collection at once instead of marking it Deleted, so an adapter
        ''' update has no deleted row to act on.
        ''' </summary>
        Public Sub RemoveAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Each column accessor returns its cached field. The field is Nothing if InitVars ran
        ''' while that column was missing.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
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

        Public ReadOnly Property AppointmentItemGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentItemGUID
            End Get
        End Property

        Public ReadOnly Property ItemDescriptionColumn() As DataColumn
            Get
                Return Me.columnItemDescription
            End Get
        End Property

        Public ReadOnly Property AppointmentCancelledColumn() As DataColumn
            Get
                Return Me.columnAppointmentCancelled
            End Get
        End Property

        Public ReadOnly Property EthnicityColumn() As DataColumn
            Get
                Return Me.columnEthnicity
            End Get
        End Property

        Public ReadOnly Property EthnicityGUIDColumn() As DataColumn
            Get
                Return Me.columnEthnicityGUID
            End Get
        End Property

        Public ReadOnly Property PractitionerIDColumn() As DataColumn
            Get
                Return Me.columnPractitionerID
            End Get
        End Property

        Public ReadOnly Property LabelIDColumn() As DataColumn
            Get
                Return Me.columnLabelID
            End Get
        End Property

        Public ReadOnly Property LocationColumn() As DataColumn
            Get
                Return Me.columnLocation
            End Get
        End Property

        Public ReadOnly Property TypeIDColumn() As DataColumn
            Get
                Return Me.columnTypeID
            End Get
        End Property

        Public ReadOnly Property AppointmentDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentDate
            End Get
        End Property

        Public ReadOnly Property PractitionerFullNameColumn() As DataColumn
            Get
                Return Me.columnPractitionerFullName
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

        Public ReadOnly Property CancellationReasonColumn() As DataColumn
            Get
                Return Me.columnCancellationReason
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

        ''' <summary>
        ''' Each column is re-read by name, so renaming a column in the schema leaves its field
        ''' Nothing and breaks the matching row property.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAppointmentStartTime = MyBase.Columns("AppointmentStartTime")
            Me.columnAppointmentEndTime = MyBase.Columns("AppointmentEndTime")
            Me.columnAppointmentItemGUID = MyBase.Columns("AppointmentItemGUID")
            Me.columnItemDescription = MyBase.Columns("ItemDescription")
            Me.columnAppointmentCancelled = MyBase.Columns("AppointmentCancelled")
            Me.columnEthnicity = MyBase.Columns("Ethnicity")
            Me.columnEthnicityGUID = MyBase.Columns("EthnicityGUID")
            Me.columnPractitionerID = MyBase.Columns("PractitionerID")
            Me.columnLabelID = MyBase.Columns("LabelID")
            Me.columnLocation = MyBase.Columns("Location")
            Me.columnTypeID = MyBase.Columns("TypeID")
            Me.columnAppointmentDate = MyBase.Columns("AppointmentDate")
            Me.columnPractitionerFullName = MyBase.Columns("PractitionerFullName")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnCancellationReason = MyBase.Columns("CancellationReason")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        ''' <summary>
        ''' The Add order fixes the column ordinals 0 to 18 used by the positional ItemArray in
        ''' AddAppointmentsRow. Moving a column here without moving its argument there misplaces
        ''' values. MappingType.Element writes each value as an XML child element.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            ' Start time, end time and AppointmentDate are three separate DateTime columns, and
            ' nothing here derives one from another or checks their order.
            Me.columnAppointmentStartTime = New DataColumn("AppointmentStartTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentStartTime.Caption = "Appointment Start Time"
            MyBase.Columns.Add(Me.columnAppointmentStartTime)
            Me.columnAppointmentEndTime = New DataColumn("AppointmentEndTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentEndTime.Caption = "Appointment End Time"
            MyBase.Columns.Add(Me.columnAppointmentEndTime)
            Me.columnAppointmentItemGUID = New DataColumn("AppointmentItemGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentItemGUID.Caption = "Appointment Item GUID"
            MyBase.Columns.Add(Me.columnAppointmentItemGUID)
            Me.columnItemDescription = New DataColumn("ItemDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnItemDescription.Caption = "Item Description"
            MyBase.Columns.Add(Me.columnItemDescription)
            ' Stored as Boolean, but because the column allows DBNull, a cell can be null as well
            ' as True or False.
            Me.columnAppointmentCancelled = New DataColumn("AppointmentCancelled", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnAppointmentCancelled.Caption = "Appointment Cancelled"
            MyBase.Columns.Add(Me.columnAppointmentCancelled)
            ' No Caption is set for Ethnicity or for Location, so both columns use their column
            ' names as captions; every other column gets a spaced caption.
            Me.columnEthnicity = New DataColumn("Ethnicity", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnEthnicity)
            Me.columnEthnicityGUID = New DataColumn("EthnicityGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnEthnicityGUID.Caption = "Ethnicity GUID"
            MyBase.Columns.Add(Me.columnEthnicityGUID)
            ' PractitionerID, LabelID and TypeID are Int32 columns that hold plain numbers here;
            ' no relation to other tables is defined.
            Me.columnPractitionerID = New DataColumn("PractitionerID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnPractitionerID.Caption = "Practitioner ID"
            MyBase.Columns.Add(Me.columnPractitionerID)
            Me.columnLabelID = New DataColumn("LabelID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnLabelID.Caption = "Label ID"
            MyBase.Columns.Add(Me.columnLabelID)
            Me.columnLocation = New DataColumn("Location", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnLocation)
            Me.columnTypeID = New DataColumn("TypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnTypeID.Caption = "Type ID"
            MyBase.Columns.Add(Me.columnTypeID)
            Me.columnAppointmentDate = New DataColumn("AppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentDate.Caption = "Appointment Date"
            MyBase.Columns.Add(Me.columnAppointmentDate)
            Me.columnPractitionerFullName = New DataColumn("PractitionerFullName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPractitionerFullName.Caption = "Practitioner Full Name"
            MyBase.Columns.Add(Me.columnPractitionerFullName)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnClientLastFirstName = New DataColumn("ClientLastFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientLastFirstName.Caption = "Client Last First Name"
            MyBase.Columns.Add(Me.columnClientLastFirstName)
            Me.columnCancellationReason = New DataColumn("CancellationReason", GetType(System.String), Nothing, MappingType.Element)
            Me.columnCancellationReason.Caption = "Cancellation Reason"
            MyBase.Columns.Add(Me.columnCancellationReason)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            ' Last column, at ordinal 18, which matches the final preferredName argument of
            ' AddAppointmentsRow.
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        ''' <summary>
        ''' The base handler runs before the typed event, so base RowChanged subscribers see the
        ''' change first.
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
        ''' When this fires, the row is Deleted and its current values cannot be read. The typed
        ''' getters catch only InvalidCastException, so the deleted-row exception reaches the caller
        ''' unchanged.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AppointmentsRowDeleted(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted, so handlers can still read its values through
        ''' the typed properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AppointmentsRowDeleting(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Every getter follows one pattern: it casts the cell to the property type and rethrows a
    ''' failed cast, which is what a DBNull cell causes, as StrongTypingException. Each setter
    ''' writes the value directly.
    ''' </summary>
    Public Class AppointmentsRow
        Inherits DataRow
        Private tableAppointments As AppointmentsDataTable

        ''' <summary>
        ''' Friend, so rows are created only through the table's NewRowFromBuilder. The cached table
        ''' gives access to the column objects the properties use.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull ClientGUID makes the cast fail and the getter throw StrongTypingException; test
        ''' IsClientGUIDNull when a row may lack a client.
        ''' </summary>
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
        ''' Under Option Strict Off the cast converts the cell to Date; DBNull cannot be converted,
        ''' which is what triggers the StrongTypingException.
        ''' </summary>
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

        ''' <summary>
        ''' Allowed because no column sets AllowDBNull to False. Afterwards the AppointmentStartTime
        ''' getter throws until a Date is set again.
        ''' </summary>
        Public Sub SetAppointmentStartTimeNull()
            Me(Me.tableAppointments.AppointmentStartTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored independently of AppointmentStartTime; a value earlier than the start time is
        ''' accepted.
        ''' </summary>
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

        Public Property AppointmentItemGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentItemGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentItemGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointments.AppointmentItemGUIDColumn) = value
            End Set
        End Property

        Public Function IsAppointmentItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentItemGUIDColumn)
        End Function

        Public Sub SetAppointmentItemGUIDNull()
            Me(Me.tableAppointments.AppointmentItemGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Even for a String column, DBNull is not turned into Nothing or an empty string: the cast
        ''' fails and the getter throws, so test IsItemDescriptionNull first.
        ''' </summary>
        Public Property ItemDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ItemDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ItemDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.ItemDescriptionColumn) = value
            End Set
        End Property

        Public Function IsItemDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ItemDescriptionColumn)
        End Function

        Public Sub SetItemDescriptionNull()
            Me(Me.tableAppointments.ItemDescriptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull flag is not read as False: the getter throws, so test
        ''' IsAppointmentCancelledNull first when the flag may be empty.
        ''' </summary>
        Public Property AppointmentCancelled() As Boolean
            Get
                Try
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

        ''' <summary>
        ''' Null handling is the same as for the other String columns: test IsEthnicityNull before
        ''' reading; EthnicityGUID is a separate column that can be null on its own.
        ''' </summary>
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

        Public Property EthnicityGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.EthnicityGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value EthnicityGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointments.EthnicityGUIDColumn) = value
            End Set
        End Property

        Public Function IsEthnicityGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.EthnicityGUIDColumn)
        End Function

        Public Sub SetEthnicityGUIDNull()
            Me(Me.tableAppointments.EthnicityGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull PractitionerID is not read as 0: the conversion fails and the getter throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property PractitionerID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointments.PractitionerIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.PractitionerIDColumn) = value
            End Set
        End Property

        Public Function IsPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.PractitionerIDColumn)
        End Function

        Public Sub SetPractitionerIDNull()
            Me(Me.tableAppointments.PractitionerIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same behavior as PractitionerID: a null LabelID throws on read rather than returning 0.
        ''' </summary>
        Public Property LabelID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointments.LabelIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LabelID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.LabelIDColumn) = value
            End Set
        End Property

        Public Function IsLabelIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.LabelIDColumn)
        End Function

        Public Sub SetLabelIDNull()
            Me(Me.tableAppointments.LabelIDColumn) = System.Convert.DBNull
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

        Public Sub SetLocationNull()
            Me(Me.tableAppointments.LocationColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A null TypeID likewise throws on read; test IsTypeIDNull first.
        ''' </summary>
        Public Property TypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointments.TypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.TypeIDColumn) = value
            End Set
        End Property

        Public Function IsTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.TypeIDColumn)
        End Function

        Public Sub SetTypeIDNull()
            Me(Me.tableAppointments.TypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Holds its own value, separate from the start and end times, and throws on read when the
        ''' cell is DBNull.
        ''' </summary>
        Public Property AppointmentDate() As Date
            Get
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

        ''' <summary>
        ''' Test IsPractitionerFullNameNull before reading; a DBNull cell throws instead of giving
        ''' an empty name.
        ''' </summary>
        Public Property PractitionerFullName() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.PractitionerFullNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerFullName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.PractitionerFullNameColumn) = value
            End Set
        End Property

        Public Function IsPractitionerFullNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.PractitionerFullNameColumn)
        End Function

        Public Sub SetPractitionerFullNameNull()
            Me(Me.tableAppointments.PractitionerFullNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ClientFirstLastName and ClientLastFirstName are independent columns; nothing here builds
        ''' one from the other or keeps them in step.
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
        ''' Stored independently of AppointmentCancelled, so a reason can be null or present
        ''' whatever the flag says; test IsCancellationReasonNull before reading.
        ''' </summary>
        Public Property CancellationReason() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.CancellationReasonColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CancellationReason because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.CancellationReasonColumn) = value
            End Set
        End Property

        Public Function IsCancellationReasonNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.CancellationReasonColumn)
        End Function

        Public Sub SetCancellationReasonNull()
            Me(Me.tableAppointments.CancellationReasonColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Unlike ClientGUID, this is a String column, and nothing here links the two values.
        ''' </summary>
        Public Property FriendlyClientID() As String
            Get
                Try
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

        ''' <summary>
        ''' Reading a DBNull PreferredName throws, so test IsPreferredNameNull first.
        ''' </summary>
        Public Property PreferredName() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.PreferredNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.PreferredNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Tests only for DBNull; an empty string counts as not null.
        ''' </summary>
        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.PreferredNameColumn)
        End Function

        ''' <summary>
        ''' Writing DBNull raises RowChanging and RowChanged with the Change action, like any other
        ''' cell edit.
        ''' </summary>
        Public Sub SetPreferredNameNull()
            Me(Me.tableAppointments.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Holds the affected row and the DataRowAction taken from the base event, for the four typed
    ''' events.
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

        ''' <summary>
        ''' The action is copied from the base event, such as Add for a new row, Change for an
        ''' edited cell or Delete for a removal.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
