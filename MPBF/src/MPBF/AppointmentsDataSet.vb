' Holds appointment records in memory as a strongly typed ADO.NET DataSet with one table named
' "Appointments", a row class with typed getters and setters, and typed row-change events. The
' DataSet constructors build the table through InitClass, and the table builds its 35 columns and
' its single-column primary key on AppointmentGUID. Every row caches its owning table and reaches
' each cell through that table's column fields, so those fields must be resolved before any typed
' property is read. After deserialization, cloning or removal of a table, InitVars looks the table
' and its columns up again by name to refill those fields. Each base row event is passed on as a
' typed event carrying the AppointmentsRow and its DataRowAction.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet whose only schema member is the Appointments table. The Appointments property and
''' InitVars keep the typed field in step with the Tables collection, and the same steps run for
''' every way an instance is created: new, deserialized, cloned or re-initialized.
''' </summary>
<Serializable()> _
Public Class AppointmentsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Reference into MyBase.Tables, set by InitClass when the schema is built and by InitVars when
    ''' it is looked up by name. It becomes Nothing if no table named "Appointments" remains after a
    ''' removal.
    ''' </summary>
    Private tableAppointments As AppointmentsDataTable

    ''' <summary>
    ''' Content visibility tells the designer to persist the table's contents through this property.
    ''' This works together with ShouldSerializeTables returning False, so the table is not also
    ''' written out through the general Tables collection.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Appointments() As AppointmentsDataTable
        Get
            Return Me.tableAppointments
        End Get
    End Property

    ''' <summary>
    ''' Builds the schema between BeginInit and EndInit so the base DataSet treats the table and
    ''' column additions as one initialization step.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so adding the table during construction does
        ' not call SchemaChanged. Only later changes to Tables or Relations reach it.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor. Passing False to the base constructor means the base does not
    ''' build a schema from the serialized data, so this constructor decides how the schema is
    ''' produced.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' With binary remoting format, the base has already restored the tables and their rows.
        ' Only the typed field needs to be found by name, and InitVars(False) skips the table's
        ' own column lookup because the table's deserialization constructor already performed it.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            ' For the non-binary format, the typed schema is built first so that
            ' GetSerializationData has matching columns to load the serialized rows into. Swapping
            ' these two calls would leave the data with no typed table to land in.
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        ' Attached on both deserialization paths, so a table removed after deserialization still
        ' resets the typed field.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Called by the base DataSet when a derived instance needs its typed schema built. It follows
    ''' the same BeginInit, InitClass, EndInit sequence as the public constructor.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema, not the rows, into a new instance of this runtime type.
    ''' InitVars then refills the clone's typed fields from the clone's own Tables and Columns
    ''' collections by name, so its accessors work on its own schema objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As AppointmentsDataSet = CType(MyBase.Clone, AppointmentsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here stops the designer from writing the Tables collection separately from
    ''' the typed Appointments property.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' No relations are declared, and the designer is told not to persist the Relations collection.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Convenience overload that always refreshes the table's column fields as well.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Resolves the typed table field by name. When initTable is True and the table exists, it also
    ''' makes the table resolve its column fields. The name "Appointments" must match the TableName
    ''' set in the table's constructor, or the field ends up as Nothing.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAppointments = CType(MyBase.Tables("Appointments"), AppointmentsDataTable)
        ' The Nothing check covers the case where the table was removed, in which case there are
        ' no columns to resolve.
        If (initTable = True) AndAlso (Not (Me.tableAppointments) Is Nothing) Then
            Me.tableAppointments.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change to Tables or Relations after construction.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a refresh, because a removed table leaves the typed field pointing
        ' at a table the DataSet no longer holds. Additions and refreshes leave the field
        ' untouched.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the DataSet name and the XML namespace used when the DataSet is written as XML or a
    ''' schema, then creates and registers the table. Both the public constructor and the non-binary
    ''' deserialization path depend on this running before any rows are loaded.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "AppointmentsDataSet"
        Me.Namespace = "http://www.tempuri.org/Appointments"
        ' The table's own constructor adds all columns and the primary key, so the schema is
        ' complete before it is added to Tables.
        Me.tableAppointments = New AppointmentsDataTable()
        MyBase.Tables.Add(Me.tableAppointments)
    End Sub
    ''' <summary>
    ''' Signature shared by the four typed row events on AppointmentsDataTable. The arguments wrap
    ''' the affected row and the action taken on it.
    ''' </summary>
    Public Delegate Sub AppointmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentsRowChangeEvent)

    ''' <summary>
    ''' Typed DataTable. It keeps one field per column, exposes those columns through read-only
    ''' properties, creates AppointmentsRow instances instead of plain DataRow objects, and turns
    ''' base row notifications into typed events. Its IEnumerable implementation simply walks Rows.
    ''' </summary>
    <Serializable()> Public Class AppointmentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column fields are set by InitClass when the schema is built here, or by InitVars when
        ''' the columns already exist, for example after deserialization or cloning. Every typed
        ''' property on AppointmentsRow reads through these fields, so they must all be set before
        ''' rows are used.
        ''' </summary>
        Private columnAppointmentDate As DataColumn
        Private columnAppointmentGUID As DataColumn
        Private columnAppointmentCreated As DataColumn
        Private columnReminderSent As DataColumn
        Private columnClientHasArrived As DataColumn
        Private columnAppointmentConfirmationLetter As DataColumn
        Private columnAppointmentConfirmationLetterSent As DataColumn
        Private columnAllDay As DataColumn
        Private columnTypeID As DataColumn
        Private columnStatusID As DataColumn
        Private columnAppointmentCancelled As DataColumn
        Private columnAppointmentTypeID As DataColumn
        Private columnAppointmentInvoiced As DataColumn
        Private columnAppointmentLastUpdated As DataColumn
        Private columnAppointmentNotes As DataColumn
        Private columnAppointmentStartTime As DataColumn
        Private columnAppointmentEndTime As DataColumn
        Private columnRecurrenceInfo As DataColumn
        Private columnReminderInfo As DataColumn
        Private columnAppointmentConfirmationLetterDate As DataColumn
        Private columnOutlookEntryID As DataColumn
        Private columnAppointmentReferralGUID As DataColumn
        Private columnAppointmentGLGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnCancellationReasonGUID As DataColumn
        Private columnAppointmentCreatedBy As DataColumn
        Private columnPractitionerID As DataColumn
        Private columnLabelID As DataColumn
        Private columnAppointmentItemGUID As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnPractitionerFirstName As DataColumn
        Private columnPractitionerLastName As DataColumn
        Private columnPractitionerTitleGUID As DataColumn
        Private columnPractitionerFullName As DataColumn
        Private columnItemDescription As DataColumn

        ''' <summary>
        ''' Raised by the OnRow* overrides below after the base handlers run. When no handler is
        ''' attached, RaiseEvent does nothing.
        ''' </summary>
        Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler
        Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

        ''' <summary>
        ''' The TableName is set before InitClass and must stay "Appointments" for the DataSet's
        ''' InitVars lookup to find this table.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Appointments"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization constructor. The base restores the columns and rows, and InitVars then
        ''' binds the column fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers. It returns the same value as Rows.Count, including rows
        ''' whose state is Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default indexer that casts the row at a position in Rows. An index outside 0 to Count -
        ''' 1 throws from the Rows collection before the cast runs.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AppointmentsRow
            Get
                Return CType(Me.Rows(index), AppointmentsRow)
            End Get
        End Property

        ''' <summary>
        ''' The column properties hand out the cached DataColumn objects. They are used by
        ''' AppointmentsRow for every cell read and write, and by callers that need a column for
        ''' filters, sorts or binding.
        ''' </summary>
        Public ReadOnly Property AppointmentDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentDate
            End Get
        End Property

        Public ReadOnly Property AppointmentGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentCreatedColumn() As DataColumn
            Get
                Return Me.columnAppointmentCreated
            End Get
        End Property

        Public ReadOnly Property ReminderSentColumn() As DataColumn
            Get
                Return Me.columnReminderSent
            End Get
        End Property

        Public ReadOnly Property ClientHasArrivedColumn() As DataColumn
            Get
                Return Me.columnClientHasArrived
            End Get
        End Property

        Public ReadOnly Property AppointmentConfirmationLetterColumn() As DataColumn
            Get
                Return Me.columnAppointmentConfirmationLetter
            End Get
        End Property

        Public ReadOnly Property AppointmentConfirmationLetterSentColumn() As DataColumn
            Get
                Return Me.columnAppointmentConfirmationLetterSent
            End Get
        End Property

        Public ReadOnly Property AllDayColumn() As DataColumn
            Get
                Return Me.columnAllDay
            End Get
        End Property

        Public ReadOnly Property TypeIDColumn() As DataColumn
            Get
                Return Me.columnTypeID
            End Get
        End Property

        Public ReadOnly Property StatusIDColumn() As DataColumn
            Get
                Return Me.columnStatusID
            End Get
        End Property

        Public ReadOnly Property AppointmentCancelledColumn() As DataColumn
            Get
                Return Me.columnAppointmentCancelled
            End Get
        End Property

        Public ReadOnly Property AppointmentTypeIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentTypeID
            End Get
        End Property

        Public ReadOnly Property AppointmentInvoicedColumn() As DataColumn
            Get
                Return Me.columnAppointmentInvoiced
            End Get
        End Property

        Public ReadOnly Property AppointmentLastUpdatedColumn() As DataColumn
            Get
                Return Me.columnAppointmentLastUpdated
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

        Public ReadOnly Property RecurrenceInfoColumn() As DataColumn
            Get
                Return Me.columnRecurrenceInfo
            End Get
        End Property

        Public ReadOnly Property ReminderInfoColumn() As DataColumn
            Get
                Return Me.columnReminderInfo
            End Get
        End Property

        Public ReadOnly Property AppointmentConfirmationLetterDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentConfirmationLetterDate
            End Get
        End Property

        Public ReadOnly Property OutlookEntryIDColumn() As DataColumn
            Get
                Return Me.columnOutlookEntryID
            End Get
        End Property

        Public ReadOnly Property AppointmentReferralGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentReferralGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentGLGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentGLGUID
            End Get
        End Property

        ''' <summary>
        ''' This is one of the Guid columns whose DefaultValue is Guid.Empty, so a new row reports
        ''' Guid.Empty here rather than DBNull.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property CancellationReasonGUIDColumn() As DataColumn
            Get
                Return Me.columnCancellationReasonGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentCreatedByColumn() As DataColumn
            Get
                Return Me.columnAppointmentCreatedBy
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

        Public ReadOnly Property AppointmentItemGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentItemGUID
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property PractitionerFirstNameColumn() As DataColumn
            Get
                Return Me.columnPractitionerFirstName
            End Get
        End Property

        Public ReadOnly Property PractitionerLastNameColumn() As DataColumn
            Get
                Return Me.columnPractitionerLastName
            End Get
        End Property

        ''' <summary>
        ''' Unlike the other non-key Guid columns, this one has no default value, so it starts as
        ''' DBNull in a new row.
        ''' </summary>
        Public ReadOnly Property PractitionerTitleGUIDColumn() As DataColumn
            Get
                Return Me.columnPractitionerTitleGUID
            End Get
        End Property

        Public ReadOnly Property PractitionerFullNameColumn() As DataColumn
            Get
                Return Me.columnPractitionerFullName
            End Get
        End Property

        Public ReadOnly Property ItemDescriptionColumn() As DataColumn
            Get
                Return Me.columnItemDescription
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows, so For Each over the table yields AppointmentsRow objects typed as
        ''' Object or DataRow. Rows in Deleted state are included in the enumeration.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Same pattern as the DataSet's Clone: the base copies the columns and key into a new
        ''' instance of this type, and InitVars fills that instance's column fields from its own
        ''' Columns collection.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As AppointmentsDataTable = CType(MyBase.Clone, AppointmentsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Attaches a row created by NewAppointmentsRow. The primary key makes the base reject a
        ''' row whose AppointmentGUID already exists in the table, and a row that already belongs to
        ''' a table is rejected as well.
        ''' </summary>
        Public Overloads Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Looks up through the primary-key index by wrapping the Guid in a one-element key array
        ''' that matches the single key column. It returns Nothing when no row has that key.
        ''' </summary>
        Public Function FindByAppointmentGUID(ByVal appointmentGUID As System.Guid) As AppointmentsRow
            Return CType(Me.Rows.Find(New Object() {appointmentGUID}), AppointmentsRow)
        End Function

        ''' <summary>
        ''' The row's constructor is Friend and needs a DataRowBuilder, so callers create rows here.
        ''' NewRow calls NewRowFromBuilder, which gives the detached row a fresh AppointmentGUID.
        ''' The row is not in the table until it is passed to AddAppointmentsRow.
        ''' </summary>
        Public Function NewAppointmentsRow() As AppointmentsRow
            Return CType(Me.NewRow, AppointmentsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely instead of marking it Deleted.
        ''' An adapter update afterwards has no deleted row to act on.
        ''' </summary>
        Public Sub RemoveAppointmentsRow(ByVal row As AppointmentsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The base calls this for every row it creates for this table, so all rows in Rows are
        ''' AppointmentsRow instances and the casts in Item and the event overrides hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AppointmentsRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base which row class this table produces, matching NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AppointmentsRow)
        End Function

        ''' <summary>
        ''' Looks each column up by name. A name with no matching column leaves that field as
        ''' Nothing, and any typed access through it then fails. These names must match the ones
        ''' used in InitClass exactly.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAppointmentDate = MyBase.Columns("AppointmentDate")
            Me.columnAppointmentGUID = MyBase.Columns("AppointmentGUID")
            Me.columnAppointmentCreated = MyBase.Columns("AppointmentCreated")
            Me.columnReminderSent = MyBase.Columns("ReminderSent")
            Me.columnClientHasArrived = MyBase.Columns("ClientHasArrived")
            Me.columnAppointmentConfirmationLetter = MyBase.Columns("AppointmentConfirmationLetter")
            Me.columnAppointmentConfirmationLetterSent = MyBase.Columns("AppointmentConfirmationLetterSent")
            Me.columnAllDay = MyBase.Columns("AllDay")
            Me.columnTypeID = MyBase.Columns("TypeID")
            Me.columnStatusID = MyBase.Columns("StatusID")
            Me.columnAppointmentCancelled = MyBase.Columns("AppointmentCancelled")
            Me.columnAppointmentTypeID = MyBase.Columns("AppointmentTypeID")
            Me.columnAppointmentInvoiced = MyBase.Columns("AppointmentInvoiced")
            Me.columnAppointmentLastUpdated = MyBase.Columns("AppointmentLastUpdated")
            Me.columnAppointmentNotes = MyBase.Columns("AppointmentNotes")
            Me.columnAppointmentStartTime = MyBase.Columns("AppointmentStartTime")
            Me.columnAppointmentEndTime = MyBase.Columns("AppointmentEndTime")
            Me.columnRecurrenceInfo = MyBase.Columns("RecurrenceInfo")
            Me.columnReminderInfo = MyBase.Columns("ReminderInfo")
            Me.columnAppointmentConfirmationLetterDate = MyBase.Columns("AppointmentConfirmationLetterDate")
            Me.columnOutlookEntryID = MyBase.Columns("OutlookEntryID")
            Me.columnAppointmentReferralGUID = MyBase.Columns("AppointmentReferralGUID")
            Me.columnAppointmentGLGUID = MyBase.Columns("AppointmentGLGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnCancellationReasonGUID = MyBase.Columns("CancellationReasonGUID")
            Me.columnAppointmentCreatedBy = MyBase.Columns("AppointmentCreatedBy")
            Me.columnPractitionerID = MyBase.Columns("PractitionerID")
            Me.columnLabelID = MyBase.Columns("LabelID")
            Me.columnAppointmentItemGUID = MyBase.Columns("AppointmentItemGUID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnPractitionerFirstName = MyBase.Columns("PractitionerFirstName")
            Me.columnPractitionerLastName = MyBase.Columns("PractitionerLastName")
            Me.columnPractitionerTitleGUID = MyBase.Columns("PractitionerTitleGUID")
            Me.columnPractitionerFullName = MyBase.Columns("PractitionerFullName")
            Me.columnItemDescription = MyBase.Columns("ItemDescription")
        End Sub

        ''' <summary>
        ''' Creates the 35 columns in a fixed order and adds each one to the collection as soon as
        ''' it is made. Columns with no DefaultValue start as DBNull in a new row, so their typed
        ''' getters throw until a value is assigned.
        ''' </summary>
        Private Sub InitClass()
            ' MappingType.Element means each value is written as a child XML element of the row
            ' when the DataSet is saved or serialized as XML.
            Me.columnAppointmentDate = New DataColumn("AppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentDate)
            Me.columnAppointmentGUID = New DataColumn("AppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            ' The key column may never be DBNull. The primary key set at the end of this method
            ' also requires every value in this column to be unique.
            Me.columnAppointmentGUID.AllowDBNull = False
            ' Guid.Empty is only the column default. The AppointmentsRow constructor replaces it
            ' with a new Guid for each row it builds, so new rows do not collide on the empty key.
            Me.columnAppointmentGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAppointmentGUID)
            Me.columnAppointmentCreated = New DataColumn("AppointmentCreated", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentCreated)
            Me.columnReminderSent = New DataColumn("ReminderSent", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnReminderSent)
            Me.columnClientHasArrived = New DataColumn("ClientHasArrived", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnClientHasArrived)
            Me.columnAppointmentConfirmationLetter = New DataColumn("AppointmentConfirmationLetter", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentConfirmationLetter)
            Me.columnAppointmentConfirmationLetterSent = New DataColumn("AppointmentConfirmationLetterSent", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentConfirmationLetterSent)
            Me.columnAllDay = New DataColumn("AllDay", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAllDay)
            Me.columnTypeID = New DataColumn("TypeID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeID)
            Me.columnStatusID = New DataColumn("StatusID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnStatusID)
            Me.columnAppointmentCancelled = New DataColumn("AppointmentCancelled", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentCancelled)
            Me.columnAppointmentTypeID = New DataColumn("AppointmentTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentTypeID)
            Me.columnAppointmentInvoiced = New DataColumn("AppointmentInvoiced", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentInvoiced)
            Me.columnAppointmentLastUpdated = New DataColumn("AppointmentLastUpdated", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentLastUpdated)
            Me.columnAppointmentNotes = New DataColumn("AppointmentNotes", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentNotes)
            Me.columnAppointmentStartTime = New DataColumn("AppointmentStartTime", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentStartTime)
            Me.columnAppointmentEndTime = New DataColumn("AppointmentEndTime", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentEndTime)
            Me.columnRecurrenceInfo = New DataColumn("RecurrenceInfo", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnRecurrenceInfo)
            Me.columnReminderInfo = New DataColumn("ReminderInfo", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnReminderInfo)
            Me.columnAppointmentConfirmationLetterDate = New DataColumn("AppointmentConfirmationLetterDate", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentConfirmationLetterDate)
            Me.columnOutlookEntryID = New DataColumn("OutlookEntryID", GetType(System.String), Nothing, MappingType.Element)
            ' This is the only column with a MaxLength. Assigning a string longer than 256
            ' characters is rejected by the column instead of being truncated.
            Me.columnOutlookEntryID.MaxLength = 256
            MyBase.Columns.Add(Me.columnOutlookEntryID)
            ' The referral, GL, client, cancellation reason and item Guid columns all default to
            ' Guid.Empty. For these columns, IsXNull returns False on a new row even though
            ' nothing was assigned.
            Me.columnAppointmentReferralGUID = New DataColumn("AppointmentReferralGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentReferralGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAppointmentReferralGUID)
            Me.columnAppointmentGLGUID = New DataColumn("AppointmentGLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentGLGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAppointmentGLGUID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnCancellationReasonGUID = New DataColumn("CancellationReasonGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnCancellationReasonGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnCancellationReasonGUID)
            ' The Int32 columns have no defaults, so TypeID, StatusID, AppointmentTypeID,
            ' AppointmentCreatedBy, PractitionerID and LabelID are all DBNull in a new row.
            Me.columnAppointmentCreatedBy = New DataColumn("AppointmentCreatedBy", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentCreatedBy)
            Me.columnPractitionerID = New DataColumn("PractitionerID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPractitionerID)
            Me.columnLabelID = New DataColumn("LabelID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnLabelID)
            Me.columnAppointmentItemGUID = New DataColumn("AppointmentItemGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentItemGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAppointmentItemGUID)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnPractitionerFirstName = New DataColumn("PractitionerFirstName", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPractitionerFirstName)
            Me.columnPractitionerLastName = New DataColumn("PractitionerLastName", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPractitionerLastName)
            ' This Guid column is given no DefaultValue, unlike its Guid neighbours above.
            Me.columnPractitionerTitleGUID = New DataColumn("PractitionerTitleGUID", GetType(System.Guid), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPractitionerTitleGUID)
            Me.columnPractitionerFullName = New DataColumn("PractitionerFullName", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPractitionerFullName)
            Me.columnItemDescription = New DataColumn("ItemDescription", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnItemDescription)
            ' Set last because the key column must already belong to this table. Setting the key
            ' builds a unique index that AddAppointmentsRow and FindByAppointmentGUID depend on.
            Me.PrimaryKey = New DataColumn() {Me.columnAppointmentGUID}
        End Sub

        ''' <summary>
        ''' The base runs first, so ordinary DataTable handlers see the change before the typed
        ''' ones. The cast succeeds because this table only creates AppointmentsRow instances.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AppointmentsRowChanged(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before the proposed change is applied. An exception thrown from a handler
        ''' propagates out of the row operation, and the change is not completed.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AppointmentsRowChanging(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised after a row has been deleted. The row is still reachable through the event
        ''' arguments, but reading its current values then fails because the row is in Deleted
        ''' state.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AppointmentsRowDeleted(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before a delete. As with RowChanging, a handler that throws stops the delete from
        ''' completing.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AppointmentsRowDeleting(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row. Each column gets a getter and setter pair, an IsXNull test and a SetXNull method,
    ''' and all of them go through the cached table's column fields. A getter on a DBNull cell
    ''' throws StrongTypingException instead of returning a default, so callers check IsXNull first.
    ''' </summary>
    Public Class AppointmentsRow
        Inherits DataRow
        ''' <summary>
        ''' Cached owning table, used to reach the column objects without casting Me.Table on every
        ''' access.
        ''' </summary>
        Private tableAppointments As AppointmentsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor has already tied the row to the table that built it, so
            ' Me.Table is an AppointmentsDataTable here and the cast holds.
            Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
            ' Every row built through NewRowFromBuilder starts with a fresh key. That covers rows
            ' from NewAppointmentsRow, and also rows the base creates while loading or merging
            ' data, where the incoming values overwrite this Guid.
            Me.AppointmentGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' Pattern for the value-typed columns: CType of DBNull.Value to Date raises
        ''' InvalidCastException, which is rethrown as StrongTypingException with the column named
        ''' in the message. For example, on a new row this getter throws, while
        ''' IsAppointmentDateNull returns True.
        ''' </summary>
        Public Property AppointmentDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentDateColumn), Date)
                Catch e As InvalidCastException
                    ' The original cast error is kept as the inner exception.
                    Throw New StrongTypingException("Cannot get value AppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                ' The column's DataType is DateTime, so the Date value is stored directly.
                ' SetAppointmentDateNull is the only way to return the cell to DBNull.
                Me(Me.tableAppointments.AppointmentDateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' IsNull checks the current version of the cell. Calling this first avoids the
        ''' StrongTypingException that the getter throws on DBNull.
        ''' </summary>
        Public Function IsAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentDateColumn)
        End Function

        ''' <summary>
        ''' DBNull is stored through the same indexer the setter uses, so it raises the same
        ''' RowChanging and RowChanged events.
        ''' </summary>
        Public Sub SetAppointmentDateNull()
            Me(Me.tableAppointments.AppointmentDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The getter has no DBNull guard because the column disallows nulls and every row receives
        ''' a Guid when it is constructed.
        ''' </summary>
        Public Property AppointmentGUID() As System.Guid
            Get
                Return CType(Me(Me.tableAppointments.AppointmentGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                ' Changing the key re-indexes the row. Assigning a Guid that another row in the
                ' table already has is rejected by the primary key.
                Me(Me.tableAppointments.AppointmentGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' On a row constructed by this table, this returns False, because the constructor assigns
        ''' a Guid before any caller can see the row.
        ''' </summary>
        Public Function IsAppointmentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentGUIDColumn)
        End Function

        ''' <summary>
        ''' The column has AllowDBNull set to False, so it does not accept the DBNull stored by this
        ''' method.
        ''' </summary>
        Public Sub SetAppointmentGUIDNull()
            Me(Me.tableAppointments.AppointmentGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull pattern as AppointmentDate. The value is read and written only when a caller
        ''' assigns it, since nothing in this class sets it.
        ''' </summary>
        Public Property AppointmentCreated() As Date
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentCreatedColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentCreated because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentCreatedColumn) = value
            End Set
        End Property

        Public Function IsAppointmentCreatedNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentCreatedColumn)
        End Function

        Public Sub SetAppointmentCreatedNull()
            Me(Me.tableAppointments.AppointmentCreatedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Boolean columns have no default, so a new row is neither True nor False here: the getter
        ''' throws until a value is set, and IsReminderSentNull distinguishes that third state.
        ''' </summary>
        Public Property ReminderSent() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ReminderSentColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReminderSent because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.ReminderSentColumn) = value
            End Set
        End Property

        Public Function IsReminderSentNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ReminderSentColumn)
        End Function

        Public Sub SetReminderSentNull()
            Me(Me.tableAppointments.ReminderSentColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Another three-state Boolean: DBNull, True or False. Reading it on a new row raises
        ''' StrongTypingException.
        ''' </summary>
        Public Property ClientHasArrived() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ClientHasArrivedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientHasArrived because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.ClientHasArrivedColumn) = value
            End Set
        End Property

        Public Function IsClientHasArrivedNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ClientHasArrivedColumn)
        End Function

        Public Sub SetClientHasArrivedNull()
            Me(Me.tableAppointments.ClientHasArrivedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Kept separately from AppointmentConfirmationLetterSent and
        ''' AppointmentConfirmationLetterDate. Each of the three columns can be DBNull independently
        ''' of the others.
        ''' </summary>
        Public Property AppointmentConfirmationLetter() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentConfirmationLetterColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentConfirmationLetter because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentConfirmationLetterColumn) = value
            End Set
        End Property

        Public Function IsAppointmentConfirmationLetterNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentConfirmationLetterColumn)
        End Function

        Public Sub SetAppointmentConfirmationLetterNull()
            Me(Me.tableAppointments.AppointmentConfirmationLetterColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentConfirmationLetterSent() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentConfirmationLetterSentColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentConfirmationLetterSent because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentConfirmationLetterSentColumn) = value
            End Set
        End Property

        Public Function IsAppointmentConfirmationLetterSentNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentConfirmationLetterSentColumn)
        End Function

        Public Sub SetAppointmentConfirmationLetterSentNull()
            Me(Me.tableAppointments.AppointmentConfirmationLetterSentColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same three-state Boolean behaviour. Nothing here links this value to the start and end
        ''' time columns.
        ''' </summary>
        Public Property AllDay() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AllDayColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AllDay because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AllDayColumn) = value
            End Set
        End Property

        Public Function IsAllDayNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AllDayColumn)
        End Function

        Public Sub SetAllDayNull()
            Me(Me.tableAppointments.AllDayColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Integer columns follow the same pattern. For example, a new row with no TypeID throws
        ''' StrongTypingException, and after TypeID = 3 the getter returns 3 and IsTypeIDNull
        ''' returns False.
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
        ''' Plain Int32 value with no range check. Any Integer is accepted by the setter.
        ''' </summary>
        Public Property StatusID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointments.StatusIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StatusID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.StatusIDColumn) = value
            End Set
        End Property

        Public Function IsStatusIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.StatusIDColumn)
        End Function

        Public Sub SetStatusIDNull()
            Me(Me.tableAppointments.StatusIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Three-state Boolean with no link to CancellationReasonGUID. Either one can be set or
        ''' left DBNull without the other.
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
        ''' Separate Int32 column from TypeID. The two are stored and read independently.
        ''' </summary>
        Public Property AppointmentTypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.AppointmentTypeIDColumn) = value
            End Set
        End Property

        Public Function IsAppointmentTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentTypeIDColumn)
        End Function

        Public Sub SetAppointmentTypeIDNull()
            Me(Me.tableAppointments.AppointmentTypeIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentInvoiced() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentInvoicedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentInvoiced because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentInvoicedColumn) = value
            End Set
        End Property

        Public Function IsAppointmentInvoicedNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentInvoicedColumn)
        End Function

        Public Sub SetAppointmentInvoicedNull()
            Me(Me.tableAppointments.AppointmentInvoicedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull pattern as the other Date columns. The setter does not stamp the time
        ''' itself, so it changes only when a caller assigns it.
        ''' </summary>
        Public Property AppointmentLastUpdated() As Date
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentLastUpdatedColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentLastUpdated because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentLastUpdatedColumn) = value
            End Set
        End Property

        Public Function IsAppointmentLastUpdatedNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentLastUpdatedColumn)
        End Function

        Public Sub SetAppointmentLastUpdatedNull()
            Me(Me.tableAppointments.AppointmentLastUpdatedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String columns also throw on DBNull, because VB's CType of DBNull.Value to String raises
        ''' InvalidCastException. An empty string, by contrast, is a stored value and is returned as
        ''' it is.
        ''' </summary>
        Public Property AppointmentNotes() As String
            Get
                Try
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

        ''' <summary>
        ''' Start and end times are separate columns. No code here checks that the end time comes
        ''' after the start time.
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

        ''' <summary>
        ''' Stored as free text of any length. This class does not parse or check its contents.
        ''' </summary>
        Public Property RecurrenceInfo() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.RecurrenceInfoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value RecurrenceInfo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.RecurrenceInfoColumn) = value
            End Set
        End Property

        Public Function IsRecurrenceInfoNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.RecurrenceInfoColumn)
        End Function

        Public Sub SetRecurrenceInfoNull()
            Me(Me.tableAppointments.RecurrenceInfoColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Free-text column like RecurrenceInfo, also with no parsing or checks here.
        ''' </summary>
        Public Property ReminderInfo() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ReminderInfoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReminderInfo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.ReminderInfoColumn) = value
            End Set
        End Property

        Public Function IsReminderInfoNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.ReminderInfoColumn)
        End Function

        Public Sub SetReminderInfoNull()
            Me(Me.tableAppointments.ReminderInfoColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentConfirmationLetterDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentConfirmationLetterDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentConfirmationLetterDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentConfirmationLetterDateColumn) = value
            End Set
        End Property

        Public Function IsAppointmentConfirmationLetterDateNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentConfirmationLetterDateColumn)
        End Function

        Public Sub SetAppointmentConfirmationLetterDateNull()
            Me(Me.tableAppointments.AppointmentConfirmationLetterDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The setter is subject to the column's 256-character MaxLength, so longer strings are
        ''' rejected before the value is stored.
        ''' </summary>
        Public Property OutlookEntryID() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.OutlookEntryIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value OutlookEntryID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.OutlookEntryIDColumn) = value
            End Set
        End Property

        Public Function IsOutlookEntryIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.OutlookEntryIDColumn)
        End Function

        Public Sub SetOutlookEntryIDNull()
            Me(Me.tableAppointments.OutlookEntryIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Because of the Guid.Empty default, this getter returns Guid.Empty on a new row instead
        ''' of throwing. Only an explicit SetAppointmentReferralGUIDNull makes it throw.
        ''' </summary>
        Public Property AppointmentReferralGUID() As System.Guid
            Get
                Try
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

        ''' <summary>
        ''' Defaults to Guid.Empty like the referral column. IsAppointmentGLGUIDNull is False on a
        ''' new row.
        ''' </summary>
        Public Property AppointmentGLGUID() As System.Guid
            Get
                Try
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

        ''' <summary>
        ''' Guid.Empty here on a new row means no client has been assigned. IsClientGUIDNull cannot
        ''' tell that case apart, because it only reports DBNull.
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
        ''' Defaults to Guid.Empty, independent of AppointmentCancelled.
        ''' </summary>
        Public Property CancellationReasonGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.CancellationReasonGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CancellationReasonGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointments.CancellationReasonGUIDColumn) = value
            End Set
        End Property

        Public Function IsCancellationReasonGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.CancellationReasonGUIDColumn)
        End Function

        Public Sub SetCancellationReasonGUIDNull()
            Me(Me.tableAppointments.CancellationReasonGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' An Int32 column with no default, so it is DBNull until assigned.
        ''' </summary>
        Public Property AppointmentCreatedBy() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentCreatedByColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentCreatedBy because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.AppointmentCreatedByColumn) = value
            End Set
        End Property

        Public Function IsAppointmentCreatedByNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.AppointmentCreatedByColumn)
        End Function

        Public Sub SetAppointmentCreatedByNull()
            Me(Me.tableAppointments.AppointmentCreatedByColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The practitioner is held as an Int32 ID, alongside the name and title columns further
        ''' down. The class does not keep the ID and those columns consistent with each other.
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

        ''' <summary>
        ''' Defaults to Guid.Empty. ItemDescription is a separate column and is not derived from
        ''' this value here.
        ''' </summary>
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
        ''' A single string column for the client's name, filled only by whoever assigns it. It is
        ''' not derived from ClientGUID.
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

        Public Property PractitionerFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.PractitionerFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.PractitionerFirstNameColumn) = value
            End Set
        End Property

        Public Function IsPractitionerFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.PractitionerFirstNameColumn)
        End Function

        Public Sub SetPractitionerFirstNameNull()
            Me(Me.tableAppointments.PractitionerFirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property PractitionerLastName() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.PractitionerLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.PractitionerLastNameColumn) = value
            End Set
        End Property

        Public Function IsPractitionerLastNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.PractitionerLastNameColumn)
        End Function

        Public Sub SetPractitionerLastNameNull()
            Me(Me.tableAppointments.PractitionerLastNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' This is the one non-key Guid column without a default, so on a new row the getter throws
        ''' StrongTypingException and IsPractitionerTitleGUIDNull returns True.
        ''' </summary>
        Public Property PractitionerTitleGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.PractitionerTitleGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerTitleGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAppointments.PractitionerTitleGUIDColumn) = value
            End Set
        End Property

        Public Function IsPractitionerTitleGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAppointments.PractitionerTitleGUIDColumn)
        End Function

        Public Sub SetPractitionerTitleGUIDNull()
            Me(Me.tableAppointments.PractitionerTitleGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored independently of PractitionerFirstName and PractitionerLastName. No code here
        ''' builds it from them.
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
        ''' Last of the 35 typed properties. It follows the same string DBNull rule as the others.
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
    End Class

    ''' <summary>
    ''' Event arguments for the typed row events. They carry the row that was touched and the
    ''' DataRowAction the base reported, for example Add, Change, Delete or Commit.
    ''' </summary>
    Public Class AppointmentsRowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' Set only by the constructor and exposed read-only, so handlers all see the same row and
        ''' action for one notification.
        ''' </summary>
        Private eventRow As AppointmentsRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The table's OnRow* overrides build one instance per notification from the base event's
        ''' row and action.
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
