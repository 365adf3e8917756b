' Reads the appointments for one date from SQL Server and loads them into the Appointments table
' of an AppointmentsDataSet. Each row comes from joining Appointments with Items (left join) and
' Client (inner join). The date-taking Fill and FillPage overloads store the date in the fill
' parameter, reset its time, rebuild the ORDER BY text from Order and hand off to executePrivate.
' executePrivate skips startRow rows, copies up to maxRows rows column by column into new typed
' rows and adds first plus last name. Filter text is placed ahead of the date test in both the row
' query and the COUNT(*) query of GetRecordCount, and Cleanup disposes the data store at the end
' of each call.
Imports System.Data.Common
Imports Deklarit
Imports Deklarit.Data
Imports System.Reflection
Imports System.Resources


Namespace MPBF.SQL
	''' <summary>
	''' Read-only data adapter: the fill methods query the database, while Update throws and the
	''' mapping and schema members return fixed or empty results.
	''' </summary>
	Public Class dpAppointmentRemindersAllDataAdapter
		Implements System.Data.IDataAdapter
		Implements IdpAppointmentRemindersAllDataAdapter

		''' <summary>Properties of the attributes of the class dpAppointmentRemindersAllDataAdapter.</summary>
		''' <remarks>Use these properties for Filter and Order.</remarks>
		Public Enum Attribute
			''' <summary>
			''' Each member's numeric value is used as an index into attributeNames, so the order of
			''' this list must match that array entry by entry; ItemDescription maps to the Items
			''' alias T2, every other member to T1.
			''' </summary>
			AppointmentGUID
			ClientGUID
			AppointmentCreated
			AppointmentCreatedBy
			ReminderSent
			ClientHasArrived
			AppointmentNotes
			AppointmentConfirmationLetter
			AppointmentStartTime
			AppointmentDate
			AppointmentEndTime
			PractitionerID
			RecurrenceInfo
			ReminderInfo
			AppointmentConfirmationLetterDate
			AppointmentConfirmationLetterSent
			AllDay
			StatusID
			LabelID
			TypeID
			AppointmentCancelled
			AppointmentItemGUID
			ItemDescription
			AppointmentTypeID
			AppointmentReferralGUID
		End Enum

		''' <summary>
		''' One sort key for Order; the column text is looked up once in the constructor, so
		''' GetOrderString never touches the enum again.
		''' </summary>
		Public Class OrderAttribute
			' Creation.
			Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = orderAttributeAscending
				' Resolves the enum to its aliased, bracketed column, for example
				' Attribute.AppointmentDate to T1.[AppointmentDate].
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
			End Sub

			Sub New(ByVal orderAttributeName As Attribute)
				Me.OrderAttributeName = orderAttributeName
				' The single-argument form always sorts ascending.
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
			End Sub

			' Attributes.
			Public OrderAttributeName As Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String
		End Class
		' Attribute descriptions.
		Private Shared attributeNames() As String = New String() { _
			"T1." + "[" + "AppointmentGUID" + "]", _
			"T1." + "[" + "ClientGUID" + "]", _
			"T1." + "[" + "AppointmentCreated" + "]", _
			"T1." + "[" + "AppointmentCreatedBy" + "]", _
			"T1." + "[" + "ReminderSent" + "]", _
			"T1." + "[" + "ClientHasArrived" + "]", _
			"T1." + "[" + "AppointmentNotes" + "]", _
			"T1." + "[" + "AppointmentConfirmationLetter" + "]", _
			"T1." + "[" + "AppointmentStartTime" + "]", _
			"T1." + "[" + "AppointmentDate" + "]", _
			"T1." + "[" + "AppointmentEndTime" + "]", _
			"T1." + "[" + "PractitionerID" + "]", _
			"T1." + "[" + "RecurrenceInfo" + "]", _
			"T1." + "[" + "ReminderInfo" + "]", _
			"T1." + "[" + "AppointmentConfirmationLetterDate" + "]", _
			"T1." + "[" + "AppointmentConfirmationLetterSent" + "]", _
			"T1." + "[" + "AllDay" + "]", _
			"T1." + "[" + "StatusID" + "]", _
			"T1." + "[" + "LabelID" + "]", _
			"T1." + "[" + "TypeID" + "]", _
			"T1." + "[" + "AppointmentCancelled" + "]", _
			"T1." + "[" + "AppointmentItemGUID" + "]", _
			"T2." + "[" + "ItemDescription" + "]", _
			"T1." + "[" + "AppointmentTypeID" + "]", _
			"T1." + "[" + "AppointmentReferralGUID" + "]" _
		}


		''' <summary>
		''' Starts with an empty Order list, so both order strings are empty and queries run
		''' unsorted until Order is filled; Fill rebuilds both strings on every call anyway.
		''' </summary>
		Public Sub New()
			Init_order_Appointments()

			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
		End Sub

		Public Property Transaction() As System.Data.IDbTransaction Implements IdpAppointmentRemindersAllDataAdapter.Transaction
			Get
				Transaction = daCurrentTransaction
			End Get
			Set(ByVal Value As System.Data.IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		''' <summary>
		''' Holds OrderAttribute items; any other item type fails the cast in GetOrderString's For
		''' Each. Changes take effect on the next Fill or FillPage.
		''' </summary>
		Public Property Order() As System.Collections.ArrayList
			Get
				Order = orderArray
			End Get
			Set(ByVal Value As System.Collections.ArrayList)
				orderArray = Value
			End Set
		End Property

		''' <summary>
		''' Builds the ORDER BY clause; AscendingOrder says which stored direction is written
		''' without DESC. Example: [AppointmentStartTime ascending, PractitionerID descending] with
		''' True gives " ORDER BY  T1.[AppointmentStartTime],  T1.[PractitionerID] DESC", and with
		''' False the DESC moves to the first key. An empty list gives "".
		''' </summary>
		Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
			Dim listOrderString As String = ""
			Dim sortAttribute As OrderAttribute
			Dim orderBy As String = ""

			If ListOrder.Count > 0 Then
				orderBy = " ORDER BY "
			End If

			For Each sortAttribute In ListOrder
				' A key whose direction matches AscendingOrder keeps the default ascending sort; a
				' mismatch appends DESC, which is how the False call inverts every key.
				If (sortAttribute.OrderAttributeAscending = AscendingOrder) Then
					listOrderString += orderBy + " " + sortAttribute.OrderAttributeString
				Else
					listOrderString += orderBy + " " + sortAttribute.OrderAttributeString + " DESC"
				End If
				' Only the first key is preceded by ORDER BY; every later key gets a comma
				' separator.
				orderBy = ", "
			Next sortAttribute

			GetOrderString = listOrderString
		End Function

		''' <summary>
		''' Always reports Passthrough; the setter discards whatever is assigned.
		''' </summary>
		Public Property MissingMappingAction() As MissingMappingAction Implements IdpAppointmentRemindersAllDataAdapter.MissingMappingAction
			Get
				MissingMappingAction = System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As MissingMappingAction)
			End Set
		End Property

		''' <summary>
		''' Always reports Ignore; the setter discards whatever is assigned.
		''' </summary>
		Public Property MissingSchemaAction() As MissingSchemaAction Implements IdpAppointmentRemindersAllDataAdapter.MissingSchemaAction
			Get
				MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As MissingSchemaAction)
			End Set
		End Property

		''' <summary>
		''' Each read returns a new empty collection, so mappings added to it are not kept between
		''' reads.
		''' </summary>
		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IdpAppointmentRemindersAllDataAdapter.TableMappings
			Get
				Dim MappingCollection As New System.Data.Common.DataTableMappingCollection

				TableMappings = MappingCollection
			End Get
		End Property

		''' <summary>
		''' Does not query the database or use schemaType; it returns the tables already in dataSet
		''' as an array, which is empty when dataSet has no tables.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements IdpAppointmentRemindersAllDataAdapter.FillSchema
			Dim tableList(dataSet.Tables.Count - 1) As DataTable

			dataSet.Tables.CopyTo(tableList, 0)

			FillSchema = tableList
		End Function

		''' <summary>
		''' Writing back is not supported; every call throws InvalidOperationException.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IdpAppointmentRemindersAllDataAdapter.Update
			Throw New InvalidOperationException
		End Function

		''' <summary>
		''' Target set of the current fill, assigned by the Fill and FillPage overloads and written
		''' to by executePrivate and AddRowAppointments.
		''' </summary>
		Private dpAppointmentRemindersAllSet As AppointmentsDataSet
		Dim daCurrentTransaction As System.Data.IDbTransaction

		''' <summary>
		''' Filter text as assigned; filterString below is the form passed through
		''' QueryHelper.AddFilterString and spliced into the SQL.
		''' </summary>
		Private filterCondition As String
		Private filterString As String
		Private filterStringCond As String
		''' <summary>
		''' ORDER BY text appended to the row query; reverseOrderString holds the same keys with
		''' every direction inverted.
		''' </summary>
		Private orderString As String
		Private reverseOrderString As String
		Private orderArray As System.Collections.ArrayList

		Private fillDataParameters() As SqlClient.SqlParameter

		Private rowAppointments As AppointmentsDataSet.AppointmentsRow

		''' <summary>
		''' Result of the last COUNT(*) query, reset to 0 by Initialize.
		''' </summary>
		Private m_RecordCount As Integer

		Private m_AppointmentCreatedBy As Integer
		Private m_PractitionerID As Integer
		Private m_StatusID As Integer
		Private m_LabelID As Integer
		Private m_TypeID As Integer
		Private m_AppointmentTypeID As Integer

		Private scmdbuf As String
		Private m_WhereString As String


		' Local variables and properties.
		Private m_AppointmentCreated As DateTime
		Private m_AppointmentStartTime As DateTime
		Private m_AppointmentEndTime As DateTime
		''' <summary>
		''' Value returned by DateTimeUtil.ResetTime for the requested date; this, not the raw date,
		''' is bound in the row query.
		''' </summary>
		Private AV8Appoint As DateTime
		Private m_AppointmentDate As DateTime
		Private m_AppointmentConfirmationLetterDate As DateTime


		' Supporting module variablesSet indicators for NULL columns.
		Private m__AppointmentGUIDIsNull As Boolean
		Private m__ClientGUIDIsNull As Boolean
		Private m__AppointmentCreatedIsNull As Boolean
		Private m__AppointmentCreatedByIsNull As Boolean
		Private m__ReminderSentIsNull As Boolean
		Private m_ReminderSent As Boolean
		Private m__ClientHasArrivedIsNull As Boolean
		Private m_ClientHasArrived As Boolean
		Private m__AppointmentNotesIsNull As Boolean
		Private m__AppointmentConfirmationLetterIsNull As Boolean
		Private m_AppointmentConfirmationLetter As Boolean
		Private m__AppointmentStartTimeIsNull As Boolean
		Private m__AppointmentDateIsNull As Boolean
		Private m__AppointmentEndTimeIsNull As Boolean
		Private m__PractitionerIDIsNull As Boolean
		Private m__RecurrenceInfoIsNull As Boolean
		Private m__ReminderInfoIsNull As Boolean
		Private m__AppointmentConfirmationLetterDateIsNull As Boolean
		Private m__AppointmentConfirmationLetterSentIsNull As Boolean
		Private m_AppointmentConfirmationLetterSent As Boolean
		Private m__AllDayIsNull As Boolean
		Private m_AllDay As Boolean
		Private m__StatusIDIsNull As Boolean
		Private m__LabelIDIsNull As Boolean
		Private m__TypeIDIsNull As Boolean
		Private m__AppointmentCancelledIsNull As Boolean
		Private m_AppointmentCancelled As Boolean
		Private m__AppointmentItemGUIDIsNull As Boolean
		Private m__ItemDescriptionIsNull As Boolean
		Private m__AppointmentTypeIDIsNull As Boolean
		Private m__AppointmentReferralGUIDIsNull As Boolean
		Private m__LastNameIsNull As Boolean
		Private m__FirstNameIsNull As Boolean

		Private m_AppointmentNotes As String
		Private m_RecurrenceInfo As String
		Private m_ReminderInfo As String
		Private m_ItemDescription As String
		Private m_LastName As String
		Private m_FirstName As String
		Private m_ClientFirstLastName As String
		Private m_AppointmentGUID As System.Guid
		Private m_ClientGUID As System.Guid
		Private m_AppointmentItemGUID As System.Guid
		Private m_AppointmentReferralGUID As System.Guid
		''' <summary>
		''' Built once per adapter instance from the SQL Server handler, the configured connection
		''' string and the same thread slot name that Initialize reads; Cleanup calls Dispose on it
		''' after each fill or count.
		''' </summary>
		Private dsDefault As DataStore = New Deklarit.Data.DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Private resourceManager As ResourceManager
		Private resourceManagerTables As ResourceManager
		Private connDefault As ReadWriteConnection
		''' <summary>
		''' Select1 pair serves the COUNT(*) query and the Select2 pair serves the row query; each
		''' command is rebuilt on every call.
		''' </summary>
		Private cmAppointmentsSelect1 As ReadWriteCommand
		Private AppointmentsSelect1 As System.Data.IDataReader
		Private cmAppointmentsSelect2 As ReadWriteCommand
		Private AppointmentsSelect2 As System.Data.IDataReader

		' Get an array of parameters to use for the Fill method.
		Public Overridable Function GetFillParameters() As IDataParameter() Implements IdpAppointmentRemindersAllDataAdapter.GetFillParameters
			' Created on first use, so GetFillParameters and SetFillParameters always share one
			' array whose element 0 is the date.
			If fillDataParameters Is Nothing Then
				fillDataParameters = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@AppointmentDate", System.Data.SqlDbType.DateTime)}
			End If

			' Returns the array itself, so a Value set by the caller on element 0 is the date
			' later used by the dateless Fill and FillPage overloads.
			GetFillParameters = fillDataParameters
		End Function

		' Prepare to run the Fill method.
		Private Sub SetFillParameters(ByVal appointmentDate As DateTime)
			' Guarantees the array exists before element 0 is written.
			If Me.fillDataParameters Is Nothing Then
				Me.GetFillParameters()
			End If

			' Stores the date so a later dateless Fill or FillPage reuses it.
			Me.fillDataParameters(0).Value = appointmentDate
		End Sub

		' Retrieve data from the database.
		Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal appointmentDate As DateTime) As Integer Implements IdpAppointmentRemindersAllDataAdapter.Fill
			' Initialize clears the row buffers and, when no transaction is set, takes one from
			' the thread's named data slot before the connection below is opened.
			Initialize()
			Try
				' The connection is obtained with the current transaction, so the reads take part
				' in it.
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

				Me.dpAppointmentRemindersAllSet = dataSet

				SetFillParameters(appointmentDate)
				' The row query matches T1.[AppointmentDate] by equality against this value, not
				' against appointmentDate as passed.
				AV8Appoint = Deklarit.Utils.DateTimeUtil.ResetTime(appointmentDate)
				' Order strings are rebuilt here so Order changes made after construction apply;
				' the call below passes startRow 0 and maxRows -1, and because rowCount counts up
				' from 0 it never equals -1, so every row is loaded.
				orderString = GetOrderString(Order, True)
				reverseOrderString = GetOrderString(Order, False)

				' Retrieve all rows.
				executePrivate(0, -1)
			Finally
				' Runs even when the query throws; executePrivate also calls Cleanup itself on
				' success, so Dispose runs twice on the normal path.
				Cleanup()
			End Try

			' Returns 0 rather than the number of rows loaded.
			Fill = 0
		End Function

		''' <summary>
		''' Same steps as the dated Fill but passes the window through; for example startRow 20 and
		''' maxRows 10 discard 20 rows and load the next 10 in Order's sort.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal appointmentDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentRemindersAllDataAdapter.FillPage
			Initialize()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

				Me.dpAppointmentRemindersAllSet = dataSet

				SetFillParameters(appointmentDate)
				AV8Appoint = Deklarit.Utils.DateTimeUtil.ResetTime(appointmentDate)
				orderString = GetOrderString(Order, True)
				reverseOrderString = GetOrderString(Order, False)

				executePrivate(startRow, maxRows)
			Finally
				Cleanup()
			End Try

			' Returns 0 rather than the number of rows loaded.
			FillPage = 0
		End Function

		''' <summary>
		''' Does not call Initialize, so Transaction is read from the thread slot only if an earlier
		''' fill already did it; the date is still stored for later dateless fills.
		''' </summary>
		Public Overridable Function GetRecordCount(ByVal appointmentDate As DateTime) As Integer Implements IdpAppointmentRemindersAllDataAdapter.GetRecordCount
			Try
				SetFillParameters(appointmentDate)

				GetRecordCount = GetInternalRecordCount(appointmentDate)
			Finally
				Cleanup()
			End Try
		End Function

		''' <summary>
		''' Counts rows with the same joins and filter text as executePrivate, so the inner join on
		''' Client excludes appointments without a matching client from both the count and the rows.
		''' </summary>
		Private Function GetInternalRecordCount(ByVal appointmentDate As DateTime) As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

			' The Filter text is added as in the row query.
			Dim where As String = " WHERE " + filterString + "T1.[AppointmentDate] = @AppointmentDate"

			' filterString is concatenated directly before the date condition, so whatever
			' AddFilterString produced must join cleanly to it; an unset Filter leaves
			' filterString Nothing, which concatenates as an empty string.
			scmdbuf = "SELECT COUNT(*) FROM (([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID])" + where + "  "

			cmAppointmentsSelect1 = Me.connDefault.GetNewCommand(scmdbuf, False)
			' The parameter is added only when the command comes back without one, so a command
			' that already has parameters is reused as is.
			If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
				cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlClient.SqlParameter("@AppointmentDate", System.Data.SqlDbType.DateTime))
			End If
			' Binds appointmentDate exactly as passed, without the ResetTime step that Fill
			' applies before the row query.
			cmAppointmentsSelect1.SetParameterDateObject(0, appointmentDate)

			cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Ignore1
			AppointmentsSelect1 = cmAppointmentsSelect1.FetchData

			' The value is read without calling Read, so FetchData leaves the reader on its first
			' row; a DBNull result is counted as 0.
			If AppointmentsSelect1.IsDBNull(0) Then
				m_RecordCount = 0
			Else
				m_RecordCount = AppointmentsSelect1.GetInt32(0)
			End If
			AppointmentsSelect1.Close()
			GetInternalRecordCount = m_RecordCount
		End Function

		''' <summary>
		''' A typed set is filled directly through the dateless typed overload; any other DataSet
		''' gets a new typed set filled and merged into it, and that path returns 0.
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IdpAppointmentRemindersAllDataAdapter.Fill
			dpAppointmentRemindersAllSet = TryCast(dataSet, AppointmentsDataSet)
			If dpAppointmentRemindersAllSet IsNot Nothing Then
				Fill = Fill(dpAppointmentRemindersAllSet)
			Else
				dpAppointmentRemindersAllSet = New AppointmentsDataSet()
				Fill(dpAppointmentRemindersAllSet)
				dataSet.Merge(dpAppointmentRemindersAllSet)

				Fill = 0
			End If
		End Function

		''' <summary>
		''' Paged counterpart of the untyped Fill: a typed set is used directly, any other DataSet
		''' receives a merge of a new filled typed set.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentRemindersAllDataAdapter.FillPage
			dpAppointmentRemindersAllSet = TryCast(dataSet, AppointmentsDataSet)
			If dpAppointmentRemindersAllSet IsNot Nothing Then
				FillPage = FillPage(dpAppointmentRemindersAllSet, startRow, maxRows)
			Else
				dpAppointmentRemindersAllSet = New AppointmentsDataSet()
				FillPage(dpAppointmentRemindersAllSet, startRow, maxRows)
				dataSet.Merge(dpAppointmentRemindersAllSet)

				FillPage = 0
			End If
		End Function

		''' <summary>
		''' Reuses the date held in fillDataParameters, which exists only after a dated Fill,
		''' FillPage, GetRecordCount or GetFillParameters; otherwise ArgumentException is thrown.
		''' The date makes a round trip through ToString and DateTime.Parse, so its Value must have
		''' been set.
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet) As Integer Implements IdpAppointmentRemindersAllDataAdapter.Fill
			If Not (fillDataParameters Is Nothing) Then
				Fill(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()))
			Else
				Throw New ArgumentException
			End If
			Fill = 0
		End Function

		''' <summary>
		''' Paged form of the dateless typed Fill, with the same date reuse and the same
		''' ArgumentException when no date was ever stored.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentRemindersAllDataAdapter.FillPage
			If Not (fillDataParameters Is Nothing) Then
				FillPage(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), startRow, maxRows)
			Else
				Throw New ArgumentException
			End If
			FillPage = 0
		End Function


		''' <summary>
		''' Expects connDefault, dpAppointmentRemindersAllSet, AV8Appoint and orderString to be set
		''' first, as Fill and FillPage do. A negative maxRows loads every remaining row, and 0
		''' loads none.
		''' </summary>
		Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE " + filterString + "T1.[AppointmentDate] = @AppointmentDate"

			' The reads below use column ordinals from this list. Ordinals 24 and 25 are not read,
			' so ReferralGUID is read at 26 and the client names at 27 and 28; inserting or
			' reordering a column shifts all of these.
			scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T1.[AppointmentCreated], T1.[AppointmentCreatedBy], T1.[ReminderSent], T1.[ClientHasArrived], T1.[AppointmentNotes], T1.[AppointmentConfirmationLetter], T1.[AppointmentStartTime], T1.[AppointmentDate], T1.[AppointmentEndTime], T1.[PractitionerID], T1.[RecurrenceInfo], T1.[ReminderInfo], T1.[AppointmentConfirmationLetterDate], T1.[AppointmentConfirmationLetterSent], T1.[AllDay], T1.[StatusID], T1.[LabelID], T1.[TypeID], T1.[AppointmentCancelled], T1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[ItemDescription], T1.[AppointmentTypeID], T1.[AppointmentPhoneReminder], T1.[AppointmentPhoneReminderSent], T1.[AppointmentReferralGUID], T3.[LastName], T3.[FirstName] FROM (([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " " + orderString + "  "

			cmAppointmentsSelect2 = Me.connDefault.GetNewCommand(scmdbuf, False)
			If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
				cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlClient.SqlParameter("@AppointmentDate", System.Data.SqlDbType.DateTime))
			End If
			cmAppointmentsSelect2.SetParameterDateObject(0, AV8Appoint)

			cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.Ignore1
			AppointmentsSelect2 = cmAppointmentsSelect2.FetchData

			' After FetchData the reader already stands on the first row, so each Read here
			' discards one row: startRow 3 discards rows 1 to 3 and copying starts at row 4.
			While cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0
				startRow -= 1
				cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
			End While

			Dim rowCount As Integer = 0

			' The loop stops when the reader is exhausted or rowCount reaches maxRows; HasMoreRows
			' is refreshed by the Read at the end of each pass.
			While cmAppointmentsSelect2.HasMoreRows AndAlso rowCount <> maxRows
				' Each getter returns the column value and sets the IsNull flag passed by
				' reference, which the row assignments below test.
				m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
				m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__ClientGUIDIsNull)
				m_AppointmentCreated = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentCreatedIsNull)
				m_AppointmentCreatedBy = dsDefault.Db.GetInt32(AppointmentsSelect2, 3, m__AppointmentCreatedByIsNull)
				m_ReminderSent = dsDefault.Db.GetBoolean(AppointmentsSelect2, 4, m__ReminderSentIsNull)
				m_ClientHasArrived = dsDefault.Db.GetBoolean(AppointmentsSelect2, 5, m__ClientHasArrivedIsNull)
				m_AppointmentNotes = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__AppointmentNotesIsNull)
				m_AppointmentConfirmationLetter = dsDefault.Db.GetBoolean(AppointmentsSelect2, 7, m__AppointmentConfirmationLetterIsNull)
				m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 8, m__AppointmentStartTimeIsNull)
				m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 9, m__AppointmentDateIsNull)
				m_AppointmentEndTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 10, m__AppointmentEndTimeIsNull)
				m_PractitionerID = dsDefault.Db.GetInt32(AppointmentsSelect2, 11, m__PractitionerIDIsNull)
				m_RecurrenceInfo = dsDefault.Db.GetString(AppointmentsSelect2, 12, m__RecurrenceInfoIsNull)
				m_ReminderInfo = dsDefault.Db.GetString(AppointmentsSelect2, 13, m__ReminderInfoIsNull)
				m_AppointmentConfirmationLetterDate = dsDefault.Db.GetDateTimeNE(AppointmentsSelect2, 14, m__AppointmentConfirmationLetterDateIsNull)
				m_AppointmentConfirmationLetterSent = dsDefault.Db.GetBoolean(AppointmentsSelect2, 15, m__AppointmentConfirmationLetterSentIsNull)
				m_AllDay = dsDefault.Db.GetBoolean(AppointmentsSelect2, 16, m__AllDayIsNull)
				m_StatusID = dsDefault.Db.GetInt32(AppointmentsSelect2, 17, m__StatusIDIsNull)
				m_LabelID = dsDefault.Db.GetInt32(AppointmentsSelect2, 18, m__LabelIDIsNull)
				m_TypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 19, m__TypeIDIsNull)
				m_AppointmentCancelled = dsDefault.Db.GetBoolean(AppointmentsSelect2, 20, m__AppointmentCancelledIsNull)
				m_AppointmentItemGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 21, m__AppointmentItemGUIDIsNull)
				m_ItemDescription = dsDefault.Db.GetStringNE(AppointmentsSelect2, 22, m__ItemDescriptionIsNull)
				m_AppointmentTypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 23, m__AppointmentTypeIDIsNull)
				m_AppointmentReferralGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 26, m__AppointmentReferralGUIDIsNull)
				' Trailing spaces are trimmed from both names before they are joined.
				m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 27, m__LastNameIsNull).TrimEnd(" "c)
				m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 28, m__FirstNameIsNull).TrimEnd(" "c)

				' Both names must be non-null: "Ann" and "Lee" give "Ann Lee", while a null in
				' either one leaves the combined name empty rather than partly filled.
				If m__FirstNameIsNull = False AndAlso m__LastNameIsNull = False Then
					m_ClientFirstLastName = m_FirstName & " " & m_LastName
				Else
					m_ClientFirstLastName = ""
				End If

				' Creates a detached row with the Appointments schema; it joins the table only in
				' AddRowAppointments.
				rowAppointments = dpAppointmentRemindersAllSet.Appointments.NewAppointmentsRow

				' Each column receives DBNull when its flag is set; otherwise it receives the
				' value read for the current row. IIf evaluates both branches, which is harmless
				' here because both are plain fields.
				rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, System.Convert.DBNull, m_AppointmentGUID)
				rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
				' Computed column, set through the typed property; it is never DBNull and is empty
				' instead.
				rowAppointments.ClientFirstLastName = m_ClientFirstLastName
				rowAppointments("AppointmentCreated") = IIf(m__AppointmentCreatedIsNull, System.Convert.DBNull, m_AppointmentCreated)
				rowAppointments("AppointmentCreatedBy") = IIf(m__AppointmentCreatedByIsNull, System.Convert.DBNull, m_AppointmentCreatedBy)
				rowAppointments("ReminderSent") = IIf(m__ReminderSentIsNull, System.Convert.DBNull, m_ReminderSent)
				rowAppointments("ClientHasArrived") = IIf(m__ClientHasArrivedIsNull, System.Convert.DBNull, m_ClientHasArrived)
				rowAppointments("AppointmentNotes") = IIf(m__AppointmentNotesIsNull, System.Convert.DBNull, m_AppointmentNotes)
				rowAppointments("AppointmentConfirmationLetter") = IIf(m__AppointmentConfirmationLetterIsNull, System.Convert.DBNull, m_AppointmentConfirmationLetter)
				rowAppointments("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, System.Convert.DBNull, m_AppointmentStartTime)
				rowAppointments("AppointmentDate") = IIf(m__AppointmentDateIsNull, System.Convert.DBNull, m_AppointmentDate)
				rowAppointments("AppointmentEndTime") = IIf(m__AppointmentEndTimeIsNull, System.Convert.DBNull, m_AppointmentEndTime)
				rowAppointments("PractitionerID") = IIf(m__PractitionerIDIsNull, System.Convert.DBNull, m_PractitionerID)
				rowAppointments("RecurrenceInfo") = IIf(m__RecurrenceInfoIsNull, System.Convert.DBNull, m_RecurrenceInfo)
				rowAppointments("ReminderInfo") = IIf(m__ReminderInfoIsNull, System.Convert.DBNull, m_ReminderInfo)
				rowAppointments("AppointmentConfirmationLetterDate") = IIf(m__AppointmentConfirmationLetterDateIsNull, System.Convert.DBNull, m_AppointmentConfirmationLetterDate)
				rowAppointments("AppointmentConfirmationLetterSent") = IIf(m__AppointmentConfirmationLetterSentIsNull, System.Convert.DBNull, m_AppointmentConfirmationLetterSent)
				rowAppointments("AllDay") = IIf(m__AllDayIsNull, System.Convert.DBNull, m_AllDay)
				rowAppointments("StatusID") = IIf(m__StatusIDIsNull, System.Convert.DBNull, m_StatusID)
				rowAppointments("LabelID") = IIf(m__LabelIDIsNull, System.Convert.DBNull, m_LabelID)
				rowAppointments("TypeID") = IIf(m__TypeIDIsNull, System.Convert.DBNull, m_TypeID)
				rowAppointments("AppointmentCancelled") = IIf(m__AppointmentCancelledIsNull, System.Convert.DBNull, m_AppointmentCancelled)
				rowAppointments("AppointmentItemGUID") = IIf(m__AppointmentItemGUIDIsNull, System.Convert.DBNull, m_AppointmentItemGUID)
				rowAppointments("ItemDescription") = IIf(m__ItemDescriptionIsNull, System.Convert.DBNull, m_ItemDescription)
				rowAppointments("AppointmentTypeID") = IIf(m__AppointmentTypeIDIsNull, System.Convert.DBNull, m_AppointmentTypeID)
				rowAppointments("AppointmentReferralGUID") = IIf(m__AppointmentReferralGUIDIsNull, System.Convert.DBNull, m_AppointmentReferralGUID)

				' Adding and accepting the row before the next Read keeps each loaded row out of
				' the set's pending changes.
				AddRowAppointments()
				rowCount += 1
				cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
			End While

			' The reader is closed before Cleanup disposes the data store.
			AppointmentsSelect2.Close()

			Cleanup()
		End Sub

		''' <summary>
		''' Disposes the shared dsDefault; every fill and count path reaches it through Finally or
		''' at the end of executePrivate.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub


		''' <summary>
		''' Appends the current buffered row and then accepts it.
		''' </summary>
		Private Sub AddRowAppointments()
			dpAppointmentRemindersAllSet.Appointments.AddAppointmentsRow(rowAppointments)
			' Marks the row Unchanged, so callers see loaded data rather than pending inserts.
			rowAppointments.AcceptChanges()
		End Sub

		''' <summary>
		''' Setting Filter also rebuilds filterString, which both the row query and the count query
		''' splice in on their next run.
		''' </summary>
		Public Property Filter() As String Implements IdpAppointmentRemindersAllDataAdapter.Filter
			Get
				Filter = filterCondition
			End Get
			Set(ByVal Value As String)
				filterCondition = Value
				' The processed text is what enters the SQL; the getter returns the raw text as
				' assigned.
				filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property

		''' <summary>
		''' Replaces any existing sort list with an empty one.
		''' </summary>
		Private Sub Init_order_Appointments()
			Order = New System.Collections.ArrayList
		End Sub

		''' <summary>
		''' Returns the aliased column text for building Filter strings; for example
		''' Attribute.ItemDescription gives T2.[ItemDescription].
		''' </summary>
		Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
			GetAttributeName = attributeNames(attribute)
		End Function

		''' <summary>
		''' Runs at the start of each dated Fill and FillPage so values from a previous call cannot
		''' leak into the buffers; each column flag starts False with a type default value.
		''' </summary>
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
			AV8Appoint = DateTime.MinValue
			scmdbuf = ""
			m_WhereString = ""
			m_RecordCount = 0

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentGUIDIsNull = False
			' Initialize local variable to default value.
			m_AppointmentGUID = System.Guid.Empty

			' Corresponding initialisation of the NULL indicator.
			m__ClientGUIDIsNull = False
			' Initialize local variable to default value.
			m_ClientGUID = System.Guid.Empty

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentCreatedIsNull = False
			' Initialize local variable to default value.
			m_AppointmentCreated = DateTime.MinValue

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentCreatedByIsNull = False
			' Initialize local variable to default value.
			m_AppointmentCreatedBy = 0

			' Corresponding initialisation of the NULL indicator.
			m__ReminderSentIsNull = False
			' Initialize local variable to default value.
			m_ReminderSent = False

			' Corresponding initialisation of the NULL indicator.
			m__ClientHasArrivedIsNull = False
			' Initialize local variable to default value.
			m_ClientHasArrived = False

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentNotesIsNull = False
			' Initialize local variable to default value.
			m_AppointmentNotes = ""

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentConfirmationLetterIsNull = False
			' Initialize local variable to default value.
			m_AppointmentConfirmationLetter = False

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentStartTimeIsNull = False
			' Initialize local variable to default value.
			m_AppointmentStartTime = DateTime.MinValue

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentDateIsNull = False
			' Initialize local variable to default value.
			m_AppointmentDate = DateTime.MinValue

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentEndTimeIsNull = False
			' Initialize local variable to default value.
			m_AppointmentEndTime = DateTime.MinValue

			' Corresponding initialisation of the NULL indicator.
			m__PractitionerIDIsNull = False
			' Initialize local variable to default value.
			m_PractitionerID = 0

			' Corresponding initialisation of the NULL indicator.
			m__RecurrenceInfoIsNull = False
			' Initialize local variable to default value.
			m_RecurrenceInfo = ""

			' Corresponding initialisation of the NULL indicator.
			m__ReminderInfoIsNull = False
			' Initialize local variable to default value.
			m_ReminderInfo = ""

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentConfirmationLetterDateIsNull = False
			' Initialize local variable to default value.
			m_AppointmentConfirmationLetterDate = DateTime.MinValue

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentConfirmationLetterSentIsNull = False
			' Initialize local variable to default value.
			m_AppointmentConfirmationLetterSent = False

			' Corresponding initialisation of the NULL indicator.
			m__AllDayIsNull = False
			' Initialize local variable to default value.
			m_AllDay = False

			' Corresponding initialisation of the NULL indicator.
			m__StatusIDIsNull = False
			' Initialize local variable to default value.
			m_StatusID = 0

			' Corresponding initialisation of the NULL indicator.
			m__LabelIDIsNull = False
			' Initialize local variable to default value.
			m_LabelID = 0

			' Corresponding initialisation of the NULL indicator.
			m__TypeIDIsNull = False
			' Initialize local variable to default value.
			m_TypeID = 0

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentCancelledIsNull = False
			' Initialize local variable to default value.
			m_AppointmentCancelled = False

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentItemGUIDIsNull = False
			' Initialize local variable to default value.
			m_AppointmentItemGUID = System.Guid.Empty

			' Corresponding initialisation of the NULL indicator.
			m__ItemDescriptionIsNull = False
			' Initialize local variable to default value.
			m_ItemDescription = ""

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentTypeIDIsNull = False
			' Initialize local variable to default value.
			m_AppointmentTypeID = 0

			' Corresponding initialisation of the NULL indicator.
			m__AppointmentReferralGUIDIsNull = False
			' Initialize local variable to default value.
			m_AppointmentReferralGUID = System.Guid.Empty

			' Corresponding initialisation of the NULL indicator.
			m__LastNameIsNull = False
			' Initialize local variable to default value.
			m_LastName = ""

			' Corresponding initialisation of the NULL indicator.
			m__FirstNameIsNull = False
			' Initialize local variable to default value.
			m_FirstName = ""

			' The combined name buffer is reset with the other row buffers.
			m_ClientFirstLastName = ""
			' Only when no transaction was assigned is the one stored in the thread's named data
			' slot used; once taken it stays in daCurrentTransaction for later calls on this
			' adapter.
			If (Me.Transaction Is Nothing) Then
				' Retrieve the transaction object from the thread's data slot.
				Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
			End If

		End Sub
	End Class
End Namespace
