' Reads and writes rows of the Contacts table of a SQL Server Compact database into a typed
' ContactsDataSet, using Deklarit data-store, connection and command objects. Each data-reading
' and updating call first runs InitializeMembers to build a fresh DataStore and takes a connection
' bound to the current transaction. It then disposes that store in Cleanup when finished. Fills
' pick a key or filter column and open one ordered reader; LoadDataContacts then skips and copies
' rows through the shared rowContacts field into the table. Update walks the changed rows inside
' one transaction and saves each as an insert, update or delete. It raises ContactsUpdating before
' and ContactsUpdated after each statement, and rolls everything back if any step throws.
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Deklarit
Imports System.Runtime.Serialization
Imports System.Threading

Namespace MPBF.SQLCE
	''' <summary>
	''' Per-call state lives in fields such as rowContacts, the readers and the data store, and each
	''' public call reinitialises them, so two overlapping calls on one instance would share that
	''' state.
	''' </summary>
	Public Class ContactsDataAdapter
		Implements IDataAdapter, IContactsDataAdapter
#Region "Variable Declaration"
		''' <summary>
		''' The typed dataset the current call reads into or writes from; InitializeMembers replaces
		''' it with an empty set, and then the caller's set takes its place.
		''' </summary>
		Private ContactsSet As ContactsDataSet
		''' <summary>
		''' The transaction the connection is taken with; when it is Nothing at initialisation, it
		''' is taken from the named thread data slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction

		''' <summary>
		''' The single row the scan and save code work on: the row being filled from the reader, or
		''' the changed row being saved.
		''' </summary>
		Private rowContacts As ContactsDataSet.ContactsRow

		''' <summary>
		''' Created lazily by GetFillParameters; a non-Nothing Value on its only element makes
		''' Fill(ContactsDataSet) load just that ContactGUID.
		''' </summary>
		Private fillDataParameters As SqlCeParameter()

		''' <summary>
		''' The column list shared by every scan SELECT; its order fixes the reader ordinals 0 to 12
		''' used in ScanLoadContacts.
		''' </summary>
		Private ReadOnly m_SelectString26 As String = "TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID]"

		''' <summary>
		''' Set to 1 while the scan reader sits on a row and 0 once it runs out; FillByContactGUID
		''' reads it afterwards to report whether anything was found.
		''' </summary>
		Private RcdFound26 As Short
		Private IsModified As Short

		''' <summary>
		''' The last count fetched by a GetInternalRecordCount method.
		''' </summary>
		Private recordCount As Integer
		''' <summary>
		''' The SQL text built by the scan methods from the column list and m_WhereString.
		''' </summary>
		Private scmdbuf As String
		Private m_WhereString As String

		''' <summary>
		''' True while the row being saved was deleted in the dataset; Update then routes it to
		''' Delete instead of UpdateContacts.
		''' </summary>
		Private _Gxremove As Boolean

#End Region
		''' <summary>
		''' Does no setup; the data store and resource managers exist only after a public call has
		''' run InitializeMembers.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Created anew by each InitializeMembers call and disposed by Cleanup, so no store is
		''' carried from one call to the next.
		''' </summary>
		Private dsDefault As Deklarit.Data.DataStore
		Private resourceManager As ResourceManager
		Private resourceManagerTables As ResourceManager

		Private connDefault As Deklarit.Data.ReadWriteConnection
		Private cmContactsSelect1 As Deklarit.Data.ReadWriteCommand
		Private ContactsSelect1 As IDataReader
		Private cmContactsSelect2 As Deklarit.Data.ReadWriteCommand
		Private ContactsSelect2 As IDataReader
		Private cmContactsSelect3 As Deklarit.Data.ReadWriteCommand
		Private ContactsSelect3 As IDataReader
		Private cmContactsSelect4 As Deklarit.Data.ReadWriteCommand
		Private ContactsSelect4 As IDataReader
		''' <summary>
		''' This command and its reader serve every scan; ScanNextContacts, SkipNextContacts and
		''' ScanLoadContacts all act on them, so only one scan can be open at a time.
		''' </summary>
		Private cmContactsSelect6 As Deklarit.Data.ReadWriteCommand
		Private ContactsSelect6 As IDataReader
		''' <summary>
		''' The statement kind of the row in hand, derived from its RowState in ReadRowContacts and
		''' passed to ContactsUpdating handlers.
		''' </summary>
		Private Gx_mode As System.Data.StatementType
		Private sMode26 As System.Data.StatementType
		''' <summary>
		''' The values a row held before its edits, captured by ReadRowContacts; for added rows,
		''' which have no original version, these hold the current values instead.
		''' </summary>
		Private m__ContactDateOriginal As Object
		Private m__ContactTimeOriginal As Object
		Private m__MessageDetailOriginal As Object
		Private m__SMSMsgIDOriginal As Object
		Private m__SMSSessionIDOriginal As Object
		Private m__SMSResultOriginal As Object
		Private m__DocumentLocationOriginal As Object
		Private m__TimeElapsedOriginal As Object
		Private m__ReminderAppointmentDateOriginal As Object
		Private m__ClientGUIDOriginal As Object
		Private m__ContactTypeIDOriginal As Object
		Private m__LetterIDOriginal As Object

		''' <summary>
		''' Resets all per-call state and builds a new DataStore over the configured connection
		''' string with the transaction slot name; every public call that touches the database runs
		''' it first, and Cleanup disposes the store it makes.
		''' </summary>
		Private Sub InitializeMembers()
			ContactsSet = New ContactsDataSet()

			Initialize()

			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub

