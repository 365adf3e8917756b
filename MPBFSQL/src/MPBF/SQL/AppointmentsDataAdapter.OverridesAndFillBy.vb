' Writes single Appointments rows back to SQL Server and loads appointment rows into an
' AppointmentsDataSet, either by key or by one of several foreign-key columns. Update and delete
' both work from the shared rowAppointments field: they bind its columns to positional parameters,
' run the statement, check for foreign-key errors, log the row, raise OnAppointmentsUpdated and
' call EndLevelAppointments. The Fill methods share one sequence: InitializeMembers builds a fresh
' DataStore, a connection is taken for daCurrentTransaction, the caller's dataset replaces
' AppointmentsSet, and a template row carries the filter value into a Load method. AcceptChanges
' then marks the loaded rows unchanged, and Cleanup runs in a Finally block. The count methods run
' SELECT COUNT(*) on one filter column through their own command and reader fields.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Deklarit.Data
Imports Microsoft.VisualBasic
Imports System.Resources

Namespace MPBF.SQL
Partial Public Class AppointmentsDataAdapter
	Implements IAppointmentsDataAdapter1, System.Data.IDataAdapter, IAppointmentsDataAdapter
#Region "Row Member Variables" 
#End Region

    ''' <summary>
    ''' Writes every column of rowAppointments to the database row with the same AppointmentGUID.
    ''' The three hooks run first and in this order, so the row is checked and prepared before any
    ''' of its values are bound below.
    ''' </summary>
    Private Sub UpdateAppointments_Override()
        CheckExtendedTableAppointments_Override()
        AfterConfirmAppointments()
        BeforeUpdateAppointments()
        Dim cmAppointments As ReadWriteCommand
        cmAppointments = connDefault.GetCommand( _
        "UPDATE [Appointments] SET [AppointmentDate]=@AppointmentDate, [AppointmentCreated]=@AppointmentCreated, [ReminderSent]=@ReminderSent, [ClientHasArrived]=@ClientHasArrived, [AppointmentConfirmationLetter]=@AppointmentConfirmationLetter, [AppointmentConfirmationLetterSent]=@AppointmentConfirmationLetterSent, [AllDay]=@AllDay, [TypeID]=@TypeID, [StatusID]=@StatusID, [AppointmentCancelled]=@AppointmentCancelled, [AppointmentTypeID]=@AppointmentTypeID, [AppointmentInvoiced]=@AppointmentInvoiced, [AppointmentLastUpdated]=@AppointmentLastUpdated, [AppointmentNotes]=@AppointmentNotes, [AppointmentStartTime]=@AppointmentStartTime, [AppointmentEndTime]=@AppointmentEndTime, [RecurrenceInfo]=@RecurrenceInfo, [ReminderInfo]=@ReminderInfo, [AppointmentConfirmationLetterDate]=@AppointmentConfirmationLetterDate, [OutlookEntryID]=@OutlookEntryID, [AppointmentReferralGUID]=@AppointmentReferralGUID, [AppointmentGLGUID]=@AppointmentGLGUID, [ClientGUID]=@ClientGUID, [CancellationReasonGUID]=@CancellationReasonGUID, [AppointmentCreatedBy]=@AppointmentCreatedBy, [PractitionerID]=@PractitionerID, [LabelID]=@LabelID, [AppointmentItemGUID]=@AppointmentItemGUID  WHERE [AppointmentGUID] = @AppointmentGUID" _
            , False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them is reused instead of getting a second set. The order they are added in is the order
        ' the SetParameter indexes below rely on, so index 28 is @AppointmentGUID, the WHERE key,
        ' which is added last.
        If cmAppointments.IDbCommand.Parameters.Count = 0 Then
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentDate", Data.DbType.Date))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreated", Data.DbType.DateTime))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReminderSent", Data.DbType.Boolean))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientHasArrived", Data.DbType.Boolean))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetter", Data.DbType.Boolean))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetterSent", Data.DbType.Boolean))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AllDay", Data.DbType.Boolean))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TypeID", Data.DbType.Int32))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StatusID", Data.DbType.Int32))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCancelled", Data.DbType.Boolean))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentTypeID", Data.DbType.Int32))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentInvoiced", Data.DbType.Boolean))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentLastUpdated", Data.DbType.DateTime))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentNotes", Data.DbType.AnsiString))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentStartTime", Data.DbType.DateTime))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentEndTime", Data.DbType.DateTime))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RecurrenceInfo", Data.DbType.AnsiString))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReminderInfo", Data.DbType.AnsiString))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetterDate", Data.DbType.Date))
            ' OutlookEntryID is the only parameter in this statement that is given an explicit
            ' size, 256.
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OutlookEntryID", Data.DbType.AnsiString, 256))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentReferralGUID", Data.DbType.Guid))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGLGUID", Data.DbType.Guid))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", Data.DbType.Guid))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", Data.DbType.Guid))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreatedBy", Data.DbType.Int32))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", Data.DbType.Int32))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LabelID", Data.DbType.Int32))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", Data.DbType.Guid))
            cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", Data.DbType.Guid))
        End If
        ' The value 2 is ORed into the existing mask, so flags that are already set are kept
        ' rather than replaced.
        cmAppointments.ErrorMask = cmAppointments.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)
        ' Each index must match the position of its parameter above, so inserting a column means
        ' shifting every later index. Date and DateTime columns go through their own setters, and
        ' most GUID columns use SetParameterGuid.
        cmAppointments.SetParameterDateObject(0, rowAppointments.Item("AppointmentDate"))
        cmAppointments.SetParameterDateTimeObject(1, rowAppointments.Item("AppointmentCreated"))
        cmAppointments.SetParameter(2, rowAppointments.Item("ReminderSent"))
        cmAppointments.SetParameter(3, rowAppointments.Item("ClientHasArrived"))
        cmAppointments.SetParameter(4, rowAppointments.Item("AppointmentConfirmationLetter"))
        cmAppointments.SetParameter(5, rowAppointments.Item("AppointmentConfirmationLetterSent"))
        cmAppointments.SetParameter(6, rowAppointments.Item("AllDay"))
        cmAppointments.SetParameter(7, rowAppointments.Item("TypeID"))
        cmAppointments.SetParameter(8, rowAppointments.Item("StatusID"))
        cmAppointments.SetParameter(9, rowAppointments.Item("AppointmentCancelled"))
        cmAppointments.SetParameter(10, rowAppointments.Item("AppointmentTypeID"))
        cmAppointments.SetParameter(11, rowAppointments.Item("AppointmentInvoiced"))
        cmAppointments.SetParameterDateTimeObject(12, rowAppointments.Item("AppointmentLastUpdated"))
        cmAppointments.SetParameter(13, rowAppointments.Item("AppointmentNotes"))
        cmAppointments.SetParameterDateTimeObject(14, rowAppointments.Item("AppointmentStartTime"))
        cmAppointments.SetParameterDateTimeObject(15, rowAppointments.Item("AppointmentEndTime"))
        cmAppointments.SetParameter(16, rowAppointments.Item("RecurrenceInfo"))
        cmAppointments.SetParameter(17, rowAppointments.Item("ReminderInfo"))
        ' This date column uses SetParameterDate, while AppointmentDate at index 0 uses
        ' SetParameterDateObject.
        cmAppointments.SetParameterDate(18, rowAppointments.Item("AppointmentConfirmationLetterDate"))
        cmAppointments.SetParameterString(19, rowAppointments.Item("OutlookEntryID"))
        cmAppointments.SetParameterGuid(20, rowAppointments.Item("AppointmentReferralGUID"))
        cmAppointments.SetParameterGuid(21, rowAppointments.Item("AppointmentGLGUID"))
        cmAppointments.SetParameterGuid(22, rowAppointments.Item("ClientGUID"))
        cmAppointments.SetParameterGuid(23, rowAppointments.Item("CancellationReasonGUID"))
        cmAppointments.SetParameter(24, rowAppointments.Item("AppointmentCreatedBy"))
        cmAppointments.SetParameter(25, rowAppointments.Item("PractitionerID"))
        cmAppointments.SetParameter(26, rowAppointments.Item("LabelID"))
        ' AppointmentItemGUID is bound with the plain SetParameter, unlike the other GUID columns.
        cmAppointments.SetParameter(27, rowAppointments.Item("AppointmentItemGUID"))
        cmAppointments.SetParameterGuid(28, rowAppointments.Item("AppointmentGUID"))
        cmAppointments.ExecuteStmt()
        ' CheckIntegrityErrorsAppointments runs only when the executed command reports a
        ' foreign-key error. Otherwise control goes straight on to logging.
        If cmAppointments.ForeignKeyError Then CheckIntegrityErrorsAppointments()
        ' The log entry with code "U" and the update event are both produced after the statement
        ' has run, and both use the same row.
        Logger.Log("Appointments", "U", rowAppointments)
        OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, StatementType.Update))
        ' EndLevelAppointments is the last step, after subscribers to the event have already seen
        ' the row.
        EndLevelAppointments()
    End Sub

	''' <summary>
	''' Deletes the database row whose AppointmentGUID matches rowAppointments, then marks the
	''' in-memory row deleted. Gx_mode is set before the hooks run, so the delete controls and the
	''' confirm step see delete mode.
	''' </summary>
	Private Sub Delete_Override()
		Gx_mode = StatementType.Delete
		OnDeleteControlsAppointments()
		AfterConfirmAppointments()
        Dim cmAppointments As ReadWriteCommand
		' Only the key is needed, so the command has one parameter at index 0.
		cmAppointments = connDefault.GetCommand("DELETE FROM [Appointments]  WHERE [AppointmentGUID] = @AppointmentGUID",False)
		If cmAppointments.IDbCommand.Parameters.Count = 0 Then
					cmAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", Data.DbType.Guid))
		End If
		cmAppointments.ErrorMask = cmAppointments.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)
		cmAppointments.SetParameterGuid(0, rowAppointments.Item("AppointmentGUID"))
		cmAppointments.ExecuteStmt()
		' Delete uses CheckDeleteErrorsAppointments, not the integrity check that the update path
		' calls.
		If cmAppointments.ForeignKeyError Then CheckDeleteErrorsAppointments()
		Logger.Log("Appointments", "D",rowAppointments)
		' The event is raised before rowAppointments.Delete, so handlers still receive the row in
		' its undeleted state. The log entry uses code "D".
		OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, StatementType.Delete))
		' DataRow.Delete marks the row Deleted in its table, or removes it outright if its state
		' is Added.
		rowAppointments.Delete()
		' Gx_mode is saved, forced to Delete for EndLevelAppointments, and then restored.
		' EndLevelAppointments therefore sees delete mode whatever the hooks set, and the value
		' that was there before the forcing is put back.
		sMode6 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelAppointments()
		Gx_mode = sMode6
	End Sub

