Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Text
Imports Deklarit.Utils
Imports Deklarit.Utils.Mode
Imports Deklarit.Data
Imports Deklarit.Data.Helpers
Imports Deklarit.Utils.DateTimeUtil
Imports Deklarit.Utils.DataSetUtil
Imports Deklarit.Logging
Imports System.Globalization
Imports System.Resources
Imports System.Reflection

Namespace MPBF.SQLCE
''' <summary>
''' Implements IDataAdapter and the two typed adapter interfaces. The untyped interface members are
''' routed through small private forwarders such as Fill_WithInterface and Update_Interface, so all
''' entry points end up in the same typed public methods.
''' </summary>
Public Class AppointmentsDataAdapter
	Implements System.Data.IDataAdapter, IAppointmentsDataAdapter, IAppointmentsDataAdapter1

	Private AppointmentsSet As AppointmentsDataSet ' Data set that will be filled by Fill() and sent to Update()
	Private daCurrentTransaction As IDbTransaction ' Holds current transaction
	''' <summary>
	''' The row every private helper reads and writes. Fill methods preload it with the lookup key,
	''' scans overwrite it for each reader row, and the update loops point it at each changed row in
	''' turn.
	''' </summary>
	Private rowAppointments As AppointmentsDataSet.AppointmentsRow
	''' <summary>
	''' Stays Nothing until GetFillParameters creates its single AppointmentGUID parameter. Once a
	''' caller has set that parameter's Value, Fill(AppointmentsDataSet) uses it as a key.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter ' Holds all select statement parameters
	''' <summary>
	''' ScanLoadAppointments reads these 35 columns back by position, ordinals 0 to 34, so adding,
	''' removing or reordering a column here means changing those ordinals as well.
	''' </summary>
	Private ReadOnly m_SelectString6 As String ' holds column list to retrieve
	''' <summary>
	''' Flag, 1 while the scan cursor sits on a row and 0 once the reader is exhausted or nothing
	''' matched. LoadDataAppointments loops on it, and FillByAppointmentGUID turns it into its
	''' Boolean result.
	''' </summary>
	Private RcdFound6 As Short
	''' <summary>
	''' Reset to 0 by Initialize and by EndLevelAppointments.
	''' </summary>
	Private IsModified As Short
	''' <summary>
	''' Result slot shared by the GetInternalRecordCount* methods. Each one overwrites it before
	''' returning it.
	''' </summary>
	Private recordCount As Integer
	Private scmdbuf As String
	''' <summary>
	''' Filter clause that a Scan* method splices between the joined FROM clause and the ORDER BY.
	''' It is empty for the unfiltered scan.
	''' </summary>
	Private m_WhereString As String
	''' <summary>
	''' Set by ReadRowAppointments when the current row is Deleted. The update loops test it to send
	''' that row to Delete instead of to an update.
	''' </summary>
	Private _Gxremove As Boolean
	''' <summary>
	''' Client name parts from the latest Client lookup or scan row, with null flags set by the
	''' reader helper. They are combined into ClientFirstLastName only when both flags are False.
	''' </summary>
	Private m__LastNameIsNull As Boolean
	Private m_LastName As String
	Private m__FirstNameIsNull As Boolean
	Private m_FirstName As String
	''' <summary>
	''' Built anew by InitializeMembers on each public call and disposed by Cleanup. connDefault and
	''' the typed reader helpers under dsDefault.Db come from it.
	''' </summary>
	Private dsDefault As DataStore
	''' <summary>
	''' Message texts are looked up here by key ("inex", "nulldset", "notnullempty", "del",
	''' "noupdate", "refinterror"). resourceManagerTables supplies the table display names that fill
	''' those messages.
	''' </summary>
	Private m_resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	''' <summary>
	''' Connection for the current public call. The update loops begin, commit and roll back the
	''' batch transaction on it.
	''' </summary>
	Private connDefault As ReadWriteConnection
	''' <summary>
	''' Command/reader pairs 1 to 6 serve the count-by-column queries and pair 7 serves the
	''' unfiltered count. Each reader is closed before its count method returns.
	''' </summary>
	Private cmAppointmentsSelect1 As ReadWriteCommand
	Private AppointmentsSelect1 As IDataReader
	Private cmAppointmentsSelect2 As ReadWriteCommand
	Private AppointmentsSelect2 As IDataReader
	Private cmAppointmentsSelect3 As ReadWriteCommand
	Private AppointmentsSelect3 As IDataReader
	Private cmAppointmentsSelect4 As ReadWriteCommand
	Private AppointmentsSelect4 As IDataReader
	Private cmAppointmentsSelect5 As ReadWriteCommand
	Private AppointmentsSelect5 As IDataReader
	Private cmAppointmentsSelect6 As ReadWriteCommand
	Private AppointmentsSelect6 As IDataReader
	Private cmAppointmentsSelect7 As ReadWriteCommand
	Private AppointmentsSelect7 As IDataReader
	''' <summary>
	''' Scan cursor shared by every Scan* method, by ScanNext/SkipNext and by ScanLoadAppointments.
	''' It stays open through LoadDataAppointments until ScanEndAppointments closes it.
	''' </summary>
	Private cmAppointmentsSelect9 As ReadWriteCommand
	Private AppointmentsSelect9 As IDataReader
	''' <summary>
	''' Statement kind for the row in hand. ReadRowAppointments sets it from RowState, scans force
	''' it to Select, Delete forces it to Delete, and AfterConfirmAppointments passes it to
	''' AppointmentsUpdating handlers.
	''' </summary>
	Private Gx_mode As StatementType
	''' <summary>
	''' Save slot used to restore Gx_mode after GetByPrimaryKey and Delete switch it temporarily.
	''' </summary>
	Private sMode6 As StatementType
	''' <summary>
	''' Column values captured by ReadRowAppointments: the Original version for existing rows and
	''' the current values for added rows. Initialize resets each of them to a fresh placeholder
	''' object.
	''' </summary>
	Private m__AppointmentCreatedOriginal As Object
	Private m__ReminderSentOriginal As Object
	Private m__ClientHasArrivedOriginal As Object
	Private m__AppointmentConfirmationLetterOriginal As Object
	Private m__AppointmentConfirmationLetterSentOriginal As Object
	Private m__AllDayOriginal As Object
	Private m__TypeIDOriginal As Object
	Private m__StatusIDOriginal As Object
	Private m__AppointmentCancelledOriginal As Object
	Private m__AppointmentTypeIDOriginal As Object
	Private m__AppointmentInvoicedOriginal As Object
	Private m__AppointmentLastUpdatedOriginal As Object
	Private m__AppointmentNotesOriginal As Object
	Private m__AppointmentStartTimeOriginal As Object
	Private m__AppointmentEndTimeOriginal As Object
	Private m__RecurrenceInfoOriginal As Object
	Private m__ReminderInfoOriginal As Object
	Private m__AppointmentConfirmationLetterDateOriginal As Object
	Private m__OutlookEntryIDOriginal As Object
	Private m__AppointmentReferralGUIDOriginal As Object
	Private m__AppointmentGLGUIDOriginal As Object
	Private m__ClientGUIDOriginal As Object
	Private m__CancellationReasonGUIDOriginal As Object
	Private m__AppointmentCreatedByOriginal As Object
	Private m__PractitionerIDOriginal As Object
	Private m__LabelIDOriginal As Object
	Private m__AppointmentItemGUIDOriginal As Object

#Region "Transaction mapping"

	''' <summary>
	''' Same batch loop as Update, but inserts and updates go through the _Override helpers, whose
	''' check keeps client names untrimmed and turns an unmatched Guid.Empty item into an empty
	''' ItemDescription. All changed rows are written in one transaction, and the first exception
	''' rolls back every statement already run in the batch before it is rethrown. Returns 0
	''' whatever the number of rows written.
	''' </summary>
	Public Function Update_Override(ByVal dataSet As DataSet) As Integer Implements IAppointmentsDataAdapter1.Update_Override
		Dim row As AppointmentsDataSet.AppointmentsRow
		' InitializeMembers replaces AppointmentsSet with a throwaway dataset and builds a new
		' data store. The TryCast below then points the field at the caller's data.
		InitializeMembers()
		' A DataSet that is not an AppointmentsDataSet gives Nothing here and ends in the
		' ArgumentException below, thrown after the store has been disposed.
		AppointmentsSet = TryCast(dataSet, AppointmentsDataSet)
		' The connection is taken before the type check, so it exists on both branches.
		' daCurrentTransaction may already have been filled from the thread slot by Initialize.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If Not AppointmentsSet Is Nothing Then
			Try
				connDefault.BeginTransaction()
				' rowAppointments is pointed at each row because every helper reads the current
				' row from that field rather than from a parameter. IsRowChanged skips rows with
				' nothing to write.
				For Each row In AppointmentsSet.Appointments
					rowAppointments = row
					If Helpers.IsRowChanged(rowAppointments) Then
						' Must run before the dispatch: it sets Gx_mode and _Gxremove and, for a
						' deleted row, replaces rowAppointments with a readable clone.
						Me.ReadRowAppointments()
						' Added rows are inserted, Deleted rows (flagged through _Gxremove) are
						' removed, and the remaining changed rows are updated.
						If rowAppointments.RowState = System.Data.DataRowState.Added Then
							Me.InsertAppointments_Override()
						ElseIf _Gxremove Then
							Me.Delete()
						Else
							Me.UpdateAppointments_Override()
						End If
					End If
				Next
				' Commit comes before AcceptChanges, so if the commit throws the dataset keeps its
				' pending changes and the same batch can be sent again.
				connDefault.Commit()
				' Clears the Added/Modified/Deleted states, so a second Update on the same dataset
				' finds no changed rows.
				dataSet.AcceptChanges()
			Catch e As Exception
				' Rolling back undoes the earlier rows of the batch as well. AcceptChanges has not
				' run, so every row keeps its pending state.
				connDefault.Rollback()
				Throw e
			Finally
				' Runs on success and on failure, so the data store built by InitializeMembers is
				' disposed either way.
				Cleanup()
			End Try
		Else
			Cleanup()
			Throw New ArgumentException(m_resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

	''' <summary>
	''' Validates the current row's references before an insert or update and fills its lookup
	''' columns. The order is: Client lookup, AppointmentDate rederived from AppointmentStartTime,
	''' practitioner lookup in Users, item description lookup, and finally the empty-GUID checks for
	''' AppointmentGUID and ClientGUID. The first failing step throws, which aborts the whole batch.
	''' </summary>
	Private Sub CheckExtendedTableAppointments_Override()
		Dim stmt As ReadWriteCommand
		Dim reader As IDataReader
		' The parameter is added only when the command comes back with none. A command handed back
		' by GetNewCommand with its parameter already in place is therefore not given a second
		' one.
		stmt = connDefault.GetNewCommand("SELECT [LastName], [FirstName] FROM [Client] WHERE [ClientGUID] = ?" & Space(1), False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		' The single positional ? placeholder is bound by index 0 from the row's ClientGUID.
		stmt.SetParameterGuid(0, rowAppointments.Item("ClientGUID"))
		reader = stmt.FetchData
		' The reader is closed before throwing, so no open reader remains on the connection when
		' the batch rolls back.
		If Not stmt.HasMoreRows Then
			reader.Close()
			Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
		Else
			' These names are not TrimEnd'ed, unlike in CheckExtendedTableAppointments, so
			' trailing padding stays in ClientFirstLastName.
			Me.m_LastName = dsDefault.Db.GetString(reader, 0, Me.m__LastNameIsNull)
			Me.m_FirstName = dsDefault.Db.GetString(reader, 1, Me.m__FirstNameIsNull)
		End If
		reader.Close()
		' Both null flags must be False. For example, FirstName "A" and LastName "B" give "A B",
		' while a null LastName leaves ClientFirstLastName as it was.
		If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
			Me.rowAppointments.ClientFirstLastName = Me.m_FirstName & Space(1) & Me.m_LastName
		End If
		' AppointmentDate is rederived from AppointmentStartTime through ResetTime before binding,
		' so any value a caller puts in AppointmentDate is overwritten on save.
		rowAppointments.AppointmentDate = ResetTime(rowAppointments.AppointmentStartTime)
		stmt = connDefault.GetNewCommand("SELECT [UserFirstname] AS PractitionerFirstName, [UserLastName] AS PractitionerLastName, [UserTitleGUID] AS PractitionerTitleGUID FROM [Users] WHERE [UserID] = ?" & Space(1), False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
		End If
		' PractitionerID is matched against Users.UserID. The column aliases make the reader
		' columns line up with the dataset's practitioner columns.
		stmt.SetParameter(0, rowAppointments.Item("PractitionerID"))
		reader = stmt.FetchData
		If Not stmt.HasMoreRows Then
			reader.Close()
			Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
		Else
			rowAppointments.Item("PractitionerFirstName") = dsDefault.Db.GetString(reader, 0)
			rowAppointments.Item("PractitionerLastName") = dsDefault.Db.GetString(reader, 1)
			rowAppointments.Item("PractitionerTitleGUID") = dsDefault.Db.GetGuid(reader, 2)
		End If
		reader.Close()
		' The full name is built only when both practitioner name columns are non-null, using the
		' same single-space join as the client name.
		If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
			Me.rowAppointments.PractitionerFullName = Me.rowAppointments.PractitionerFirstName & Space(1) & Me.rowAppointments.PractitionerLastName
		End If
		' A null AppointmentItemGUID skips the Items lookup and gets an empty ItemDescription.
		If Not rowAppointments.IsAppointmentItemGUIDNull Then
			stmt = connDefault.GetNewCommand("SELECT [ItemDescription] FROM [Items] WHERE [ItemGUID] = ?" & Space(1), False)
			If stmt.IDbCommand.Parameters.Count = 0 Then
				stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
			End If
			stmt.SetParameter(0, rowAppointments.Item("AppointmentItemGUID"))
			reader = stmt.FetchData
			' When no Items row matches, Guid.Empty counts as "no item" and gives an empty
			' description, while any other unmatched GUID throws ItemsForeignKeyNotFoundException.
			If Not stmt.HasMoreRows Then
				If Not rowAppointments.AppointmentItemGUID.Equals(Guid.Empty) Then
					reader.Close()
					Throw New ItemsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Items")))
				Else
					rowAppointments.Item("ItemDescription") = ""
				End If
			Else
				rowAppointments.Item("ItemDescription") = dsDefault.Db.GetStringNE(reader, 0)
			End If
			reader.Close()
		Else
			rowAppointments.Item("ItemDescription") = ""
		End If
		' These empty-GUID checks run after the lookups, so an empty ClientGUID normally fails in
		' the Client lookup above first, unless a Client row carries that GUID.
		If Guid.Empty.Equals(rowAppointments.AppointmentGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Appointment GUID"))
		End If
		If Guid.Empty.Equals(rowAppointments.ClientGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Client GUID"))
		End If
	End Sub

	''' <summary>
	''' Writes one modified row. It runs the lookup checks, raises AppointmentsUpdating, stamps
	''' AppointmentLastUpdated and then issues the UPDATE keyed on AppointmentGUID. Parameter values
	''' are taken from the row after the event, so changes a handler makes there reach the database.
	''' </summary>
	Private Sub UpdateAppointments_Override()
		CheckExtendedTableAppointments_Override()
		AfterConfirmAppointments()
		' Runs after AfterConfirmAppointments, so AppointmentsUpdating handlers still see the
		' previous AppointmentLastUpdated. The new stamp is local DateTime.Now.
		BeforeUpdateAppointments()
		Dim stmt As ReadWriteCommand
		' 29 positional placeholders: 28 SET columns at indexes 0 to 27 and the AppointmentGUID
		' key at index 28. The parameter list and the binding calls below must keep this exact
		' order, because ? markers are matched by position, not by name.
		stmt = connDefault.GetNewCommand("UPDATE [Appointments] SET [AppointmentDate]=?, [AppointmentCreated]=?, [ReminderSent]=?, [ClientHasArrived]=?, [AppointmentConfirmationLetter]=?, [AppointmentConfirmationLetterSent]=?, [AllDay]=?, [TypeID]=?, [StatusID]=?, [AppointmentCancelled]=?, [AppointmentTypeID]=?, [AppointmentInvoiced]=?, [AppointmentLastUpdated]=?, [AppointmentNotes]=?, [AppointmentStartTime]=?, [AppointmentEndTime]=?, [RecurrenceInfo]=?, [ReminderInfo]=?, [AppointmentConfirmationLetterDate]=?, [OutlookEntryID]=?, [AppointmentReferralGUID]=?, [AppointmentGLGUID]=?, [ClientGUID]=?, [CancellationReasonGUID]=?, [AppointmentCreatedBy]=?, [PractitionerID]=?, [LabelID]=?, [AppointmentItemGUID]=? " & _
" WHERE [AppointmentGUID] = ?", False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentDate", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreated", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderSent", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientHasArrived", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetter", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetterSent", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AllDay", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("TypeID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("StatusID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCancelled", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentTypeID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentInvoiced", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentLastUpdated", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentNotes", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentStartTime", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentEndTime", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("RecurrenceInfo", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderInfo", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetterDate", SqlDbType.DateTime))
			' OutlookEntryID is the one sized parameter, NVarChar(256). Notes, recurrence and
			' reminder text go through NText parameters.
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("OutlookEntryID", SqlDbType.NVarChar, 256))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentReferralGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGLGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreatedBy", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("LabelID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
		End If
		' Adds RefIntegrity to the error mask. The ForeignKeyError test after ExecuteStmt relies
		' on this flag.
		stmt.ErrorMask = stmt.ErrorMask Or ErrorMask.RefIntegrity
		' Date columns go through the date setters (SetParameterDateObject here, SetParameterDate
		' for the confirmation letter date). Timestamps use SetParameterDateTimeObject, most GUID
		' columns use SetParameterGuid, and the remaining columns use plain SetParameter.
		stmt.SetParameterDateObject(0, rowAppointments.Item("AppointmentDate"))
		stmt.SetParameterDateTimeObject(1, rowAppointments.Item("AppointmentCreated"))
		stmt.SetParameter(2, rowAppointments.Item("ReminderSent"))
		stmt.SetParameter(3, rowAppointments.Item("ClientHasArrived"))
		stmt.SetParameter(4, rowAppointments.Item("AppointmentConfirmationLetter"))
		stmt.SetParameter(5, rowAppointments.Item("AppointmentConfirmationLetterSent"))
		stmt.SetParameter(6, rowAppointments.Item("AllDay"))
		stmt.SetParameter(7, rowAppointments.Item("TypeID"))
		stmt.SetParameter(8, rowAppointments.Item("StatusID"))
		stmt.SetParameter(9, rowAppointments.Item("AppointmentCancelled"))
		stmt.SetParameter(10, rowAppointments.Item("AppointmentTypeID"))
		stmt.SetParameter(11, rowAppointments.Item("AppointmentInvoiced"))
		stmt.SetParameterDateTimeObject(12, rowAppointments.Item("AppointmentLastUpdated"))
		stmt.SetParameter(13, rowAppointments.Item("AppointmentNotes"))
		stmt.SetParameterDateTimeObject(14, rowAppointments.Item("AppointmentStartTime"))
		stmt.SetParameterDateTimeObject(15, rowAppointments.Item("AppointmentEndTime"))
		stmt.SetParameter(16, rowAppointments.Item("RecurrenceInfo"))
		stmt.SetParameter(17, rowAppointments.Item("ReminderInfo"))
		stmt.SetParameterDate(18, rowAppointments.Item("AppointmentConfirmationLetterDate"))
		stmt.SetParameterString(19, rowAppointments.Item("OutlookEntryID"))
		stmt.SetParameterGuid(20, rowAppointments.Item("AppointmentReferralGUID"))
		stmt.SetParameterGuid(21, rowAppointments.Item("AppointmentGLGUID"))
		stmt.SetParameterGuid(22, rowAppointments.Item("ClientGUID"))
		stmt.SetParameterGuid(23, rowAppointments.Item("CancellationReasonGUID"))
		stmt.SetParameter(24, rowAppointments.Item("AppointmentCreatedBy"))
		stmt.SetParameter(25, rowAppointments.Item("PractitionerID"))
		stmt.SetParameter(26, rowAppointments.Item("LabelID"))
		stmt.SetParameter(27, rowAppointments.Item("AppointmentItemGUID"))
		stmt.SetParameterGuid(28, rowAppointments.Item("AppointmentGUID"))
		stmt.ExecuteStmt()
		' CheckIntegrityErrorsAppointments re-queries the referenced tables to throw a specific
		' exception. When every reference resolves it still throws the generic
		' ForeignKeyNotFoundException, so a flagged error never lets the update continue.
		If stmt.ForeignKeyError Then
			CheckIntegrityErrorsAppointments()
		End If
		' The row is logged with code "U" and AppointmentsUpdated is raised before the batch
		' commits. A later row's failure can therefore roll back a write that handlers have
		' already been told about.
		Logger.Log("Appointments", "U", rowAppointments)
		OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, StatementType.Update))
		' Resets IsModified for the row just written.
		EndLevelAppointments()
	End Sub

	''' <summary>
	''' Inserts one added row. It runs the same checks and AppointmentsUpdating event as the update
	''' path, then the INSERT, then checks for a duplicate key before the foreign-key check.
	''' </summary>
	Private Sub InsertAppointments_Override()
		CheckExtendedTableAppointments_Override()
		' There is no BeforeUpdateAppointments here, so AppointmentLastUpdated is inserted as the
		' caller set it (after ReadRowAppointments' normalisation).
		AfterConfirmAppointments()
		Dim stmt As ReadWriteCommand
		' Column order differs from the UPDATE: AppointmentGUID is second, at index 1, so every
		' column from AppointmentCreated on sits one index higher than in the UPDATE (for example
		' AppointmentItemGUID is 28 here and 27 there).
		stmt = connDefault.GetNewCommand("INSERT INTO [Appointments] ([AppointmentDate], [AppointmentGUID], [AppointmentCreated], [ReminderSent], [ClientHasArrived], [AppointmentConfirmationLetter], [AppointmentConfirmationLetterSent], [AllDay], [TypeID], [StatusID], [AppointmentCancelled], [AppointmentTypeID], [AppointmentInvoiced], [AppointmentLastUpdated], [AppointmentNotes], [AppointmentStartTime], [AppointmentEndTime], [RecurrenceInfo], [ReminderInfo], [AppointmentConfirmationLetterDate], [OutlookEntryID], [AppointmentReferralGUID], [AppointmentGLGUID], [ClientGUID], [CancellationReasonGUID], [AppointmentCreatedBy], [PractitionerID], [LabelID], [AppointmentItemGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentDate", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreated", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderSent", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientHasArrived", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetter", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetterSent", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AllDay", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("TypeID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("StatusID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCancelled", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentTypeID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentInvoiced", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentLastUpdated", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentNotes", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentStartTime", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentEndTime", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("RecurrenceInfo", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderInfo", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetterDate", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("OutlookEntryID", SqlDbType.NVarChar, 256))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentReferralGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGLGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreatedBy", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("LabelID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
		End If
		' Both RefIntegrity and DupKey are added, because an insert can also collide on
		' AppointmentGUID.
		stmt.ErrorMask = stmt.ErrorMask Or ErrorMask.RefIntegrity
		stmt.ErrorMask = stmt.ErrorMask Or ErrorMask.DupKey
		stmt.SetParameterDateObject(0, rowAppointments.Item("AppointmentDate"))
		stmt.SetParameterGuid(1, rowAppointments.Item("AppointmentGUID"))
		stmt.SetParameterDateTimeObject(2, rowAppointments.Item("AppointmentCreated"))
		stmt.SetParameter(3, rowAppointments.Item("ReminderSent"))
		stmt.SetParameter(4, rowAppointments.Item("ClientHasArrived"))
		stmt.SetParameter(5, rowAppointments.Item("AppointmentConfirmationLetter"))
		stmt.SetParameter(6, rowAppointments.Item("AppointmentConfirmationLetterSent"))
		stmt.SetParameter(7, rowAppointments.Item("AllDay"))
		stmt.SetParameter(8, rowAppointments.Item("TypeID"))
		stmt.SetParameter(9, rowAppointments.Item("StatusID"))
		stmt.SetParameter(10, rowAppointments.Item("AppointmentCancelled"))
		stmt.SetParameter(11, rowAppointments.Item("AppointmentTypeID"))
		stmt.SetParameter(12, rowAppointments.Item("AppointmentInvoiced"))
		stmt.SetParameterDateTimeObject(13, rowAppointments.Item("AppointmentLastUpdated"))
		stmt.SetParameter(14, rowAppointments.Item("AppointmentNotes"))
		stmt.SetParameterDateTimeObject(15, rowAppointments.Item("AppointmentStartTime"))
		stmt.SetParameterDateTimeObject(16, rowAppointments.Item("AppointmentEndTime"))
		stmt.SetParameter(17, rowAppointments.Item("RecurrenceInfo"))
		stmt.SetParameter(18, rowAppointments.Item("ReminderInfo"))
		stmt.SetParameterDate(19, rowAppointments.Item("AppointmentConfirmationLetterDate"))
		stmt.SetParameterString(20, rowAppointments.Item("OutlookEntryID"))
		stmt.SetParameterGuid(21, rowAppointments.Item("AppointmentReferralGUID"))
		stmt.SetParameterGuid(22, rowAppointments.Item("AppointmentGLGUID"))
		stmt.SetParameterGuid(23, rowAppointments.Item("ClientGUID"))
		stmt.SetParameterGuid(24, rowAppointments.Item("CancellationReasonGUID"))
		stmt.SetParameter(25, rowAppointments.Item("AppointmentCreatedBy"))
		stmt.SetParameter(26, rowAppointments.Item("PractitionerID"))
		stmt.SetParameter(27, rowAppointments.Item("LabelID"))
		stmt.SetParameter(28, rowAppointments.Item("AppointmentItemGUID"))
		stmt.ExecuteStmt()
		' A duplicate key throws with the "noupdate" message before the log and
		' AppointmentsUpdated. The batch loop then rolls everything back.
		If stmt.DupKey Then
			Throw New AppointmentsDuplicateKeyException(m_resourceManager.GetString("noupdate"))
		Else
			If stmt.ForeignKeyError Then
				CheckIntegrityErrorsAppointments()
			End If
			Logger.Log("Appointments", "I", rowAppointments)
			OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, StatementType.Insert))
			EndLevelAppointments()
		End If

	End Sub

#End Region

	''' <summary>
	''' Carries the row and the statement kind to AppointmentsUpdating and AppointmentsUpdated
	''' handlers. The row is the adapter's live rowAppointments, so edits made during
	''' AppointmentsUpdating are what gets bound to the statement.
	''' </summary>
	Public Class AppointmentsEventArgs
		Inherits EventArgs

		Private m_statementType As StatementType
		Private m_dataRow As AppointmentsDataSet.AppointmentsRow

		Public Sub New(ByVal row As AppointmentsDataSet.AppointmentsRow, ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As StatementType
			Get
				Return m_statementType
			End Get
		End Property

		''' <summary>
		''' The setter replaces only the reference held by these args. The adapter keeps binding
		''' from its own rowAppointments field.
		''' </summary>
		Public Property Row() As AppointmentsDataSet.AppointmentsRow
			Get
				Return m_dataRow
			End Get
			Set(ByVal Value As AppointmentsDataSet.AppointmentsRow)
				m_dataRow = Value
			End Set
		End Property

	End Class


#Region "Exceptions"
	''' <summary>
	''' Thrown by Fill(dataSet, appointmentGUID) when the key matches no row of the joined scan.
	''' Like the other exception types below, it offers the usual four constructors, including the
	''' protected serialization one.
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown by the check methods when ClientGUID has no Client row.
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown when PractitionerID has no Users row in the check methods, or when
	''' AppointmentCreatedBy has none in CheckIntegrityErrorsAppointments.
	''' </summary>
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown when a non-empty AppointmentItemGUID has no Items row.
	''' </summary>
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown by CheckIntegrityErrorsAppointments when LabelID matches no Locations.LocationID.
	''' </summary>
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown by CheckIntegrityErrorsAppointments when a set, non-empty CancellationReasonGUID has
	''' no CancellationReason row.
	''' </summary>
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' This nested class has the same simple name as its base. Inside this adapter the unqualified
	''' name binds to the nested type, which CheckIntegrityErrorsAppointments throws when none of
	''' its specific checks fails.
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown by the insert helpers when the database reports a duplicate AppointmentGUID.
	''' </summary>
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' The three InvalidDelete types are thrown by CheckDeleteErrorsAppointments. Each names the
	''' dependent table (InvoicesItems, Consultation, ClientFoodAnalysis) that still refers to the
	''' appointment.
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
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
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
#End Region

	''' <summary>
	''' Only the column list is set here. The data store, resource managers and transaction are set
	''' up per call by InitializeMembers, so constructing the adapter opens nothing.
	''' </summary>
	Public Sub New()
		MyBase.New()
		' Alias TM1 is Appointments, T2 Client, T3 Users and T4 Items, matching the FROM clause
		' every Scan* method builds. The AS aliases keep the result column names equal to the
		' dataset's column names.
		m_SelectString6 = "TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], " & _
"TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter" & _
"], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[St" & _
"atusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentI" & _
"nvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[Appointmen" & _
"tStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstN" & _
"ame, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[Remi" & _
"nderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[" & _
"OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[La" & _
"stName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[A" & _
"ppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS Practition" & _
"erID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1" & _
".[AppointmentItemGUID] AS AppointmentItemGUID"
	End Sub

	''' <summary>
	''' Order matters here. Initialize runs first so that a transaction taken from the thread slot
	''' is in place, and only then is the DataStore built with the configured connection string and
	''' the same slot name.
	''' </summary>
	Private Sub InitializeMembers()
		AppointmentsSet = New AppointmentsDataSet()
		Initialize()
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	''' <summary>
	''' A transaction set here is passed to GetReadWriteConnection on later calls. When it is
	''' Nothing, Initialize copies one from the thread's named data slot, and once that copy is
	''' non-Nothing it is kept for later calls on this instance.
	''' </summary>
	Public Property Transaction() As IDbTransaction Implements IAppointmentsDataAdapter.Transaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' The getter returns Passthrough regardless, because the setter discards what it is given.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' The getter returns Ignore regardless, because the setter discards what it is given.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' Each get builds a new, empty collection, so mappings added to the returned object are not
	''' kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Copies the dataset's current tables into an array sized Tables.Count (0 for a dataset with
	''' no tables). No schema is read from the database.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim tables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(tables, 0)
		Return tables
	End Function

#Region "Facade Methods"

	''' <summary>
	''' Takes the AppointmentGUID column of the record and hands it to the single-key Fill, so a
	''' record whose key matches nothing raises AppointmentsNotFoundException.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer Implements IAppointmentsDataAdapter1.Fill
		Return Fill(dataSet, dataRecord("AppointmentGUID"))
	End Function

	''' <summary>
	''' DataRow counterpart of the overload above, reading the same AppointmentGUID column.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer Implements IAppointmentsDataAdapter1.Fill
		Return Fill(dataSet, dataRecord("AppointmentGUID"))
	End Function
#End Region

#Region "Pattern Fill by Unique And any Index"

	''' <summary>
	''' Returns 0 on success. When nothing matches it throws, with the "inex" message formatted with
	''' the Appointments display name from the Tables resources.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal appointmentGUID As Guid) As Integer Implements IAppointmentsDataAdapter.Fill
		If Not FillByAppointmentGUID(dataSet, appointmentGUID) Then
			Throw New AppointmentsNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Appointments")))
		End If
		Return 0
	End Function

	''' <summary>
	''' When the fill parameter has a Value, this becomes a single-key fill that throws on no match.
	''' Otherwise every appointment row of the joined scan is loaded, with no paging.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet) As Integer Implements IAppointmentsDataAdapter.Fill
		If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
			' The Value is turned into text and parsed with New Guid, so a Guid or its string form
			' both work. Text that is not a GUID makes the Guid constructor throw.
			Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()))
		Else
			Try
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				AppointmentsSet = dataSet
				' The arguments 0 and -1 mean: start at the first row, and since the counter never
				' equals -1, apply no row limit.
				LoadChildAppointments(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return 0
	End Function

#End Region

#Region "Fill By"
	''' <summary>
	''' The new row created here only holds the key. ScanByAppointmentGUID reads AppointmentGUID
	''' from it, and ScanLoadAppointments overwrites it with the found row before it is added. The
	''' result is RcdFound6 &lt;&gt; 0, which LoadDataAppointments leaves at 1 when at least one row
	''' was added.
	''' </summary>
	Public Overridable Function FillByAppointmentGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentGUID As System.Guid) As Boolean Implements IAppointmentsDataAdapter.FillByAppointmentGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
			rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
			rowAppointments.AppointmentGUID = appointmentGUID
			LoadByAppointmentGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		If Me.RcdFound6 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	''' <summary>
	''' Same key-holder pattern as FillByAppointmentGUID, filtering on CancellationReasonGUID. It
	''' returns 0 and does not throw when nothing matches.
	''' </summary>
	Public Overridable Function FillByCancellationReasonGUID(ByVal dataSet As AppointmentsDataSet, ByVal cancellationReasonGUID As System.Guid) As Integer Implements IAppointmentsDataAdapter.FillByCancellationReasonGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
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
	''' Skips startRow rows of the result ordered by AppointmentGUID and loads at most maxRows.
	''' LoadDataAppointments shows a worked example.
	''' </summary>
	Public Overridable Function FillPageByCancellationReasonGUID(ByVal dataSet As AppointmentsDataSet, ByVal cancellationReasonGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByCancellationReasonGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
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
	''' Counts with one COUNT(*) over Appointments alone, without the joins. It can therefore
	''' include rows that the joined fills leave out because their Client or Users row is missing.
	''' </summary>
	Public Overridable Function GetRecordCountByCancellationReasonGUID(ByVal cancellationReasonGUID As System.Guid) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByCancellationReasonGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByCancellationReasonGUID(cancellationReasonGUID)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' The caller must already have run InitializeMembers, since the connection is taken from
	''' dsDefault here. The IsDBNull guard maps a null aggregate to 0.
	''' </summary>
	Private Function GetInternalRecordCountByCancellationReasonGUID(ByVal cancellationReasonGUID As System.Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmAppointmentsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE [CancellationReasonGUID] = ?" & Space(1), False)
		If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
		End If
		cmAppointmentsSelect1.SetParameterGuid(0, cancellationReasonGUID)
		' Column 0 is read straight after FetchData, relying on FetchData leaving the reader
		' positioned on the single COUNT row.
		AppointmentsSelect1 = cmAppointmentsSelect1.FetchData
		If AppointmentsSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = AppointmentsSelect1.GetInt32(0)
		End If
		AppointmentsSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Fills by AppointmentItemGUID through the key-holder row and returns 0. Rows whose item GUID
	''' matches but whose Client or Users row is missing are not loaded, because of the scan's inner
	''' joins.
	''' </summary>
	Public Overridable Function FillByAppointmentItemGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentItemGUID As System.Guid) As Integer Implements IAppointmentsDataAdapter.FillByAppointmentItemGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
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
	''' Paged form of FillByAppointmentItemGUID; the skipping is done by LoadDataAppointments.
	''' </summary>
	Public Overridable Function FillPageByAppointmentItemGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentItemGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByAppointmentItemGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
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
	''' Count by item GUID, with the same InitializeMembers/Cleanup bracket as the other counts.
	''' </summary>
	Public Overridable Function GetRecordCountByAppointmentItemGUID(ByVal appointmentItemGUID As System.Guid) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByAppointmentItemGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByAppointmentItemGUID(appointmentItemGUID)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Same COUNT pattern as the cancellation-reason count, filtering on AppointmentItemGUID.
	''' </summary>
	Private Function GetInternalRecordCountByAppointmentItemGUID(ByVal appointmentItemGUID As System.Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmAppointmentsSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE [AppointmentItemGUID] = ?" & Space(1), False)
		If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
		End If
		cmAppointmentsSelect2.SetParameter(0, appointmentItemGUID)
		AppointmentsSelect2 = cmAppointmentsSelect2.FetchData
		If AppointmentsSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = AppointmentsSelect2.GetInt32(0)
		End If
		AppointmentsSelect2.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Loads every appointment of one client, through the key-holder row. It returns 0 and loads
	''' nothing when the client has no appointments.
	''' </summary>
	Public Overridable Function FillByClientGUID(ByVal dataSet As AppointmentsDataSet, ByVal clientGUID As System.Guid) As Integer Implements IAppointmentsDataAdapter.FillByClientGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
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
	''' Paged form of FillByClientGUID.
	''' </summary>
	Public Overridable Function FillPageByClientGUID(ByVal dataSet As AppointmentsDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByClientGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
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
	''' Count by ClientGUID over the bare Appointments table.
	''' </summary>
	Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByClientGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByClientGUID(clientGUID)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' COUNT pattern filtering on ClientGUID. A null aggregate becomes 0.
	''' </summary>
	Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmAppointmentsSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE [ClientGUID] = ?" & Space(1), False)
		If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		cmAppointmentsSelect3.SetParameterGuid(0, clientGUID)
		AppointmentsSelect3 = cmAppointmentsSelect3.FetchData
		If AppointmentsSelect3.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = AppointmentsSelect3.GetInt32(0)
		End If
		AppointmentsSelect3.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Loads the appointments whose PractitionerID equals the given Users.UserID value.
	''' </summary>
	Public Overridable Function FillByPractitionerID(ByVal dataSet As AppointmentsDataSet, ByVal practitionerID As Integer) As Integer Implements IAppointmentsDataAdapter.FillByPractitionerID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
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
	''' Paged form of FillByPractitionerID.
	''' </summary>
	Public Overridable Function FillPageByPractitionerID(ByVal dataSet As AppointmentsDataSet, ByVal practitionerID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByPractitionerID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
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
	''' Count by PractitionerID.
	''' </summary>
	Public Overridable Function GetRecordCountByPractitionerID(ByVal practitionerID As Integer) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByPractitionerID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByPractitionerID(practitionerID)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' COUNT pattern with an Int parameter bound from practitionerID.
	''' </summary>
	Private Function GetInternalRecordCountByPractitionerID(ByVal practitionerID As Integer) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmAppointmentsSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE [PractitionerID] = ?" & Space(1), False)
		If cmAppointmentsSelect4.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
		End If
		cmAppointmentsSelect4.SetParameter(0, practitionerID)
		AppointmentsSelect4 = cmAppointmentsSelect4.FetchData
		If AppointmentsSelect4.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = AppointmentsSelect4.GetInt32(0)
		End If
		AppointmentsSelect4.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Loads the appointments by AppointmentCreatedBy, the user who created them.
	''' </summary>
	Public Overridable Function FillByAppointmentCreatedBy(ByVal dataSet As AppointmentsDataSet, ByVal appointmentCreatedBy As Integer) As Integer Implements IAppointmentsDataAdapter.FillByAppointmentCreatedBy
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
			rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
			rowAppointments.AppointmentCreatedBy = appointmentCreatedBy
			LoadByAppointmentCreatedBy(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByAppointmentCreatedBy.
	''' </summary>
	Public Overridable Function FillPageByAppointmentCreatedBy(ByVal dataSet As AppointmentsDataSet, ByVal appointmentCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByAppointmentCreatedBy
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
		Return 0
	End Function

	''' <summary>
	''' Count by AppointmentCreatedBy.
	''' </summary>
	Public Overridable Function GetRecordCountByAppointmentCreatedBy(ByVal appointmentCreatedBy As Integer) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByAppointmentCreatedBy
		Try
			InitializeMembers()
			Return GetInternalRecordCountByAppointmentCreatedBy(appointmentCreatedBy)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' COUNT pattern with an Int parameter bound from appointmentCreatedBy.
	''' </summary>
	Private Function GetInternalRecordCountByAppointmentCreatedBy(ByVal appointmentCreatedBy As Integer) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmAppointmentsSelect5 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE [AppointmentCreatedBy] = ?" & Space(1), False)
		If cmAppointmentsSelect5.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreatedBy", SqlDbType.Int))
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
	''' Loads the appointments by LabelID, the column that CheckIntegrityErrorsAppointments checks
	''' against Locations.LocationID.
	''' </summary>
	Public Overridable Function FillByLabelID(ByVal dataSet As AppointmentsDataSet, ByVal labelID As Integer) As Integer Implements IAppointmentsDataAdapter.FillByLabelID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
			rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
			rowAppointments.LabelID = labelID
			LoadByLabelID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByLabelID.
	''' </summary>
	Public Overridable Function FillPageByLabelID(ByVal dataSet As AppointmentsDataSet, ByVal labelID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPageByLabelID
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
		Return 0
	End Function

	''' <summary>
	''' Count by LabelID.
	''' </summary>
	Public Overridable Function GetRecordCountByLabelID(ByVal labelID As Integer) As Integer Implements IAppointmentsDataAdapter.GetRecordCountByLabelID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByLabelID(labelID)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' COUNT pattern with an Int parameter bound from labelID.
	''' </summary>
	Private Function GetInternalRecordCountByLabelID(ByVal labelID As Integer) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmAppointmentsSelect6 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE [LabelID] = ?" & Space(1), False)
		If cmAppointmentsSelect6.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("LabelID", SqlDbType.Int))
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

#End Region

#Region "Shadows methods"

	''' <summary>
	''' Another DataSet is filled through a new AppointmentsDataSet and merged. Because
	''' AppointmentsSet is typed, the call below binds to Fill(AppointmentsDataSet), not back to
	''' this method.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer
		' Sets the shared AppointmentsSet field before either branch. The typed Fill then runs
		' InitializeMembers or FillByAppointmentGUID, which reassign it.
		AppointmentsSet = TryCast(dataSet, AppointmentsDataSet)
		If Not AppointmentsSet Is Nothing Then
			Return Fill(AppointmentsSet)
		Else
			' For a plain DataSet, rows go into a temporary typed set that is merged into the
			' caller's. Merge adds the typed tables and columns that the caller's set lacks.
			AppointmentsSet = New AppointmentsDataSet()
			Fill(AppointmentsSet)
			dataSet.Merge(AppointmentsSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' IDataAdapter.Fill entry point, forwarded to the public Fill(DataSet).
	''' </summary>
	Private Function Fill_WithInterface(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill
		Return Fill(dataSet)
	End Function

	''' <summary>
	''' Typed-interface Fill(DataSet) entry point, forwarded to the same public method.
	''' </summary>
	Private Function Fill_Interface(ByVal dataSet As DataSet) As Integer Implements IAppointmentsDataAdapter.Fill
		Return Fill(dataSet)
	End Function


#End Region

#Region "Paging methods"

	''' <summary>
	''' Paging over the unfiltered scan. For example, startRow 20 and maxRows 10 load the 21st to
	''' 30th rows ordered by AppointmentGUID.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentsDataAdapter.FillPage
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			AppointmentsSet = dataSet
			LoadChildAppointments(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Total row count of Appointments, with the same setup and cleanup bracket as the filtered
	''' counts.
	''' </summary>
	Public Overridable Function GetRecordCount() As Integer Implements IAppointmentsDataAdapter.GetRecordCount
		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Has no WHERE clause and no parameters, so no parameter block is needed.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmAppointmentsSelect7 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] ", False)
		AppointmentsSelect7 = cmAppointmentsSelect7.FetchData
		If AppointmentsSelect7.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = AppointmentsSelect7.GetInt32(0)
		End If
		AppointmentsSelect7.Close()
		Return recordCount
	End Function

#End Region

	''' <summary>
	''' Creates the one-element array once and returns that same array afterwards, so a Value the
	''' caller sets on element 0 is seen by the next Fill(AppointmentsDataSet).
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IAppointmentsDataAdapter.GetFillParameters
		If Me.fillDataParameters Is Nothing Then
			Dim param1 As New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier)
			Me.fillDataParameters = New SqlCeParameter() {param1}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' Standard batch write. It follows the same loop, transaction and rollback rules as
	''' Update_Override, but uses InsertAppointments and UpdateAppointments, whose check trims the
	''' client names. Returns 0 whatever the number of rows written.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer
		Dim row As AppointmentsDataSet.AppointmentsRow
		InitializeMembers()
		AppointmentsSet = TryCast(dataSet, AppointmentsDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If Not AppointmentsSet Is Nothing Then
			Try
				connDefault.BeginTransaction()
				For Each row In AppointmentsSet.Appointments
					rowAppointments = row
					If Helpers.IsRowChanged(rowAppointments) Then
						Me.ReadRowAppointments()
						If rowAppointments.RowState = System.Data.DataRowState.Added Then
							Me.InsertAppointments()
						ElseIf _Gxremove Then
							Me.Delete()
						Else
							Me.UpdateAppointments()
						End If
					End If
				Next
				connDefault.Commit()
				dataSet.AcceptChanges()
			Catch e As Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try
		Else
			Cleanup()
			Throw New ArgumentException(m_resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

	''' <summary>
	''' IDataAdapter.Update entry point, forwarded to the public Update.
	''' </summary>
	Private Function Update_WithInterface(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Return Update(dataSet)
	End Function

	''' <summary>
	''' Typed-interface Update entry point, forwarded to the same public Update.
	''' </summary>
	Private Function Update_Interface(ByVal dataSet As DataSet) As Integer Implements IAppointmentsDataAdapter.Update
		Return Update(dataSet)
	End Function


#Region "Update Helper Methods"
	''' <summary>
	''' Must follow ScanLoadAppointments. It combines the names and derives AppointmentDate on the
	''' scanned row, and only then adds the row to the table.
	''' </summary>
	Private Sub LoadRowAppointments()
		OnLoadActionsAppointments()
		AddRowAppointments()
	End Sub

	''' <summary>
	''' Prepares the current changed row for its statement: it sets the mode, normalises the date
	''' values, captures the originals and swaps in a clone for a deleted row.
	''' </summary>
	Private Sub ReadRowAppointments()
		Gx_mode = Mode.FromRowState(rowAppointments.RowState)
		' The current values of a Deleted row cannot be read or written, so normalisation is
		' skipped for it.
		If rowAppointments.RowState <> DataRowState.Deleted Then
			' The four timestamp columns pass through ResetMillisecondsObject and the two date
			' columns through ResetTimeObject, before any check or parameter binding sees them.
			rowAppointments.Item("AppointmentCreated") = ResetMillisecondsObject(rowAppointments.Item("AppointmentCreated"))
			rowAppointments.Item("AppointmentStartTime") = ResetMillisecondsObject(rowAppointments.Item("AppointmentStartTime"))
			rowAppointments.Item("AppointmentDate") = ResetTimeObject(rowAppointments.Item("AppointmentDate"))
			rowAppointments.Item("AppointmentEndTime") = ResetMillisecondsObject(rowAppointments.Item("AppointmentEndTime"))
			rowAppointments.Item("AppointmentConfirmationLetterDate") = ResetTimeObject(rowAppointments.Item("AppointmentConfirmationLetterDate"))
			rowAppointments.Item("AppointmentLastUpdated") = ResetMillisecondsObject(rowAppointments.Item("AppointmentLastUpdated"))
		End If
		' An Added row has no Original version, and asking for it would throw, so its current
		' values stand in for the originals.
		If rowAppointments.RowState <> DataRowState.Added Then
			m__AppointmentCreatedOriginal = rowAppointments.Item("AppointmentCreated", DataRowVersion.Original)
			m__ReminderSentOriginal = rowAppointments.Item("ReminderSent", DataRowVersion.Original)
			m__ClientHasArrivedOriginal = rowAppointments.Item("ClientHasArrived", DataRowVersion.Original)
			m__AppointmentConfirmationLetterOriginal = rowAppointments.Item("AppointmentConfirmationLetter", DataRowVersion.Original)
			m__AppointmentConfirmationLetterSentOriginal = rowAppointments.Item("AppointmentConfirmationLetterSent", DataRowVersion.Original)
			m__AllDayOriginal = rowAppointments.Item("AllDay", DataRowVersion.Original)
			m__TypeIDOriginal = rowAppointments.Item("TypeID", DataRowVersion.Original)
			m__StatusIDOriginal = rowAppointments.Item("StatusID", DataRowVersion.Original)
			m__AppointmentCancelledOriginal = rowAppointments.Item("AppointmentCancelled", DataRowVersion.Original)
			m__AppointmentTypeIDOriginal = rowAppointments.Item("AppointmentTypeID", DataRowVersion.Original)
			m__AppointmentInvoicedOriginal = rowAppointments.Item("AppointmentInvoiced", DataRowVersion.Original)
			m__AppointmentLastUpdatedOriginal = rowAppointments.Item("AppointmentLastUpdated", DataRowVersion.Original)
			m__AppointmentNotesOriginal = rowAppointments.Item("AppointmentNotes", DataRowVersion.Original)
			m__AppointmentStartTimeOriginal = rowAppointments.Item("AppointmentStartTime", DataRowVersion.Original)
			m__AppointmentEndTimeOriginal = rowAppointments.Item("AppointmentEndTime", DataRowVersion.Original)
			m__RecurrenceInfoOriginal = rowAppointments.Item("RecurrenceInfo", DataRowVersion.Original)
			m__ReminderInfoOriginal = rowAppointments.Item("ReminderInfo", DataRowVersion.Original)
			m__AppointmentConfirmationLetterDateOriginal = rowAppointments.Item("AppointmentConfirmationLetterDate", DataRowVersion.Original)
			m__OutlookEntryIDOriginal = rowAppointments.Item("OutlookEntryID", DataRowVersion.Original)
			m__AppointmentReferralGUIDOriginal = rowAppointments.Item("AppointmentReferralGUID", DataRowVersion.Original)
			m__AppointmentGLGUIDOriginal = rowAppointments.Item("AppointmentGLGUID", DataRowVersion.Original)
			m__ClientGUIDOriginal = rowAppointments.Item("ClientGUID", DataRowVersion.Original)
			m__CancellationReasonGUIDOriginal = rowAppointments.Item("CancellationReasonGUID", DataRowVersion.Original)
			m__AppointmentCreatedByOriginal = rowAppointments.Item("AppointmentCreatedBy", DataRowVersion.Original)
			m__PractitionerIDOriginal = rowAppointments.Item("PractitionerID", DataRowVersion.Original)
			m__LabelIDOriginal = rowAppointments.Item("LabelID", DataRowVersion.Original)
			m__AppointmentItemGUIDOriginal = rowAppointments.Item("AppointmentItemGUID", DataRowVersion.Original)
		Else
			m__AppointmentCreatedOriginal = rowAppointments.Item("AppointmentCreated")
			m__ReminderSentOriginal = rowAppointments.Item("ReminderSent")
			m__ClientHasArrivedOriginal = rowAppointments.Item("ClientHasArrived")
			m__AppointmentConfirmationLetterOriginal = rowAppointments.Item("AppointmentConfirmationLetter")
			m__AppointmentConfirmationLetterSentOriginal = rowAppointments.Item("AppointmentConfirmationLetterSent")
			m__AllDayOriginal = rowAppointments.Item("AllDay")
			m__TypeIDOriginal = rowAppointments.Item("TypeID")
			m__StatusIDOriginal = rowAppointments.Item("StatusID")
			m__AppointmentCancelledOriginal = rowAppointments.Item("AppointmentCancelled")
			m__AppointmentTypeIDOriginal = rowAppointments.Item("AppointmentTypeID")
			m__AppointmentInvoicedOriginal = rowAppointments.Item("AppointmentInvoiced")
			m__AppointmentLastUpdatedOriginal = rowAppointments.Item("AppointmentLastUpdated")
			m__AppointmentNotesOriginal = rowAppointments.Item("AppointmentNotes")
			m__AppointmentStartTimeOriginal = rowAppointments.Item("AppointmentStartTime")
			m__AppointmentEndTimeOriginal = rowAppointments.Item("AppointmentEndTime")
			m__RecurrenceInfoOriginal = rowAppointments.Item("RecurrenceInfo")
			m__ReminderInfoOriginal = rowAppointments.Item("ReminderInfo")
			m__AppointmentConfirmationLetterDateOriginal = rowAppointments.Item("AppointmentConfirmationLetterDate")
			m__OutlookEntryIDOriginal = rowAppointments.Item("OutlookEntryID")
			m__AppointmentReferralGUIDOriginal = rowAppointments.Item("AppointmentReferralGUID")
			m__AppointmentGLGUIDOriginal = rowAppointments.Item("AppointmentGLGUID")
			m__ClientGUIDOriginal = rowAppointments.Item("ClientGUID")
			m__CancellationReasonGUIDOriginal = rowAppointments.Item("CancellationReasonGUID")
			m__AppointmentCreatedByOriginal = rowAppointments.Item("AppointmentCreatedBy")
			m__PractitionerIDOriginal = rowAppointments.Item("PractitionerID")
			m__LabelIDOriginal = rowAppointments.Item("LabelID")
			m__AppointmentItemGUIDOriginal = rowAppointments.Item("AppointmentItemGUID")
		End If
		' Deleted is the only state that routes a row to Delete in the update loops.
		_Gxremove = (rowAppointments.RowState = DataRowState.Deleted)
		If _Gxremove Then
			' A Deleted row's values cannot be read, so it is replaced by a clone built from its
			' original values. Delete and its checks then read the key and lookup values from that
			' clone.
			rowAppointments = CType(CloneOriginalDataRow(rowAppointments), AppointmentsDataSet.AppointmentsRow)
		End If
	End Sub

	''' <summary>
	''' Fills the lookup columns for a row read by GetByPrimaryKey. Unlike the check methods, a
	''' missing Client, Users or Items row throws nothing and just leaves those columns unset.
	''' </summary>
	Private Sub LoadAppointments()
		Dim stmt As ReadWriteCommand
		Dim stmt_2 As ReadWriteCommand
		Dim stmt_3 As ReadWriteCommand
		Dim reader As IDataReader
		Dim reader_2 As IDataReader
		Dim reader_3 As IDataReader
		stmt = connDefault.GetNewCommand("SELECT [LastName], [FirstName] FROM [Client] WHERE [ClientGUID] = ?" & Space(1), False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		stmt.SetParameterGuid(0, rowAppointments.Item("ClientGUID"))
		reader = stmt.FetchData
		If stmt.HasMoreRows Then
			' Trailing spaces are trimmed, so a stored "ABC  " becomes "ABC" before the names are
			' joined.
			Me.m_LastName = dsDefault.Db.GetString(reader, 0, Me.m__LastNameIsNull).TrimEnd(" "c)
			Me.m_FirstName = dsDefault.Db.GetString(reader, 1, Me.m__FirstNameIsNull).TrimEnd(" "c)
		End If
		reader.Close()
		If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
			Me.rowAppointments.ClientFirstLastName = Me.m_FirstName & Space(1) & Me.m_LastName
		End If
		' AppointmentDate is derived from the start time on load as well, so a loaded row shows
		' the same date that a save would write.
		rowAppointments.AppointmentDate = ResetTime(rowAppointments.AppointmentStartTime)
		stmt_2 = connDefault.GetNewCommand("SELECT [UserFirstname] AS PractitionerFirstName, [UserLastName] AS PractitionerLastName, [UserTitleGUID] AS PractitionerTitleGUID FROM [Users] WHERE [UserID] = ?" & Space(1), False)
		If stmt_2.IDbCommand.Parameters.Count = 0 Then
			stmt_2.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
		End If
		stmt_2.SetParameter(0, rowAppointments.Item("PractitionerID"))
		reader_2 = stmt_2.FetchData
		If stmt_2.HasMoreRows Then
			rowAppointments.Item("PractitionerFirstName") = dsDefault.Db.GetString(reader_2, 0)
			rowAppointments.Item("PractitionerLastName") = dsDefault.Db.GetString(reader_2, 1)
			rowAppointments.Item("PractitionerTitleGUID") = dsDefault.Db.GetGuid(reader_2, 2)
		End If
		reader_2.Close()
		If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
			Me.rowAppointments.PractitionerFullName = Me.rowAppointments.PractitionerFirstName & Space(1) & Me.rowAppointments.PractitionerLastName
		End If
		If Not rowAppointments.IsAppointmentItemGUIDNull Then
			stmt_3 = connDefault.GetNewCommand("SELECT [ItemDescription] FROM [Items] WHERE [ItemGUID] = ?" & Space(1), False)
			If stmt_3.IDbCommand.Parameters.Count = 0 Then
				stmt_3.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
			End If
			stmt_3.SetParameter(0, rowAppointments.Item("AppointmentItemGUID"))
			reader_3 = stmt_3.FetchData
			If stmt_3.HasMoreRows Then
				rowAppointments.Item("ItemDescription") = dsDefault.Db.GetStringNE(reader_3, 0)
			End If
			reader_3.Close()
		Else
			rowAppointments.Item("ItemDescription") = ""
		End If
	End Sub

	''' <summary>
	''' Uses the m_FirstName/m_LastName values that ScanLoadAppointments just read. Called at any
	''' other time, it would reuse the names of the previous scan row.
	''' </summary>
	Private Sub OnLoadActionsAppointments()
		If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
			Me.rowAppointments.ClientFirstLastName = Me.m_FirstName & Space(1) & Me.m_LastName
		End If
		rowAppointments.AppointmentDate = ResetTime(rowAppointments.AppointmentStartTime)
		If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
			Me.rowAppointments.PractitionerFullName = Me.rowAppointments.PractitionerFirstName & Space(1) & Me.rowAppointments.PractitionerLastName
		End If
	End Sub
	''' <summary>
	''' Trimming variant of the reference checks, used by InsertAppointments and UpdateAppointments.
	''' It runs the same steps, exceptions and empty-GUID checks as
	''' CheckExtendedTableAppointments_Override.
	''' </summary>
	Private Sub CheckExtendedTableAppointments()
		Dim stmt As ReadWriteCommand
		Dim stmt_2 As ReadWriteCommand
		Dim stmt_3 As ReadWriteCommand
		Dim reader As IDataReader
		Dim reader_2 As IDataReader
		Dim reader_3 As IDataReader
		stmt = connDefault.GetNewCommand("SELECT [LastName], [FirstName] FROM [Client] WHERE [ClientGUID] = ?" & Space(1), False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		stmt.SetParameterGuid(0, rowAppointments.Item("ClientGUID"))
		reader = stmt.FetchData
		If Not stmt.HasMoreRows Then
			reader.Close()
			Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
		Else
			' Trimmed here, unlike the _Override variant, so ClientFirstLastName carries no
			' trailing padding.
			Me.m_LastName = dsDefault.Db.GetString(reader, 0, Me.m__LastNameIsNull).TrimEnd(" "c)
			Me.m_FirstName = dsDefault.Db.GetString(reader, 1, Me.m__FirstNameIsNull).TrimEnd(" "c)
		End If
		reader.Close()
		If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
			Me.rowAppointments.ClientFirstLastName = Me.m_FirstName & Space(1) & Me.m_LastName
		End If
		rowAppointments.AppointmentDate = ResetTime(rowAppointments.AppointmentStartTime)
		stmt_2 = connDefault.GetNewCommand("SELECT [UserFirstname] AS PractitionerFirstName, [UserLastName] AS PractitionerLastName, [UserTitleGUID] AS PractitionerTitleGUID FROM [Users] WHERE [UserID] = ?" & Space(1), False)
		If stmt_2.IDbCommand.Parameters.Count = 0 Then
			stmt_2.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
		End If
		stmt_2.SetParameter(0, rowAppointments.Item("PractitionerID"))
		reader_2 = stmt_2.FetchData
		If Not stmt_2.HasMoreRows Then
			reader_2.Close()
			Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
		Else
			rowAppointments.Item("PractitionerFirstName") = dsDefault.Db.GetString(reader_2, 0)
			rowAppointments.Item("PractitionerLastName") = dsDefault.Db.GetString(reader_2, 1)
			rowAppointments.Item("PractitionerTitleGUID") = dsDefault.Db.GetGuid(reader_2, 2)
		End If
		reader_2.Close()
		If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
			Me.rowAppointments.PractitionerFullName = Me.rowAppointments.PractitionerFirstName & Space(1) & Me.rowAppointments.PractitionerLastName
		End If
		If Not rowAppointments.IsAppointmentItemGUIDNull Then
			stmt_3 = connDefault.GetNewCommand("SELECT [ItemDescription] FROM [Items] WHERE [ItemGUID] = ?" & Space(1), False)
			If stmt_3.IDbCommand.Parameters.Count = 0 Then
				stmt_3.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
			End If
			stmt_3.SetParameter(0, rowAppointments.Item("AppointmentItemGUID"))
			reader_3 = stmt_3.FetchData
			If Not stmt_3.HasMoreRows Then
				' Guid.Empty is accepted without a matching Items row, while any other unmatched
				' GUID throws.
				If Not rowAppointments.AppointmentItemGUID.Equals(Guid.Empty) Then
					reader_3.Close()
					Throw New ItemsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Items")))
				End If
			End If
			rowAppointments.Item("ItemDescription") = dsDefault.Db.GetStringNE(reader_3, 0)
			reader_3.Close()
		Else
			rowAppointments.Item("ItemDescription") = ""
		End If
		If Guid.Empty.Equals(rowAppointments.AppointmentGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Appointment GUID"))
		End If
		If Guid.Empty.Equals(rowAppointments.ClientGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Client GUID"))
		End If
	End Sub

	''' <summary>
	''' Called after ExecuteStmt flagged a foreign-key error, to name the broken reference. It
	''' checks AppointmentCreatedBy against Users.UserID, then LabelID against Locations.LocationID,
	''' then CancellationReasonGUID when it is set and not Guid.Empty. The first miss throws its
	''' specific exception, and if all resolve the generic ForeignKeyNotFoundException
	''' ("refinterror") is thrown, so this method never returns normally.
	''' </summary>
	Private Sub CheckIntegrityErrorsAppointments()
		Dim stmt As ReadWriteCommand
		Dim stmt_2 As ReadWriteCommand
		Dim stmt_3 As ReadWriteCommand
		Dim reader As IDataReader
		Dim reader_2 As IDataReader
		Dim reader_3 As IDataReader
		stmt = connDefault.GetNewCommand("SELECT [UserID] AS AppointmentCreatedBy FROM [Users] WHERE [UserID] = ?" & Space(1), False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreatedBy", SqlDbType.Int))
		End If
		stmt.SetParameter(0, rowAppointments.Item("AppointmentCreatedBy"))
		reader = stmt.FetchData
		If Not stmt.HasMoreRows Then
			reader.Close()
			Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
		Else
			reader.Close()
			' LabelID is matched against Locations.LocationID, and a miss is reported with the
			' "Location" table name.
			stmt_2 = connDefault.GetNewCommand("SELECT [LocationID] AS LabelID FROM [Locations] WHERE [LocationID] = ?" & Space(1), False)
			If stmt_2.IDbCommand.Parameters.Count = 0 Then
				stmt_2.IDbCommand.Parameters.Add(New SqlCeParameter("LabelID", SqlDbType.Int))
			End If
			stmt_2.SetParameter(0, rowAppointments.Item("LabelID"))
			reader_2 = stmt_2.FetchData
			If Not stmt_2.HasMoreRows Then
				reader_2.Close()
				Throw New LocationsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Location")))
			Else
				reader_2.Close()
				' A null or empty CancellationReasonGUID skips this check and falls straight
				' through to the generic exception.
				If Not rowAppointments.IsCancellationReasonGUIDNull AndAlso Not rowAppointments.CancellationReasonGUID.Equals(Guid.Empty) Then
					stmt_3 = connDefault.GetNewCommand("SELECT [CancellationReasonGUID] FROM [CancellationReason] WHERE [CancellationReasonGUID] = ?" & Space(1), False)
					If stmt_3.IDbCommand.Parameters.Count = 0 Then
						stmt_3.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
					End If
					stmt_3.SetParameterGuid(0, rowAppointments.Item("CancellationReasonGUID"))
					reader_3 = stmt_3.FetchData
					If Not stmt_3.HasMoreRows Then
						If Not rowAppointments.CancellationReasonGUID.Equals(Guid.Empty) Then
							reader_3.Close()
							Throw New CancellationReasonForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("CancellationReason")))
						End If
					End If
					reader_3.Close()
				End If
				Throw New ForeignKeyNotFoundException(m_resourceManager.GetString("refinterror"))
			End If
		End If
	End Sub

	''' <summary>
	''' Reads one Appointments row by AppointmentGUID into rowAppointments without joins and sets
	''' RcdFound6 to 1 or 0. The lookup columns are then filled separately by LoadAppointments.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim stmt As ReadWriteCommand
		Dim reader As IDataReader
		stmt = connDefault.GetNewCommand("SELECT [AppointmentDate], [AppointmentGUID], [AppointmentCreated], [ReminderSent]" & _
", [ClientHasArrived], [AppointmentConfirmationLetter], [AppointmentConfirmationL" & _
"etterSent], [AllDay], [TypeID], [StatusID], [AppointmentCancelled], [Appointment" & _
"TypeID], [AppointmentInvoiced], [AppointmentLastUpdated], [AppointmentNotes], [" & _
"AppointmentStartTime], [AppointmentEndTime], [RecurrenceInfo], [ReminderInfo], " & _
"[AppointmentConfirmationLetterDate], [OutlookEntryID], [AppointmentReferralGUID]" & _
", [AppointmentGLGUID], [ClientGUID], [CancellationReasonGUID], [AppointmentCreat" & _
"edBy] AS AppointmentCreatedBy, [PractitionerID] AS PractitionerID, [LabelID] AS " & _
"LabelID, [AppointmentItemGUID] AS AppointmentItemGUID FROM [Appointments] WHERE " & _
"[AppointmentGUID] = ?" & Space(1), False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
		End If
		stmt.SetParameterGuid(0, rowAppointments.Item("AppointmentGUID"))
		reader = stmt.FetchData
		If stmt.HasMoreRows Then
			RcdFound6 = 1
			rowAppointments.Item("AppointmentDate") = dsDefault.Db.GetDateTime(reader, 0)
			rowAppointments.Item("AppointmentGUID") = dsDefault.Db.GetGuidNE(reader, 1)
			rowAppointments.Item("AppointmentCreated") = dsDefault.Db.GetDateTime(reader, 2)
			rowAppointments.Item("ReminderSent") = dsDefault.Db.GetBoolean(reader, 3)
			rowAppointments.Item("ClientHasArrived") = dsDefault.Db.GetBoolean(reader, 4)
			rowAppointments.Item("AppointmentConfirmationLetter") = dsDefault.Db.GetBoolean(reader, 5)
			rowAppointments.Item("AppointmentConfirmationLetterSent") = dsDefault.Db.GetBoolean(reader, 6)
			rowAppointments.Item("AllDay") = dsDefault.Db.GetBoolean(reader, 7)
			rowAppointments.Item("TypeID") = dsDefault.Db.GetInt32(reader, 8)
			rowAppointments.Item("StatusID") = dsDefault.Db.GetInt32(reader, 9)
			rowAppointments.Item("AppointmentCancelled") = dsDefault.Db.GetBoolean(reader, 10)
			rowAppointments.Item("AppointmentTypeID") = dsDefault.Db.GetInt32(reader, 11)
			rowAppointments.Item("AppointmentInvoiced") = dsDefault.Db.GetBoolean(reader, 12)
			rowAppointments.Item("AppointmentLastUpdated") = dsDefault.Db.GetDateTimeNE(reader, 13)
			rowAppointments.Item("AppointmentNotes") = dsDefault.Db.GetString(reader, 14)
			rowAppointments.Item("AppointmentStartTime") = dsDefault.Db.GetDateTime(reader, 15)
			rowAppointments.Item("AppointmentEndTime") = dsDefault.Db.GetDateTime(reader, 16)
			rowAppointments.Item("RecurrenceInfo") = dsDefault.Db.GetString(reader, 17)
			rowAppointments.Item("ReminderInfo") = dsDefault.Db.GetString(reader, 18)
			rowAppointments.Item("AppointmentConfirmationLetterDate") = dsDefault.Db.GetDateTimeNE(reader, 19)
			rowAppointments.Item("OutlookEntryID") = dsDefault.Db.GetStringNE(reader, 20)
			rowAppointments.Item("AppointmentReferralGUID") = dsDefault.Db.GetGuidNE(reader, 21)
			rowAppointments.Item("AppointmentGLGUID") = dsDefault.Db.GetGuidNE(reader, 22)
			rowAppointments.Item("ClientGUID") = dsDefault.Db.GetGuidNE(reader, 23)
			rowAppointments.Item("CancellationReasonGUID") = dsDefault.Db.GetGuidNE(reader, 24)
			rowAppointments.Item("AppointmentCreatedBy") = dsDefault.Db.GetInt32(reader, 25)
			rowAppointments.Item("PractitionerID") = dsDefault.Db.GetInt32(reader, 26)
			rowAppointments.Item("LabelID") = dsDefault.Db.GetInt32(reader, 27)
			rowAppointments.Item("AppointmentItemGUID") = dsDefault.Db.GetGuid(reader, 28)
			' Gx_mode is switched to Select around LoadAppointments and restored afterwards, so
			' the caller's statement kind survives the lookup.
			sMode6 = Gx_mode
			Gx_mode = StatementType.Select
			LoadAppointments()
			Gx_mode = sMode6
		Else
			RcdFound6 = 0
		End If
		reader.Close()
	End Sub

	''' <summary>
	''' Insert helper used by Update: it does the same work as InsertAppointments_Override but
	''' through the trimming check.
	''' </summary>
	Private Sub InsertAppointments()
		CheckExtendedTableAppointments()
		AfterConfirmAppointments()
		Dim stmt As ReadWriteCommand
		stmt = connDefault.GetNewCommand("INSERT INTO [Appointments] ([AppointmentDate], [AppointmentGUID], [AppointmentCreated], [ReminderSent], [ClientHasArrived], [AppointmentConfirmationLetter], [AppointmentConfirmationLetterSent], [AllDay], [TypeID], [StatusID], [AppointmentCancelled], [AppointmentTypeID], [AppointmentInvoiced], [AppointmentLastUpdated], [AppointmentNotes], [AppointmentStartTime], [AppointmentEndTime], [RecurrenceInfo], [ReminderInfo], [AppointmentConfirmationLetterDate], [OutlookEntryID], [AppointmentReferralGUID], [AppointmentGLGUID], [ClientGUID], [CancellationReasonGUID], [AppointmentCreatedBy], [PractitionerID], [LabelID], [AppointmentItemGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentDate", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreated", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderSent", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientHasArrived", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetter", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetterSent", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AllDay", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("TypeID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("StatusID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCancelled", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentTypeID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentInvoiced", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentLastUpdated", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentNotes", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentStartTime", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentEndTime", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("RecurrenceInfo", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderInfo", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetterDate", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("OutlookEntryID", SqlDbType.NVarChar, 256))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentReferralGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGLGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreatedBy", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("LabelID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
		End If
		stmt.ErrorMask = stmt.ErrorMask Or ErrorMask.RefIntegrity
		stmt.ErrorMask = stmt.ErrorMask Or ErrorMask.DupKey
		stmt.SetParameterDateObject(0, rowAppointments.Item("AppointmentDate"))
		stmt.SetParameterGuid(1, rowAppointments.Item("AppointmentGUID"))
		stmt.SetParameterDateTimeObject(2, rowAppointments.Item("AppointmentCreated"))
		stmt.SetParameter(3, rowAppointments.Item("ReminderSent"))
		stmt.SetParameter(4, rowAppointments.Item("ClientHasArrived"))
		stmt.SetParameter(5, rowAppointments.Item("AppointmentConfirmationLetter"))
		stmt.SetParameter(6, rowAppointments.Item("AppointmentConfirmationLetterSent"))
		stmt.SetParameter(7, rowAppointments.Item("AllDay"))
		stmt.SetParameter(8, rowAppointments.Item("TypeID"))
		stmt.SetParameter(9, rowAppointments.Item("StatusID"))
		stmt.SetParameter(10, rowAppointments.Item("AppointmentCancelled"))
		stmt.SetParameter(11, rowAppointments.Item("AppointmentTypeID"))
		stmt.SetParameter(12, rowAppointments.Item("AppointmentInvoiced"))
		stmt.SetParameterDateTimeObject(13, rowAppointments.Item("AppointmentLastUpdated"))
		stmt.SetParameter(14, rowAppointments.Item("AppointmentNotes"))
		stmt.SetParameterDateTimeObject(15, rowAppointments.Item("AppointmentStartTime"))
		stmt.SetParameterDateTimeObject(16, rowAppointments.Item("AppointmentEndTime"))
		stmt.SetParameter(17, rowAppointments.Item("RecurrenceInfo"))
		stmt.SetParameter(18, rowAppointments.Item("ReminderInfo"))
		stmt.SetParameterDate(19, rowAppointments.Item("AppointmentConfirmationLetterDate"))
		stmt.SetParameterString(20, rowAppointments.Item("OutlookEntryID"))
		stmt.SetParameterGuid(21, rowAppointments.Item("AppointmentReferralGUID"))
		stmt.SetParameterGuid(22, rowAppointments.Item("AppointmentGLGUID"))
		stmt.SetParameterGuid(23, rowAppointments.Item("ClientGUID"))
		stmt.SetParameterGuid(24, rowAppointments.Item("CancellationReasonGUID"))
		stmt.SetParameter(25, rowAppointments.Item("AppointmentCreatedBy"))
		stmt.SetParameter(26, rowAppointments.Item("PractitionerID"))
		stmt.SetParameter(27, rowAppointments.Item("LabelID"))
		stmt.SetParameter(28, rowAppointments.Item("AppointmentItemGUID"))
		stmt.ExecuteStmt()
		If stmt.DupKey Then
			Throw New AppointmentsDuplicateKeyException(m_resourceManager.GetString("noupdate"))
		Else
			If stmt.ForeignKeyError Then
				CheckIntegrityErrorsAppointments()
			End If
			Logger.Log("Appointments", "I", rowAppointments)
			OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, StatementType.Insert))
			EndLevelAppointments()
		End If

	End Sub


	''' <summary>
	''' Follows the same order as UpdateAppointments_Override: checks, AppointmentsUpdating,
	''' timestamp, then the UPDATE. Here client names are trimmed and the timestamp is bound with
	''' SetParameterDateTimeObject.
	''' </summary>
	Private Sub UpdateAppointments()
		CheckExtendedTableAppointments()
		AfterConfirmAppointments()
		BeforeUpdateAppointments()
		Dim stmt As ReadWriteCommand
		stmt = connDefault.GetNewCommand("UPDATE [Appointments] SET [AppointmentDate]=?, [AppointmentCreated]=?, [ReminderSe" & _
"nt]=?, [ClientHasArrived]=?, [AppointmentConfirmationLetter]=?, [AppointmentConf" & _
"irmationLetterSent]=?, [AllDay]=?, [TypeID]=?, [StatusID]=?, [AppointmentCancell" & _
"ed]=?, [AppointmentTypeID]=?, [AppointmentInvoiced]=?, [AppointmentLastUpdated]" & _
"=?, [AppointmentNotes]=?, [AppointmentStartTime]=?, [AppointmentEndTime]=?, [Rec" & _
"urrenceInfo]=?, [ReminderInfo]=?, [AppointmentConfirmationLetterDate]=?, [Outloo" & _
"kEntryID]=?, [AppointmentReferralGUID]=?, [AppointmentGLGUID]=?, [ClientGUID]=?," & _
" [CancellationReasonGUID]=?, [AppointmentCreatedBy]=?, [PractitionerID]=?, [Labe" & _
"lID]=?, [AppointmentItemGUID]=?  WHERE [AppointmentGUID] = ?", False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentDate", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreated", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderSent", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientHasArrived", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetter", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetterSent", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AllDay", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("TypeID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("StatusID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCancelled", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentTypeID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentInvoiced", SqlDbType.Bit))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentLastUpdated", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentNotes", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentStartTime", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentEndTime", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("RecurrenceInfo", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderInfo", SqlDbType.NText))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentConfirmationLetterDate", SqlDbType.DateTime))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("OutlookEntryID", SqlDbType.NVarChar, 256))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentReferralGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGLGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreatedBy", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("LabelID", SqlDbType.Int))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
		End If
		stmt.ErrorMask = stmt.ErrorMask Or ErrorMask.RefIntegrity
		stmt.SetParameterDateObject(0, rowAppointments.Item("AppointmentDate"))
		stmt.SetParameterDateTimeObject(1, rowAppointments.Item("AppointmentCreated"))
		stmt.SetParameter(2, rowAppointments.Item("ReminderSent"))
		stmt.SetParameter(3, rowAppointments.Item("ClientHasArrived"))
		stmt.SetParameter(4, rowAppointments.Item("AppointmentConfirmationLetter"))
		stmt.SetParameter(5, rowAppointments.Item("AppointmentConfirmationLetterSent"))
		stmt.SetParameter(6, rowAppointments.Item("AllDay"))
		stmt.SetParameter(7, rowAppointments.Item("TypeID"))
		stmt.SetParameter(8, rowAppointments.Item("StatusID"))
		stmt.SetParameter(9, rowAppointments.Item("AppointmentCancelled"))
		stmt.SetParameter(10, rowAppointments.Item("AppointmentTypeID"))
		stmt.SetParameter(11, rowAppointments.Item("AppointmentInvoiced"))
		stmt.SetParameterDateTimeObject(12, rowAppointments.Item("AppointmentLastUpdated"))
		stmt.SetParameter(13, rowAppointments.Item("AppointmentNotes"))
		stmt.SetParameterDateTimeObject(14, rowAppointments.Item("AppointmentStartTime"))
		stmt.SetParameterDateTimeObject(15, rowAppointments.Item("AppointmentEndTime"))
		stmt.SetParameter(16, rowAppointments.Item("RecurrenceInfo"))
		stmt.SetParameter(17, rowAppointments.Item("ReminderInfo"))
		stmt.SetParameterDate(18, rowAppointments.Item("AppointmentConfirmationLetterDate"))
		stmt.SetParameterString(19, rowAppointments.Item("OutlookEntryID"))
		stmt.SetParameterGuid(20, rowAppointments.Item("AppointmentReferralGUID"))
		stmt.SetParameterGuid(21, rowAppointments.Item("AppointmentGLGUID"))
		stmt.SetParameterGuid(22, rowAppointments.Item("ClientGUID"))
		stmt.SetParameterGuid(23, rowAppointments.Item("CancellationReasonGUID"))
		stmt.SetParameter(24, rowAppointments.Item("AppointmentCreatedBy"))
		stmt.SetParameter(25, rowAppointments.Item("PractitionerID"))
		stmt.SetParameter(26, rowAppointments.Item("LabelID"))
		stmt.SetParameter(27, rowAppointments.Item("AppointmentItemGUID"))
		stmt.SetParameterGuid(28, rowAppointments.Item("AppointmentGUID"))
		stmt.ExecuteStmt()
		If stmt.ForeignKeyError Then
			CheckIntegrityErrorsAppointments()
		End If
		Logger.Log("Appointments", "U", rowAppointments)
		OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, StatementType.Update))
		EndLevelAppointments()
	End Sub

	''' <summary>
	''' Deletes the held row. It fills lookup columns for the event, raises AppointmentsUpdating
	''' with Delete, runs the DELETE by key, checks dependents if the database flags a reference
	''' error, logs "D", raises AppointmentsUpdated, and finally marks the row deleted.
	''' </summary>
	Private Sub Delete()
		' Set before OnDeleteControlsAppointments and AfterConfirmAppointments, so handlers
		' receive StatementType.Delete.
		Gx_mode = StatementType.Delete
		OnDeleteControlsAppointments()
		AfterConfirmAppointments()
		Dim stmt As ReadWriteCommand
		stmt = connDefault.GetNewCommand("DELETE FROM [Appointments]  WHERE [AppointmentGUID] = ?", False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
		End If
		stmt.ErrorMask = stmt.ErrorMask Or ErrorMask.RefIntegrity
		stmt.SetParameterGuid(0, rowAppointments.Item("AppointmentGUID"))
		stmt.ExecuteStmt()
		' CheckDeleteErrorsAppointments throws when InvoicesItems, Consultation or
		' ClientFoodAnalysis still point at this appointment. If none of them does, it returns and
		' the delete continues to the log.
		If stmt.ForeignKeyError Then
			CheckDeleteErrorsAppointments()
		End If
		Logger.Log("Appointments", "D", rowAppointments)
		OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, StatementType.Delete))
		' Acts on the row held now, which in a batch delete is the clone made by
		' ReadRowAppointments.
		rowAppointments.Delete()
		' Gx_mode is saved and restored around EndLevelAppointments, with Delete in effect during
		' the call.
		sMode6 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelAppointments()
		Gx_mode = sMode6
	End Sub

	''' <summary>
	''' Fills the client name, practitioner and item columns of the row being deleted so that event
	''' handlers see them. Missing referenced rows throw nothing here and leave those columns as
	''' they were.
	''' </summary>
	Private Sub OnDeleteControlsAppointments()
		Dim stmt As ReadWriteCommand
		Dim stmt_2 As ReadWriteCommand
		Dim stmt_3 As ReadWriteCommand
		Dim reader As IDataReader
		Dim reader_2 As IDataReader
		Dim reader_3 As IDataReader
		stmt = connDefault.GetNewCommand("SELECT [LastName], [FirstName] FROM [Client] WHERE [ClientGUID] = ?" & Space(1), False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		stmt.SetParameterGuid(0, rowAppointments.Item("ClientGUID"))
		reader = stmt.FetchData
		If stmt.HasMoreRows Then
			Me.m_LastName = dsDefault.Db.GetString(reader, 0, Me.m__LastNameIsNull).TrimEnd(" "c)
			Me.m_FirstName = dsDefault.Db.GetString(reader, 1, Me.m__FirstNameIsNull).TrimEnd(" "c)
		End If
		reader.Close()
		If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
			Me.rowAppointments.ClientFirstLastName = Me.m_FirstName & Space(1) & Me.m_LastName
		End If
		stmt_2 = connDefault.GetNewCommand("SELECT [UserFirstname] AS PractitionerFirstName, [UserLastName] AS PractitionerLastName, [UserTitleGUID] AS PractitionerTitleGUID FROM [Users] WHERE [UserID] = ?" & Space(1), False)
		If stmt_2.IDbCommand.Parameters.Count = 0 Then
			stmt_2.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
		End If
		stmt_2.SetParameter(0, rowAppointments.Item("PractitionerID"))
		reader_2 = stmt_2.FetchData
		If stmt_2.HasMoreRows Then
			rowAppointments.Item("PractitionerFirstName") = dsDefault.Db.GetString(reader_2, 0)
			rowAppointments.Item("PractitionerLastName") = dsDefault.Db.GetString(reader_2, 1)
			rowAppointments.Item("PractitionerTitleGUID") = dsDefault.Db.GetGuid(reader_2, 2)
		End If
		reader_2.Close()
		If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
			Me.rowAppointments.PractitionerFullName = Me.rowAppointments.PractitionerFirstName & Space(1) & Me.rowAppointments.PractitionerLastName
		End If
		If Not rowAppointments.IsAppointmentItemGUIDNull Then
			stmt_3 = connDefault.GetNewCommand("SELECT [ItemDescription] FROM [Items] WHERE [ItemGUID] = ?" & Space(1), False)
			If stmt_3.IDbCommand.Parameters.Count = 0 Then
				stmt_3.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
			End If
			stmt_3.SetParameter(0, rowAppointments.Item("AppointmentItemGUID"))
			reader_3 = stmt_3.FetchData
			If stmt_3.HasMoreRows Then
				rowAppointments.Item("ItemDescription") = dsDefault.Db.GetStringNE(reader_3, 0)
			End If
			reader_3.Close()
		Else
			rowAppointments.Item("ItemDescription") = ""
		End If
	End Sub

	''' <summary>
	''' Checks the dependent tables in a fixed order: InvoicesItems by InvoiceItemAppointmentGUID,
	''' then Consultation, then ClientFoodAnalysis. The first table that still holds a row for this
	''' AppointmentGUID throws its InvalidDelete exception with the "del" message. For example, an
	''' appointment with both a consultation and an invoice item reports the invoice item.
	''' </summary>
	Private Sub CheckDeleteErrorsAppointments()
		Dim stmt As ReadWriteCommand
		Dim stmt_2 As ReadWriteCommand
		Dim stmt_3 As ReadWriteCommand
		Dim reader As IDataReader
		Dim reader_2 As IDataReader
		Dim reader_3 As IDataReader
		stmt = connDefault.GetNewCommand("SELECT [InvoiceItemGUID] FROM [InvoicesItems] WHERE [InvoiceItemAppointmentGUID]" & _
" = ?" & Space(1), False)
		If stmt.IDbCommand.Parameters.Count = 0 Then
			stmt.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
		End If
		stmt.SetParameterGuid(0, rowAppointments.Item("AppointmentGUID"))
		reader = stmt.FetchData
		If stmt.HasMoreRows Then
			reader.Close()
			Throw New InvoicesItemsInvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "Invoices Items"))
		Else
			reader.Close()
			stmt_2 = connDefault.GetNewCommand("SELECT [ConsultationGUID] FROM [Consultation] WHERE [AppointmentGUID] = ?" & Space(1), False)
			If stmt_2.IDbCommand.Parameters.Count = 0 Then
				stmt_2.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
			End If
			stmt_2.SetParameterGuid(0, rowAppointments.Item("AppointmentGUID"))
			reader_2 = stmt_2.FetchData
			If stmt_2.HasMoreRows Then
				reader_2.Close()
				Throw New ConsultationInvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "Consultation"))
			Else
				reader_2.Close()
				stmt_3 = connDefault.GetNewCommand("SELECT [ClientFoodAnalysisGUID] FROM [ClientFoodAnalysis] WHERE [Appoint" & _
"mentGUID] = ?" & Space(1), False)
				If stmt_3.IDbCommand.Parameters.Count = 0 Then
					stmt_3.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
				End If
				stmt_3.SetParameterGuid(0, rowAppointments.Item("AppointmentGUID"))
				reader_3 = stmt_3.FetchData
				If stmt_3.HasMoreRows Then
					reader_3.Close()
					Throw New ClientFoodAnalysisInvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "ClientFoodAnalysis"))
				Else
					reader_3.Close()
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Reached at the end of each insert, update and delete.
	''' </summary>
	Private Sub EndLevelAppointments()
		IsModified = 0
	End Sub

	''' <summary>
	''' Opens the joined SELECT filtered on AppointmentGUID on the shared scan cursor and copies its
	''' first row into rowAppointments. The inner joins on Client and Users drop appointments whose
	''' client or practitioner row is missing, while the LEFT JOIN keeps appointments with no item.
	''' startRow and maxRows are applied afterwards, when LoadDataAppointments skips reader rows.
	''' </summary>
	Private Sub ScanByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim sSelectString As New StringBuilder()
		m_WhereString = " WHERE TM1.[AppointmentGUID] = ?"
		sSelectString.Append("SELECT " & m_SelectString6 & "  FROM ((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[Cl" & _
"ientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[Practi" & _
"tionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
"" & m_WhereString & "  ORDER BY TM1.[AppointmentGUID] ")
		cmAppointmentsSelect9 = connDefault.GetNewCommand(sSelectString.ToString, False)
		If cmAppointmentsSelect9.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect9.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
		End If
		' The key comes from rowAppointments, which the calling FillBy method preloaded.
		cmAppointmentsSelect9.SetParameterGuid(0, rowAppointments.Item("AppointmentGUID"))
		AppointmentsSelect9 = cmAppointmentsSelect9.FetchData
		' Reset so that ScanLoadAppointments sets it to 1 only if the reader produced a row.
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Same joined scan as ScanByAppointmentGUID, filtered on CancellationReasonGUID and ordered by
	''' AppointmentGUID.
	''' </summary>
	Private Sub ScanByCancellationReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim sSelectString As New StringBuilder()
		m_WhereString = " WHERE TM1.[CancellationReasonGUID] = ?"
		sSelectString.Append("SELECT " & m_SelectString6 & "  FROM ((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[Cl" & _
"ientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[Practi" & _
"tionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
"" & m_WhereString & "  ORDER BY TM1.[AppointmentGUID] ")
		cmAppointmentsSelect9 = connDefault.GetNewCommand(sSelectString.ToString, False)
		If cmAppointmentsSelect9.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect9.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
		End If
		cmAppointmentsSelect9.SetParameterGuid(0, rowAppointments.Item("CancellationReasonGUID"))
		AppointmentsSelect9 = cmAppointmentsSelect9.FetchData
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Same joined scan, filtered on AppointmentItemGUID. Because the filter is on TM1, an item
	''' with no Items row can still match.
	''' </summary>
	Private Sub ScanByAppointmentItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim sSelectString As New StringBuilder()
		m_WhereString = " WHERE TM1.[AppointmentItemGUID] = ?"
		sSelectString.Append("SELECT " & m_SelectString6 & "  FROM ((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[Cl" & _
"ientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[Practi" & _
"tionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
"" & m_WhereString & "  ORDER BY TM1.[AppointmentGUID] ")
		cmAppointmentsSelect9 = connDefault.GetNewCommand(sSelectString.ToString, False)
		If cmAppointmentsSelect9.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect9.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
		End If
		cmAppointmentsSelect9.SetParameter(0, rowAppointments.Item("AppointmentItemGUID"))
		AppointmentsSelect9 = cmAppointmentsSelect9.FetchData
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Same joined scan, filtered on ClientGUID.
	''' </summary>
	Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim sSelectString As New StringBuilder()
		m_WhereString = " WHERE TM1.[ClientGUID] = ?"
		sSelectString.Append("SELECT " & m_SelectString6 & "  FROM ((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[Cl" & _
"ientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[Practi" & _
"tionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
"" & m_WhereString & "  ORDER BY TM1.[AppointmentGUID] ")
		cmAppointmentsSelect9 = connDefault.GetNewCommand(sSelectString.ToString, False)
		If cmAppointmentsSelect9.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect9.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		cmAppointmentsSelect9.SetParameterGuid(0, rowAppointments.Item("ClientGUID"))
		AppointmentsSelect9 = cmAppointmentsSelect9.FetchData
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Same joined scan, filtered on PractitionerID with an Int parameter.
	''' </summary>
	Private Sub ScanByPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim sSelectString As New StringBuilder()
		m_WhereString = " WHERE TM1.[PractitionerID] = ?"
		sSelectString.Append("SELECT " & m_SelectString6 & "  FROM ((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[Cl" & _
"ientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[Practi" & _
"tionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
"" & m_WhereString & "  ORDER BY TM1.[AppointmentGUID] ")
		cmAppointmentsSelect9 = connDefault.GetNewCommand(sSelectString.ToString, False)
		If cmAppointmentsSelect9.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect9.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
		End If
		cmAppointmentsSelect9.SetParameter(0, rowAppointments.Item("PractitionerID"))
		AppointmentsSelect9 = cmAppointmentsSelect9.FetchData
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Same joined scan, filtered on AppointmentCreatedBy with an Int parameter.
	''' </summary>
	Private Sub ScanByAppointmentCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim sSelectString As New StringBuilder()
		m_WhereString = " WHERE TM1.[AppointmentCreatedBy] = ?"
		sSelectString.Append("SELECT " & m_SelectString6 & "  FROM ((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[Cl" & _
"ientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[Practi" & _
"tionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
"" & m_WhereString & "  ORDER BY TM1.[AppointmentGUID] ")
		cmAppointmentsSelect9 = connDefault.GetNewCommand(sSelectString.ToString, False)
		If cmAppointmentsSelect9.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect9.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreatedBy", SqlDbType.Int))
		End If
		cmAppointmentsSelect9.SetParameter(0, rowAppointments.Item("AppointmentCreatedBy"))
		AppointmentsSelect9 = cmAppointmentsSelect9.FetchData
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Same joined scan, filtered on LabelID with an Int parameter.
	''' </summary>
	Private Sub ScanByLabelID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim sSelectString As New StringBuilder()
		m_WhereString = " WHERE TM1.[LabelID] = ?"
		sSelectString.Append("SELECT " & m_SelectString6 & "  FROM ((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[Cl" & _
"ientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[Practi" & _
"tionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
"" & m_WhereString & "  ORDER BY TM1.[AppointmentGUID] ")
		cmAppointmentsSelect9 = connDefault.GetNewCommand(sSelectString.ToString, False)
		If cmAppointmentsSelect9.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect9.IDbCommand.Parameters.Add(New SqlCeParameter("LabelID", SqlDbType.Int))
		End If
		cmAppointmentsSelect9.SetParameter(0, rowAppointments.Item("LabelID"))
		AppointmentsSelect9 = cmAppointmentsSelect9.FetchData
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Unfiltered scan: the WHERE clause is empty and no parameter is bound.
	''' </summary>
	Private Sub ScanStartAppointments(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim sSelectString As New StringBuilder()
		m_WhereString = ""
		sSelectString.Append("SELECT " & m_SelectString6 & "  FROM ((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[Cl" & _
"ientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[Practi" & _
"tionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
"" & m_WhereString & "  ORDER BY TM1.[AppointmentGUID] ")
		cmAppointmentsSelect9 = connDefault.GetNewCommand(sSelectString.ToString, False)
		AppointmentsSelect9 = cmAppointmentsSelect9.FetchData
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Advances the reader and copies the new row if there is one. RcdFound6 becomes 0 at the end
	''' of the data.
	''' </summary>
	Private Sub ScanNextAppointments()
		cmAppointmentsSelect9.HasMoreRows = AppointmentsSelect9.Read
		RcdFound6 = 0
		ScanLoadAppointments()
	End Sub

	''' <summary>
	''' Advances the reader without copying anything. LoadDataAppointments uses it to skip the first
	''' startRow rows cheaply.
	''' </summary>
	Private Sub SkipNextAppointments()
		cmAppointmentsSelect9.HasMoreRows = AppointmentsSelect9.Read
		RcdFound6 = 0
		If cmAppointmentsSelect9.HasMoreRows Then
			RcdFound6 = 1
		End If
	End Sub

	''' <summary>
	''' Copies the current reader row into rowAppointments by ordinal, in the order set by
	''' m_SelectString6. The client names go into m_LastName/m_FirstName rather than into row
	''' columns, and OnLoadActionsAppointments combines them later.
	''' </summary>
	Private Sub ScanLoadAppointments()
		Gx_mode = StatementType.Select
		If cmAppointmentsSelect9.HasMoreRows Then
			RcdFound6 = 1
			rowAppointments.Item("AppointmentDate") = dsDefault.Db.GetDateTime(AppointmentsSelect9, 0)
			rowAppointments.Item("AppointmentGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect9, 1)
			rowAppointments.Item("AppointmentCreated") = dsDefault.Db.GetDateTime(AppointmentsSelect9, 2)
			rowAppointments.Item("ReminderSent") = dsDefault.Db.GetBoolean(AppointmentsSelect9, 3)
			rowAppointments.Item("ClientHasArrived") = dsDefault.Db.GetBoolean(AppointmentsSelect9, 4)
			rowAppointments.Item("AppointmentConfirmationLetter") = dsDefault.Db.GetBoolean(AppointmentsSelect9, 5)
			rowAppointments.Item("AppointmentConfirmationLetterSent") = dsDefault.Db.GetBoolean(AppointmentsSelect9, 6)
			rowAppointments.Item("AllDay") = dsDefault.Db.GetBoolean(AppointmentsSelect9, 7)
			rowAppointments.Item("TypeID") = dsDefault.Db.GetInt32(AppointmentsSelect9, 8)
			rowAppointments.Item("StatusID") = dsDefault.Db.GetInt32(AppointmentsSelect9, 9)
			rowAppointments.Item("AppointmentCancelled") = dsDefault.Db.GetBoolean(AppointmentsSelect9, 10)
			rowAppointments.Item("AppointmentTypeID") = dsDefault.Db.GetInt32(AppointmentsSelect9, 11)
			rowAppointments.Item("AppointmentInvoiced") = dsDefault.Db.GetBoolean(AppointmentsSelect9, 12)
			rowAppointments.Item("AppointmentLastUpdated") = dsDefault.Db.GetDateTimeNE(AppointmentsSelect9, 13)
			rowAppointments.Item("AppointmentNotes") = dsDefault.Db.GetString(AppointmentsSelect9, 14)
			rowAppointments.Item("AppointmentStartTime") = dsDefault.Db.GetDateTime(AppointmentsSelect9, 15)
			rowAppointments.Item("AppointmentEndTime") = dsDefault.Db.GetDateTime(AppointmentsSelect9, 16)
			rowAppointments.Item("PractitionerFirstName") = dsDefault.Db.GetString(AppointmentsSelect9, 17)
			rowAppointments.Item("PractitionerLastName") = dsDefault.Db.GetString(AppointmentsSelect9, 18)
			rowAppointments.Item("RecurrenceInfo") = dsDefault.Db.GetString(AppointmentsSelect9, 19)
			rowAppointments.Item("ReminderInfo") = dsDefault.Db.GetString(AppointmentsSelect9, 20)
			rowAppointments.Item("AppointmentConfirmationLetterDate") = dsDefault.Db.GetDateTimeNE(AppointmentsSelect9, 21)
			rowAppointments.Item("ItemDescription") = dsDefault.Db.GetStringNE(AppointmentsSelect9, 22)
			rowAppointments.Item("OutlookEntryID") = dsDefault.Db.GetStringNE(AppointmentsSelect9, 23)
			rowAppointments.Item("AppointmentReferralGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect9, 24)
			rowAppointments.Item("AppointmentGLGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect9, 25)
			' The TrimEnd here matches the trimming checks and LoadAppointments, so loaded names
			' carry no padding.
			Me.m_LastName = dsDefault.Db.GetString(AppointmentsSelect9, 26, Me.m__LastNameIsNull).TrimEnd(" "c)
			Me.m_FirstName = dsDefault.Db.GetString(AppointmentsSelect9, 27, Me.m__FirstNameIsNull).TrimEnd(" "c)
			rowAppointments.Item("ClientGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect9, 28)
			rowAppointments.Item("CancellationReasonGUID") = dsDefault.Db.GetGuidNE(AppointmentsSelect9, 29)
			rowAppointments.Item("AppointmentCreatedBy") = dsDefault.Db.GetInt32(AppointmentsSelect9, 30)
			rowAppointments.Item("PractitionerID") = dsDefault.Db.GetInt32(AppointmentsSelect9, 31)
			rowAppointments.Item("PractitionerTitleGUID") = dsDefault.Db.GetGuid(AppointmentsSelect9, 32)
			rowAppointments.Item("LabelID") = dsDefault.Db.GetInt32(AppointmentsSelect9, 33)
			rowAppointments.Item("AppointmentItemGUID") = dsDefault.Db.GetGuid(AppointmentsSelect9, 34)
		End If
	End Sub

	''' <summary>
	''' Closes the scan reader. LoadDataAppointments calls it once, after the last row.
	''' </summary>
	Private Sub ScanEndAppointments()
		AppointmentsSelect9.Close()
	End Sub

	''' <summary>
	''' Raises AppointmentsUpdating with the current Gx_mode. Every write helper calls it before
	''' binding parameters, so handlers can still edit the row or throw to abort the batch.
	''' </summary>
	Private Sub AfterConfirmAppointments()
		OnAppointmentsUpdating(New AppointmentsEventArgs(rowAppointments, Gx_mode))
	End Sub

	''' <summary>
	''' Called only on the update paths. The local time set here is what gets bound to
	''' AppointmentLastUpdated.
	''' </summary>
	Private Sub BeforeUpdateAppointments()
		rowAppointments.AppointmentLastUpdated = DateTime.Now
	End Sub

	''' <summary>
	''' Creates a detached row. It becomes part of the table only through AddRowAppointments.
	''' </summary>
	Private Sub CreateNewRowAppointments()
		rowAppointments = AppointmentsSet.Appointments.NewAppointmentsRow
	End Sub

#End Region

#Region "Load Methods & OnEvent Routines"

	''' <summary>
	''' Load of the unfiltered scan. EnforceConstraints is saved first and restored after
	''' EndLoadData, so the caller's setting is kept whatever happens to it during the bulk load.
	''' </summary>
	Private Sub LoadChildAppointments(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowAppointments()
		Dim enforceConstraintsValue As Boolean = AppointmentsSet.EnforceConstraints
		' BeginLoadData suspends notifications, index maintenance and constraints while many rows
		' are added. EndLoadData turns them back on.
		AppointmentsSet.Appointments.BeginLoadData()
		ScanStartAppointments(startRow, maxRows)
		LoadDataAppointments(startRow, maxRows)
		AppointmentsSet.Appointments.EndLoadData()
		AppointmentsSet.EnforceConstraints = enforceConstraintsValue
	End Sub

	''' <summary>
	''' Paging over the scan cursor, which the Scan* call has already placed on the first row.
	''' Example: with 10 matching rows, startRow 2 and maxRows 3, two SkipNextAppointments calls
	''' move the reader to row 3. ScanLoadAppointments then copies row 3, and the loop adds rows 3,
	''' 4 and 5, stopping when counter reaches 3 with row 6 read but not added.
	''' </summary>
	Private Sub LoadDataAppointments(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim counter As Integer
		' With startRow 12 and only 10 rows, the reader runs out during skipping, RcdFound6 drops
		' to 0 and nothing is added.
		While (Me.RcdFound6 <> 0) AndAlso startRow > 0
			SkipNextAppointments()
			startRow -= 1
		End While
		counter = 0
		If Me.RcdFound6 <> 0 Then
			' Copies the row the reader now sits on. With startRow 0 this repeats the copy that
			' the Scan* call already made of the first row.
			ScanLoadAppointments()
			' With maxRows -1 the counter never equals it, so rows are added until the reader runs
			' out.
			While (Me.RcdFound6 <> 0) AndAlso (counter <> maxRows)
				counter += 1
				LoadRowAppointments()
				' A fresh detached row is created after each add, so the next scan row does not
				' overwrite a row already in the table. The last row created this way stays
				' detached.
				CreateNewRowAppointments()
				ScanNextAppointments()
			End While
		End If
		' Makes FillByAppointmentGUID see 1 after a successful load, even though the final
		' ScanNextAppointments set RcdFound6 to 0.
		If counter > 0 Then
			RcdFound6 = 1
		End If
		ScanEndAppointments()
	End Sub

#End Region

#Region "Select By Index Load Method"

	''' <summary>
	''' Key load used by FillByAppointmentGUID, bracketed by the same load-mode and
	''' EnforceConstraints save/restore as LoadChildAppointments.
	''' </summary>
	Private Sub LoadByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintsValue As Boolean = AppointmentsSet.EnforceConstraints
		AppointmentsSet.Appointments.BeginLoadData()
		ScanByAppointmentGUID(startRow, maxRows)
		LoadDataAppointments(startRow, maxRows)
		AppointmentsSet.Appointments.EndLoadData()
		AppointmentsSet.EnforceConstraints = enforceConstraintsValue
	End Sub

	''' <summary>
	''' Same bracket around the LabelID scan.
	''' </summary>
	Private Sub LoadByLabelID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintsValue As Boolean = AppointmentsSet.EnforceConstraints
		AppointmentsSet.Appointments.BeginLoadData()
		ScanByLabelID(startRow, maxRows)
		LoadDataAppointments(startRow, maxRows)
		AppointmentsSet.Appointments.EndLoadData()
		AppointmentsSet.EnforceConstraints = enforceConstraintsValue
	End Sub

	''' <summary>
	''' Same bracket around the AppointmentCreatedBy scan.
	''' </summary>
	Private Sub LoadByAppointmentCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintsValue As Boolean = AppointmentsSet.EnforceConstraints
		AppointmentsSet.Appointments.BeginLoadData()
		ScanByAppointmentCreatedBy(startRow, maxRows)
		LoadDataAppointments(startRow, maxRows)
		AppointmentsSet.Appointments.EndLoadData()
		AppointmentsSet.EnforceConstraints = enforceConstraintsValue
	End Sub

	''' <summary>
	''' Same bracket around the PractitionerID scan.
	''' </summary>
	Private Sub LoadByPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintsValue As Boolean = AppointmentsSet.EnforceConstraints
		AppointmentsSet.Appointments.BeginLoadData()
		ScanByPractitionerID(startRow, maxRows)
		LoadDataAppointments(startRow, maxRows)
		AppointmentsSet.Appointments.EndLoadData()
		AppointmentsSet.EnforceConstraints = enforceConstraintsValue
	End Sub

	''' <summary>
	''' Same bracket around the ClientGUID scan.
	''' </summary>
	Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintsValue As Boolean = AppointmentsSet.EnforceConstraints
		AppointmentsSet.Appointments.BeginLoadData()
		ScanByClientGUID(startRow, maxRows)
		LoadDataAppointments(startRow, maxRows)
		AppointmentsSet.Appointments.EndLoadData()
		AppointmentsSet.EnforceConstraints = enforceConstraintsValue
	End Sub

	''' <summary>
	''' Same bracket around the AppointmentItemGUID scan.
	''' </summary>
	Private Sub LoadByAppointmentItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintsValue As Boolean = AppointmentsSet.EnforceConstraints
		AppointmentsSet.Appointments.BeginLoadData()
		ScanByAppointmentItemGUID(startRow, maxRows)
		LoadDataAppointments(startRow, maxRows)
		AppointmentsSet.Appointments.EndLoadData()
		AppointmentsSet.EnforceConstraints = enforceConstraintsValue
	End Sub

	''' <summary>
	''' Same bracket around the CancellationReasonGUID scan.
	''' </summary>
	Private Sub LoadByCancellationReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintsValue As Boolean = AppointmentsSet.EnforceConstraints
		AppointmentsSet.Appointments.BeginLoadData()
		ScanByCancellationReasonGUID(startRow, maxRows)
		LoadDataAppointments(startRow, maxRows)
		AppointmentsSet.Appointments.EndLoadData()
		AppointmentsSet.EnforceConstraints = enforceConstraintsValue
	End Sub

	''' <summary>
	''' Adds the current detached row to the Appointments table. Adding the same row twice would
	''' throw, which is why LoadDataAppointments creates a new row after each add.
	''' </summary>
	Private Sub AddRowAppointments()
		AppointmentsSet.Appointments.AddAppointmentsRow(rowAppointments)
	End Sub

#End Region

	''' <summary>
	''' Shared signature for both write events, with the row and statement kind carried in
	''' AppointmentsEventArgs.
	''' </summary>
	Public Delegate Sub AppointmentsUpdateEventHandler(ByVal sender As Object, ByVal e As AppointmentsEventArgs)

	''' <summary>
	''' Raised after each successful INSERT, UPDATE or DELETE and before the batch commits.
	''' </summary>
	Public Event AppointmentsUpdated As AppointmentsUpdateEventHandler
	Private Sub OnAppointmentsUpdated(ByVal e As AppointmentsEventArgs)
		' The check skips the RaiseEvent when no handler is attached.
		If Not AppointmentsUpdatedEvent Is Nothing Then
			RaiseEvent AppointmentsUpdated(Me, e)
		End If
	End Sub

	''' <summary>
	''' Raised before each statement, while the row can still be changed or the batch aborted by
	''' throwing.
	''' </summary>
	Public Event AppointmentsUpdating As AppointmentsUpdateEventHandler
	Private Sub OnAppointmentsUpdating(ByVal e As AppointmentsEventArgs)
		If Not AppointmentsUpdatingEvent Is Nothing Then
			RaiseEvent AppointmentsUpdating(Me, e)
		End If
	End Sub

#Region "Initialization Method"

	' Release the data store
	Protected Sub Cleanup()
		' Disposes the DataStore created by InitializeMembers. Being Protected, it can also be
		' called by a subclass.
		dsDefault.Dispose()
	End Sub

	' Initialize all objects
	Private Sub Initialize()

		' Resets the per-call state that the private helpers share, and resolves a transaction
		' before the DataStore is built.
		m_resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", [Assembly].GetExecutingAssembly())

		RcdFound6 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False

		' The originals start as fresh placeholder objects, so values left from an earlier call
		' cannot be mistaken for this call's originals.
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

		m__LastNameIsNull = False
		m_LastName = ""
		m__FirstNameIsNull = False
		m_FirstName = ""
		IsModified = 0
		m_WhereString = ""
		' When no transaction was set through the property, one stored under
		' DeklaritTransaction.TransactionSlotName in the thread's named data slot is used. That
		' lets a caller share an outer transaction without passing it in.
		If Transaction Is Nothing Then
			Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

#End Region

End Class
End Namespace