#Region "IDataAdapter interface"

		''' <summary>
		''' Setting this before a call makes the connection join that transaction; Initialize only
		''' fills it from the thread slot while it is Nothing, so an explicitly set value wins.
		''' </summary>
		Public Property Transaction As IDbTransaction Implements IContactsDataAdapter.Transaction
			Set(ByVal value As IDbTransaction)
				daCurrentTransaction = value
			End Set
			Get
				Return daCurrentTransaction
			End Get
		End Property

		''' <summary>
		''' The setter discards its value, so Passthrough is reported whatever a caller sets.
		''' </summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
			End Set
		End Property

		''' <summary>
		''' As with the mapping action, the setter is a no-op and Ignore is always returned.
		''' </summary>
		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
			End Set
		End Property

		''' <summary>
		''' A new, empty collection is made on every read, so mappings added to it are not kept and
		''' play no part in filling.
		''' </summary>
		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				Return New System.Data.Common.DataTableMappingCollection()
			End Get
		End Property

		''' <summary>
		''' Reports the tables already present in the dataset; schemaType is ignored and no schema
		''' is read from the database. An empty dataset gives a zero-length array, since the upper
		''' bound is Count - 1 = -1.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
			Dim alTables(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(alTables, 0)
			Return alTables
		End Function
		''' <summary>
		''' Both record overloads read the ContactGUID column and defer to the key fill; a DBNull or
		''' non-Guid value fails in the CType conversion.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As ContactsDataSet, ByVal dataRecord As IDataRecord) As Integer
			Return Fill(dataSet, CType(dataRecord("ContactGUID"), System.Guid))
		End Function
		Public Overridable Overloads Function Fill(ByVal dataSet As ContactsDataSet, ByVal dataRecord As DataRow) As Integer
			Return Fill(dataSet, CType(dataRecord("ContactGUID"), System.Guid))
		End Function

		''' <summary>
		''' Loads one contact by key and returns 0 on success; when no row matches, it throws
		''' ContactsNotFoundException instead.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As ContactsDataSet, ByVal contactGUID As System.Guid) As Integer Implements IContactsDataAdapter.Fill
			If Not FillByContactGUID(dataSet, contactGUID) Then
				' resourceManager is available here only because FillByContactGUID ran
				' InitializeMembers; the message is the 'inex' template filled with the localized
				' Contacts table name.
				Dim msg As String = String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Contacts"))
				Throw New ContactsNotFoundException(msg)
			End If
			Return 0
		End Function

		''' <summary>
		''' With a ContactGUID value set through GetFillParameters, only that contact is loaded and
		''' a miss throws; otherwise every row of the table is loaded in ContactGUID order.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As ContactsDataSet) As Integer Implements IContactsDataAdapter.Fill
			If Not (Me.fillDataParameters Is Nothing) AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
				' The parameter value is turned into text and parsed back, so it may be a Guid or
				' a string in a Guid format; other text fails in the Guid constructor.
				Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
			Else
				Try
					InitializeMembers()
					Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
					Me.ContactsSet = dataSet

					' Here 0 and -1 mean skip nothing and take all rows, since the row count in
					' LoadDataContacts never reaches -1.
					LoadChildContacts(0, -1)
					' Loaded rows arrive in Added state; accepting them leaves them Unchanged, so
					' a later Update does not try to insert them again.
					dataSet.AcceptChanges()
				Finally
					Cleanup()
				End Try
			End If
			Return 0
		End Function

		''' <summary>
		''' rowContacts is a detached new row holding only the key, used as the parameter source by
		''' ScanByContactGUID. When a match exists it is overwritten from the reader and added to
		''' the table; otherwise it stays detached.
		''' </summary>
		Public Overridable Function FillByContactGUID(ByVal dataSet As ContactsDataSet, ByVal contactGUID As System.Guid) As Boolean Implements IContactsDataAdapter.FillByContactGUID
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ContactsSet = dataSet

				rowContacts = Me.ContactsSet.Contacts.NewContactsRow()
				rowContacts.ContactGUID = contactGUID

				LoadByContactGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			' Cleanup only disposes the data store, so RcdFound26 still tells whether
			' LoadDataContacts added a row.
			If (Me.RcdFound26 = 0) Then
				Return False
			End If
			Return True
		End Function


		''' <summary>
		''' Loads every contact of one client and returns 0, not the number of rows loaded.
		''' </summary>
		Public Overridable Function FillByClientGUID(ByVal dataSet As ContactsDataSet, ByVal clientGUID As System.Guid) As Integer Implements IContactsDataAdapter.FillByClientGUID
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ContactsSet = dataSet

				rowContacts = Me.ContactsSet.Contacts.NewContactsRow()
				rowContacts.ClientGUID = clientGUID

				LoadByClientGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paging is done in LoadDataContacts, not in SQL: with startRow 20 and maxRows 10, the
		''' reader walks past the first 20 matches in ContactGUID order and loads the next 10.
		''' </summary>
		Public Overridable Function FillPageByClientGUID(ByVal dataSet As ContactsDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactsDataAdapter.FillPageByClientGUID
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ContactsSet = dataSet

				rowContacts = Me.ContactsSet.Contacts.NewContactsRow()
				rowContacts.ClientGUID = clientGUID

				LoadByClientGUID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Counts with a fresh data store inside its own Try, so Cleanup runs even when the query
		''' fails.
		''' </summary>
		Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IContactsDataAdapter.GetRecordCountByClientGUID
			Try
				InitializeMembers()
				Return GetInternalRecordCountByClientGUID(clientGUID)
			Finally
				Cleanup()
			End Try
		End Function
		''' <summary>
		''' The '?' placeholder is positional, so the parameter added here is bound by index 0, not
		''' by its name.
		''' </summary>
		Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			cmContactsSelect1 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [Contacts] WHERE [ClientGUID] = ? ", False)
			' The parameter is added only to a command that has none, so a command that already
			' carries one is not given a second.
			If cmContactsSelect1.IDbCommand.Parameters.Count = 0 Then
				cmContactsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			End If
			cmContactsSelect1.SetParameterGuid(0, clientGUID)
			ContactsSelect1 = cmContactsSelect1.FetchData()
			' A null count result is read as 0.
			If ContactsSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ContactsSelect1.GetInt32(0)
			End If
			' Only the reader is closed here; the data store is disposed by the caller's Cleanup.
			ContactsSelect1.Close()
			Return recordCount
		End Function

		''' <summary>
		''' Loads every contact of one contact type and returns 0; FillPageByContactTypeID does the
		''' same with paging.
		''' </summary>
		Public Overridable Function FillByContactTypeID(ByVal dataSet As ContactsDataSet, ByVal contactTypeID As Integer) As Integer Implements IContactsDataAdapter.FillByContactTypeID
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ContactsSet = dataSet

				rowContacts = Me.ContactsSet.Contacts.NewContactsRow()
				rowContacts.ContactTypeID = contactTypeID

				LoadByContactTypeID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		Public Overridable Function FillPageByContactTypeID(ByVal dataSet As ContactsDataSet, ByVal contactTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactsDataAdapter.FillPageByContactTypeID
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ContactsSet = dataSet

				rowContacts = Me.ContactsSet.Contacts.NewContactsRow()
				rowContacts.ContactTypeID = contactTypeID

				LoadByContactTypeID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		Public Overridable Function GetRecordCountByContactTypeID(ByVal contactTypeID As Integer) As Integer Implements IContactsDataAdapter.GetRecordCountByContactTypeID
			Try
				InitializeMembers()
				Return GetInternalRecordCountByContactTypeID(contactTypeID)
			Finally
				Cleanup()
			End Try
		End Function
		''' <summary>
		''' Same pattern as the client count, but with an Int parameter bound through SetParameter
		''' rather than SetParameterGuid.
		''' </summary>
		Private Function GetInternalRecordCountByContactTypeID(ByVal contactTypeID As Integer) As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			cmContactsSelect2 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [Contacts] WHERE [ContactTypeID] = ? ", False)
			If cmContactsSelect2.IDbCommand.Parameters.Count = 0 Then
				cmContactsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
			End If
			cmContactsSelect2.SetParameter(0, contactTypeID)
			ContactsSelect2 = cmContactsSelect2.FetchData()
			If ContactsSelect2.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ContactsSelect2.GetInt32(0)
			End If
			ContactsSelect2.Close()
			Return recordCount
		End Function

		''' <summary>
		''' Loads every contact that refers to one letter and returns 0; contacts whose LetterID is
		''' null never match.
		''' </summary>
		Public Overridable Function FillByLetterID(ByVal dataSet As ContactsDataSet, ByVal letterID As Integer) As Integer Implements IContactsDataAdapter.FillByLetterID
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ContactsSet = dataSet

				rowContacts = Me.ContactsSet.Contacts.NewContactsRow()
				rowContacts.LetterID = letterID

				LoadByLetterID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		Public Overridable Function FillPageByLetterID(ByVal dataSet As ContactsDataSet, ByVal letterID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactsDataAdapter.FillPageByLetterID
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ContactsSet = dataSet

				rowContacts = Me.ContactsSet.Contacts.NewContactsRow()
				rowContacts.LetterID = letterID

				LoadByLetterID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		Public Overridable Function GetRecordCountByLetterID(ByVal letterID As Integer) As Integer Implements IContactsDataAdapter.GetRecordCountByLetterID
			Try
				InitializeMembers()
				Return GetInternalRecordCountByLetterID(letterID)
			Finally
				Cleanup()
			End Try
		End Function
		''' <summary>
		''' Counts the contacts with the given LetterID, following the same pattern as the other
		''' filtered counts.
		''' </summary>
		Private Function GetInternalRecordCountByLetterID(ByVal letterID As Integer) As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			cmContactsSelect3 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [Contacts] WHERE [LetterID] = ? ", False)
			If cmContactsSelect3.IDbCommand.Parameters.Count = 0 Then
				cmContactsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
			End If
			cmContactsSelect3.SetParameter(0, letterID)
			ContactsSelect3 = cmContactsSelect3.FetchData()
			If ContactsSelect3.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ContactsSelect3.GetInt32(0)
			End If
			ContactsSelect3.Close()
			Return recordCount
		End Function

		''' <summary>
		''' A typed set is filled in place. Any other DataSet gets a new ContactsDataSet, filled
		''' from the whole table, merged into it, so its tables gain the Contacts schema and rows. A
		''' Nothing argument takes the second branch and fails at Merge after the load.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IContactsDataAdapter.Fill
			ContactsSet = TryCast(dataSet, ContactsDataSet)
			If (Not (ContactsSet) Is Nothing) Then
				Return Fill(ContactsSet)
			Else
				ContactsSet = New ContactsDataSet()
				Fill(ContactsSet)
				dataSet.Merge(ContactsSet)

				Return 0
			End If
		End Function

		''' <summary>
		''' Pages over the whole table; see LoadDataContacts for how startRow and maxRows are
		''' applied.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As ContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactsDataAdapter.FillPage
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ContactsSet = dataSet
				LoadChildContacts(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		Public Overridable Function GetRecordCount() As Integer Implements IContactsDataAdapter.GetRecordCount
			Try
				InitializeMembers()
				Return GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
		End Function
		Private Function GetInternalRecordCount() As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			' This count is unfiltered, so no parameter is bound.
			cmContactsSelect4 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [Contacts] ", False)
			ContactsSelect4 = cmContactsSelect4.FetchData()

			If ContactsSelect4.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ContactsSelect4.GetInt32(0)
			End If

			ContactsSelect4.Close()
			Return recordCount
		End Function

		''' <summary>
		''' Once created, the same array is returned on every call, so a Value set on its
		''' ContactGUID parameter is what Fill(ContactsDataSet) later reads.
		''' </summary>
		Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			If (Me.fillDataParameters Is Nothing) Then
				Dim parameterContactGUID As System.Data.SqlServerCe.SqlCeParameter = New System.Data.SqlServerCe.SqlCeParameter("ContactGUID", System.Data.SqlDbType.UniqueIdentifier)

				Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {parameterContactGUID}
			End If
			Return Me.fillDataParameters
		End Function

		''' <summary>
		''' Saves every changed Contacts row in one database transaction. The statements are
		''' committed together; on the first exception all are rolled back and the exception is
		''' rethrown, leaving the dataset's changes unaccepted.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IContactsDataAdapter.Update
			InitializeMembers()
			' A dataset of another type gives Nothing here and, like Nothing, reaches the
			' ArgumentException below.
			Me.ContactsSet = TryCast(dataSet, ContactsDataSet)
			' The connection is taken before the argument is checked, so a wrong argument still
			' goes through Cleanup before the ArgumentException is thrown.
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			If (Not (ContactsSet) Is Nothing) Then
				Try
					Me.connDefault.BeginTransaction()

					Dim enumerator As IEnumerator = Me.ContactsSet.Contacts.GetEnumerator()
					Do While enumerator.MoveNext()
						Dim row As ContactsDataSet.ContactsRow = CType(enumerator.Current, ContactsDataSet.ContactsRow)

						Me.rowContacts = row

						' Unchanged rows are skipped; only rows the helper reports as changed are
						' read and saved.
						If (Deklarit.Data.Helpers.IsRowChanged(Me.rowContacts)) Then
							ReadRowContacts()

							' Added rows are inserted, rows that ReadRowContacts marked as deleted
							' are removed, and any other changed row is updated.
							If (Me.rowContacts.RowState = System.Data.DataRowState.Added) Then
								InsertContacts()

							ElseIf (_Gxremove) Then
								Delete()
							Else
								UpdateContacts()
							End If
						End If
					Loop

					' Commit comes before AcceptChanges, so if the commit throws, the dataset
					' still holds its pending changes for another attempt.
					Me.connDefault.Commit()
					dataSet.AcceptChanges()
				Catch exception As Exception
					' Rollback undoes the statements already run for earlier rows in this call.
					Me.connDefault.Rollback()
					Throw exception
				Finally
					Cleanup()
				End Try
			Else
				Cleanup()
				Throw New ArgumentException(resourceManager.GetString("nulldset"))
			End If

			Return 0
		End Function
#End Region

#Region "Backward compatibility methods and properties"

		''' <summary>
		''' Adds the filled rowContacts to the table; after this the row belongs to the table, so
		''' LoadDataContacts must make a new row before reading the next record.
		''' </summary>
		Private Sub LoadRowContacts()
			AddRowContacts()
		End Sub

		''' <summary>
		''' Prepares rowContacts for saving: it sets Gx_mode from the row's state, normalises the
		''' date and time columns, and captures the pre-edit values. For a deleted row, it also
		''' swaps in a copy that carries the original values.
		''' </summary>
		Private Sub ReadRowContacts()
			Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.rowContacts.RowState)
			' In ADO.NET a deleted row's current values cannot be read or written, so normalising
			' is skipped for it.
			If (Not (Me.rowContacts.RowState = System.Data.DataRowState.Deleted)) Then

				Me.rowContacts("ContactDate") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.rowContacts("ContactDate"))

				Me.rowContacts("ContactTime") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(Me.rowContacts("ContactTime"))

				Me.rowContacts("ReminderAppointmentDate") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.rowContacts("ReminderAppointmentDate"))

			End If
			' An added row has no Original version, so asking for one would throw; its current
			' values are captured instead.
			If (Not (Me.rowContacts.RowState = System.Data.DataRowState.Added)) Then
				m__ContactDateOriginal = Me.rowContacts.Item("ContactDate", System.Data.DataRowVersion.Original)
				m__ContactTimeOriginal = Me.rowContacts.Item("ContactTime", System.Data.DataRowVersion.Original)
				m__MessageDetailOriginal = Me.rowContacts.Item("MessageDetail", System.Data.DataRowVersion.Original)
				m__SMSMsgIDOriginal = Me.rowContacts.Item("SMSMsgID", System.Data.DataRowVersion.Original)
				m__SMSSessionIDOriginal = Me.rowContacts.Item("SMSSessionID", System.Data.DataRowVersion.Original)
				m__SMSResultOriginal = Me.rowContacts.Item("SMSResult", System.Data.DataRowVersion.Original)
				m__DocumentLocationOriginal = Me.rowContacts.Item("DocumentLocation", System.Data.DataRowVersion.Original)
				m__TimeElapsedOriginal = Me.rowContacts.Item("TimeElapsed", System.Data.DataRowVersion.Original)
				m__ReminderAppointmentDateOriginal = Me.rowContacts.Item("ReminderAppointmentDate", System.Data.DataRowVersion.Original)
				m__ClientGUIDOriginal = Me.rowContacts.Item("ClientGUID", System.Data.DataRowVersion.Original)
				m__ContactTypeIDOriginal = Me.rowContacts.Item("ContactTypeID", System.Data.DataRowVersion.Original)
				m__LetterIDOriginal = Me.rowContacts.Item("LetterID", System.Data.DataRowVersion.Original)
			Else
				m__ContactDateOriginal = Me.rowContacts.Item("ContactDate")
				m__ContactTimeOriginal = Me.rowContacts.Item("ContactTime")
				m__MessageDetailOriginal = Me.rowContacts.Item("MessageDetail")
				m__SMSMsgIDOriginal = Me.rowContacts.Item("SMSMsgID")
				m__SMSSessionIDOriginal = Me.rowContacts.Item("SMSSessionID")
				m__SMSResultOriginal = Me.rowContacts.Item("SMSResult")
				m__DocumentLocationOriginal = Me.rowContacts.Item("DocumentLocation")
				m__TimeElapsedOriginal = Me.rowContacts.Item("TimeElapsed")
				m__ReminderAppointmentDateOriginal = Me.rowContacts.Item("ReminderAppointmentDate")
				m__ClientGUIDOriginal = Me.rowContacts.Item("ClientGUID")
				m__ContactTypeIDOriginal = Me.rowContacts.Item("ContactTypeID")
				m__LetterIDOriginal = Me.rowContacts.Item("LetterID")
			End If
			' This flag is read by Update right after this method returns, to pick Delete over
			' UpdateContacts.
			Me._Gxremove = (Me.rowContacts.RowState = System.Data.DataRowState.Deleted)
			If (Me._Gxremove) Then
				' The copy gives Delete and the event handlers a row whose columns, ContactGUID
				' included, can still be read.
				Me.rowContacts = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.rowContacts), ContactsDataSet.ContactsRow)
			End If
		End Sub

#End Region

#Region "Validations and Extended DB calls"

		''' <summary>
		''' Runs checks that need no database: a non-null SMSResult must be a value of
		''' SMSResultCode, and neither ContactGUID nor ClientGUID may be Guid.Empty. Inserts and
		''' updates run it before their statement; Delete does not.
		''' </summary>
		Private Sub CheckExtendedTableContacts()

			' Enum.IsDefined accepts only an integer that equals the value of some SMSResultCode
			' member; any other number throws SMSResultInvalidValue.
			If (Not (Me.rowContacts.IsSMSResultNull)) AndAlso Not System.Enum.IsDefined(GetType(SMSResultCode), CInt(Me.rowContacts.Item("SMSResult"))) Then
				Throw New SMSResultInvalidValue("Invalid SMS Result Value")
			End If

			' Guid.Empty counts as missing here; the message is the 'notnullempty' template filled
			' with the field label.
			If (Guid.Empty.Equals(Me.rowContacts.ContactGUID)) Then
				Dim msg As String = String.Format(resourceManager.GetString("notnullempty"), "Contact GUID")
				Throw New EmptyNotAllowedException(msg)
			End If
			If (Guid.Empty.Equals(Me.rowContacts.ClientGUID)) Then
				Dim msg As String = String.Format(resourceManager.GetString("notnullempty"), "Client GUID")
				Throw New EmptyNotAllowedException(msg)
			End If


		End Sub

		''' <summary>
		''' Called after the database flagged a foreign-key error, to name the reference that
		''' failed. It looks up the Client row, then the ContactTypes row, then the Letters row when
		''' LetterID is not null, and throws the exception of the first one missing.
		''' </summary>
		Private Sub CheckIntegrityErrorsContacts()
			Dim reader As IDataReader



			Dim foreignConnDefaultCLIENTKEY As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
			If foreignConnDefaultCLIENTKEY.IDbCommand.Parameters.Count = 0 Then
				foreignConnDefaultCLIENTKEY.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			End If
			foreignConnDefaultCLIENTKEY.SetParameterGuid(0, Me.rowContacts.Item("ClientGUID"))
			reader = foreignConnDefaultCLIENTKEY.FetchData()
			' HasMoreRows after FetchData tells whether the lookup returned a row; the reader is
			' closed on the throwing path as well as after a match.
			If (Not (foreignConnDefaultCLIENTKEY.HasMoreRows)) Then
				reader.Close()
				Dim msg As String = String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client"))
				Throw New ClientForeignKeyNotFoundException(msg)
			End If

			reader.Close()


			Dim foreignConnDefaultCONTACTTYPES As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [ContactTypeID] FROM [ContactTypes] WHERE [ContactTypeID] = ? ", False)
			If foreignConnDefaultCONTACTTYPES.IDbCommand.Parameters.Count = 0 Then
				foreignConnDefaultCONTACTTYPES.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
			End If
			foreignConnDefaultCONTACTTYPES.SetParameter(0, Me.rowContacts.Item("ContactTypeID"))
			reader = foreignConnDefaultCONTACTTYPES.FetchData()
			If (Not (foreignConnDefaultCONTACTTYPES.HasMoreRows)) Then
				reader.Close()
				Dim msg As String = String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Contact Types"))
				Throw New ContactTypesForeignKeyNotFoundException(msg)
			End If

			reader.Close()

			' A null LetterID is not looked up at all, so it never causes a Letters exception.
			If Not Me.rowContacts.IsLetterIDNull Then

				Dim foreignConnDefaultLETTERSKEY As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [LetterID] FROM [Letters] WHERE [LetterID] = ? ", False)
				If foreignConnDefaultLETTERSKEY.IDbCommand.Parameters.Count = 0 Then
					foreignConnDefaultLETTERSKEY.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
				End If
				foreignConnDefaultLETTERSKEY.SetParameter(0, Me.rowContacts.Item("LetterID"))
				reader = foreignConnDefaultLETTERSKEY.FetchData()
				' A LetterID of 0 passes even when the Letters table has no such row.
				If (Not (foreignConnDefaultLETTERSKEY.HasMoreRows) AndAlso (0 <> Me.rowContacts.LetterID)) Then
					reader.Close()
					Dim msg As String = String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Letters"))
					Throw New LettersForeignKeyNotFoundException(msg)
				End If

				reader.Close()
			End If


			' Reached only when every lookup found its row; the database's foreign-key error is
			' then reported with the generic 'refinterror' message.
			Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
		End Sub

		Private Sub GetByPrimaryKey()
			Dim reader As IDataReader

			Dim verifyConnDefaultPK As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetNewCommand("SELECT [ContactGUID], [ContactDate], [ContactTime], [MessageDetail], [SMSMsgID], [SMSSessionID], [SMSResult], [DocumentLocation], [TimeElapsed], [ReminderAppointmentDate], [ClientGUID], [ContactTypeID], [LetterID] FROM [Contacts] WHERE [ContactGUID] = ? ", False)
			If verifyConnDefaultPK.IDbCommand.Parameters.Count = 0 Then
				verifyConnDefaultPK.IDbCommand.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))
			End If
			verifyConnDefaultPK.SetParameterGuid(0, Me.rowContacts.Item("ContactGUID"))
			reader = verifyConnDefaultPK.FetchData()
			If (verifyConnDefaultPK.HasMoreRows) Then
				Me.RcdFound26 = 1
				Me.rowContacts("ContactGUID") = Me.dsDefault.Db.GetGuidNE(reader, 0)
				Me.rowContacts("ContactDate") = Me.dsDefault.Db.GetDateTime(reader, 1)
				Me.rowContacts("ContactTime") = Me.dsDefault.Db.GetDateTime(reader, 2)
				Me.rowContacts("MessageDetail") = Me.dsDefault.Db.GetString(reader, 3)
				Me.rowContacts("SMSMsgID") = Me.dsDefault.Db.GetString(reader, 4)
				Me.rowContacts("SMSSessionID") = Me.dsDefault.Db.GetString(reader, 5)
				Me.rowContacts("SMSResult") = Me.dsDefault.Db.GetInt32(reader, 6)
				Me.rowContacts("DocumentLocation") = Me.dsDefault.Db.GetString(reader, 7)
				Me.rowContacts("TimeElapsed") = Me.dsDefault.Db.GetString(reader, 8)
				Me.rowContacts("ReminderAppointmentDate") = Me.dsDefault.Db.GetDateTime(reader, 9)
				Me.rowContacts("ClientGUID") = Me.dsDefault.Db.GetGuidNE(reader, 10)
				Me.rowContacts("ContactTypeID") = Me.dsDefault.Db.GetInt32(reader, 11)
				Me.rowContacts("LetterID") = Me.dsDefault.Db.GetInt32(reader, 12)
				sMode26 = Gx_mode
				Gx_mode = System.Data.StatementType.Select
				Gx_mode = sMode26
			Else
				Me.RcdFound26 = 0
			End If
			reader.Close()
		End Sub

#End Region

#Region "Insert, Update, Delete Methods"

		''' <summary>
		''' Runs validation, then the ContactsUpdating event, and only then binds the row's values,
		''' so a handler's edits to the row reach the INSERT.
		''' </summary>
		Private Sub InsertContacts()
			CheckExtendedTableContacts()
			AfterConfirmContacts()

			' The placeholders are positional: parameters 0 to 12 must follow the column order of
			' this INSERT.
			Dim statementConnDefault As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [Contacts] ([ContactGUID], [ContactDate], [ContactTime], [MessageDetail], [SMSMsgID], [SMSSessionID], [SMSResult], [DocumentLocation], [TimeElapsed], [ReminderAppointmentDate], [ClientGUID], [ContactTypeID], [LetterID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
			If statementConnDefault.IDbCommand.Parameters.Count = 0 Then
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactDate", SqlDbType.DateTime))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTime", SqlDbType.DateTime))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("MessageDetail", SqlDbType.NText))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("SMSMsgID", SqlDbType.NVarChar, 50))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("SMSSessionID", SqlDbType.NVarChar, 50))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("SMSResult", SqlDbType.Int))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("DocumentLocation", SqlDbType.NVarChar, 200))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("TimeElapsed", SqlDbType.NVarChar, 20))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderAppointmentDate", SqlDbType.DateTime))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
			End If
			' Insert and update also mask the foreign-key flag. Insert is the only one that checks
			' DupKey afterwards.
			statementConnDefault.ErrorMask = statementConnDefault.ErrorMask Or Deklarit.Data.ErrorMask.SQLError
			statementConnDefault.ErrorMask = statementConnDefault.ErrorMask Or Deklarit.Data.ErrorMask.IntegrityError

			statementConnDefault.SetParameterGuid(0, Me.rowContacts.Item("ContactGUID"))
			' ContactDate and ReminderAppointmentDate go through SetParameterDateObject and
			' ContactTime through SetParameterDateTimeObject, in line with the normalising in
			' ReadRowContacts.
			statementConnDefault.SetParameterDateObject(1, Me.rowContacts.Item("ContactDate"))
			statementConnDefault.SetParameterDateTimeObject(2, Me.rowContacts.Item("ContactTime"))
			statementConnDefault.SetParameter(3, Me.rowContacts.Item("MessageDetail"))
			statementConnDefault.SetParameter(4, Me.rowContacts.Item("SMSMsgID"))
			statementConnDefault.SetParameter(5, Me.rowContacts.Item("SMSSessionID"))
			statementConnDefault.SetParameter(6, Me.rowContacts.Item("SMSResult"))
			statementConnDefault.SetParameter(7, Me.rowContacts.Item("DocumentLocation"))
			statementConnDefault.SetParameter(8, Me.rowContacts.Item("TimeElapsed"))
			statementConnDefault.SetParameterDateObject(9, Me.rowContacts.Item("ReminderAppointmentDate"))
			statementConnDefault.SetParameterGuid(10, Me.rowContacts.Item("ClientGUID"))
			statementConnDefault.SetParameter(11, Me.rowContacts.Item("ContactTypeID"))
			statementConnDefault.SetParameter(12, Me.rowContacts.Item("LetterID"))

			statementConnDefault.ExecuteStmt()

			' A duplicate ContactGUID ends the save with ContactsDuplicateKeyException, and Update
			' then rolls back the whole batch.
			If (statementConnDefault.DupKey) Then
				Throw New ContactsDuplicateKeyException(resourceManager.GetString("noupdate"))
			End If
			' CheckIntegrityErrorsContacts throws on every path, so ContactsUpdated is not raised
			' for a row with a foreign-key error.
			If (statementConnDefault.ForeignKeyError) Then

				CheckIntegrityErrorsContacts()
			End If

			' The event gets the saved row after the statement has run and before IsModified is
			' cleared.
			OnContactsUpdated(New ContactsEventArgs(rowContacts, System.Data.StatementType.Insert))

			EndLevelContacts()
		End Sub
		''' <summary>
		''' Follows the same order as InsertContacts; the key comes last because it feeds the WHERE
		''' clause, and no duplicate-key check follows because the key column is not set.
		''' </summary>
		Private Sub UpdateContacts()
			CheckExtendedTableContacts()
			AfterConfirmContacts()
			Dim statementConnDefault As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetNewCommand("UPDATE [Contacts] SET [ContactDate]=?, [ContactTime]=?, [MessageDetail]=?, [SMSMsgID]=?, [SMSSessionID]=?, [SMSResult]=?, [DocumentLocation]=?, [TimeElapsed]=?, [ReminderAppointmentDate]=?, [ClientGUID]=?, [ContactTypeID]=?, [LetterID]=?  WHERE [ContactGUID] = ?", False)
			If statementConnDefault.IDbCommand.Parameters.Count = 0 Then

				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactDate", SqlDbType.DateTime))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTime", SqlDbType.DateTime))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("MessageDetail", SqlDbType.NText))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("SMSMsgID", SqlDbType.NVarChar, 50))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("SMSSessionID", SqlDbType.NVarChar, 50))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("SMSResult", SqlDbType.Int))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("DocumentLocation", SqlDbType.NVarChar, 200))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("TimeElapsed", SqlDbType.NVarChar, 20))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ReminderAppointmentDate", SqlDbType.DateTime))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))
			End If
			statementConnDefault.ErrorMask = statementConnDefault.ErrorMask Or Deklarit.Data.ErrorMask.SQLError Or Deklarit.Data.ErrorMask.ForeignKey

			statementConnDefault.SetParameterDateObject(0, Me.rowContacts.Item("ContactDate"))
			statementConnDefault.SetParameterDateTimeObject(1, Me.rowContacts.Item("ContactTime"))
			statementConnDefault.SetParameter(2, Me.rowContacts.Item("MessageDetail"))
			statementConnDefault.SetParameter(3, Me.rowContacts.Item("SMSMsgID"))
			statementConnDefault.SetParameter(4, Me.rowContacts.Item("SMSSessionID"))
			statementConnDefault.SetParameter(5, Me.rowContacts.Item("SMSResult"))
			statementConnDefault.SetParameter(6, Me.rowContacts.Item("DocumentLocation"))
			statementConnDefault.SetParameter(7, Me.rowContacts.Item("TimeElapsed"))
			statementConnDefault.SetParameterDateObject(8, Me.rowContacts.Item("ReminderAppointmentDate"))
			statementConnDefault.SetParameterGuid(9, Me.rowContacts.Item("ClientGUID"))
			statementConnDefault.SetParameter(10, Me.rowContacts.Item("ContactTypeID"))
			statementConnDefault.SetParameter(11, Me.rowContacts.Item("LetterID"))
			' ContactGUID, the thirteenth parameter, selects the row to change, so a key edited in
			' the dataset would look for the new value.
			statementConnDefault.SetParameterGuid(12, Me.rowContacts.Item("ContactGUID"))
			statementConnDefault.ExecuteStmt()

			If (statementConnDefault.ForeignKeyError) Then
				CheckIntegrityErrorsContacts()
			End If

			OnContactsUpdated(New ContactsEventArgs(rowContacts, System.Data.StatementType.Update))

			EndLevelContacts()

		End Sub
		''' <summary>
		''' Runs no validation or reference checks: it raises ContactsUpdating with Delete, removes
		''' the row by its key and then raises ContactsUpdated.
		''' </summary>
		Private Sub Delete()
			Gx_mode = System.Data.StatementType.Delete

			AfterConfirmContacts()
			Dim statementConnDefault As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetNewCommand("DELETE FROM [Contacts]  WHERE [ContactGUID] = ?", False)
			If statementConnDefault.IDbCommand.Parameters.Count = 0 Then
				statementConnDefault.IDbCommand.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))
			End If
			statementConnDefault.ErrorMask = statementConnDefault.ErrorMask Or Deklarit.Data.ErrorMask.SQLError

			statementConnDefault.SetParameterGuid(0, Me.rowContacts.Item("ContactGUID"))
			statementConnDefault.ExecuteStmt()

			' Handlers see the row before it is marked deleted below.
			OnContactsUpdated(New ContactsEventArgs(rowContacts, System.Data.StatementType.Delete))
			' This deletes rowContacts, which for a deleted dataset row is the copy
			' ReadRowContacts swapped in, not the row the enumerator returned.
			Me.rowContacts.Delete()

			sMode26 = Gx_mode
			Gx_mode = System.Data.StatementType.Delete
			EndLevelContacts()
			Gx_mode = sMode26
		End Sub

#End Region

#Region "Scan Methods"
		''' <summary>
		''' Clears IsModified after each saved row.
		''' </summary>
		Private Sub EndLevelContacts()
			IsModified = 0
		End Sub

		''' <summary>
		''' startRow and maxRows are not applied in SQL; the reader returns all matches and
		''' LoadDataContacts pages them.
		''' </summary>
		Private Sub ScanByContactGUID(ByVal startRow As Integer, ByVal maxRows As Integer)


			m_WhereString = " WHERE TM1.[ContactGUID] = ?"

			' With this WHERE string the text reads SELECT, the column list, FROM [Contacts] TM1
			' WHERE TM1.[ContactGUID] = ? ORDER BY TM1.[ContactGUID]; the ordering keeps page
			' boundaries the same across calls on unchanged data.
			scmdbuf = "SELECT " & m_SelectString26 & "  FROM [Contacts] TM1" & m_WhereString & "  ORDER BY TM1.[ContactGUID] "
			cmContactsSelect6 = connDefault.GetNewCommand(scmdbuf, False)
			If cmContactsSelect6.IDbCommand.Parameters.Count = 0 Then
				cmContactsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))
			End If
			' The filter value is read from the key the caller stored in rowContacts before the
			' load began.
			cmContactsSelect6.SetParameterGuid(0, Me.rowContacts.Item("ContactGUID"))
			ContactsSelect6 = cmContactsSelect6.FetchData()
			' RcdFound26 is cleared so that ScanLoadContacts sets it to 1 only when the reader has
			' a row.
			RcdFound26 = 0
			ScanLoadContacts()
		End Sub
		Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)


			m_WhereString = " WHERE TM1.[ClientGUID] = ?"

			scmdbuf = "SELECT " & m_SelectString26 & "  FROM [Contacts] TM1" & m_WhereString & "  ORDER BY TM1.[ContactGUID] "
			cmContactsSelect6 = connDefault.GetNewCommand(scmdbuf, False)
			If cmContactsSelect6.IDbCommand.Parameters.Count = 0 Then
				cmContactsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			End If
			' The client filter is taken from the ClientGUID the caller set on the otherwise empty
			' rowContacts.
			cmContactsSelect6.SetParameterGuid(0, Me.rowContacts.Item("ClientGUID"))
			ContactsSelect6 = cmContactsSelect6.FetchData()
			RcdFound26 = 0
			ScanLoadContacts()
		End Sub
		Private Sub ScanByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)


			m_WhereString = " WHERE TM1.[ContactTypeID] = ?"

			scmdbuf = "SELECT " & m_SelectString26 & "  FROM [Contacts] TM1" & m_WhereString & "  ORDER BY TM1.[ContactGUID] "
			cmContactsSelect6 = connDefault.GetNewCommand(scmdbuf, False)
			If cmContactsSelect6.IDbCommand.Parameters.Count = 0 Then
				cmContactsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
			End If
			' The contact type filter is taken from the ContactTypeID the caller set on
			' rowContacts.
			cmContactsSelect6.SetParameter(0, Me.rowContacts.Item("ContactTypeID"))
			ContactsSelect6 = cmContactsSelect6.FetchData()
			RcdFound26 = 0
			ScanLoadContacts()
		End Sub
		Private Sub ScanByLetterID(ByVal startRow As Integer, ByVal maxRows As Integer)


			m_WhereString = " WHERE TM1.[LetterID] = ?"

			scmdbuf = "SELECT " & m_SelectString26 & "  FROM [Contacts] TM1" & m_WhereString & "  ORDER BY TM1.[ContactGUID] "
			cmContactsSelect6 = connDefault.GetNewCommand(scmdbuf, False)
			If cmContactsSelect6.IDbCommand.Parameters.Count = 0 Then
				cmContactsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
			End If
			' The letter filter is taken from the LetterID the caller set on rowContacts.
			cmContactsSelect6.SetParameter(0, Me.rowContacts.Item("LetterID"))
			ContactsSelect6 = cmContactsSelect6.FetchData()
			RcdFound26 = 0
			ScanLoadContacts()
		End Sub
		''' <summary>
		''' With no filter, the empty WHERE string leaves every row of the table, in ContactGUID
		''' order.
		''' </summary>
		Private Sub ScanStartContacts(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""



			scmdbuf = "SELECT " & m_SelectString26 & "  FROM [Contacts] TM1" & m_WhereString & "  ORDER BY TM1.[ContactGUID] "
			cmContactsSelect6 = connDefault.GetNewCommand(scmdbuf, False)
			ContactsSelect6 = cmContactsSelect6.FetchData()
			RcdFound26 = 0
			ScanLoadContacts()
		End Sub

		''' <summary>
		''' Moves the reader on and copies the next row into rowContacts; at the end, HasMoreRows
		''' becomes False and RcdFound26 stays 0, which ends the load loop.
		''' </summary>
		Private Sub ScanNextContacts()
			' Read returns False past the last row; storing that in HasMoreRows is what
			' ScanLoadContacts tests.
			cmContactsSelect6.HasMoreRows = ContactsSelect6.Read()
			RcdFound26 = 0
			ScanLoadContacts()
		End Sub

		''' <summary>
		''' Moves past a row without copying it; used to skip the first startRow rows.
		''' </summary>
		Private Sub SkipNextContacts()
			cmContactsSelect6.HasMoreRows = ContactsSelect6.Read()
			RcdFound26 = 0
			If (cmContactsSelect6.HasMoreRows) Then
				RcdFound26 = 1
			End If
		End Sub

		''' <summary>
		''' Copies the reader's current row into rowContacts by ordinal, in the column order of
		''' m_SelectString26; when the reader has no row it copies nothing and leaves RcdFound26 as
		''' it was set.
		''' </summary>
		Private Sub ScanLoadContacts()
			Gx_mode = System.Data.StatementType.Select
			If (cmContactsSelect6.HasMoreRows) Then
				Me.RcdFound26 = 1
				Me.rowContacts("ContactGUID") = Me.dsDefault.Db.GetGuidNE(ContactsSelect6, 0)
				Me.rowContacts("ContactDate") = Me.dsDefault.Db.GetDateTime(ContactsSelect6, 1)
				Me.rowContacts("ContactTime") = Me.dsDefault.Db.GetDateTime(ContactsSelect6, 2)
				Me.rowContacts("MessageDetail") = Me.dsDefault.Db.GetString(ContactsSelect6, 3)
				Me.rowContacts("SMSMsgID") = Me.dsDefault.Db.GetString(ContactsSelect6, 4)
				Me.rowContacts("SMSSessionID") = Me.dsDefault.Db.GetString(ContactsSelect6, 5)
				Me.rowContacts("SMSResult") = Me.dsDefault.Db.GetInt32(ContactsSelect6, 6)
				Me.rowContacts("DocumentLocation") = Me.dsDefault.Db.GetString(ContactsSelect6, 7)
				Me.rowContacts("TimeElapsed") = Me.dsDefault.Db.GetString(ContactsSelect6, 8)
				Me.rowContacts("ReminderAppointmentDate") = Me.dsDefault.Db.GetDateTime(ContactsSelect6, 9)
				Me.rowContacts("ClientGUID") = Me.dsDefault.Db.GetGuidNE(ContactsSelect6, 10)
				Me.rowContacts("ContactTypeID") = Me.dsDefault.Db.GetInt32(ContactsSelect6, 11)
				Me.rowContacts("LetterID") = Me.dsDefault.Db.GetInt32(ContactsSelect6, 12)
			End If
		End Sub

		''' <summary>
		''' Closes the scan reader; LoadDataContacts calls it whether or not any rows were loaded.
		''' </summary>
		Private Sub ScanEndContacts()
			ContactsSelect6.Close()
		End Sub
#End Region

#Region "After Confirm Methods"
		''' <summary>
		''' Raises ContactsUpdating with the row and Gx_mode before the statement is built.
		''' </summary>
		Private Sub AfterConfirmContacts()
			OnContactsUpdating(New ContactsEventArgs(rowContacts, Me.Gx_mode))
		End Sub
		Private Sub CreateNewRowContacts()
			rowContacts = ContactsSet.Contacts.NewContactsRow()
		End Sub
#End Region

#Region "Load Methods"
		''' <summary>
		''' The first new row is made here because, unlike the keyed loads, no caller has created
		''' one.
		''' </summary>
		Private Sub LoadChildContacts(ByVal startRow As Integer, ByVal maxRows As Integer)

			CreateNewRowContacts()
			' The dataset's EnforceConstraints setting is kept and put back after EndLoadData.
			Dim enforceConstraints As Boolean = ContactsSet.EnforceConstraints
			' BeginLoadData suspends notifications, index upkeep and constraints on the table
			' while many rows are added; EndLoadData turns them back on.
			ContactsSet.Contacts.BeginLoadData()
			ScanStartContacts(startRow, maxRows)
			LoadDataContacts(startRow, maxRows)

			ContactsSet.Contacts.EndLoadData()
			ContactsSet.EnforceConstraints = enforceConstraints

		End Sub

		''' <summary>
		''' Skips startRow rows, then loads up to maxRows rows; the count never reaches a negative
		''' maxRows, so that loads all, while 0 loads none. Example with 10 matches, startRow 2 and
		''' maxRows 3: the scan has already put the reader on match 1; two skips move it to match 3;
		''' then matches 3, 4 and 5 are added and the loop stops at count 3.
		''' </summary>
		Private Sub LoadDataContacts(ByVal startRow As Integer, ByVal maxRows As Integer)
			Do While ((Me.RcdFound26 <> 0) AndAlso (startRow > 0))
				SkipNextContacts()
				startRow -= 1
			Loop
			Dim count As Integer = 0
			If (Me.RcdFound26 <> 0) Then
				' When nothing was skipped, this repeats the copy the scan method already made;
				' after skipping, it copies the row the reader now sits on.
				ScanLoadContacts()
				Do While ((Me.RcdFound26 <> 0) AndAlso (count <> maxRows))
					count += 1
					LoadRowContacts()
					' A new row is needed each time because the previous one now belongs to the
					' table.
					CreateNewRowContacts()
					ScanNextContacts()
				Loop
			End If
			' When the loop runs off the end RcdFound26 is 0; setting it back to 1 makes
			' FillByContactGUID report success whenever at least one row was added.
			If (count > 0) Then
				Me.RcdFound26 = 1
			End If
			ScanEndContacts()
		End Sub

		''' <summary>
		''' Expects rowContacts to hold the caller's key; the scan reads it and then overwrites the
		''' same row with the fetched values.
		''' </summary>
		Private Sub LoadByContactGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			Dim enforceConstraints As Boolean = ContactsSet.EnforceConstraints
			ContactsSet.Contacts.BeginLoadData()
			ScanByContactGUID(startRow, maxRows)
			LoadDataContacts(startRow, maxRows)

			ContactsSet.Contacts.EndLoadData()
			ContactsSet.EnforceConstraints = enforceConstraints

		End Sub
		Private Sub LoadByLetterID(ByVal startRow As Integer, ByVal maxRows As Integer)

			Dim enforceConstraints As Boolean = ContactsSet.EnforceConstraints
			ContactsSet.Contacts.BeginLoadData()
			ScanByLetterID(startRow, maxRows)
			LoadDataContacts(startRow, maxRows)

			ContactsSet.Contacts.EndLoadData()
			ContactsSet.EnforceConstraints = enforceConstraints

		End Sub
		Private Sub LoadByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

			Dim enforceConstraints As Boolean = ContactsSet.EnforceConstraints
			ContactsSet.Contacts.BeginLoadData()
			ScanByContactTypeID(startRow, maxRows)
			LoadDataContacts(startRow, maxRows)

			ContactsSet.Contacts.EndLoadData()
			ContactsSet.EnforceConstraints = enforceConstraints

		End Sub
		Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			Dim enforceConstraints As Boolean = ContactsSet.EnforceConstraints
			ContactsSet.Contacts.BeginLoadData()
			ScanByClientGUID(startRow, maxRows)
			LoadDataContacts(startRow, maxRows)

			ContactsSet.Contacts.EndLoadData()
			ContactsSet.EnforceConstraints = enforceConstraints

		End Sub

#End Region


#Region "Add old row into the data set"
		''' <summary>
		''' AddContactsRow attaches rowContacts to the table in Added state.
		''' </summary>
		Private Sub AddRowContacts()
			ContactsSet.Contacts.AddContactsRow(rowContacts)
		End Sub
#End Region

#Region "Event Handlers"
		''' <summary>
		''' Raised after each successful insert, update or delete with the saved row and its
		''' statement type.
		''' </summary>
		Public Event ContactsUpdated As ContactsUpdateEventHandler
		Private Sub OnContactsUpdated(ByVal e As ContactsEventArgs)
			' ContactsUpdatedEvent is the backing field VB creates for the event; it is Nothing
			' while no handler is attached.
			If Not (ContactsUpdatedEvent Is Nothing) Then
				RaiseEvent ContactsUpdated(Me, e)
			End If
		End Sub
		''' <summary>
		''' Raised before each statement; handlers get the same row object whose values are bound
		''' afterwards.
		''' </summary>
		Public Event ContactsUpdating As ContactsUpdateEventHandler
		Private Sub OnContactsUpdating(ByVal e As ContactsEventArgs)
			If Not (ContactsUpdatingEvent Is Nothing) Then
				RaiseEvent ContactsUpdating(Me, e)
			End If
		End Sub
#End Region

#Region "CleanUp"
		''' <summary>
		''' Disposes the data store made by InitializeMembers; public calls run it in a Finally, so
		''' each call needs a new store.
		''' </summary>
		Protected Sub Cleanup()
			Me.dsDefault.Dispose()
		End Sub
#End Region
#Region "Initialization"

		''' <summary>
		''' Resets the per-call fields and loads the message and table-name resources; the Tables
		''' resource supplies the localized table names used in error messages.
		''' </summary>
		Private Sub Initialize()

			Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
			Me.resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

			Me.RcdFound26 = 0

			Me.scmdbuf = ""

			Me.recordCount = 0

			_Gxremove = False


			m__ContactDateOriginal = New Object
			m__ContactTimeOriginal = New Object
			m__MessageDetailOriginal = New Object
			m__SMSMsgIDOriginal = New Object
			m__SMSSessionIDOriginal = New Object
			m__SMSResultOriginal = New Object
			m__DocumentLocationOriginal = New Object
			m__TimeElapsedOriginal = New Object
			m__ReminderAppointmentDateOriginal = New Object
			m__ClientGUIDOriginal = New Object
			m__ContactTypeIDOriginal = New Object
			m__LetterIDOriginal = New Object


			IsModified = 0

			m_WhereString = ""

			' A transaction placed in the named thread data slot is picked up only when none was
			' set on the adapter.
			If Transaction Is Nothing Then
				Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
		End Sub
#End Region

		''' <summary>
		''' Carries the row being saved and its statement kind to ContactsUpdating and
		''' ContactsUpdated handlers; Row can be replaced, but StatementType cannot.
		''' </summary>
		Public Class ContactsEventArgs
			Inherits System.EventArgs

			Public Sub New(ByVal row As ContactsDataSet.ContactsRow, ByVal statementType As StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Private m_statementType As StatementType
			Public ReadOnly Property StatementType() As StatementType
				Get
					Return Me.m_statementType
				End Get
			End Property

			Private m_dataRow As ContactsDataSet.ContactsRow
			Public Property Row() As ContactsDataSet.ContactsRow
				Get
					Return Me.m_dataRow
				End Get
				Set(ByVal Value As ContactsDataSet.ContactsRow)
					Me.m_dataRow = Value
				End Set
			End Property

		End Class

		''' <summary>
		''' Thrown by Fill when no contact has the requested ContactGUID; the protected constructor
		''' lets the exception be rebuilt from serialized data.
		''' </summary>
		<Serializable()> _
		Public Class ContactsNotFoundException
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
			Protected Sub New(ByVal info As SerializationInfo, _
				ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Thrown by the extended checks when SMSResult is set to a value that no SMSResultCode
		''' member has.
		''' </summary>
		<Serializable()> _
		Public Class SMSResultInvalidValue
			Inherits Deklarit.UserException

			Public Sub New()
				MyBase.New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub

			Protected Sub New(ByVal info As SerializationInfo, _
			   ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
		''' <summary>
		''' Thrown when a saved row's ClientGUID names no Client row.
		''' </summary>
		<Serializable()> _
		Public Class ClientForeignKeyNotFoundException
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
			Protected Sub New(ByVal info As SerializationInfo, _
				ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Thrown when a saved row's ContactTypeID names no ContactTypes row.
		''' </summary>
		<Serializable()> _
		Public Class ContactTypesForeignKeyNotFoundException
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
			Protected Sub New(ByVal info As SerializationInfo, _
				ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Thrown when a non-null, non-zero LetterID names no Letters row.
		''' </summary>
		<Serializable()> _
		Public Class LettersForeignKeyNotFoundException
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
			Protected Sub New(ByVal info As SerializationInfo, _
				ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Thrown when the database reports a foreign-key error but every lookup in
		''' CheckIntegrityErrorsContacts found its row.
		''' </summary>
		<Serializable()> _
		Public Class ForeignKeyNotFoundException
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
			Protected Sub New(ByVal info As SerializationInfo, _
				ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Thrown when an insert meets an existing ContactGUID.
		''' </summary>
		<Serializable()> _
		Public Class ContactsDuplicateKeyException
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
			Protected Sub New(ByVal info As SerializationInfo, _
				ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' The signature shared by the ContactsUpdating and ContactsUpdated events, with the
		''' adapter as sender.
		''' </summary>
		Public Delegate Sub ContactsUpdateEventHandler(ByVal sender As Object, ByVal e As ContactsEventArgs)
	End Class

End Namespace
