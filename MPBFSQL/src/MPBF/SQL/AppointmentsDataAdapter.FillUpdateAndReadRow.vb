' Reads, counts and saves Appointments rows for a typed dataset over one read-write connection.
' Each public entry point calls InitializeMembers and takes a connection tied to
' daCurrentTransaction. It then points the shared AppointmentsSet and rowAppointments fields at
' the caller's data, runs a load, count or save step, and ends with Cleanup in a Finally block.
' Fill variants accept the loaded rows afterwards. Update walks the changed rows inside one
' transaction, passing each through ReadRowAppointments before it chooses insert, delete or
' update, while LoadAppointments fills display columns of the current row from the Client, Users
' and Items tables. Because these steps hand data to each other through instance fields, one
' adapter should serve one call at a time.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Resources

Imports Microsoft.VisualBasic

Imports Deklarit.Data
Imports Deklarit.Security
Imports Deklarit.Event
Imports Deklarit.Utils

Imports DeklaritException = Deklarit.Diagnostic.DeklaritException
Imports ConcurrencyException = Deklarit.Diagnostic.ConcurrencyException

Imports vellaLix.MPBF

Namespace MPBF.SQL
Partial Public Class AppointmentsDataAdapter
    Implements IAppointmentsDataAdapter1, IDataAdapter, IAppointmentsDataAdapter

