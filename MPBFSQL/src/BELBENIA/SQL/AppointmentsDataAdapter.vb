' Copies appointment records from a database reader into the typed Appointments table, and raises
' updating and updated events that carry the affected row and statement type. ScanLoadAppointments
' maps one reader record onto the working row rowAppointments. LoadDataAppointments repeats that
' cycle, adding each row to the table until records run out or a row limit is reached, and then
' closes the reader. The LoadBy and LoadChild routines wrap a scan in BeginLoadData and
' EndLoadData, restore the dataset's EnforceConstraints flag, and leave rowAppointments on the
' table's last row. Initialize resets the shared counters, name buffers and original-value fields,
' and picks up a transaction from thread data. The file also defines the event arguments, the
' handler delegate and a set of serializable exception types.
Option Explicit On
Imports System
Imports System.Runtime.Serialization
Imports System.Resources
Imports System.Reflection
Imports BELBENIA.Formatting
Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Web
Imports System.ComponentModel


Namespace MPBF.SQL
Partial Public Class AppointmentsDataAdapter
    Implements IAppointmentsDataAdapter1, System.Data.IDataAdapter, IAppointmentsDataAdapter

#Region " Class Member Declarations "







#End Region


    ''' <summary>
    ''' Reads the current AppointmentsSelect10 record by ordinal position, 0 through 35, so the
    ''' ordinals here must match the column order of the select. A column added or moved in the
    ''' select shifts every later ordinal and puts values into the wrong fields. RcdFound6 becomes 1
    ''' only when HasMoreRows is true; otherwise nothing is written and RcdFound6 keeps its previous
    ''' value.
    ''' </summary>
    Private Sub ScanLoadAppointments()

        ' The mode recorded here is what AfterConfirmAppointments later passes to the updating
        ' event.
        Gx_mode = StatementType.Select

        If cmAppointmentsSelect10.HasMoreRows Then
            RcdFound6 = 1

            rowAppointments("AppointmentDate") = dsDefault.Db.GetDateTime(AppointmentsSelect10, 0)
            rowAppointments("AppointmentGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect10, 1)
            rowAppointments("AppointmentCreated") = dsDefault.Db.GetDateTime(AppointmentsSelect10, 2)
            rowAppointments("ReminderSent") = dsDefault.Db.GetBoolean(AppointmentsSelect10, 3)
            rowAppointments("ClientHasArrived") = dsDefault.Db.GetBoolean(AppointmentsSelect10, 4)
            rowAppointments("AppointmentConfirmationLetter") = dsDefault.Db.GetBoolean(AppointmentsSelect10, 5)
            rowAppointments("AppointmentConfirmationLetterSent") = dsDefault.Db.GetBoolean(AppointmentsSelect10, 6)
            rowAppointments("AllDay") = dsDefault.Db.GetBoolean(AppointmentsSelect10, 7)
            rowAppointments("TypeID") = dsDefault.Db.GetInt32(AppointmentsSelect10, 8)
            rowAppointments("StatusID") = dsDefault.Db.GetInt32(AppointmentsSelect10, 9)
            rowAppointments("AppointmentCancelled") = dsDefault.Db.GetBoolean(AppointmentsSelect10, 10)
            rowAppointments("AppointmentTypeID") = dsDefault.Db.GetInt32(AppointmentsSelect10, 11)
            rowAppointments("AppointmentInvoiced") = dsDefault.Db.GetBoolean(AppointmentsSelect10, 12)
            rowAppointments("AppointmentLastUpdated") = dsDefault.Db.GetDateTimeNE(AppointmentsSelect10, 13)
            rowAppointments("AppointmentNotes") = dsDefault.Db.GetString(AppointmentsSelect10, 14)
            rowAppointments("AppointmentStartTime") = dsDefault.Db.GetDateTime(AppointmentsSelect10, 15)
            rowAppointments("AppointmentEndTime") = dsDefault.Db.GetDateTime(AppointmentsSelect10, 16)
            rowAppointments("PractitionerFirstName") = dsDefault.Db.GetString(AppointmentsSelect10, 17)
            rowAppointments("PractitionerLastName") = dsDefault.Db.GetString(AppointmentsSelect10, 18)
            rowAppointments("RecurrenceInfo") = dsDefault.Db.GetString(AppointmentsSelect10, 19)
            rowAppointments("ReminderInfo") = dsDefault.Db.GetString(AppointmentsSelect10, 20)
            rowAppointments("AppointmentConfirmationLetterDate") = dsDefault.Db.GetDateTimeNE(AppointmentsSelect10, 21)
            rowAppointments("ItemDescription") = dsDefault.Db.GetStringNE(AppointmentsSelect10, 22)
            rowAppointments("OutlookEntryID") = dsDefault.Db.GetStringNE(AppointmentsSelect10, 23)
            rowAppointments("AppointmentReferralGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect10, 24)
            rowAppointments("AppointmentGLGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect10, 25)
            ' Client name columns 26, 27 and 35 go into member fields rather than row columns.
            ' Trailing spaces are trimmed, so a padded value such as "Lee   " is stored as "Lee".
            ' The third argument is the matching null flag, which Initialize resets to False.
            m_LastName = dsDefault.Db.GetString(AppointmentsSelect10, 26, m__LastNameIsNull).TrimEnd(" "c)

            m_FirstName = dsDefault.Db.GetString(AppointmentsSelect10, 27, m__FirstNameIsNull).TrimEnd(" "c)

            ' Ordinals resume at 28 after the two name reads, so this mapping continues the same
            ' select column order.
            rowAppointments("ClientGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect10, 28)
            rowAppointments("CancellationReasonGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect10, 29)
            rowAppointments("AppointmentCreatedBy") = dsDefault.Db.GetInt32(AppointmentsSelect10, 30)
            rowAppointments("PractitionerID") = dsDefault.Db.GetInt32(AppointmentsSelect10, 31)
            rowAppointments("PractitionerTitleGUID") = dsDefault.Db.GetGuid(AppointmentsSelect10, 32)
            rowAppointments("LabelID") = dsDefault.Db.GetInt32(AppointmentsSelect10, 33)
            rowAppointments("AppointmentItemGUID") = dsDefault.Db.GetGuid(AppointmentsSelect10, 34)
            ' Preferred name is the last column read (ordinal 35); it is held in a member field
            ' like the other two name columns.
            m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect10, 35, m__PreferredNameIsNull).TrimEnd(" "c)

        End If
    End Sub

    ''' <summary>
    ''' LoadDataAppointments calls this after its loop whether or not any rows were found, so the
    ''' reader is closed on both paths.
    ''' </summary>
    Private Sub ScanEndAppointments()
        AppointmentsSelect10.Close()
    End Sub


    ''' <summary>
    ''' Handlers receive the same row object that rowAppointments holds, so edits to its fields are
    ''' seen by this class. Assigning a different Row in the event args does not change
    ''' rowAppointments.
    ''' </summary>
    Private Sub AfterConfirmAppointments()

        OnAppointmentsUpdating(New AppointmentsEventArgs(rowAppointments, Gx_mode))
    End Sub


    ''' <summary>
    ''' Overwrites any AppointmentLastUpdated value the caller set with the local clock time,
    ''' Date.Now.
    ''' </summary>
    Private Sub BeforeUpdateAppointments()
        'Before Update rules
        rowAppointments.AppointmentLastUpdated = Date.Now
    End Sub

    ''' <summary>
    ''' The new row is detached and has the table's schema; it joins the table only when
    ''' AddRowAppointments adds it.
    ''' </summary>
    Private Sub CreateNewRowAppointments()
        rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
    End Sub


    'Load and fill child data set with the where clause
    Private Sub LoadChildAppointments(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' A fresh working row must exist before the scan so the record reader has a target to
        ' fill.
        CreateNewRowAppointments()

        ' The dataset-level flag is saved so it can be put back exactly as found after the load.
        Dim prevConstraints As Boolean = AppointmentsSet.EnforceConstraints

        ' BeginLoadData suspends notifications, index maintenance and constraint checks on the
        ' table while rows are added in bulk.
        AppointmentsSet.Appointments.BeginLoadData()


        ' startRow and maxRows pass through unchanged for paging.
        ScanStartAppointments(startRow, maxRows)
        ' EndLoadData re-enables constraints on the table and throws if the loaded rows violate
        ' them. In that case the restore on the next line is skipped.
        AppointmentsSet.Appointments.EndLoadData()
        AppointmentsSet.EnforceConstraints = prevConstraints
    End Sub


    ''' <summary>
    ''' Loads at most maxRows records. Example: maxRows 2 with three pending records adds two rows
    ''' and stops with nRows = 2. maxRows 0 adds nothing. A negative maxRows never equals nRows, so
    ''' the loop runs until RcdFound6 drops to zero and every record is loaded.
    ''' </summary>
    Private Sub LoadDataAppointments(ByVal maxRows As Integer)
        Dim nRows As Integer = 0
        ' Nothing is read unless an earlier scan step has set RcdFound6 to nonzero.
        If RcdFound6 <> 0 Then

            ' The first record is read before the loop. Each pass then stores the row already
            ' filled before preparing and reading the next one.
            ScanLoadAppointments()

            Do While (RcdFound6 <> 0 AndAlso nRows <> maxRows)

                nRows = nRows + 1

                LoadRowAppointments()

                ' A new row is needed each pass because the previous one now belongs to the table.
                ' Refilling it would overwrite a row that has already been added.
                CreateNewRowAppointments()

                ScanNextAppointments()
            Loop
        End If
        ' Reports a hit whenever at least one row was loaded, even if the loop ended because
        ' scanning reset RcdFound6 to zero.
        If nRows > 0 Then
            RcdFound6 = 1
        End If
        ScanEndAppointments()
        ' Moves rowAppointments off the unused spare row created in the last pass and onto the
        ' table's final row. That row may come from an earlier load if this call added none.
        If AppointmentsSet.Appointments.Count > 0 Then
            rowAppointments = AppointmentsSet.Appointments.Item(AppointmentsSet.Appointments.Count - 1)
        End If
    End Sub


    'Load and fill data set with the filtered fields (with unique where clause)
    Private Sub LoadByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Same save, load and restore sequence as LoadChildAppointments, with the scan filtered by
        ' appointment GUID.
        Dim prevConstraints As Boolean = AppointmentsSet.EnforceConstraints

        AppointmentsSet.Appointments.BeginLoadData()

        ScanByAppointmentGUID(startRow, maxRows)
        AppointmentsSet.Appointments.EndLoadData()
        AppointmentsSet.EnforceConstraints = prevConstraints
        ' When the table is empty, rowAppointments keeps whatever row it held before the call.
        If AppointmentsSet.Appointments.Count > 0 Then
            rowAppointments = AppointmentsSet.Appointments.Item(AppointmentsSet.Appointments.Count - 1)
        End If

    End Sub


    'Load and fill data set with the filtered fields (with unique where clause)
    Private Sub LoadByLabelID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Filtered by label ID. The EnforceConstraints value is restored only after EndLoadData
        ' has returned.
        Dim prevConstraints As Boolean = AppointmentsSet.EnforceConstraints

        AppointmentsSet.Appointments.BeginLoadData()

        ScanByLabelID(startRow, maxRows)
        AppointmentsSet.Appointments.EndLoadData()
        AppointmentsSet.EnforceConstraints = prevConstraints
        ' The last row of the whole table is chosen, not necessarily a row matched by this scan,
        ' when the table already held rows.
        If AppointmentsSet.Appointments.Count > 0 Then
            rowAppointments = AppointmentsSet.Appointments.Item(AppointmentsSet.Appointments.Count - 1)
        End If

    End Sub

    'Load and fill data set with the filtered fields (with unique where clause)
    Private Sub LoadByAppointmentCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Filtered by the user ID stored in AppointmentCreatedBy; paging works through startRow
        ' and maxRows as in the other loaders.
        Dim prevConstraints As Boolean = AppointmentsSet.EnforceConstraints

        AppointmentsSet.Appointments.BeginLoadData()

        ScanByAppointmentCreatedBy(startRow, maxRows)
        AppointmentsSet.Appointments.EndLoadData()
        AppointmentsSet.EnforceConstraints = prevConstraints
        If AppointmentsSet.Appointments.Count > 0 Then
            rowAppointments = AppointmentsSet.Appointments.Item(AppointmentsSet.Appointments.Count - 1)
        End If

    End Sub

    'Load and fill data set with the filtered fields (with unique where clause)
    Private Sub LoadByPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Filtered by practitioner ID, using the same wrapping around the scan.
        Dim prevConstraints As Boolean = AppointmentsSet.EnforceConstraints

        AppointmentsSet.Appointments.BeginLoadData()

        ScanByPractitionerID(startRow, maxRows)
        AppointmentsSet.Appointments.EndLoadData()
        AppointmentsSet.EnforceConstraints = prevConstraints
        If AppointmentsSet.Appointments.Count > 0 Then
            rowAppointments = AppointmentsSet.Appointments.Item(AppointmentsSet.Appointments.Count - 1)
        End If
    End Sub

    'Load and fill data set with the filtered fields (with unique where clause)
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Filtered by client GUID; constraint violations surface from EndLoadData as in the other
        ' loaders.
        Dim prevConstraints As Boolean = AppointmentsSet.EnforceConstraints

        AppointmentsSet.Appointments.BeginLoadData()

        ScanByClientGUID(startRow, maxRows)
        AppointmentsSet.Appointments.EndLoadData()
        AppointmentsSet.EnforceConstraints = prevConstraints
        If AppointmentsSet.Appointments.Count > 0 Then
            rowAppointments = AppointmentsSet.Appointments.Item(AppointmentsSet.Appointments.Count - 1)
        End If
    End Sub

    'Load and fill data set with the filtered fields (with unique where clause)
    Private Sub LoadByAppointmentItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Filtered by appointment item GUID.
        Dim prevConstraints As Boolean = AppointmentsSet.EnforceConstraints

        AppointmentsSet.Appointments.BeginLoadData()

        ScanByAppointmentItemGUID(startRow, maxRows)
        AppointmentsSet.Appointments.EndLoadData()
        AppointmentsSet.EnforceConstraints = prevConstraints
        If AppointmentsSet.Appointments.Count > 0 Then
            rowAppointments = AppointmentsSet.Appointments.Item(AppointmentsSet.Appointments.Count - 1)
        End If

    End Sub

    'Load and fill data set with the filtered fields (with unique where clause)
    Private Sub LoadByCancellationReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Filtered by cancellation reason GUID; rowAppointments ends on the table's last row when
        ' any exist.
        Dim prevConstraints As Boolean = AppointmentsSet.EnforceConstraints

        AppointmentsSet.Appointments.BeginLoadData()

        ScanByCancellationReasonGUID(startRow, maxRows)
        AppointmentsSet.Appointments.EndLoadData()
        AppointmentsSet.EnforceConstraints = prevConstraints
        If AppointmentsSet.Appointments.Count > 0 Then
            rowAppointments = AppointmentsSet.Appointments.Item(AppointmentsSet.Appointments.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' The row must be detached and created from this table. Adding a row that already belongs to a
    ''' table throws ArgumentException.
    ''' </summary>
    Private Sub AddRowAppointments()

        AppointmentsSet.Appointments.AddAppointmentsRow(rowAppointments)
    End Sub




    ''' <summary>
    ''' Raises the event only when the event's backing field shows at least one attached handler.
    ''' </summary>
    Private Sub OnAppointmentsUpdated(ByVal e As AppointmentsEventArgs)
        If Not (AppointmentsUpdatedEvent Is Nothing) Then
            RaiseEvent AppointmentsUpdated(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Called by AfterConfirmAppointments with the current row and mode before the change is
    ''' applied.
    ''' </summary>
    Private Sub OnAppointmentsUpdating(ByVal e As AppointmentsEventArgs)
        If Not (AppointmentsUpdatingEvent Is Nothing) Then
            RaiseEvent AppointmentsUpdating(Me, e)
        End If
    End Sub


    ''' <summary>
    ''' Event payload that pairs the affected row with the statement type. The statement type is
    ''' fixed at construction, while handlers may reassign the row.
    ''' </summary>
    Public Class AppointmentsEventArgs
        Inherits System.EventArgs

        Private m_statementType As System.Data.StatementType
        Private m_dataRow As AppointmentsDataSet.AppointmentsRow

        Public Sub New(ByVal row As AppointmentsDataSet.AppointmentsRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As AppointmentsDataSet.AppointmentsRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As AppointmentsDataSet.AppointmentsRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Like each exception type that follows, it mirrors its Deklarit base's four constructors. The
    ''' protected serialization constructor lets the Serializable attribute round-trip the
    ''' exception.
    ''' </summary>
    <Serializable()> Public Class AppointmentsNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Specialises the Deklarit foreign-key exception for the client reference, so callers can
    ''' catch it separately from the other foreign-key cases.
    ''' </summary>
    <Serializable()> Public Class ClientForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    <Serializable()> Public Class UsersForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    <Serializable()> Public Class ItemsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    <Serializable()> Public Class LocationsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    <Serializable()> Public Class CancellationReasonForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Foreign-key exception with no entity in its name, distinct from the named foreign-key types
    ''' above.
    ''' </summary>
    <Serializable()> Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Lock and data-changed conditions each have their own type derived from the matching Deklarit
    ''' base.
    ''' </summary>
    <Serializable()> Public Class AppointmentsDataLockedException
        Inherits Deklarit.DataLockedException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    <Serializable()> Public Class AppointmentsDataChangedException
        Inherits Deklarit.DataChangedException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    <Serializable()> Public Class AppointmentsDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' The three invalid-delete types name dependent data that a delete can conflict with; each
    ''' derives from the Deklarit invalid-delete exception.
    ''' </summary>
    <Serializable()> Public Class InvoicesItemsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    <Serializable()> Public Class ConsultationInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    <Serializable()> Public Class ClientFoodAnalysisInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' The signature matches the sender and AppointmentsEventArgs pair passed by
    ''' OnAppointmentsUpdated and OnAppointmentsUpdating.
    ''' </summary>
    Public Delegate Sub AppointmentsUpdateEventHandler(ByVal sender As Object, ByVal e As AppointmentsEventArgs)

    ''' <summary>
    ''' Disposes dsDefault, through whose Db member every column read in ScanLoadAppointments goes.
    ''' Call it only after loading is finished.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-instance state that the scan and load routines share, so it must run before
    ''' the first load.
    ''' </summary>
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' Looks up resources under the base name "Tables" in the assembly that contains this
        ' class.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ' Starting at zero means LoadDataAppointments reads nothing until a scan reports a record.
        RcdFound6 = 0
        scmdbuf = ""

        recordCount = 0
        _Gxremove = False

        ' Each Original field starts as its own new Object rather than Nothing, so it holds no
        ' column value until one is assigned.
        m__AppointmentCreatedOriginal = New Object
        m__ReminderSentOriginal = New Object
        m__ClientHasArrivedOriginal = New Object
        m__AppointmentConfirmationLetterOriginal = New Object
        m__AppointmentConfirmationLetterSentOriginal = New Object
        m__AllDayOriginal = New Object
        m__TypeIDOriginal = New Object
        m__StatusIDOriginal = New Object
        m__AppointmentCancelledOriginal = New Object
        m__AppointmentTypeIDOriginal = New Object
        m__AppointmentInvoicedOriginal = New Object
        m__AppointmentLastUpdatedOriginal = New Object
        m__AppointmentNotesOriginal = New Object
        m__AppointmentStartTimeOriginal = New Object
        m__AppointmentEndTimeOriginal = New Object
        m__RecurrenceInfoOriginal = New Object
        m__ReminderInfoOriginal = New Object
        m__AppointmentConfirmationLetterDateOriginal = New Object
        m__OutlookEntryIDOriginal = New Object
        m__AppointmentReferralGUIDOriginal = New Object
        m__AppointmentGLGUIDOriginal = New Object
        m__ClientGUIDOriginal = New Object
        m__CancellationReasonGUIDOriginal = New Object
        m__AppointmentCreatedByOriginal = New Object
        m__PractitionerIDOriginal = New Object
        m__LabelIDOriginal = New Object
        m__AppointmentItemGUIDOriginal = New Object

        ' Name buffers start empty and not null; ScanLoadAppointments overwrites them when a
        ' record is read.
        m__LastNameIsNull = False
        m_LastName = ""
        m__FirstNameIsNull = False
        m_FirstName = ""
        m__PreferredNameIsNull = False
        m_PreferredName = ""
        _Condition = False

        IsModified = 0
        m_WhereString = ""

        ' A transaction already set is kept. Otherwise one is taken from the thread's named data
        ' slot. An empty slot returns Nothing and leaves Transaction unset, while a slot holding
        ' another type makes CType throw InvalidCastException.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class
End Namespace