#Region "Select Methods"

        
        
        
#End Region

    ''' <summary>
    ''' Builds the column list kept in m_SelectString6. Table aliases TM1, T2, T3 and T4 qualify the
    ''' columns, and some columns are renamed with AS, such as the practitioner name and title
    ''' columns drawn from T3.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_SelectString6 = "TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[PreferredName]"

    End Sub

 
    ''' <summary>
    ''' Called at the start of every Fill and count method, so each call works with a new
    ''' AppointmentsSet and a new DataStore. The DataStore uses the SqlServer2005Handler and the
    ''' SqlClient provider with the configured connection string. The Fill methods then replace
    ''' AppointmentsSet with the caller's dataset.
    ''' </summary>
    Private Sub InitializeMembers()
        AppointmentsSet = New AppointmentsDataSet()

        Initialize()

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub


    ''' <summary>
    ''' Whatever transaction is stored here is passed to GetReadWriteConnection by every Fill and
    ''' count method. Setting it first makes those reads run on that transaction.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction Implements IAppointmentsDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter discards its value, so the getter always returns Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property


    ''' <summary>
    ''' The setter discards its value, so the getter always returns Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' A new, empty collection is built on each read, so any mapping added to the returned
    ''' collection is lost.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim dataTableMappings As DataTableMappingCollection
            dataTableMappings = New DataTableMappingCollection
            Return dataTableMappings
        End Get
    End Property


    ''' <summary>
    ''' The array is declared with Count - 1 as its upper bound, so it holds exactly one slot per
    ''' table. For example, 3 tables give an array of 3. The schemaType argument is not used.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
        ' CopyTo copies references to the tables that already exist in the dataset. Nothing is
        ' read from the database.
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ''' <summary>
    ''' Reads the AppointmentGUID column and casts it to Guid. A DBNull value makes the cast throw
    ''' InvalidCastException, and a key with no matching row throws AppointmentsNotFoundException
    ''' through the key overload.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal dataRecord As IDataRecord) As Integer Implements IAppointmentsDataAdapter1.Fill
        Return Fill(dataSet, CType(dataRecord("AppointmentGUID"), Guid))
    End Function


    ''' <summary>
    ''' Same path as the IDataRecord overload, but the key is read from a DataRow.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal dataRecord As DataRow) As Integer Implements IAppointmentsDataAdapter1.Fill
        Return Fill(dataSet, CType(dataRecord("AppointmentGUID"), Guid))
    End Function


    Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal appointmentGUID As Guid) As Integer Implements IAppointmentsDataAdapter.Fill

        ' FillByAppointmentGUID returns False when no row was found. The exception message is the
        ' "inex" resource formatted with the table name from resourceManagerTables, using the
        ' invariant culture.
        If Not FillByAppointmentGUID(dataSet, appointmentGUID) Then Throw New AppointmentsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Appointments")))

        ' Returns 0 even when a row was loaded, so callers cannot use the return value as a count.
        Return 0
    End Function

    Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet) As Integer Implements IAppointmentsDataAdapter.Fill
        ' When the first fill parameter has a value, that value is converted to a string and
        ' parsed as a Guid, and the key overload loads that one row. A string that is not in GUID
        ' format makes New Guid throw FormatException. With no such parameter, every row is
        ' loaded.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString))
            Exit Function
        End If
        Try
            ' Here InitializeMembers runs inside the Try, so Cleanup still runs if it throws. The
            ' FillBy methods call it before their Try.
            InitializeMembers()

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet

            ' The non-paged loads pass 0 and -1, where the paged variants pass the caller's
            ' startRow and maxRows.
            LoadChildAppointments(0, -1)

            ' AcceptChanges marks the loaded rows Unchanged, so they are not treated as new
            ' inserts by a later update.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ' Fill using accurate Key name, pass the key value(s).    
    Public Overridable Function FillByAppointmentGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentGUID As Guid) As Boolean Implements IAppointmentsDataAdapter.FillByAppointmentGUID
        ' Loads the one appointment with this key into dataSet. It returns True when the load
        ' found a record, as shown by RcdFound6.
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            ' NewAppointmentsRow creates a row without adding it to the table. Here it only
            ' carries the key value that LoadByAppointmentGUID reads through rowAppointments.
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.AppointmentGUID = appointmentGUID
            LoadByAppointmentGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound6 is set during the load and is read here, after Cleanup has run.
        If RcdFound6 = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Loads all appointments that have this cancellation reason. The return value is always 0, so
    ''' use GetRecordCountByCancellationReasonGUID to get a count.
    ''' </summary>
    Public Overridable Function FillByCancellationReasonGUID(ByVal dataSet As AppointmentsDataSet, ByVal cancellationReasonGUID As Guid) As Integer Implements IAppointmentsDataAdapter.FillByCancellationReasonGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.CancellationReasonGUID = cancellationReasonGUID
            LoadByCancellationReasonGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The paged form of the cancellation-reason load. startRow and maxRows go straight to
    ''' LoadByCancellationReasonGUID, and the matching count method gives the total for working out
    ''' pages.
    ''' </summary>
    Public Overridable Function FillPageByCancellationReasonGUID(ByVal dataSet As AppointmentsDataSet, ByVal cancellationReasonGUID As Guid _
, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByCancellationReasonGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.CancellationReasonGUID = cancellationReasonGUID
            LoadByCancellationReasonGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' InitializeMembers runs inside the Try, so Cleanup runs after the count is computed and also
    ''' if setup fails.
    ''' </summary>
    Public Overridable Function GetRecordCountByCancellationReasonGUID(ByVal cancellationReasonGUID As Guid _
    ) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByCancellationReasonGUID

        Try
            InitializeMembers()
            Return GetInternalRecordCountByCancellationReasonGUID(cancellationReasonGUID)

        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts rows with this cancellation reason. WITH (NOLOCK) reads without taking shared locks,
    ''' so the count can include changes from transactions that have not committed.
    ''' </summary>
    Private Function GetInternalRecordCountByCancellationReasonGUID(ByVal cancellationReasonGUID As Guid _
    ) As Integer


        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmAppointmentsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) " _
         & "WHERE [CancellationReasonGUID] = @CancellationReasonGUID " _
        , False)

        ' The parameter is added only the first time, so a command that is handed back again keeps
        ' one parameter.
        If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", Data.DbType.Guid))
        End If

        cmAppointmentsSelect1.SetParameterGuid(0, cancellationReasonGUID)

        ' Open Connection and Fetch Data
        AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()

        ' A DBNull result is treated as 0. With no matching rows, COUNT(*) itself returns 0.
        If AppointmentsSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AppointmentsSelect1.GetInt32(0)
        End If
        ' The reader is closed before returning, and the count is kept in the recordCount field.
        AppointmentsSelect1.Close()


        Return recordCount

    End Function

    ''' <summary>
    ''' Loads every appointment that refers to this item GUID. The return value is always 0.
    ''' </summary>
    Public Overridable Function FillByAppointmentItemGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentItemGUID As Guid) As Integer Implements IAppointmentsDataAdapter.FillByAppointmentItemGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.AppointmentItemGUID = appointmentItemGUID
            LoadByAppointmentItemGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The paged form of the item-GUID load. The window is passed through unchanged to
    ''' LoadByAppointmentItemGUID.
    ''' </summary>
    Public Overridable Function FillPageByAppointmentItemGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentItemGUID As Guid _
, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByAppointmentItemGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.AppointmentItemGUID = appointmentItemGUID
            LoadByAppointmentItemGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Returns the number of appointments for this item, which the paged item load can use. Cleanup
    ''' runs in the Finally block.
    ''' </summary>
    Public Overridable Function GetRecordCountByAppointmentItemGUID(ByVal appointmentItemGUID As Guid _
    ) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByAppointmentItemGUID

        Try
            InitializeMembers()
            Return GetInternalRecordCountByAppointmentItemGUID(appointmentItemGUID)

        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same count pattern on AppointmentItemGUID, using its own command and reader fields,
    ''' cmAppointmentsSelect2 and AppointmentsSelect2.
    ''' </summary>
    Private Function GetInternalRecordCountByAppointmentItemGUID(ByVal appointmentItemGUID As Guid _
    ) As Integer


        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmAppointmentsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) " _
         & "WHERE [AppointmentItemGUID] = @AppointmentItemGUID " _
        , False)

        If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", Data.DbType.Guid))
        End If

        ' The GUID is bound with the plain SetParameter here, while the other two count methods
        ' use SetParameterGuid.
        cmAppointmentsSelect2.SetParameter(0, appointmentItemGUID)

        ' Open Connection and Fetch Data
        AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()

        If AppointmentsSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AppointmentsSelect2.GetInt32(0)
        End If
        AppointmentsSelect2.Close()


        Return recordCount

    End Function

    ''' <summary>
    ''' Loads all appointments for one client into dataSet through LoadByClientGUID, then accepts
    ''' the changes.
    ''' </summary>
    Public Overridable Function FillByClientGUID(ByVal dataSet As AppointmentsDataSet, ByVal clientGUID As Guid) As Integer Implements IAppointmentsDataAdapter.FillByClientGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.ClientGUID = clientGUID
            LoadByClientGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The paged form of the client load. Pair it with GetRecordCountByClientGUID to work out page
    ''' counts.
    ''' </summary>
    Public Overridable Function FillPageByClientGUID(ByVal dataSet As AppointmentsDataSet, ByVal clientGUID As Guid _
, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByClientGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.ClientGUID = clientGUID
            LoadByClientGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs the client count inside Try so that Cleanup always follows, whether the count succeeds
    ''' or throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid _
    ) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByClientGUID

        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientGUID(clientGUID)

        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts rows with this ClientGUID through cmAppointmentsSelect3, with the same NOLOCK read
    ''' and the same DBNull-to-zero handling as the other counts.
    ''' </summary>
    Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid _
    ) As Integer


        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmAppointmentsSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) " _
         & "WHERE [ClientGUID] = @ClientGUID " _
        , False)

        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", Data.DbType.Guid))
        End If

        cmAppointmentsSelect3.SetParameterGuid(0, clientGUID)

        ' Open Connection and Fetch Data
        AppointmentsSelect3 = cmAppointmentsSelect3.FetchData()

        If AppointmentsSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AppointmentsSelect3.GetInt32(0)
        End If
        AppointmentsSelect3.Close()


        Return recordCount

    End Function

    ''' <summary>
    ''' Loads all appointments for one practitioner. Unlike the other filters, PractitionerID is an
    ''' Int32, and it is set on the template row the Load method reads.
    ''' </summary>
    Public Overridable Function FillByPractitionerID(ByVal dataSet As AppointmentsDataSet, ByVal practitionerID As Int32) As Integer Implements IAppointmentsDataAdapter.FillByPractitionerID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.PractitionerID = practitionerID
            LoadByPractitionerID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The paged form of the practitioner load. The practitioner filter and the window are both
    ''' handed to LoadByPractitionerID.
    ''' </summary>
    Public Overridable Function FillPageByPractitionerID(ByVal dataSet As AppointmentsDataSet, ByVal practitionerID As Int32 _
, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByPractitionerID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.AppointmentsSet = dataSet
            rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments.PractitionerID = practitionerID
            LoadByPractitionerID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Returns the number of appointments for this practitioner. Initialization happens inside the
    ''' Try, so Cleanup runs after the inner count returns or throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByPractitionerID(ByVal practitionerID As Int32 _
    ) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByPractitionerID

        Try
            InitializeMembers()
            Return GetInternalRecordCountByPractitionerID(practitionerID)

        Finally
            Cleanup()
        End Try
    End Function



End Class
End Namespace