#Region "INTERNAL functions"

    ''' <summary>
    ''' Counts one practitioner's appointments without loading any rows. Because the query uses
    ''' NOLOCK, the count on SQL Server can include rows from transactions that have not yet
    ''' committed. The result passes through the shared recordCount field.
    ''' </summary>
    Private Function GetInternalRecordCountByPractitionerID(ByVal practitionerID As Int32) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmAppointmentsSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) WHERE [PractitionerID] = @PractitionerID ", False)

        ' The parameter is added only when the command has none, so a command that comes back with
        ' its parameter already in place does not get a second one. The value is then set by
        ' position 0.
        If cmAppointmentsSelect4.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
        End If
        cmAppointmentsSelect4.SetParameter(0, practitionerID)

        AppointmentsSelect4 = cmAppointmentsSelect4.FetchData

        ' A null first column is read as zero, so the caller always gets a number.
        If AppointmentsSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AppointmentsSelect4.GetInt32(0)
        End If
        ' The reader is closed before returning, so the connection is free for the next command
        ' that runs on it.
        AppointmentsSelect4.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' Loads the appointments created by the given user into dataSet, then accepts the changes so
    ''' the loaded rows are Unchanged and a later Update does not write them back.
    ''' </summary>
    Public Overridable Function FillByAppointmentCreatedBy(ByVal dataSet As AppointmentsDataSet, ByVal appointmentCreatedBy As Int32) As Integer Implements IAppointmentsDataAdapter.FillByAppointmentCreatedBy
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AppointmentsSet = dataSet
            ' NewAppointmentsRow makes a detached row. The filter value can reach
            ' LoadByAppointmentCreatedBy only through this row, because that call takes just the
            ' two paging arguments.
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.AppointmentCreatedBy = appointmentCreatedBy

            ' Start row 0 and max rows -1 take the place of the paging values that
            ' FillPageByAppointmentCreatedBy passes on from its caller.
            LoadByAppointmentCreatedBy(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Works like the unpaged fill, except that the load step gets startRow and maxRows from the
    ''' caller.
    ''' </summary>
    Public Overridable Function FillPageByAppointmentCreatedBy(ByVal dataSet As AppointmentsDataSet, ByVal appointmentCreatedBy As Int32, ByVal startRow As Int32, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByAppointmentCreatedBy
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.AppointmentCreatedBy = appointmentCreatedBy

            LoadByAppointmentCreatedBy(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' InitializeMembers sits inside the Try here, so Cleanup still runs if initializing throws.
    ''' The fill methods call it before their Try.
    ''' </summary>
    Public Overridable Function GetRecordCountByAppointmentCreatedBy(ByVal appointmentCreatedBy As Int32) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByAppointmentCreatedBy
        Try
            InitializeMembers()
            GetRecordCountByAppointmentCreatedBy = GetInternalRecordCountByAppointmentCreatedBy(appointmentCreatedBy)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Follows the same count pattern as the practitioner count but filters on
    ''' AppointmentCreatedBy. It uses its own command and reader fields, so it does not disturb the
    ''' other counts.
    ''' </summary>
    Private Function GetInternalRecordCountByAppointmentCreatedBy(ByVal appointmentCreatedBy As Int32) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmAppointmentsSelect5 = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) WHERE [AppointmentCreatedBy] = @AppointmentCreatedBy ", False)

        If cmAppointmentsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreatedBy", DbType.Int32))
        End If
        cmAppointmentsSelect5.SetParameter(0, appointmentCreatedBy)

        AppointmentsSelect5 = cmAppointmentsSelect5.FetchData

        If AppointmentsSelect5.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AppointmentsSelect5.GetInt32(0)
        End If
        AppointmentsSelect5.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' Loads the appointments that carry the given label, with the label value carried into
    ''' LoadByLabelID on the detached row, as in the creator fill.
    ''' </summary>
    Public Overridable Function FillByLabelID(ByVal dataSet As AppointmentsDataSet, ByVal labelID As Int32) As Integer Implements IAppointmentsDataAdapter.FillByLabelID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.LabelID = labelID

            ' Start row 0 and max rows -1 take the place of the paging values that
            ' FillPageByLabelID passes on.
            LoadByLabelID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Works like FillByLabelID, but passes the caller's startRow and maxRows to the load step.
    ''' </summary>
    Public Overridable Function FillPageByLabelID(ByVal dataSet As AppointmentsDataSet, ByVal labelID As Int32, ByVal startRow As Int32, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByLabelID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.LabelID = labelID

            LoadByLabelID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Wraps the label count in the same InitializeMembers and Cleanup bracket as the other counts.
    ''' </summary>
    Public Overridable Function GetRecordCountByLabelID(ByVal labelID As Int32) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByLabelID
        Try
            InitializeMembers()
            GetRecordCountByLabelID = GetInternalRecordCountByLabelID(labelID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts rows by LabelID with NOLOCK. A null first column becomes zero, as in the other
    ''' counts.
    ''' </summary>
    Private Function GetInternalRecordCountByLabelID(ByVal labelID As Int32) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmAppointmentsSelect6 = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) WHERE [LabelID] = @LabelID ", False)

        If cmAppointmentsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LabelID", DbType.Int32))
        End If
        cmAppointmentsSelect6.SetParameter(0, labelID)

        AppointmentsSelect6 = cmAppointmentsSelect6.FetchData

        If AppointmentsSelect6.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AppointmentsSelect6.GetInt32(0)
        End If
        AppointmentsSelect6.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' Accepts any DataSet to satisfy IDataAdapter. A typed AppointmentsDataSet is filled directly.
    ''' Any other set receives the rows through a temporary typed set.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IAppointmentsDataAdapter.Fill
        AppointmentsSet = TryCast(dataSet, AppointmentsDataSet)
        If AppointmentsSet IsNot Nothing Then
            ' Delegates to the typed overload and returns that overload's result.
            Return Fill(AppointmentsSet)
        Else
            ' The temporary set is filled and then merged into the caller's set, which adds its
            ' tables and rows there. This branch returns 0 whatever number of rows arrived.
            AppointmentsSet = New AppointmentsDataSet()
            Fill(AppointmentsSet)
            dataSet.Merge(AppointmentsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Loads one page of all appointments, with no filter row. startRow and maxRows go straight to
    ''' LoadChildAppointments, and the loaded rows are accepted afterwards.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startRow As Int32, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AppointmentsSet = dataSet

            LoadChildAppointments(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of rows in the whole Appointments table inside the usual
    ''' InitializeMembers and Cleanup bracket.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IAppointmentsDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            GetRecordCount = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' This count has no filter, so the command needs no parameter setup.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmAppointmentsSelect7 = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) ", False)

        AppointmentsSelect7 = cmAppointmentsSelect7.FetchData

        If AppointmentsSelect7.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AppointmentsSelect7.GetInt32(0)
        End If
        AppointmentsSelect7.Close()

        Return recordCount
    End Function


    ''' <summary>
    ''' Builds the parameter list once and keeps it in fillDataParameters, so every later call
    ''' returns the same array. The list holds one Guid parameter named AppointmentGUID, created
    ''' through the SqlClient provider factory.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim paramappointmentGUID As System.Data.Common.DbParameter = dbFactory.CreateParameter
            paramappointmentGUID.ParameterName = "AppointmentGUID"
            paramappointmentGUID.DbType = DbType.Guid
            fillDataParameters = New System.Data.Common.DbParameter() {paramappointmentGUID}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Saves every changed Appointments row in one transaction. Rows are handled in table order,
    ''' and each row's state chooses insert, delete or update.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IAppointmentsDataAdapter.Update
        InitializeMembers()
        AppointmentsSet = TryCast(dataSet, AppointmentsDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The Try has not been entered yet, so Cleanup is called here by hand before the argument
        ' error is thrown.
        If AppointmentsSet Is Nothing Then
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Try
            ' One transaction covers all rows, so a failure on any row rolls back the rows already
            ' written in this call.
            connDefault.BeginTransaction()

            For Each rowAppointments In AppointmentsSet.Appointments
                ' Rows with no pending change are skipped and never reach the database.
                If Helpers.IsRowChanged(rowAppointments) Then
                    ' This must run before the branch below. It sets Gx_mode and _Gxremove, trims
                    ' the date values, and for a deleted row replaces rowAppointments with a clone
                    ' of the row's original data.
                    ReadRowAppointments()

                    'Handle Added rows
                    If rowAppointments.RowState = DataRowState.Added Then
                        InsertAppointments()

                    ElseIf _Gxremove Then
                        ' _Gxremove is true only for rows whose state was Deleted, so the row
                        ' reaching this point is the clone made in ReadRowAppointments.
                        Me.Delete()
                    Else
                        UpdateAppointments()
                    End If
                End If
            Next

            ' The commit comes before AcceptChanges. If any row or the commit itself fails, the
            ' Catch rolls back and rethrows, and the rows keep their states so the same set can be
            ' submitted again.
            connDefault.Commit()

            dataSet.AcceptChanges()
        Catch ex As Exception
            connDefault.Rollback()
            Throw ex
        Finally
            Cleanup()
        End Try
    End Function

#End Region

#Region "INTERNAL functions"

    ''' <summary>
    ''' On-load actions run before the row is added, so derived columns are filled in by the time
    ''' the row enters the table.
    ''' </summary>
    Private Sub LoadRowAppointments()
        OnLoadActionsAppointments()
        AddRowAppointments()
    End Sub

    ''' <summary>
    ''' Prepares the current row for saving. It normalizes the date columns, records a before-image
    ''' of every stored column in the m__*Original fields, and flags and clones deleted rows.
    ''' </summary>
    Private Sub ReadRowAppointments()
        ' Gx_mode is derived from the row state, so later steps can tell insert, update and delete
        ' apart without reading the row again.
        Gx_mode = Mode.FromRowState(rowAppointments.RowState)

        ' A deleted row's current values cannot be read or written in ADO.NET, so the
        ' normalization is skipped for it.
        If rowAppointments.RowState <> DataRowState.Deleted Then
            ' Timestamp columns pass through ResetMillisecondsObject, and the two date columns,
            ' AppointmentDate and AppointmentConfirmationLetterDate, pass through ResetTimeObject.
            ' These normalized values are the ones written back into the row.
            rowAppointments("AppointmentCreated") = DateTimeUtil.ResetMillisecondsObject(rowAppointments("AppointmentCreated"))
            rowAppointments("AppointmentStartTime") = DateTimeUtil.ResetMillisecondsObject(rowAppointments("AppointmentStartTime"))
            rowAppointments("AppointmentDate") = DateTimeUtil.ResetTimeObject(rowAppointments("AppointmentDate"))
            rowAppointments("AppointmentEndTime") = DateTimeUtil.ResetMillisecondsObject(rowAppointments("AppointmentEndTime"))
            rowAppointments("AppointmentConfirmationLetterDate") = DateTimeUtil.ResetTimeObject(rowAppointments("AppointmentConfirmationLetterDate"))
            rowAppointments("AppointmentLastUpdated") = DateTimeUtil.ResetMillisecondsObject(rowAppointments("AppointmentLastUpdated"))
        End If

        ' An Added row has no Original version to read, and asking for one throws. Such rows take
        ' their before-image from the current values in the Else branch instead.
        If rowAppointments.RowState <> DataRowState.Added Then
            m__AppointmentCreatedOriginal = rowAppointments("AppointmentCreated", DataRowVersion.Original)
            m__ReminderSentOriginal = rowAppointments("ReminderSent", DataRowVersion.Original)
            m__ClientHasArrivedOriginal = rowAppointments("ClientHasArrived", DataRowVersion.Original)
            m__AppointmentConfirmationLetterOriginal = rowAppointments("AppointmentConfirmationLetter", DataRowVersion.Original)
            m__AppointmentConfirmationLetterSentOriginal = rowAppointments("AppointmentConfirmationLetterSent", DataRowVersion.Original)
            m__AllDayOriginal = rowAppointments("AllDay", DataRowVersion.Original)
            m__TypeIDOriginal = rowAppointments("TypeID", DataRowVersion.Original)
            m__StatusIDOriginal = rowAppointments("StatusID", DataRowVersion.Original)
            m__AppointmentCancelledOriginal = rowAppointments("AppointmentCancelled", DataRowVersion.Original)
            m__AppointmentTypeIDOriginal = rowAppointments("AppointmentTypeID", DataRowVersion.Original)
            m__AppointmentInvoicedOriginal = rowAppointments("AppointmentInvoiced", DataRowVersion.Original)
            m__AppointmentLastUpdatedOriginal = rowAppointments("AppointmentLastUpdated", DataRowVersion.Original)
            m__AppointmentNotesOriginal = rowAppointments("AppointmentNotes", DataRowVersion.Original)
            m__AppointmentStartTimeOriginal = rowAppointments("AppointmentStartTime", DataRowVersion.Original)
            m__AppointmentEndTimeOriginal = rowAppointments("AppointmentEndTime", DataRowVersion.Original)
            m__RecurrenceInfoOriginal = rowAppointments("RecurrenceInfo", DataRowVersion.Original)
            m__ReminderInfoOriginal = rowAppointments("ReminderInfo", DataRowVersion.Original)
            m__AppointmentConfirmationLetterDateOriginal = rowAppointments("AppointmentConfirmationLetterDate", DataRowVersion.Original)
            m__OutlookEntryIDOriginal = rowAppointments("OutlookEntryID", DataRowVersion.Original)
            m__AppointmentReferralGUIDOriginal = rowAppointments("AppointmentReferralGUID", DataRowVersion.Original)
            m__AppointmentGLGUIDOriginal = rowAppointments("AppointmentGLGUID", DataRowVersion.Original)
            m__ClientGUIDOriginal = rowAppointments("ClientGUID", DataRowVersion.Original)
            m__CancellationReasonGUIDOriginal = rowAppointments("CancellationReasonGUID", DataRowVersion.Original)
            m__AppointmentCreatedByOriginal = rowAppointments("AppointmentCreatedBy", DataRowVersion.Original)
            m__PractitionerIDOriginal = rowAppointments("PractitionerID", DataRowVersion.Original)
            m__LabelIDOriginal = rowAppointments("LabelID", DataRowVersion.Original)
            m__AppointmentItemGUIDOriginal = rowAppointments("AppointmentItemGUID", DataRowVersion.Original)
        Else
            m__AppointmentCreatedOriginal = rowAppointments("AppointmentCreated")
            m__ReminderSentOriginal = rowAppointments("ReminderSent")
            m__ClientHasArrivedOriginal = rowAppointments("ClientHasArrived")
            m__AppointmentConfirmationLetterOriginal = rowAppointments("AppointmentConfirmationLetter")
            m__AppointmentConfirmationLetterSentOriginal = rowAppointments("AppointmentConfirmationLetterSent")
            m__AllDayOriginal = rowAppointments("AllDay")
            m__TypeIDOriginal = rowAppointments("TypeID")
            m__StatusIDOriginal = rowAppointments("StatusID")
            m__AppointmentCancelledOriginal = rowAppointments("AppointmentCancelled")
            m__AppointmentTypeIDOriginal = rowAppointments("AppointmentTypeID")
            m__AppointmentInvoicedOriginal = rowAppointments("AppointmentInvoiced")
            m__AppointmentLastUpdatedOriginal = rowAppointments("AppointmentLastUpdated")
            m__AppointmentNotesOriginal = rowAppointments("AppointmentNotes")
            m__AppointmentStartTimeOriginal = rowAppointments("AppointmentStartTime")
            m__AppointmentEndTimeOriginal = rowAppointments("AppointmentEndTime")
            m__RecurrenceInfoOriginal = rowAppointments("RecurrenceInfo")
            m__ReminderInfoOriginal = rowAppointments("ReminderInfo")
            m__AppointmentConfirmationLetterDateOriginal = rowAppointments("AppointmentConfirmationLetterDate")
            m__OutlookEntryIDOriginal = rowAppointments("OutlookEntryID")
            m__AppointmentReferralGUIDOriginal = rowAppointments("AppointmentReferralGUID")
            m__AppointmentGLGUIDOriginal = rowAppointments("AppointmentGLGUID")
            m__ClientGUIDOriginal = rowAppointments("ClientGUID")
            m__CancellationReasonGUIDOriginal = rowAppointments("CancellationReasonGUID")
            m__AppointmentCreatedByOriginal = rowAppointments("AppointmentCreatedBy")
            m__PractitionerIDOriginal = rowAppointments("PractitionerID")
            m__LabelIDOriginal = rowAppointments("LabelID")
            m__AppointmentItemGUIDOriginal = rowAppointments("AppointmentItemGUID")
        End If

        ' The deleted flag is taken before the row is swapped, because the clone's own state no
        ' longer reports Deleted.
        _Gxremove = rowAppointments.RowState = DataRowState.Deleted
        If _Gxremove Then
            ' The clone exposes the original values as readable columns, which the deleted row
            ' itself cannot do.
            rowAppointments = DataSetUtil.CloneOriginalDataRow(rowAppointments)
        End If
    End Sub

    ''' <summary>
    ''' Fills the display columns of the current row: the client's name, the appointment date, the
    ''' practitioner's name and title, and the item description.
    ''' </summary>
    Private Sub LoadAppointments()
        Dim cmAppointments1a As ReadWriteCommand
        Dim dataAppointments1a As IDataReader

        ' Looks up the client by ClientGUID. SetParameterGuid is used because the key is a Guid.
        cmAppointments1a = connDefault.GetCommand("SELECT [LastName], [FirstName], [PreferredName] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cmAppointments1a.IDbCommand.Parameters.Count = 0 Then cmAppointments1a.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        cmAppointments1a.SetParameterGuid(0, rowAppointments("ClientGUID"))
        dataAppointments1a = cmAppointments1a.FetchData
        ' When no client row is found, m_FirstName, m_LastName, m_PreferredName and their null
        ' flags keep whatever values they held before this call.
        If cmAppointments1a.HasMoreRows Then
            ' Trailing spaces are trimmed so the names join cleanly in the formatted string below.
            Me.m_LastName = dsDefault.Db.GetString(dataAppointments1a, 0, m__LastNameIsNull).TrimEnd(" "c)
            Me.m_FirstName = dsDefault.Db.GetString(dataAppointments1a, 1, m__FirstNameIsNull).TrimEnd(" "c)
            Me.m_PreferredName = dsDefault.Db.GetString(dataAppointments1a, 2, m__PreferredNameIsNull).TrimEnd(" "c)
        End If
        dataAppointments1a.Close()

        ' First "Ann", preferred "Annie" and last "Lee" give "Ann (Annie) Lee". An empty or null
        ' preferred name gives "Ann Lee". If either first or last name is null,
        ' ClientFirstLastName is left as it was.
        If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull AndAlso Not m__PreferredNameIsNull AndAlso Not String.IsNullOrEmpty(m_PreferredName) Then
            rowAppointments.ClientFirstLastName = String.Format("{0} ({1}) {2}", m_FirstName, m_PreferredName, m_LastName)
        ElseIf Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then
            rowAppointments.ClientFirstLastName = String.Format("{0} {1}", m_FirstName, m_LastName)
        End If


        Dim cmAppointments As ReadWriteCommand
        Dim dataAppointments As IDataReader

        ' AppointmentDate is always derived from AppointmentStartTime here, so any stored
        ' AppointmentDate value is replaced on load.
        rowAppointments.AppointmentDate = DateTimeUtil.ResetTime(rowAppointments.AppointmentStartTime)
        ' UserID is matched to PractitionerID, and the column aliases match the dataset's
        ' practitioner column names.
        cmAppointments = connDefault.GetCommand("SELECT [UserFirstname] AS PractitionerFirstName, [UserLastName] AS PractitionerLastName, [UserTitleGUID] AS PractitionerTitleGUID FROM [Users] WITH (NOLOCK) WHERE [UserID] = @PractitionerID ", False)
        If cmAppointments.IDbCommand.Parameters.Count = 0 Then cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
        cmAppointments.SetParameter(0, rowAppointments("PractitionerID"))
        dataAppointments = cmAppointments.FetchData
        If cmAppointments.HasMoreRows Then
            rowAppointments("PractitionerFirstName") = dsDefault.Db.GetString(dataAppointments, 0)
            rowAppointments("PractitionerLastName") = dsDefault.Db.GetString(dataAppointments, 1)
            rowAppointments("PractitionerTitleGUID") = dsDefault.Db.GetGuid(dataAppointments, 2)
        End If
        dataAppointments.Close()


        ' PractitionerFullName is set only when both name parts are non-null. For example, "Sam"
        ' and "Ray" give "Sam Ray".
        If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
            rowAppointments.PractitionerFullName = rowAppointments.PractitionerFirstName & " " & rowAppointments.PractitionerLastName
        End If

        ' The Items lookup runs only for appointments linked to an item. Rows without an item get
        ' an empty description instead.
        If Not rowAppointments.IsAppointmentItemGUIDNull Then
            Dim cmItems As ReadWriteCommand
            Dim dataItems As IDataReader

            cmItems = connDefault.GetCommand("SELECT [ItemDescription] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @AppointmentItemGUID ", False)
            If cmItems.IDbCommand.Parameters.Count = 0 Then cmItems.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", DbType.Guid))
            cmItems.SetParameter(0, rowAppointments("AppointmentItemGUID"))
            dataItems = cmItems.FetchData
            If cmItems.HasMoreRows Then
                ' If no matching item row exists, ItemDescription keeps its earlier value.
                rowAppointments("ItemDescription") = dsDefault.Db.GetStringNE(dataItems, 0)
            End If
            dataItems.Close()

        Else
            ' The description is set to an empty string rather than left null, so appointments
            ' without an item still carry a value.
            rowAppointments("ItemDescription") = ""
        End If
    End Sub

#End Region
End Class
End Namespace
