' Loads rows of the Postcode table from SQL Server into a typed PostcodeDataSet and writes the
' dataset's changes back, through the Deklarit data layer. Each method that touches the database
' runs the same cycle: InitializeMembers builds a fresh DataStore and resets shared state, a
' connection is taken with the current transaction, the work runs, and Cleanup disposes the
' DataStore in a Finally block. Reads go from a Fill or FillBy method to a Load method, then to a
' Scan method that builds the SELECT, and each reader row is copied into the shared rowPostcode
' field before it is added to the table. Update walks the changed rows inside one database
' transaction and picks insert, update or delete from each row's state. Before each write it
' checks the original values for optimistic concurrency, and it raises PostcodeUpdating before the
' statement and PostcodeUpdated after it. The current row, the readers and the saved originals are
' all instance fields, so calls made on one instance share them.
Imports Deklarit

Namespace MPBF.SQL

''' <summary>
''' Serves both the plain IDataAdapter contract and IPostcodeDataAdapter. The IDataAdapter mapping
''' and schema-action members return fixed values.
''' </summary>
Public Class PostcodeDataAdapter
	Implements System.Data.IDataAdapter
	Implements IPostcodeDataAdapter

	''' <summary>
	''' Dataset being filled or saved. Each fill method points it at the caller's dataset, replacing
	''' the empty one InitializeMembers creates.
	''' </summary>
	Private PostcodeSet As PostcodeDataSet
	''' <summary>
	''' Passed to every GetReadWriteConnection call. If it is Nothing when Initialize runs, it is
	''' taken from the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Carrier row shared by the helpers. Before a keyed scan it holds only the key value that the
	''' scan reads as its query parameter. During a scan each reader row is copied into it and it is
	''' then added to the table. In Update it is the For Each control variable, so the insert,
	''' update and delete helpers see the current row through it.
	''' </summary>
	Private rowPostcode As PostcodeDataSet.PostcodeRow
	''' <summary>
	''' Created on first call to GetFillParameters. Its single GUID parameter, once given a Value,
	''' switches Fill(PostcodeDataSet) from loading every row to loading by key.
	''' </summary>
	Private fillDataParameters() As System.Data.Common.DbParameter
	''' <summary>
	''' Column order here fixes the reader ordinals 0 to 3 that ScanLoadPostcode and GetByPrimaryKey
	''' read.
	''' </summary>
	Private ReadOnly m_SelectString117 As String
	''' <summary>
	''' 1 when the last lookup or scan step found a row, 0 otherwise. FillByPostcodeGUID turns it
	''' into its Boolean result.
	''' </summary>
	Private RcdFound117 As Short
	Private IsModified As Short
	Private recordCount As Integer
	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' True while the row being saved is Deleted. Update uses it to route that row to Delete.
	''' </summary>
	Private _Gxremove As Boolean
	Private dsDefault As Deklarit.Data.DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmPostcodeSelect1 As Deklarit.Data.ReadWriteCommand
	Private PostcodeSelect1 As IDataReader
	Private cmPostcodeSelect2 As Deklarit.Data.ReadWriteCommand
	Private PostcodeSelect2 As IDataReader
	Private cmPostcodeSelect5 As Deklarit.Data.ReadWriteCommand
	Private PostcodeSelect5 As IDataReader
	Private Gx_mode As StatementType
	Private sMode117 As StatementType
	''' <summary>
	''' These three hold the values captured by ReadRowPostcode, and
	''' CheckOptimisticConcurrencyPostcode compares them with the database.
	''' </summary>
	Private m__SuburbOriginal As Object
	Private m__PostcodeOriginal As Object
	Private m__StateIDOriginal As Object


	''' <summary>
	''' Only the column list is set here. The DataStore and other per-call state are built by
	''' InitializeMembers at the start of each operation.
	''' </summary>
	Public Sub New()
		m_SelectString117 = "TM1.[PostcodeGUID], TM1.[Suburb], TM1.[Postcode], TM1.[StateID]"
	End Sub

	''' <summary>
	''' A new DataStore is needed on every call because Cleanup disposes the previous one at the end
	''' of each operation. It uses the SQL Server 2005 handler, the SqlClient provider and the
	''' connection string from Configuration.
	''' </summary>
	Private Sub InitializeMembers()
		PostcodeSet = New PostcodeDataSet()
		Initialize()

		Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(),
				 "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


	End Sub

	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' Currently not supported.
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
			' Currently not supported.
		End Set
	End Property

	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction  Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			' Currently not supported.
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
			' Currently not supported.
		End Set
	End Property

	''' <summary>
	''' A new empty collection is built on every read, so mappings added to the returned object are
	''' not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' Currently not supported.
			Dim mappings As System.Data.Common.DataTableMappingCollection
			mappings = New System.Data.Common.DataTableMappingCollection()
			Return mappings
		End Get
	End Property

	''' <summary>
	''' Reads nothing from the database and ignores schemaType. It copies the dataset's existing
	''' tables into an array. With zero tables the upper bound is -1, which gives an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim fillSchemaResults As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(fillSchemaResults, 0)
		Return fillSchemaResults
	End Function

	''' <summary>
	''' Both row overloads read the PostcodeGUID column, cast it to Guid and defer to the key
	''' overload. That overload throws when no row has the key.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As PostcodeDataSet, ByVal dataRecord As IDataRecord) As Integer
		Return Fill(dataSet, CType(dataRecord("PostcodeGUID"), System.Guid))
	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As PostcodeDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("PostcodeGUID"), System.Guid))
	End Function


	''' <summary>
	''' Turns a False from FillByPostcodeGUID into PostcodeNotFoundException. The message comes from
	''' the "inex" resource, formatted with the localized table name. Returns 0 when a row is found.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As PostcodeDataSet, ByVal postcodeGUID As System.Guid ) As Integer Implements IPostcodeDataAdapter.Fill
		If Not FillByPostcodeGUID( dataSet, postcodeGUID) Then
			Throw New PostcodeNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), New Object(){resourceManagerTables.GetString("Postcode")}))
		End If
		Return(0)
	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As PostcodeDataSet) As Integer Implements IPostcodeDataAdapter.Fill
		' Once GetFillParameters has been called and its Value set, Fill loads by key instead of
		' loading every row. The Value's text must parse as a GUID.
		If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
			Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))

		Else
			' No parameter Value means a full load: LoadChildPostcode(0, -1) builds a SELECT with
			' neither TOP nor a row window.
			Try
				InitializeMembers()
				connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
				PostcodeSet = dataSet
				LoadChildPostcode(0, - 1)
				' Marks the loaded rows Unchanged, so a later Update does not send them back as
				' inserts.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return (0)
	End Function

	Public Overridable Overloads Function FillByPostcodeGUID(ByVal dataSet As PostcodeDataSet, ByVal postcodeGUID As System.Guid ) As Boolean Implements IPostcodeDataAdapter.FillByPostcodeGUID
		InitializeMembers()
		Try
			connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
			PostcodeSet = dataSet
			rowPostcode = PostcodeSet.Postcode.NewPostcodeRow()
			rowPostcode.PostcodeGUID = postcodeGUID

			LoadByPostcodeGUID(0, - 1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' RcdFound117 is a field, so its value survives the Cleanup call in the Finally block.
		If RcdFound117 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	''' <summary>
	''' Same shape as the GUID lookup, with StateID as the carried value. It loads every row of that
	''' state, ordered by PostcodeGUID.
	''' </summary>
	Public Overridable Overloads Function FillByStateID(ByVal dataSet As PostcodeDataSet, ByVal stateID As System.Int32 ) As Integer Implements IPostcodeDataAdapter.FillByStateID
		InitializeMembers()
		Try
			connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
			PostcodeSet = dataSet
			rowPostcode = PostcodeSet.Postcode.NewPostcodeRow()
			rowPostcode.StateID = stateID

			LoadByStateID(0, - 1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return (0)
	End Function

	''' <summary>
	''' startRow is the number of rows to skip and maxRows is the page size. For example, startRow
	''' 20 and maxRows 10 load the rows numbered 21 to 30 in PostcodeGUID order.
	''' </summary>
	Public Overridable Overloads Function FillPageByStateID(ByVal dataSet As PostcodeDataSet, ByVal stateID As System.Int32 , ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPostcodeDataAdapter.FillPageByStateID
		InitializeMembers()
		Try
			connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
			PostcodeSet = dataSet
			rowPostcode = PostcodeSet.Postcode.NewPostcodeRow()
			rowPostcode.StateID = stateID

			LoadByStateID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return (0)
	End Function


	Public Overridable Overloads Function GetRecordCountByStateID(ByVal stateID As Integer) As Integer Implements IPostcodeDataAdapter.GetRecordCountByStateID
		Dim rc As Integer
		Try
			InitializeMembers()
			rc = GetInternalRecordCountByStateID(stateID)
		Finally
			Cleanup()
		End Try
		Return (rc)
	End Function

	''' <summary>
	''' NOLOCK reads without shared locks, so the count can include rows from transactions that are
	''' not yet committed.
	''' </summary>
	Private Overloads Function GetInternalRecordCountByStateID(ByVal stateID As Integer) As Integer
		connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmPostcodeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Postcode] WITH (NOLOCK) WHERE [StateID] = @StateID " , False)
		' The parameter is added only when the returned command has none, so a command handed back
		' with its parameter already in place does not get a second one.
		If cmPostcodeSelect1.IDbCommand.Parameters.Count = 0 Then
			cmPostcodeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
		End If
		cmPostcodeSelect1.SetParameter(0, stateID)
		PostcodeSelect1 = cmPostcodeSelect1.FetchData
		' A DBNull result is mapped to 0 before GetInt32 is called.
		If PostcodeSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = PostcodeSelect1.GetInt32(0)
		End If
		PostcodeSelect1.Close
		Return recordCount
	End Function

	''' <summary>
	''' A PostcodeDataSet is filled directly. Any other DataSet gets a temporary PostcodeDataSet,
	''' which is filled and then merged into it. A null dataSet passes the TryCast as Nothing and
	''' then fails at the Merge call.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IPostcodeDataAdapter.Fill
		PostcodeSet = TryCast(dataSet, PostcodeDataSet)
		If Not PostcodeSet Is Nothing Then
			Return Fill(PostcodeSet)

		Else
			PostcodeSet = new PostcodeDataSet()
			Fill(PostcodeSet)

			dataSet.Merge(PostcodeSet)
			Return (0)
		End If
	End Function

	''' <summary>
	''' Unfiltered paging. Row windows are computed as in FillPageByStateID.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As PostcodeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPostcodeDataAdapter.FillPage
		InitializeMembers()
		Try
			connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
			PostcodeSet = dataSet

			LoadChildPostcode(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return (0)
	End Function

	Public Overridable Overloads Function GetRecordCount() As Integer Implements IPostcodeDataAdapter.GetRecordCount
		Dim rc As Integer

		Try
			InitializeMembers()
			rc = GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
		Return (rc)
	End Function

	Private Overloads Function GetInternalRecordCount() As Integer
		connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmPostcodeSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Postcode] WITH (NOLOCK) " , False)
		PostcodeSelect2 = cmPostcodeSelect2.FetchData
		If PostcodeSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = PostcodeSelect2.GetInt32(0)
		End If
		PostcodeSelect2.Close
		Return recordCount
	End Function

	''' <summary>
	''' The parameter is built through the SqlClient DbProviderFactory only once. The same array is
	''' returned on every call, so a Value set on element 0 stays in force for every later Fill on
	''' this instance.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If (fillDataParameters Is Nothing) Then
			Dim dbFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim parameter2 As System.Data.Common.DbParameter = dbFactory.CreateParameter
			parameter2.ParameterName = "PostcodeGUID"
			parameter2.DbType = System.Data.DbType.Guid
			Me.fillDataParameters = New System.Data.Common.DbParameter() {parameter2}
		End If
		Return Me.fillDataParameters
	End Function

	''' <summary>
	''' Saves every changed row of the Postcode table in one database transaction and returns 0 on
	''' success. Any failure in any row rolls back all rows and is rethrown.
	''' </summary>
	Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IPostcodeDataAdapter.Update
		InitializeMembers()
		PostcodeSet = TryCast(dataSet, PostcodeDataSet)
		connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' TryCast gives Nothing for any other DataSet type, and it reaches the ArgumentException
		' below as a null dataSet does.
		If Not PostcodeSet Is Nothing Then
			Try

				connDefault.BeginTransaction()

				' The loop variable is the rowPostcode field itself, which is how the helpers
				' below see the current row.
				For Each rowPostcode In PostcodeSet.Postcode

					' Rows that Deklarit.Data.Helpers.IsRowChanged does not report as changed are
					' skipped.
					If Deklarit.Data.Helpers.IsRowChanged(rowPostcode) Then
						' Must run first. It sets Gx_mode, the original values and _Gxremove, and
						' for a deleted row it swaps in a readable copy.
						ReadRowPostcode()
						If rowPostcode.RowState = DataRowState.Added Then
							InsertPostcode()
						ElseIf _Gxremove Then
							Delete()
						Else
							UpdatePostcode()
						End If
					End If
				Next rowPostcode
				' The dataset's changes are accepted after the commit.
				connDefault.Commit()
				' Changes are accepted only after the commit, so when an exception occurs the rows
				' keep their Added, Modified or Deleted states and can be saved again.
				dataSet.AcceptChanges()
			Catch e As Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try

		Else

			' Disposes the DataStore created at the top before throwing, because this branch is
			' outside the Try.
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return (0)
	End Function

	'The Dataset for this Data Adapter is of type PostcodeDataSet and contains one DataTable.

	'  DataTable Postcode
	'Contains fields:
	' PostcodeGUID (Guid, Not Null) 
	' Suburb (AnsiString, Not Null) 
	' Postcode (AnsiString, Not Null) 
	' StateID (Int32, Not Null) 

	'Foreign key references to the following tables:
	'    StateRegion

	Private Sub LoadRowPostcode()

		AddRowPostcode()

	End Sub

	' The primary key consists of columns: PostcodeGUID
	Private Sub ReadRowPostcode()

		' Gx_mode is read by the concurrency check, which skips Insert, and is passed to the
		' PostcodeUpdating event.
		Gx_mode = Deklarit.Utils.Mode.FromRowState( rowPostcode.RowState)
		' Added rows have no Original version, so for them the current values are taken as the
		' originals.
		If rowPostcode.RowState <> DataRowState.Added Then
			m__SuburbOriginal = rowPostcode("Suburb",DataRowVersion.Original)
			m__PostcodeOriginal = rowPostcode("Postcode",DataRowVersion.Original)
			m__StateIDOriginal = rowPostcode("StateID",DataRowVersion.Original)
		Else
			m__SuburbOriginal = rowPostcode("Suburb")
			m__PostcodeOriginal = rowPostcode("Postcode")
			m__StateIDOriginal = rowPostcode("StateID")
		End If

		_Gxremove = rowPostcode.RowState = DataRowState.Deleted

		If _Gxremove Then

			' A Deleted DataRow throws on access to its current values. The helpers therefore work
			' on a row built from its Original version.
			rowPostcode = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowPostcode), PostcodeDataSet.PostcodeRow)
		End If


	End Sub
	''' <summary>
	''' Rejects a row whose key is Guid.Empty with EmptyNotAllowedException. Insert and update call
	''' this check; delete does not.
	''' </summary>
	Private Sub CheckExtendedTablePostcode()
		Dim EmptyGuid As Guid = System.Guid.Empty
		If EmptyGuid.Equals(rowPostcode.PostcodeGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(System.String.Format(resourceManager.GetString("notnullempty"), New Object(){"Postcode GUID"}))
		End If
	End Sub

	''' <summary>
	''' Runs only after an insert or update reports a foreign key error, and always ends by
	''' throwing. It throws StateRegionForeignKeyNotFoundException when the StateID has no
	''' StateRegion row, and otherwise the general ForeignKeyNotFoundException with the
	''' "refinterror" message.
	''' </summary>
	Private Sub CheckIntegrityErrorsPostcode()

		Dim cmFK As Deklarit.Data.ReadWriteCommand
		Dim FKdr As IDataReader

		cmFK = connDefault.GetCommand("SELECT [StateID] FROM [StateRegion] WITH (NOLOCK) WHERE [StateID] = @StateID " , False)
		If cmFK.IDbCommand.Parameters.Count = 0 Then
			cmFK.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
		End If
		cmFK.SetParameter (0, rowPostcode("StateID"))
		FKdr = cmFK.FetchData
		If Not cmFK.HasMoreRows Then
			FKdr.Close()
			Throw New StateRegionForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), New Object(){ resourceManagerTables.GetString("StateRegion")}))
		End If

		FKdr.Close()
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

	End Sub

	''' <summary>
	''' Looks up the row whose GUID is in rowPostcode, overwrites its four columns from the database
	''' and sets RcdFound117 to 1 or 0.
	''' </summary>
	Private Sub GetByPrimaryKey()

		Dim dr As IDataReader
		Dim cmPostcodeSelect117 As Deklarit.Data.ReadWriteCommand

		cmPostcodeSelect117 = connDefault.GetCommand("SELECT [PostcodeGUID], [Suburb], [Postcode], [StateID] FROM [Postcode] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID " , False)
		If cmPostcodeSelect117.IDbCommand.Parameters.Count = 0 Then
			cmPostcodeSelect117.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		cmPostcodeSelect117.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
		dr = cmPostcodeSelect117.FetchData()
		If cmPostcodeSelect117.HasMoreRows Then
			RcdFound117 = 1
			rowPostcode("PostcodeGUID") = dsDefault.Db.GetGuidNE(dr, 0)
			rowPostcode("Suburb") = dsDefault.Db.GetString(dr, 1)
			rowPostcode("Postcode") = dsDefault.Db.GetString(dr, 2)
			rowPostcode("StateID") = dsDefault.Db.GetInt32(dr, 3)
			sMode117 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode117
		Else
			RcdFound117 = 0
		End If
		dr.Close()

	End Sub

	''' <summary>
	''' Applies to updates and deletes only. The database row must exist and match the saved Suburb,
	''' Postcode and StateID originals, or the save is refused.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyPostcode()

		Dim dr As IDataReader
		Dim cmPostcodeSelect As Deklarit.Data.ReadWriteCommand

		If Gx_mode <> StatementType.Insert Then
			' UPDLOCK holds an update lock on the row until the transaction ends, so no other
			' writer can change it between this check and the write.
			cmPostcodeSelect = connDefault.GetCommand("SELECT [PostcodeGUID], [Suburb], [Postcode], [StateID] FROM [Postcode] WITH (UPDLOCK) WHERE [PostcodeGUID] = @PostcodeGUID " , False)
			If cmPostcodeSelect.IDbCommand.Parameters.Count = 0 Then
				cmPostcodeSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
			End If
			cmPostcodeSelect.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
			dr = cmPostcodeSelect.FetchData()
			If cmPostcodeSelect.Locked Then
				dr.Close()
				Throw New PostcodeDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), New Object(){resourceManagerTables.GetString("Postcode")}))
			End If
			' A missing row counts as changed. For example, if another user has changed StateID
			' from 3 to 4 since this row was read, the Equals call fails and
			' PostcodeDataChangedException is thrown.
			If Not (cmPostcodeSelect.HasMoreRows AndAlso Deklarit.Utils.StringUtil.ObjectStringEquals(m__SuburbOriginal, dsDefault.Db.GetString(dr, 1) ) AndAlso Deklarit.Utils.StringUtil.ObjectStringEquals(m__PostcodeOriginal, dsDefault.Db.GetString(dr, 2) ) AndAlso  m__StateIDOriginal.Equals(dsDefault.Db.GetInt32(dr, 3) )) Then
				dr.Close()
				Throw New PostcodeDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), New Object(){resourceManagerTables.GetString("Postcode")}))
			End If
			dr.Close()
		End If

	End Sub

	''' <summary>
	''' Order: concurrency check (which does nothing in Insert mode), empty-key check,
	''' PostcodeUpdating event, INSERT, duplicate-key and foreign-key handling, then
	''' PostcodeUpdated.
	''' </summary>
	Private Sub InsertPostcode()
		CheckOptimisticConcurrencyPostcode()
		CheckExtendedTablePostcode()


		AfterConfirmPostcode()

		Dim cmPostcode As Deklarit.Data.ReadWriteCommand

		cmPostcode = connDefault.GetCommand("INSERT INTO [Postcode] ([PostcodeGUID], [Suburb], [Postcode], [StateID]) VALUES (@PostcodeGUID, @Suburb, @Postcode, @StateID)" , False)

		If cmPostcode.IDbCommand.Parameters.Count = 0 Then
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Suburb", DbType.AnsiString, 50))
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Postcode", DbType.AnsiString, 10))
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
		End If

		' Both flags are ORed into ErrorMask, and the DupKey and ForeignKeyError results are then
		' read after ExecuteStmt.
		cmPostcode.ErrorMask = cmPostcode.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		cmPostcode.ErrorMask = cmPostcode.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
		cmPostcode.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
		cmPostcode.SetParameter(1, rowPostcode("Suburb"))
		cmPostcode.SetParameter(2, rowPostcode("Postcode"))
		cmPostcode.SetParameter(3, rowPostcode("StateID"))
		cmPostcode.ExecuteStmt()
		' DupKey means a row with this PostcodeGUID already exists.
		If cmPostcode.DupKey Then
			Throw New PostcodeDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		If cmPostcode.ForeignKeyError Then
			CheckIntegrityErrorsPostcode()
		End If

		OnPostcodeUpdated(New PostcodeEventArgs(rowPostcode, StatementType.Insert))
		EndLevelPostcode()

	End Sub

	''' <summary>
	''' The key appears only in the WHERE clause, never in SET, so only the foreign key flag is set
	''' here. The GUID parameter is added and bound last to match its position in the statement.
	''' </summary>
	Private Sub UpdatePostcode()

		CheckOptimisticConcurrencyPostcode()
		CheckExtendedTablePostcode()

		AfterConfirmPostcode()
		Dim cmPostcode As Deklarit.Data.ReadWriteCommand
		cmPostcode = connDefault.GetCommand("UPDATE [Postcode] SET [Suburb]=@Suburb, [Postcode]=@Postcode, [StateID]=@StateID  WHERE [PostcodeGUID] = @PostcodeGUID" , False)

		If cmPostcode.IDbCommand.Parameters.Count = 0 Then
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Suburb", DbType.AnsiString, 50))
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Postcode", DbType.AnsiString, 10))
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		cmPostcode.ErrorMask = cmPostcode.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		cmPostcode.SetParameter(0, rowPostcode("Suburb"))
		cmPostcode.SetParameter(1, rowPostcode("Postcode"))
		cmPostcode.SetParameter(2, rowPostcode("StateID"))
		cmPostcode.SetParameterGuid(3, rowPostcode("PostcodeGUID"))
		cmPostcode.ExecuteStmt()
		If cmPostcode.ForeignKeyError Then
			CheckIntegrityErrorsPostcode()
		End If
		OnPostcodeUpdated(New PostcodeEventArgs(rowPostcode, StatementType.Update))
		EndLevelPostcode()

	End Sub
	Private Sub Delete()

		' Gx_mode is set explicitly so that the concurrency check runs and the PostcodeUpdating
		' event reports Delete.
		Gx_mode = StatementType.Delete
		CheckOptimisticConcurrencyPostcode()

		AfterConfirmPostcode()

		Dim cmPostcode As Deklarit.Data.ReadWriteCommand
		cmPostcode = connDefault.GetCommand("DELETE FROM [Postcode]  WHERE [PostcodeGUID] = @PostcodeGUID" , False)

		If cmPostcode.IDbCommand.Parameters.Count = 0 Then
			cmPostcode.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If

		cmPostcode.ErrorMask = cmPostcode.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		cmPostcode.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
		cmPostcode.ExecuteStmt()

		If cmPostcode.ForeignKeyError Then
			' Application check DeleteErrors and/or Server Trigger
			CheckDeleteErrorsPostcode()
		End If

		OnPostcodeUpdated(New PostcodeEventArgs(rowPostcode, StatementType.Delete))

		' Marks the row copy made by ReadRowPostcode as deleted.
		rowPostcode.Delete()

		sMode117 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelPostcode()
		Gx_mode = sMode117

	End Sub

	''' <summary>
	''' Checks Referrers by ReferrerPostcodeGUID, then Locations, then Address for any row that
	''' points at this GUID. TOP 1 is enough to prove existence. The first conflict found throws its
	''' InvalidDeleteException. If none is found, the method returns and Delete goes on.
	''' </summary>
	Private Sub CheckDeleteErrorsPostcode()

		Dim cm1 As Deklarit.Data.ReadWriteCommand
		Dim dr1 As IDataReader


		Dim cmReferrers As Deklarit.Data.ReadWriteCommand
		Dim drReferrers As IDataReader

		cmReferrers = connDefault.GetCommand("SELECT TOP 1 [ReferrerGUID] FROM [Referrers] WITH (NOLOCK) WHERE [ReferrerPostcodeGUID] = @PostcodeGUID " , False)
		If cmReferrers.IDbCommand.Parameters.Count = 0 Then
			cmReferrers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		cmReferrers.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
		drReferrers = cmReferrers.FetchData
		If cmReferrers.HasMoreRows Then
			drReferrers.Close()
			Throw New ReferrersInvalidDeleteException(System.String.Format(resourceManager.GetString("del"), New Object(){"Referrers"}))
		End If
		drReferrers.Close()

		' Checks if any record(s) exists in table Referrers with conflicting referential constraint 


		Dim cmLocations As Deklarit.Data.ReadWriteCommand
		Dim drLocations As IDataReader

		cmLocations = connDefault.GetCommand("SELECT TOP 1 [LocationID] FROM [Locations] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID " , False)
		If cmLocations.IDbCommand.Parameters.Count = 0 Then
			cmLocations.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		cmLocations.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
		drLocations = cmLocations.FetchData
		If cmLocations.HasMoreRows Then
			drLocations.Close()
			Throw New LocationsInvalidDeleteException(System.String.Format(resourceManager.GetString("del"), New Object(){"Location"}))
		End If
		drLocations.Close()

		' Checks if any record(s) exists in table Locations with conflicting referential constraint 

		cm1 = connDefault.GetCommand("SELECT TOP 1 [AddressGUID] FROM [Address] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID " , False)
		If cm1.IDbCommand.Parameters.Count = 0 Then
			cm1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		cm1.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
		dr1 = cm1.FetchData
		If cm1.HasMoreRows Then
			dr1.Close()
			Throw New AddressInvalidDeleteException(System.String.Format(resourceManager.GetString("del"), New Object(){"Address"}))
		End If
		dr1.Close

	End Sub

	''' <summary>
	''' Resets the modification flag after each row's save.
	''' </summary>
	Private Sub EndLevelPostcode()
		IsModified = 0
	End Sub

	''' <summary>
	''' Paging rule shared by all three Scan methods. A negative maxRows means no limit. With
	''' maxRows of 0 or more, a startRow of 0 uses TOP maxRows. A larger startRow numbers the rows
	''' by ROW_NUMBER and keeps the rows from startRow+1 to startRow+maxRows.
	''' </summary>
	Private Sub ScanByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		'CONSTRUCT THE SELECT STATEMENT
		m_WhereString = " WHERE TM1.[PostcodeGUID] = @PostcodeGUID"
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString117 & "  FROM [Postcode] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[PostcodeGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString117 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PostcodeGUID] ) AS DK_PAGENUM   FROM [Postcode] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString117 &
				" FROM [Postcode] TM1 WITH (NOLOCK)" & m_WhereString &
				" ORDER BY TM1.[PostcodeGUID] "
		End If
		cmPostcodeSelect5 = connDefault.GetCommand(scmdbuf, False)
		If cmPostcodeSelect5.IDbCommand.Parameters.Count = 0 Then
			cmPostcodeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		' The key comes from the carrier row that the caller filled before this call.
		cmPostcodeSelect5.SetParameterGuid(0 , rowPostcode("PostcodeGUID"))
		PostcodeSelect5 = cmPostcodeSelect5.FetchData()

		' Reset first, so that ScanLoadPostcode sets it only when the reader has a first row.
		RcdFound117 = 0
		ScanLoadPostcode()
		LoadDataPostcode(maxRows)
	End Sub

	''' <summary>
	''' Same as ScanByPostcodeGUID, but filters on StateID with an Int32 parameter.
	''' </summary>
	Private Sub ScanByStateID(ByVal startRow As Integer, ByVal maxRows As Integer)
		'CONSTRUCT THE SELECT STATEMENT
		m_WhereString = " WHERE TM1.[StateID] = @StateID"
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString117 & "  FROM [Postcode] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[PostcodeGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString117 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PostcodeGUID] ) AS DK_PAGENUM   FROM [Postcode] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString117 &
				" FROM [Postcode] TM1 WITH (NOLOCK)" & m_WhereString &
				" ORDER BY TM1.[PostcodeGUID] "
		End If
		cmPostcodeSelect5 = connDefault.GetCommand(scmdbuf, False)
		If cmPostcodeSelect5.IDbCommand.Parameters.Count = 0 Then
			cmPostcodeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
		End If
		cmPostcodeSelect5.SetParameter(0 , rowPostcode("StateID"))
		PostcodeSelect5 = cmPostcodeSelect5.FetchData()

		RcdFound117 = 0
		ScanLoadPostcode()
		LoadDataPostcode(maxRows)
	End Sub


	''' <summary>
	''' Same as the keyed scans, with no WHERE clause and no parameter.
	''' </summary>
	Private Sub ScanStartPostcode(ByVal startRow As Integer, ByVal maxRows As Integer)
		'CONSTRUCT THE SELECT STATEMENT
		m_WhereString = ""
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString117 & "  FROM [Postcode] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[PostcodeGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString117 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PostcodeGUID] ) AS DK_PAGENUM   FROM [Postcode] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString117 &
				" FROM [Postcode] TM1 WITH (NOLOCK)" & m_WhereString &
				" ORDER BY TM1.[PostcodeGUID] "
		End If
		cmPostcodeSelect5 = connDefault.GetCommand(scmdbuf, False)
		PostcodeSelect5 = cmPostcodeSelect5.FetchData()
		RcdFound117 = 0
		ScanLoadPostcode()
		LoadDataPostcode(maxRows)
	End Sub


	''' <summary>
	''' Advances the reader and stores the result in HasMoreRows, which ScanLoadPostcode then tests.
	''' </summary>
	Private Sub ScanNextPostcode()
		cmPostcodeSelect5.HasMoreRows = PostcodeSelect5.Read()
		RcdFound117 = 0
		ScanLoadPostcode()
	End Sub

	''' <summary>
	''' When the reader has no row, RcdFound117 stays as the caller left it and rowPostcode is not
	''' touched.
	''' </summary>
	Private Sub ScanLoadPostcode()

		Gx_mode = StatementType.Select

		If cmPostcodeSelect5.HasMoreRows Then
			RcdFound117 = 1
			rowPostcode("PostcodeGUID") = dsDefault.Db.GetGuidNE(PostcodeSelect5, 0)
			rowPostcode("Suburb") = dsDefault.Db.GetString(PostcodeSelect5, 1)
			rowPostcode("Postcode") = dsDefault.Db.GetString(PostcodeSelect5, 2)
			rowPostcode("StateID") = dsDefault.Db.GetInt32(PostcodeSelect5, 3)
		End If

	End Sub


	Private Sub ScanEndPostcode()
		PostcodeSelect5.Close()
	End Sub

	''' <summary>
	''' Raised after the checks and before the SQL runs. An exception from a handler leaves this
	''' method and reaches Update's Catch, which rolls back the whole save.
	''' </summary>
	Private Sub AfterConfirmPostcode()
		OnPostcodeUpdating(New PostcodeEventArgs(rowPostcode, Gx_mode))

	End Sub


	Private Sub CreateNewRowPostcode()
		rowPostcode = PostcodeSet.Postcode.NewPostcodeRow()
	End Sub

	' Create a new empty record from the select statement of child table Postcode
	' and loads it into the data set.
	Private Sub LoadChildPostcode(ByVal startRow As Integer, ByVal maxRows As Integer)

		CreateNewRowPostcode()

		' The EnforceConstraints setting is saved here and restored after EndLoadData.
		Dim bSet As Boolean = PostcodeSet.EnforceConstraints
		PostcodeSet.Postcode.BeginLoadData()

		' Load the select statement into the dataset.
		ScanStartPostcode(startRow, maxRows)
		PostcodeSet.Postcode.EndLoadData()

		PostcodeSet.EnforceConstraints = bSet

	End Sub

	''' <summary>
	''' Copies at most maxRows rows. With three matching rows and maxRows -1, the counter never
	''' equals -1: three rows are added, the fourth Read returns False, RcdFound117 drops to 0 and
	''' the loop ends. With maxRows 10, the loop stops after ten rows even if the reader has more.
	''' </summary>
	Private Sub LoadDataPostcode(ByVal maxRows As Integer)

		Dim counter As Integer = 0

		If RcdFound117 <> 0 Then

			' Copies the current reader row into the empty row made just before this call.
			ScanLoadPostcode()

			While RcdFound117 <> 0 AndAlso counter <> maxRows
				counter = counter + 1

				' After this line rowPostcode belongs to the table, so a new detached row must be
				' made before the next copy, or the next copy would overwrite the row just added.
				LoadRowPostcode()

				' Create a new empty record for the next row of table Postcode.
				CreateNewRowPostcode()


				' Attempt to read the next record from the child table Postcode.
				ScanNextPostcode()
			End While

		End If

		' The final ScanNextPostcode leaves RcdFound117 at 0, so it is set back to 1 when any row
		' was loaded.
		If counter > 0 Then
			RcdFound117 = 1
		End If
		ScanEndPostcode()

		' Points rowPostcode at the table's last row, which may be a row that was in the dataset
		' before this fill.
		If PostcodeSet.Postcode.Count > 0 Then
			' Update the current row with the last row read.
			rowPostcode = PostcodeSet.Postcode(PostcodeSet.Postcode.Count - 1)
		End If

	End Sub

	''' <summary>
	''' The caller must have put the key in rowPostcode before this call, because ScanByPostcodeGUID
	''' reads it as the query parameter.
	''' </summary>
	Private Sub LoadByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

		Dim bSet As Boolean = PostcodeSet.EnforceConstraints
		PostcodeSet.Postcode.BeginLoadData()

		' Load the select statement into the dataset.
		ScanByPostcodeGUID(startRow, maxRows)
		PostcodeSet.Postcode.EndLoadData()

		PostcodeSet.EnforceConstraints = bSet

		If PostcodeSet.Postcode.Count > 0 Then
			' Update the current row with the last row read.
			rowPostcode = PostcodeSet.Postcode(PostcodeSet.Postcode.Count - 1)
		End If
	End Sub

	''' <summary>
	''' The caller must have put StateID in rowPostcode before this call.
	''' </summary>
	Private Sub LoadByStateID(ByVal startRow As Integer, ByVal maxRows As Integer)

		Dim bSet As Boolean = PostcodeSet.EnforceConstraints
		PostcodeSet.Postcode.BeginLoadData()

		' Load the select statement into the dataset.
		ScanByStateID(startRow, maxRows)
		PostcodeSet.Postcode.EndLoadData()

		PostcodeSet.EnforceConstraints = bSet

		If PostcodeSet.Postcode.Count > 0 Then
			' Update the current row with the last row read.
			rowPostcode = PostcodeSet.Postcode(PostcodeSet.Postcode.Count - 1)
		End If
	End Sub

	Private Sub AddRowPostcode()
		PostcodeSet.Postcode.AddPostcodeRow(rowPostcode)
	End Sub

	''' <summary>
	''' Raised after each insert, update or delete statement succeeds, with the row and statement
	''' type.
	''' </summary>
	Public Event PostcodeUpdated As PostcodeUpdateEventHandler
	Private Sub OnPostcodeUpdated(ByVal e As PostcodeEventArgs)
		If Not(PostcodeUpdatedEvent Is Nothing) Then
			RaiseEvent PostcodeUpdated(Me, e)
		End If
	End Sub

	''' <summary>
	''' Raised before each write, with the row and Gx_mode.
	''' </summary>
	Public Event PostcodeUpdating As PostcodeUpdateEventHandler
	Private Sub OnPostcodeUpdating(ByVal e As PostcodeEventArgs)
		If Not(PostcodeUpdatingEvent Is Nothing) Then
			RaiseEvent PostcodeUpdating(Me, e)
		End If
	End Sub

	' Disposes the DataStore.
	Protected Sub Cleanup()
		' After this call the adapter cannot reach the database until InitializeMembers runs
		' again.
		dsDefault.Dispose()
	End Sub
	''' <summary>
	''' Resets the per-call state. The originals get fresh placeholder objects until ReadRowPostcode
	''' fills them.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		RcdFound117 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = false
		m__SuburbOriginal = new Object()
		m__PostcodeOriginal = new Object()
		m__StateIDOriginal = new Object()
		IsModified = 0
		m_WhereString = ""


		If Me.Transaction Is Nothing Then
			' Picks up a transaction stored in the thread's named data slot, so calls on this
			' thread join it.
			Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If


	End Sub

	''' <summary>
	''' Thrown by Fill(dataSet, postcodeGUID) when no row has the key. Like the other nested
	''' exceptions, it has a protected constructor for deserialization.
	''' </summary>
	<Serializable()> _
	Public Class PostcodeNotFoundException
		Inherits Deklarit.DataNotFoundException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class


	''' <summary>
	''' Thrown by CheckIntegrityErrorsPostcode when the row's StateID has no StateRegion row.
	''' </summary>
	<Serializable()> _
	Public Class StateRegionForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class

	''' <summary>
	''' Inside this class, the unqualified name ForeignKeyNotFoundException resolves to this nested
	''' type, which CheckIntegrityErrorsPostcode throws when the StateRegion row exists.
	''' </summary>
	<Serializable()> _
	Public Class ForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown when the UPDLOCK read reports the row as locked.
	''' </summary>
	<Serializable()> _
	Public Class PostcodeDataLockedException
		Inherits Deklarit.DataLockedException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when the database row is gone or differs from the saved original values.
	''' </summary>
	<Serializable()> _
	Public Class PostcodeDataChangedException
		Inherits Deklarit.DataChangedException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when an insert hits an existing PostcodeGUID.
	''' </summary>
	<Serializable()> _
	Public Class PostcodeDuplicateKeyException
		Inherits Deklarit.DuplicateKeyException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when a Referrers row still points at the postcode being deleted.
	''' </summary>
	<Serializable()> _
	Public Class ReferrersInvalidDeleteException
		Inherits Deklarit.InvalidDeleteException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown when a Locations row still points at the postcode being deleted.
	''' </summary>
	<Serializable()> _
	Public Class LocationsInvalidDeleteException
		Inherits Deklarit.InvalidDeleteException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when an Address row still points at the postcode being deleted.
	''' </summary>
	<Serializable()> _
	Public Class AddressInvalidDeleteException
		Inherits Deklarit.InvalidDeleteException

		Public Sub New()
		End Sub

		Public Sub New( Byval message As String)
			Mybase.new(message)
		End Sub

		Public Sub New(Byval message As String, Byval inner As Exception)
			Mybase.new(message, inner)
		End Sub

		Protected Sub New( info As System.Runtime.Serialization.SerializationInfo,  context As System.Runtime.Serialization.StreamingContext)
			Mybase.new(info, context)
		End Sub
	End Class

	''' <summary>
	''' Carries the row and statement type to event handlers. Row can be replaced, but the adapter
	''' keeps working on rowPostcode and does not read the replacement back.
	''' </summary>
	Public Class PostcodeEventArgs
		Inherits EventArgs

		Private m_statementType As StatementType
		Private m_dataRow As PostcodeDataSet.PostcodeRow
		Public Sub New(row As PostcodeDataSet.PostcodeRow, statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As StatementType
			Get
				Return m_statementType
			End Get
		End Property
		Public Property Row() As PostcodeDataSet.PostcodeRow
			Get
				Return m_dataRow
			End Get
			Set(Value as PostcodeDataSet.PostcodeRow)
				m_dataRow = Value 
			End Set
		End Property
	End Class
	''' <summary>
	''' Signature shared by PostcodeUpdating and PostcodeUpdated.
	''' </summary>
	Public Delegate Sub PostcodeUpdateEventHandler(sender As Object, e As PostcodeEventArgs)

End Class
End Namespace
