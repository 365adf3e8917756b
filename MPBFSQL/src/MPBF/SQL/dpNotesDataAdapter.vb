' Loads rows of the [Notes] table into the Notes table of a NotesDataSet. It selects notes that
' belong to a user or are public for one note date, plus popup notes sent to a given user. It also
' supports an extra SQL filter, a caller-defined sort order, paging and a matching row count.
' Every public fill follows the same path: Initialize resets the field state, a connection is
' taken from dsDefault, the arguments are stored in both fillDataParameters and the AV fields, and
' the order strings are rebuilt. executePrivate then builds and runs the SQL and copies each row
' into the dataset, and Cleanup disposes dsDefault. Filter and Order must be set before the fill
' they should affect.
Option Strict Off
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Imports System.Collections

Imports Microsoft.VisualBasic

Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Data.DataStore
Imports vellaLix.MPBF

Namespace MPBF.SQL
''' <summary>
''' Read-only adapter. It answers the IDataAdapter members with fixed values, and all real work goes
''' through the Fill, FillPage and GetRecordCount overloads.
''' </summary>
Public Class dpNotesDataAdapter
	Implements IDataAdapter, IdpNotesDataAdapter

	' Declare variables

	Private dpNotesSet As NotesDataSet

	''' <summary>
	''' Passed to GetReadWriteConnection on every query. If it is still Nothing when Initialize
	''' runs, it is taken from the thread's named data slot, and it then stays set for later calls.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction


	' Query string condition

	Private filterCondition As String

	' Query string for the filter written in SQL language
	Private filterString As String
	Private filterStringCond As String

	' Query string for the Order By condition
	Private orderString As String

	' Query string for the Order By condition used for retrieving records

	Private reverseOrderString As String

	' Array of order attributes used in the main query
	Private orderArray As ArrayList

	' Parameters for the SelectCommand. THey are always referenced by the enumeration, so there must be one parameter for each value in the enumeration
	Private fillDataParameters() As Common.DbParameter

	Private rowNotes As NotesDataSet.NotesRow
	''' <summary>
	''' Arguments of the current fill. executePrivate binds these to the query and passes them to
	''' the paging count, so they must be set before executePrivate is called.
	''' </summary>
	Private AV8UserID As Integer
	Private AV9SendToU As Integer
	''' <summary>
	''' m_RecordCount holds the last COUNT(*) result, and m_TopRowCount holds the rows left on the
	''' requested page.
	''' </summary>
	Private m_RecordCount As Integer
	Private m_TopRowCount As Integer
	Private m_UserID As Integer
	Private m_SendToUserID As Integer
	Private scmdbuf As String
	Private m_WhereString As String
	Private sWhereSep As String
	Private m_NoteCreated As Date
	Private m_UserAcknowledgedTime As Date
	Private AV10NoteDa As Date
	Private m_NoteDate As Date
	''' <summary>
	''' Each IsNull flag is set by reference by the matching dsDefault.Db getter. It decides whether
	''' the paired value or DBNull goes into the row.
	''' </summary>
	Private m__NoteGUIDIsNull As Boolean
	Private m__UserIDIsNull As Boolean
	Private m__NoteTextIsNull As Boolean
	Private m__NoteCreatedIsNull As Boolean
	Private m__IsPublicIsNull As Boolean
	Private m_IsPublic As Boolean
	Private m__NoteDateIsNull As Boolean
	Private m__SendToUserIDIsNull As Boolean
	Private m__SendAsPopupIsNull As Boolean
	Private m_SendAsPopup As Boolean
	Private m__UserAcknowledgedIsNull As Boolean
	Private m_UserAcknowledged As Boolean
	Private m__UserAcknowledgedTimeIsNull As Boolean
	Private m_NoteText As String
	Private m_NoteGUID As Guid
	''' <summary>
	''' This single instance serves every query of the adapter, and it is the instance Cleanup
	''' disposes at the end of each public fetch.
	''' </summary>
	Private dsDefault As New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	Private connDefault As ReadWriteConnection

	''' <summary>
	''' cmNotesSelect1 and NotesSelect1 run the count query; cmNotesSelect2 and NotesSelect2 run the
	''' row query.
	''' </summary>
	Private cmNotesSelect1 As Deklarit.Data.ReadWriteCommand
	Private NotesSelect1 As IDataReader
	Private cmNotesSelect2 As Deklarit.Data.ReadWriteCommand
	Private NotesSelect2 As IDataReader

	''' <summary>
	''' Associative array with the names for the attributes
	''' </summary>
	Private Shared attributeNames() As String = {"TM1.[NoteGUID]", "TM1.[UserID]", "TM1.[NoteText]", "TM1.[NoteCreated]", "TM1.[IsPublic]", "TM1.[NoteDate]", "TM1.[SendToUserID]", "TM1.[SendAsPopup]", "TM1.[UserAcknowledged]", "TM1.[UserAcknowledgedTime]"}


	' Constructor

	Public Sub New()
		' Order starts as an empty list, so both order strings are empty and queries have no ORDER
		' BY until entries are added.
		Init_order_Notes()
		' Fill and FillPage compute these strings again, so Order changes made after construction
		' still take effect.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub


	Public Property Transaction() As IDbTransaction Implements IdpNotesDataAdapter.Transaction

		Get
			Transaction = daCurrentTransaction
		End Get

		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set

	End Property


	''' <summary>
	''' The list is kept by reference, so entries a caller adds to it after setting it are used by
	''' the next fill.
	''' </summary>
	Public Property Order() As ArrayList Implements IdpNotesDataAdapter.Order

		Get
			Order = orderArray
		End Get

		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set

	End Property


	' This function is used for obtaining the order string clause
	' that will be applied to the query used to fill the DataSet.
	' ListOrder contains a list of OrderAttribute objects with the name
	' of the attribute and whether must be sorted in an ascending or
	' descending way. If AscendingOrder is true, then we want to retrieve
	' the records as indicated by the ascending order (if an attribute has
	' a descending order set, we must sort it in the reverse way locally).
	' If AscendingOrder is false, then we will reverse the sense of the
	' order
	Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

		' Example: Order holds NoteDate ascending and UserID descending. With AscendingOrder True
		' the result is " ORDER BY  TM1.[NoteDate],  TM1.[UserID] DESC". With False it is " ORDER
		' BY  TM1.[NoteDate] DESC,  TM1.[UserID]".
		Dim orderAttribute As OrderAttribute
		Dim orderString As String = ""
		Dim sUseComma As String = ""


		' An empty list leaves the prefix empty and returns "", so no ORDER BY is added. A Nothing
		' list throws here.
		If (ListOrder.Count > 0) Then
			sUseComma = " ORDER BY "
		End If

		For Each orderAttribute In ListOrder

			' An attribute is written plain when its flag matches AscendingOrder and with DESC
			' otherwise, so False reverses the sense of every entry.
			If (orderAttribute.OrderAttributeAscending = AscendingOrder) Then
				orderString = orderString & sUseComma & " " & orderAttribute.OrderAttributeString
			Else
				orderString = orderString & sUseComma & " " & orderAttribute.OrderAttributeString & " DESC"
			End If

			' Only the first entry gets the ORDER BY prefix; every later entry is joined with a
			' comma.
			sUseComma = ", "

		Next

		GetOrderString = orderString

	End Function


	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get

			' Always Passthrough; the setter discards the value.
			Return (MissingMappingAction.Passthrough)

		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
			' Do nothing
		End Set
	End Property


	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get

			' Always Ignore; the setter discards the value.
			Return (MissingSchemaAction.Ignore)

		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
			' Do nothing
		End Set
	End Property


	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get

			' A new empty collection is returned on each call, so mappings added to it have no
			' effect.
			Dim dataTableMappings As New DataTableMappingCollection

			Return (dataTableMappings)

		End Get
	End Property


	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

		' An upper bound of Count - 1 gives an array of exactly Count tables; an empty dataset
		' gives a zero-length array. Only the tables already in the dataset are returned, and
		' schemaType and the database are not used.
		Dim resultSchema As System.Data.DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(resultSchema, 0)

		Return (resultSchema)

	End Function


	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
		' Updating is not supported, so every call throws.
		Throw New InvalidOperationException
	End Function


	''' <summary>
	''' Creates the three parameters once and returns the same array on each call, so a caller can
	''' set their values. The index order is fixed: 0 UserID, 1 SendToUserID, 2 NoteDate.
	''' SetFillParameters and the parameterless fills rely on it.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IdpNotesDataAdapter.GetFillParameters

		If (fillDataParameters Is Nothing) Then

			Dim dbProviderFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

			Dim dpParameterUserID As DbParameter = dbProviderFactory.CreateParameter()
			dpParameterUserID.ParameterName = "UserID"
			dpParameterUserID.DbType = DbType.Int32

			Dim dpParameterSendToUserID As DbParameter = dbProviderFactory.CreateParameter()
			dpParameterSendToUserID.ParameterName = "SendToUserID"
			dpParameterSendToUserID.DbType = DbType.Int32

			Dim dpParameterNoteDate As DbParameter = dbProviderFactory.CreateParameter()
			dpParameterNoteDate.ParameterName = "NoteDate"
			dpParameterNoteDate.DbType = DbType.Date

			fillDataParameters = New DbParameter() {dpParameterUserID, dpParameterSendToUserID, dpParameterNoteDate}

		End If

		GetFillParameters = fillDataParameters

	End Function

	''' <summary>
	''' Stores the arguments so a later parameterless Fill or FillPage can repeat the same query.
	''' </summary>
	Private Sub SetFillParameters(ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As Date)

		' Update the filter parameters
		If (fillDataParameters Is Nothing) Then

			GetFillParameters()
		End If
		fillDataParameters(0).Value = userID
		fillDataParameters(1).Value = sendToUserID
		fillDataParameters(2).Value = noteDate

	End Sub


	Public Overridable Function Fill(ByVal dataSet As NotesDataSet, ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As Date) As Integer Implements IdpNotesDataAdapter.Fill

		' Initialize runs before the Try, and the connection is taken inside it, so Cleanup runs
		' even when the query fails.
		Initialize()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			dpNotesSet = dataSet

			SetFillParameters(userID, sendToUserID, noteDate)

			AV8UserID = userID
			AV9SendToU = sendToUserID
			' AV10NoteDa, not noteDate, is bound to @NoteDate by executePrivate, so the date
			' passes through ResetTime first.
			AV10NoteDa = DateTimeUtil.ResetTime(noteDate)

			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)

			' startRow 0 with maxRows -1 takes the unpaged branch of executePrivate, and the row
			' loop then stops only when rows run out. The method returns 0 rather than the number
			' of rows loaded.
			executePrivate(0, -1)
		Finally
			Cleanup()
		End Try

		Return (0)

	End Function


	Public Overridable Function FillPage(ByVal dataSet As NotesDataSet, ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As Date, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpNotesDataAdapter.FillPage

		Initialize()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			dpNotesSet = dataSet

			SetFillParameters(userID, sendToUserID, noteDate)

			AV8UserID = userID
			AV9SendToU = sendToUserID
			AV10NoteDa = DateTimeUtil.ResetTime(noteDate)


			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)

			' startRow and maxRows pass straight through; executePrivate chooses between a TOP
			' query and the NOT IN paging query.
			executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try

		Return (0)

	End Function


	''' <summary>
	''' Does not call Initialize. The count is taken with noteDate as given, not through ResetTime,
	''' but includes the current filterString.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As Date) As Integer Implements IdpNotesDataAdapter.GetRecordCount

		Dim recordCount As Integer

		Try

			' Besides binding nothing to the count itself, this stores the arguments for a later
			' parameterless fill.
			SetFillParameters(userID, sendToUserID, noteDate)

			recordCount = GetInternalRecordCount(userID, sendToUserID, noteDate)

		Finally
			Cleanup()
		End Try

		Return (recordCount)

	End Function

	Private Function GetInternalRecordCount(ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As Date) As Integer

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' The count uses the condition from executePrivate, filterString included, so it matches
		' the rows a fill loads.
		Dim p_WhereString As String = " WHERE " & filterString & "  ( ( ( TM1.[UserID] = @UserID or TM1.[IsPublic] = 1) and TM1.[NoteDate] = @NoteDate) or ( TM1.[SendToUserID] = @SendToUserID and TM1.[SendAsPopup] = 1) )"
		' Gives, for example, "SELECT COUNT(*) FROM [Notes] TM1 WHERE  ( ( ( TM1.[UserID] =
		' @UserID ...", with the filter text, if any, placed right after WHERE.
		scmdbuf = "SELECT COUNT(*) FROM [Notes] TM1" & p_WhereString & "  "
		cmNotesSelect1 = connDefault.GetCommand(scmdbuf, False)

		' Parameters are added only when the command has none and are then set by position. The
		' order here is UserID, NoteDate, SendToUserID, which differs from the fillDataParameters
		' order.
		If (cmNotesSelect1.IDbCommand.Parameters.Count = 0) Then
			cmNotesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
			cmNotesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteDate", DbType.Date))
			cmNotesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
		End If
		cmNotesSelect1.SetParameter(0, userID)
		cmNotesSelect1.SetParameterDateObject(1, noteDate)
		cmNotesSelect1.SetParameter(2, sendToUserID)
		cmNotesSelect1.ErrorMask = cmNotesSelect1.ErrorMask Or ErrorMask.NoRowsFound
		NotesSelect1 = cmNotesSelect1.FetchData()
		' A NULL count is treated as 0.
		If NotesSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = NotesSelect1.GetInt32(0)
		End If

		NotesSelect1.Close()

		GetInternalRecordCount = m_RecordCount

	End Function

	''' <summary>
	''' A typed NotesDataSet is filled directly. Any other DataSet is filled through a new typed set
	''' whose contents are merged into it. Both cases return 0, and both replace the dpNotesSet
	''' field.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpNotesDataAdapter.Fill

		dpNotesSet = TryCast(dataSet, NotesDataSet)

		If (Not (dpNotesSet Is Nothing)) Then

			Return (Fill(dpNotesSet))

		Else
			dpNotesSet = New NotesDataSet
			Fill(dpNotesSet)

			' The DataReader is not compatible with the Strong Typed DataSet,
			' so we use the underlying DataTable
			dataSet.Merge(dpNotesSet)

			Return (0)
		End If

	End Function


	Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpNotesDataAdapter.FillPage

		' Same routing as the untyped Fill, with the paging arguments passed through.
		dpNotesSet = TryCast(dataSet, NotesDataSet)

		If (Not (dpNotesSet Is Nothing)) Then

			Return (FillPage(dpNotesSet, startRow, maxRows))

		Else
			dpNotesSet = New NotesDataSet
			FillPage(dpNotesSet, startRow, maxRows)

			' The DataReader is not compatible with the Strong Typed DataSet,
			' so we use the underlying DataTable
			dataSet.Merge(dpNotesSet)

			Return (0)
		End If

	End Function


	''' <summary>
	''' Uses the values stored by an earlier parameterized call or set through GetFillParameters.
	''' Each value is turned into a string and parsed back. If the array was never created,
	''' ArgumentException is thrown.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As NotesDataSet) As Integer Implements IdpNotesDataAdapter.Fill

		If (Not (fillDataParameters Is Nothing)) Then

			Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), Integer.Parse(fillDataParameters(1).Value.ToString()), Date.Parse(fillDataParameters(2).Value.ToString()))

		Else

			Throw New System.ArgumentException

		End If

		Return (0)

	End Function


	' FillPage. The use of IdpNotesDataAdapter interface
	' must be used for obtaining the parameter values
	Public Overridable Function FillPage(ByVal dataSet As NotesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpNotesDataAdapter.FillPage

		If (Not (fillDataParameters Is Nothing)) Then

			FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), Integer.Parse(fillDataParameters(1).Value.ToString()), Date.Parse(fillDataParameters(2).Value.ToString()), startRow, maxRows)

		Else

			Throw New System.ArgumentException

		End If

		Return (0)

	End Function

	''' <summary>
	''' Handles three cases. maxRows below 0 loads every matching row. startRow 0 uses SELECT TOP
	''' maxRows. Any other startRow uses a count plus a NOT IN subquery.
	''' </summary>
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

		' The popup branch has no NoteDate test: popup notes sent to the user are returned
		' whatever day is asked for. filterString is placed directly in front of the base
		' condition, whose outer parentheses make the filter apply to both branches.
		m_WhereString = " WHERE " & filterString & " " & " ( ( ( TM1.[UserID] = @UserID or TM1.[IsPublic] = 1) and TM1.[NoteDate] = @NoteDate) or ( TM1.[SendToUserID] = @SendToUserID and TM1.[SendAsPopup] = 1) )"


		' With maxRows 0 and startRow 0 the query is TOP 0, and the loop below adds nothing
		' either.
		If (maxRows >= 0) Then

			If (startRow = 0) Then

				scmdbuf = "SELECT TOP " & maxRows.ToString() & " " & " TM1.[NoteGUID], TM1.[UserID], TM1.[NoteText], TM1.[NoteCreated], TM1.[IsPublic], TM1.[NoteDate], TM1.[SendToUserID], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[UserAcknowledgedTime] FROM [Notes] TM1" & m_WhereString & "" & orderString & ""
			Else

				' m_WhereString was just built beginning with " WHERE ", so this comparison fails
				' and the separator becomes " AND ".
				If (m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c)) Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If

				' The count uses the stored arguments with the reset date, and the same
				' filterString, so it sees the same rows as the query below.
				m_RecordCount = GetInternalRecordCount(AV8UserID, AV9SendToU, AV10NoteDa)

				' Example with maxRows 10: a count of 40 and startRow 20 gives 10; a count of 25
				' gives 25 - 20 = 5; a count of 15 gives 0. The value is only tested against zero,
				' and the query still asks for TOP maxRows.
				m_TopRowCount = CInt(IIf((m_RecordCount >= (startRow + maxRows)), maxRows, IIf((m_RecordCount >= startRow), (m_RecordCount - startRow), 0)))

				If (m_TopRowCount <> 0) Then

					' The innermost query takes the first startRow NoteGUIDs in order, the middle
					' query takes the next maxRows NoteGUIDs not among them, and the outer query
					' fetches full rows for those GUIDs. Set Order before paging: with an empty
					' list the TOP subqueries carry no ORDER BY, and SQL Server does not fix which
					' rows they pick.
					scmdbuf = "SELECT TM1.[NoteGUID], TM1.[UserID], TM1.[NoteText], TM1.[NoteCreated], TM1.[IsPublic], TM1.[NoteDate], TM1.[SendToUserID], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[UserAcknowledgedTime] FROM [Notes] TM1 WHERE TM1.[NoteGUID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[NoteGUID]  FROM [Notes] TM1" & m_WhereString & "" & sWhereSep & "TM1.[NoteGUID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[NoteGUID]  FROM [Notes] TM1" & m_WhereString & "" & orderString & ")" & orderString & ")" & orderString & ""

				Else

					' A page past the end returns without querying. Cleanup is skipped here, but
					' the caller's Finally block still runs it.
					Exit Sub

				End If
			End If
		Else

			scmdbuf = "SELECT TM1.[NoteGUID], TM1.[UserID], TM1.[NoteText], TM1.[NoteCreated], TM1.[IsPublic], TM1.[NoteDate], TM1.[SendToUserID], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[UserAcknowledgedTime] FROM [Notes] TM1" & m_WhereString & "" & orderString & " "

		End If

		' Uses the same parameter names and positional order as the count command.
		cmNotesSelect2 = connDefault.GetCommand(scmdbuf, False)

		If (cmNotesSelect2.IDbCommand.Parameters.Count = 0) Then
			cmNotesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
			cmNotesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteDate", DbType.Date))
			cmNotesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
		End If
		cmNotesSelect2.SetParameter(0, AV8UserID)
		cmNotesSelect2.SetParameterDateObject(1, AV10NoteDa)
		cmNotesSelect2.SetParameter(2, AV9SendToU)
		cmNotesSelect2.ErrorMask = cmNotesSelect2.ErrorMask Or ErrorMask.NoRowsFound
		NotesSelect2 = cmNotesSelect2.FetchData()
		Dim i As Integer = 0
		' Each pass reads the current row before calling Read. The loop stops when HasMoreRows is
		' false or when maxRows rows have been added; with maxRows -1 only the first test can end
		' it.
		While (cmNotesSelect2.HasMoreRows AndAlso i <> maxRows)


			' Columns are read by position, so these indexes must match the order of the SELECT
			' list built above.
			m_NoteGUID = dsDefault.Db.GetGuidNE(NotesSelect2, 0, m__NoteGUIDIsNull)
			m_UserID = dsDefault.Db.GetInt32(NotesSelect2, 1, m__UserIDIsNull)
			m_NoteText = dsDefault.Db.GetString(NotesSelect2, 2, m__NoteTextIsNull)
			m_NoteCreated = dsDefault.Db.GetDateTime(NotesSelect2, 3, m__NoteCreatedIsNull)
			m_IsPublic = dsDefault.Db.GetBoolean(NotesSelect2, 4, m__IsPublicIsNull)
			m_NoteDate = dsDefault.Db.GetDateTimeNE(NotesSelect2, 5, m__NoteDateIsNull)
			m_SendToUserID = dsDefault.Db.GetInt32(NotesSelect2, 6, m__SendToUserIDIsNull)
			m_SendAsPopup = dsDefault.Db.GetBoolean(NotesSelect2, 7, m__SendAsPopupIsNull)
			m_UserAcknowledged = dsDefault.Db.GetBoolean(NotesSelect2, 8, m__UserAcknowledgedIsNull)
			m_UserAcknowledgedTime = dsDefault.Db.GetDateTime(NotesSelect2, 9, m__UserAcknowledgedTimeIsNull)

			' The new row is detached until AddRowNotes inserts it.
			rowNotes = dpNotesSet.Notes.NewNotesRow

			' Populate the datatable with the information obtained from the database
			rowNotes("NoteGUID") = IIf(m__NoteGUIDIsNull, Convert.DBNull, m_NoteGUID)
			rowNotes("UserID") = IIf(m__UserIDIsNull, Convert.DBNull, m_UserID)
			rowNotes("NoteText") = IIf(m__NoteTextIsNull, Convert.DBNull, m_NoteText)
			rowNotes("NoteCreated") = IIf(m__NoteCreatedIsNull, Convert.DBNull, m_NoteCreated)
			rowNotes("IsPublic") = IIf(m__IsPublicIsNull, Convert.DBNull, m_IsPublic)
			rowNotes("NoteDate") = IIf(m__NoteDateIsNull, Convert.DBNull, m_NoteDate)
			rowNotes("SendToUserID") = IIf(m__SendToUserIDIsNull, Convert.DBNull, m_SendToUserID)
			rowNotes("SendAsPopup") = IIf(m__SendAsPopupIsNull, Convert.DBNull, m_SendAsPopup)
			rowNotes("UserAcknowledged") = IIf(m__UserAcknowledgedIsNull, Convert.DBNull, m_UserAcknowledged)
			rowNotes("UserAcknowledgedTime") = IIf(m__UserAcknowledgedTimeIsNull, Convert.DBNull, m_UserAcknowledgedTime)


			AddRowNotes()

			i = i + 1

			cmNotesSelect2.HasMoreRows = NotesSelect2.Read()

		End While

		NotesSelect2.Close()

		' Cleanup runs here and again in the calling Fill or FillPage's Finally block.
		Cleanup()

	End Sub

	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub


	' Class method for adding a record at the end of the DataTable
	Private Sub AddRowNotes()

		' Rows are appended in reader order, so the DataTable keeps the query's sort.
		dpNotesSet.Notes.AddNotesRow(rowNotes)
		' Marks the loaded row Unchanged, so the dataset does not report fetched rows as pending
		' additions.
		rowNotes.AcceptChanges()

	End Sub


	' Filter applied to the DataAdapter
	Public Property Filter() As String Implements IdpNotesDataAdapter.Filter
		Get
			Filter = filterCondition
		End Get
		Set(ByVal Value As String)
			' The converted text is placed right after WHERE in both the row query and the count
			' query, and it applies from the next fill. When no filter was ever set, filterString
			' is Nothing, which VB concatenates as an empty string.
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Notes()

		Order = New ArrayList

	End Sub

	''' <summary>
	''' The enum value indexes attributeNames directly, so a value outside 0 to 9 throws
	''' IndexOutOfRangeException.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

		Return (attributeNames(attribute))

	End Function

	''' <summary>
	''' Values are used as indexes into attributeNames, so their order must match that array entry
	''' for entry.
	''' </summary>
	Public Enum Attribute As Integer
		NoteGUID
		UserID
		NoteText
		NoteCreated
		IsPublic
		NoteDate
		SendToUserID
		SendAsPopup
		UserAcknowledged
		UserAcknowledgedTime
	End Enum

	''' <summary>
	''' One sort entry for Order. The column text is resolved in the constructor, so changing
	''' OrderAttributeName afterwards does not change OrderAttributeString.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As dpNotesDataAdapter.Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As dpNotesDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			OrderAttributeString = dpNotesDataAdapter.attributeNames(Me.OrderAttributeName)
		End Sub

		''' <summary>
		''' Without a direction, the entry sorts ascending.
		''' </summary>
		Public Sub New(ByVal orderAttributeName As dpNotesDataAdapter.Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			OrderAttributeString = dpNotesDataAdapter.attributeNames(Me.OrderAttributeName)
		End Sub
	End Class

	''' <summary>
	''' Resets the stored arguments, query text, counts and every row buffer with its IsNull flag,
	''' so nothing from an earlier fill leaks into this one.
	''' </summary>
	Private Sub Initialize()

		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		AV8UserID = 0

		AV9SendToU = 0

		AV10NoteDa = Date.MinValue

		scmdbuf = ""

		m_WhereString = ""

		m_RecordCount = 0

		sWhereSep = ""

		m_TopRowCount = 0

		m__NoteGUIDIsNull = False
		m_NoteGUID = Guid.Empty

		m__UserIDIsNull = False
		m_UserID = 0

		m__NoteTextIsNull = False
		m_NoteText = ""

		m__NoteCreatedIsNull = False
		m_NoteCreated = Date.MinValue

		m__IsPublicIsNull = False
		m_IsPublic = False

		m__NoteDateIsNull = False
		m_NoteDate = Date.MinValue

		m__SendToUserIDIsNull = False
		m_SendToUserID = 0

		m__SendAsPopupIsNull = False
		m_SendAsPopup = False

		m__UserAcknowledgedIsNull = False
		m_UserAcknowledged = False

		m__UserAcknowledgedTimeIsNull = False
		m_UserAcknowledgedTime = Date.MinValue

		' The thread slot is read only when no transaction was set, so an explicitly assigned
		' Transaction takes precedence.
		If (Transaction Is Nothing) Then
			Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If

	End Sub

End Class

End Namespace
