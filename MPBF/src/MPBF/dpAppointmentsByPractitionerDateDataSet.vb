' Defines a typed ADO.NET DataSet with a single Appointments table of eight columns, plus a row
' class with a typed property for each column and an EventArgs class that carries a typed row and
' its action. Construction runs InitClass, which builds the table and its columns and keeps direct
' references to them in fields. Clone, and any removal from the Tables or Relations collections,
' run InitVars instead, which looks those references up again by name so the fields point at the
' current set's own table and columns. Each row reaches its columns through the table reference it
' captured when it was built. The typed getters throw StrongTypingException on DBNull, so callers
' test with the matching IsXNull method first.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpAppointmentsByPractitionerDate data provider: one practitioner's
''' appointments on a date, with the client's display name. Its adapters (MPBF.SQL, MPBF.SQLCE) fill
''' it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpAppointmentsByPractitionerDateDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the Appointments table, which the Appointments property returns;
    ''' InitClass sets it and InitVars resets it from the Tables collection.
    ''' </summary>
    Private tableAppointments As AppointmentsDataTable

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup, and the collection handlers are attached
        ' only after InitClass has added the table; SchemaChanged ignores additions anyway.
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Makes the designer serialize the table's contents rather than treat the property as a plain
    ''' reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Appointments() As AppointmentsDataTable
        Get
            ' Can be Nothing once the Appointments table has been removed, because InitVars then
            ' finds no table by that name.
            Return Me.tableAppointments
        End Get
    End Property

    ''' <summary>
    ''' The base Clone produces a new instance of this class with the schema copied; InitVars
    ''' rebinds that instance's cached table field to its own Appointments table rather than this
    ''' one's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpAppointmentsByPractitionerDateDataSet = CType(MyBase.Clone, dpAppointmentsByPractitionerDateDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup is by the table name "Appointments"; it yields Nothing when no such table
        ' exists, and CType fails if a table of that name is not an AppointmentsDataTable.
        Me.tableAppointments = CType(MyBase.Tables("Appointments"), AppointmentsDataTable)
        ' The table's column fields are refreshed only when the table is present.
        If (Not (Me.tableAppointments) Is Nothing) Then
            Me.tableAppointments.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs for changes to both the Tables and the Relations collections, but acts only on
    ''' removals, so a removed Appointments table is never returned from the stale field.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dpAppointmentsByPractitionerDateDataSet"
        ' Namespace and DataSetName are written into the XML and schema that the DataSet produces.
        Me.Namespace = "http://www.tempuri.org/dpAppointmentsByPractitionerDate"
        Me.tableAppointments = New AppointmentsDataTable()
        MyBase.Tables.Add(Me.tableAppointments)
    End Sub

    ''' <summary>
    ''' Handler type for the four typed row events, which receive an AppointmentsRowChangeEvent
    ''' instead of the untyped DataRowChangeEventArgs.
    ''' </summary>
    Public Delegate Sub AppointmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentsRowChangeEvent)

    ''' <summary>
    ''' Because the table implements IEnumerable over Rows, For Each yields each row as Object;
    ''' NewRowFromBuilder makes every one of them an AppointmentsRow.
    ''' </summary>
    <Serializable()> Public Class AppointmentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached columns read by the AppointmentsRow properties; InitClass creates them and
        ''' InitVars reloads them by name after cloning.
        ''' </summary>
        Private columnAppointmentGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnAppointmentStartTime As DataColumn
        Private columnPractitionerID As DataColumn
        Private columnAppointmentDate As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Raised after the matching base DataTable events, through the four overrides at the end
        ''' of the class.
        ''' </summary>
        Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name is set before InitClass runs, and the data set's InitVars finds the table
            ' by this same string, so the two must match.
            Me.TableName = "Appointments"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property grids; the value is simply the row count, including rows still
        ''' marked Deleted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at that position; an index outside 0 to Count - 1 throws from the Rows
        ''' collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AppointmentsRow
            Get
                Return CType(Me.Rows(index), AppointmentsRow)
            End Get
        End Property

        ''' <summary>
        ''' The Rows enumerator also yields rows marked Deleted until changes are accepted, and
        ''' reading their typed properties then fails.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' As with the data set, the column fields are rebound to the copy's own columns after the
        ''' base Clone.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As AppointmentsDataTable = CType(MyBase.Clone, AppointmentsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row should come from NewAppointmentsRow on this table; a row that already belongs to
        ''' a table cannot be added.
        ''' </summary>
        Public Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Fills the new row in one step, and the values must follow the column order set by
        ''' InitClass.
        ''' </summary>
        Public Function AddAppointmentsRow(ByVal appointmentGUID As System.Guid, ByVal clientGUID As System.Guid, ByVal clientFirstLastName As String, ByVal appointmentStartTime As Date, ByVal practitionerID As Integer, ByVal appointmentDate As Date, ByVal friendlyClientID As String, ByVal preferredName As String) As AppointmentsRow
            ' NewRow goes through NewRowFromBuilder, so this cast always succeeds.
            Dim rowAppointmentsRow As AppointmentsRow = CType(Me.NewRow, AppointmentsRow)
            ' Positions match the ordinals set in InitClass: appointmentGUID goes to column 0, and
            ' practitionerID, fifth in the array, goes to column 4, PractitionerID. Reordering
            ' either list would put values into the wrong columns.
            rowAppointmentsRow.ItemArray = New Object() {appointmentGUID, clientGUID, clientFirstLastName, appointmentStartTime, practitionerID, appointmentDate, friendlyClientID, preferredName}
            Me.Rows.Add(rowAppointmentsRow)
            Return rowAppointmentsRow
        End Function

        Public Function NewAppointmentsRow() As AppointmentsRow
            Return CType(Me.NewRow, AppointmentsRow)
        End Function

        ''' <summary>
        ''' The hook that makes NewRow, fills and merges create AppointmentsRow objects instead of
        ''' plain DataRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AppointmentsRow(builder)
        End Function

        ''' <summary>
        ''' Tells DataTable which type to use when it builds arrays of rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AppointmentsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted, so a later adapter
        ''' update sends no delete for it.
        ''' </summary>
        Public Sub RemoveAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' These column accessors return the cached fields and give AppointmentsRow its column
        ''' lookups without matching names.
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

        Public ReadOnly Property AppointmentStartTimeColumn() As DataColumn
            Get
                Return Me.columnAppointmentStartTime
            End Get
        End Property

        Public ReadOnly Property PractitionerIDColumn() As DataColumn
            Get
                Return Me.columnPractitionerID
            End Get
        End Property

        Public ReadOnly Property AppointmentDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentDate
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
        ''' Rebinds each field by column name; a column missing from a cloned or altered schema
        ''' leaves its field Nothing, and the row accessors for it then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAppointmentGUID = MyBase.Columns("AppointmentGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnAppointmentStartTime = MyBase.Columns("AppointmentStartTime")
            Me.columnPractitionerID = MyBase.Columns("PractitionerID")
            Me.columnAppointmentDate = MyBase.Columns("AppointmentDate")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        ''' <summary>
        ''' The order of these Add calls fixes each column's ordinal, which AddAppointmentsRow's
        ''' ItemArray depends on. The captions are display text only, and MappingType.Element writes
        ''' each column as a child element in XML.
        ''' </summary>
        Private Sub InitClass()
            ' No expression is given, so each column holds stored values rather than computed
            ' ones.
            Me.columnAppointmentGUID = New DataColumn("AppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentGUID.Caption = "Appointment GUID"
            MyBase.Columns.Add(Me.columnAppointmentGUID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnAppointmentStartTime = New DataColumn("AppointmentStartTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentStartTime.Caption = "Appointment Start Time"
            MyBase.Columns.Add(Me.columnAppointmentStartTime)
            Me.columnPractitionerID = New DataColumn("PractitionerID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnPractitionerID.Caption = "Practitioner ID"
            MyBase.Columns.Add(Me.columnPractitionerID)
            Me.columnAppointmentDate = New DataColumn("AppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentDate.Caption = "Appointment Date"
            MyBase.Columns.Add(Me.columnAppointmentDate)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        ''' <summary>
        ''' The base call raises the untyped RowChanged event first, so its handlers run before the
        ''' typed AppointmentsRowChanged handlers.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' The cast cannot fail, because this table only creates AppointmentsRow objects.
            RaiseEvent AppointmentsRowChanged(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' RowChanging is raised before a change is committed to the row, and the typed event
        ''' follows the untyped one here too.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AppointmentsRowChanging(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' By the time RowDeleted is raised the row is marked Deleted, so handlers reading its
        ''' typed properties will get an exception.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AppointmentsRowDeleted(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted, with the action passed through unchanged.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AppointmentsRowDeleting(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view of one Appointments row; each column has a getter/setter, an IsXNull test and a
    ''' SetXNull method.
    ''' </summary>
    Public Class AppointmentsRow
        Inherits DataRow
        ''' <summary>
        ''' Captured once in the constructor and used for every column lookup in this row.
        ''' </summary>
        Private tableAppointments As AppointmentsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is the AppointmentsDataTable whose NewRowFromBuilder created this row.
            Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
        End Sub

        ''' <summary>
        ''' Reading a DBNull value makes the cast throw InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original as inner exception; the other getters follow the
        ''' same pattern.
        ''' </summary>
        Public Property AppointmentGUID() As System.Guid
            Get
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

        ''' <summary>
        ''' The only way to read a value without risking the exception is to call this first; it is
        ''' true for a row created by NewAppointmentsRow and never assigned.
        ''' </summary>
        Public Function IsAppointmentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentGUIDColumn)
        End Function

        ''' <summary>
        ''' Convert.DBNull is DBNull.Value, so afterwards IsAppointmentGUIDNull returns True and the
        ''' getter throws.
        ''' </summary>
        Public Sub SetAppointmentGUIDNull()
            Me(Me.tableAppointments.AppointmentGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Client identifier stored as a Guid, handled the same way as AppointmentGUID.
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
        ''' A DBNull value cannot be converted to String either, so this string getter also throws
        ''' rather than returning Nothing or an empty string.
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

        ''' <summary>
        ''' Backed by a DateTime column, so both date and time of day are kept.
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

        Public Sub SetAppointmentStartTimeNull()
            Me(Me.tableAppointments.AppointmentStartTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull cannot be unboxed to Integer, so a missing value throws instead of reading as
        ''' 0.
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
        ''' A DateTime column kept separately from AppointmentStartTime; the two values are stored
        ''' and read independently.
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
        ''' String column; callers that may meet missing values should test IsFriendlyClientIDNull
        ''' first.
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
        ''' Same string pattern as ClientFirstLastName; a missing value throws instead of reading as
        ''' an empty string.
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

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableAppointments.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Payload of the four typed table events, holding the affected row and the DataRowAction
    ''' passed in by the table.
    ''' </summary>
    Public Class AppointmentsRowChangeEvent
        Inherits EventArgs
        Private eventRow As AppointmentsRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Row and action are taken from the base DataRowChangeEventArgs in the table overrides and
        ''' then exposed through read-only properties.
        ''' </summary>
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
