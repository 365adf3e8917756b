' Reads rows of the SQL Server Account table into an AccountDataSet and writes that dataset's
' pending changes back, through both the standard IDataAdapter contract and IAccountDataAdapter.
' Each public call builds a fresh DataStore, opens a connection tied to the current transaction,
' does its work and disposes the store in Cleanup. Reads build a query for all rows, one page or
' one GUID, then copy each result into the shared rowAccount field and append it to the table.
' Update walks the changed rows inside one database transaction. Each row is inserted, updated or
' deleted after a concurrency check, and any failure rolls the whole batch back. The private steps
' hand state to each other through fields (row cursor, reader, mode, found flag), so one instance
' carries one operation at a time.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Resources
Imports System.Data
Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Diagnostics

Namespace MPBF.SQL
	''' <summary>
	''' The two IDataAdapter members Fill and Update are implemented by private forwarders further
	''' down, so all callers reach the same public overloads.
	''' </summary>
	Public Class AccountDataAdapter
		Implements System.Data.IDataAdapter
		Implements IAccountDataAdapter
		
		'************************************************************************
		' SectionType: Variables
		' ReferenceKey: Routine8D51FC1E-EC0E-4A34-9AF0-9D5212D32D74
		'************************************************************************
		
		#Region " Variables "
		
		''' <summary>
		''' Dataset the current call reads into or writes from; InitializeMembers replaces it, so
		''' each entry point reassigns it after initialising.
		''' </summary>
		Private AccountSet As AccountDataSet
		''' <summary>
		''' When this is still Nothing at Initialize, it is filled from the thread's named
		''' transaction slot, and it then stays set for later calls on this instance.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' Row cursor shared by the scan, load and write steps: scans fill it before it is added to
		''' the table, and Update points it at each changed row in turn.
		''' </summary>
		Private rowAccount As AccountDataSet.AccountRow
		
		''' <summary>
		''' Created lazily by GetFillParameters; a Value set on its single element makes the
		''' parameterless Fill load one account.
		''' </summary>
		Private fillDataParameters() As Common.DbParameter
		
		''' <summary>
		''' Column order here fixes the reader ordinals 0 to 5 used in ScanLoadAccount, so columns
		''' must be added or moved in both places together.
		''' </summary>
		Private ReadOnly m_SelectString111 As String = "TM1.[AccountGUID], TM1.[AccountName], TM1.[AccountAbbreviation], TM1.[AccountDescription], TM1.[AccountTypeID], TM1.[AccountColour]"
		
		#End Region
		
		'************************************************************************
		' SectionType: Constructor
		' ReferenceKey: Routine6592F976-6B48-4B85-BE0A-FCC0C3F2ADBC
		'************************************************************************
		
		#Region " Constructor "
		
		''' <summary>
		''' Runs at the start of every public operation, so each call gets a new dataset
		''' placeholder, reset state and its own DataStore, which Cleanup disposes. Initialize must
		''' run before the DataStore is built, because it resolves the transaction that the later
		''' connection requests use.
		''' </summary>
		Private Sub InitializeMembers()
			AccountSet = New AccountDataSet()
			Me.Initialize()
			dsDefault = new Deklarit.Data.DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub
		
		#End Region
		
		'************************************************************************
		' SectionType: Properties
		' ReferenceKey: Routine20C4CE43-372D-4251-93A4-603E31A1CF2F
		'************************************************************************
		
		#Region " Properties "
		
		''' <summary>
		''' Setting this before a call makes reads and writes join that transaction instead of the
		''' one found in the thread slot.
		''' </summary>
		Public Property Transaction() As IDbTransaction Implements IAccountDataAdapter.Transaction
			Get
				Return daCurrentTransaction
			End Get
			Set
				daCurrentTransaction = Value
			End Set
		End Property
		
		''' <summary>
		''' Always reports Passthrough; values assigned are discarded.
		''' </summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set
			End Set
		End Property
		
		''' <summary>
		''' Always reports Ignore; values assigned are discarded.
		''' </summary>
		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set
			End Set
		End Property
		
		''' <summary>
		''' Each read returns a new, empty collection, so mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
			Get
				Dim _tableMappings as New Common.DataTableMappingCollection()
				TableMappings = _tableMappings
			End Get
		End Property
		
		#End Region
		
		'************************************************************************
		' SectionType: Fill
		' ReferenceKey: Routine2C917731-FDBC-4354-B0E3-9A83CBF52EB2
		'************************************************************************
		
		#Region " Fill "
		
		''' <summary>
		''' Returns the tables the dataset already holds without querying the database; schemaType
		''' is not used. A dataset with no tables gives an empty array, since the bound Count - 1 is
		''' -1.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
			Dim tables(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(tables, 0)
			Return tables
		End Function
		
		'************************************************************************
		' SectionType: Routine
		' ReferenceKey: RoutineFF3CD7E7-EA63-4E6A-A5DD-63B10CC5CE60
		'************************************************************************
		Public Overridable Overloads Function Fill(ByVal dataSet As AccountDataSet, ByVal dataRecord As IDataRecord) As Integer
			' Only the AccountGUID column of the record is used; a DBNull there makes the cast
			' throw before any query runs.
			Return Fill (dataSet, CType(dataRecord("AccountGUID"), System.Guid))
		End Function
		'************************************************************************
		' SectionType: Routine
		' ReferenceKey: Routine71586BEB-464D-429A-ABFE-A2D8D46750A8
		'************************************************************************
		Public Overridable Overloads Function Fill(ByVal dataSet As AccountDataSet, ByVal dataRecord As DataRow) As Integer
			' Same key lookup as the IDataRecord overload, reading AccountGUID from a DataRow.
			Return Fill (dataSet, CType(dataRecord("AccountGUID"), System.Guid))
		End Function
		
		'************************************************************************
		' SectionType: Routine
		' ReferenceKey: Routine61EE519A-BD24-4CBE-9BFA-2A46E67135BC
		'************************************************************************
		Public Overridable Overloads Function Fill(ByVal dataSet As AccountDataSet, ByVal accountGUID As System.Guid) As Integer Implements IAccountDataAdapter.Fill
			' Turns a miss into AccountNotFoundException, so a return from this overload always
			' means the account was loaded; the result is always 0, not a row count.
			If Not Me.FillByAccountGUID(dataSet, accountGUID) Then
				Throw New AccountNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Account")))
			Else
				Return 0
			End If
		End Function
		
		'************************************************************************
		' SectionType: Routine
		' ReferenceKey: RoutineE0615516-DAF4-4C17-9A93-8416099A3EFA
		'************************************************************************
		Public Overridable Overloads Function Fill(ByVal dataSet As AccountDataSet) As Integer Implements IAccountDataAdapter.Fill
			' Once a Value is set on the GetFillParameters parameter, this overload loads only the
			' account whose GUID it holds. The Value must be a GUID, or a string that parses as one.
			If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
				' A GUID that matches no row throws AccountNotFoundException from this call, and
				' the load of all rows below is skipped.
				Me.Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
				Return 0
			End If
			
			Try
				' InitializeMembers replaces AccountSet, so the caller's dataset is assigned only
				' after it.
				Me.InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				AccountSet = dataSet
				' Start row 0 with maxRows -1 selects every row with no TOP or paging clause.
				LoadChildAccount(0,-1)
				' Marks the loaded rows Unchanged, so a later Update does not try to insert them
				' again.
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			Return 0
		End Function
		
		'************************************************************************
		' SectionType: Routine
		' ReferenceKey: RoutineFDFC1FA5-DEEA-4EEE-9423-315A96002CC3
		'************************************************************************
		Public Overridable Function FillByAccountGUID(ByVal dataSet As AccountDataSet, ByVal accountGUID As System.Guid) As Boolean Implements IAccountDataAdapter.FillByAccountGUID
			' Returns whether a row was found instead of throwing; the row, if any, is appended to
			' the dataset's Account table.
			Me.InitializeMembers()
			
			Try
				connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				AccountSet = dataSet
				' This detached row only carries the key: ScanByAccountGUID reads the parameter
				' value from rowAccount("AccountGUID"), and the scan then fills and appends the
				' same row.
				rowAccount = AccountSet.Account.NewAccountRow()
				rowAccount.AccountGUID = accountGUID
				LoadByAccountGUID(0,-1)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			' LoadDataAccount leaves RcdFound111 at 1 when it appended at least one row. Otherwise
			' it is 0, either from the failed first read or from the scan that ended the loop, so
			' the result is True exactly when the key matched.
			If RcdFound111 = 0 Then
				Return False
			Else
				Return True
			End If
		End Function
		
		'************************************************************************
		' SectionType: Routine
		' ReferenceKey: Routine4E5E38D1-EAFB-4579-8BCC-502066B38DB1
		'************************************************************************
		Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IAccountDataAdapter.Fill
			' A DataSet that is not an AccountDataSet is filled through a new AccountDataSet,
			' which is then merged into it.
			AccountSet = TryCast(dataSet, AccountDataSet)
			If Not (AccountSet Is Nothing) Then
				Return Me.Fill(AccountSet)
			End If
			
			' The temporary dataset is filled through the AccountDataSet overload, so a set fill
			' parameter also narrows this path.
			AccountSet = New AccountDataSet()
			Me.Fill(AccountSet)
			dataSet.Merge(AccountSet)
			Return 0
		End Function
		
		''' <summary>
		''' Explicit interface forwarder; callers holding only an IDataAdapter reach Fill(DataSet)
		''' through it.
		''' </summary>
		Private Function IDataAdapterFill(ByVal dataSet As System.Data.DataSet) As System.Int32 Implements System.Data.IDataAdapter.Fill
			Return Me.Fill(dataSet)
		End Function
		
		#End Region
		
		'************************************************************************
		' SectionType: FillPage
		' ReferenceKey: RoutineAE9DBEDA-A66E-4D7F-AD07-AEC120B48F73
		'************************************************************************
		
		#Region " FillPage "
		
		''' <summary>
		''' startRow is zero-based and maxRows caps the count. For example, startRow 20 with maxRows
		''' 10 loads the rows numbered 21 to 30 in AccountGUID order. A negative maxRows loads every
		''' row. Returns 0, not the number loaded.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As AccountDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAccountDataAdapter.FillPage
			Me.InitializeMembers()
			
			Try
				connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				AccountSet = dataSet
				LoadChildAccount(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			Return 0
		End Function
		
		#End Region
		
		'************************************************************************
		' SectionType: GetRecordCount
		' ReferenceKey: RoutineAE162312-F30B-4638-8AA8-EDA94420E7B1
		'************************************************************************
		
		#Region " GetRecordCount "
		
		''' <summary>
		''' Cleanup runs after the count has been read, so the value is returned even though the
		''' store is disposed on the way out.
		''' </summary>
		Public Overridable Function GetRecordCount() As Integer Implements IAccountDataAdapter.GetRecordCount
			Try
				Me.InitializeMembers()
				Return GetInternalRecordCount()
			Finally
				Me.Cleanup()
			End Try
		End Function
		
		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			
			' NOLOCK lets the count read uncommitted rows, so it can differ from what a following
			' Fill returns.
			cmAccountSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Account] WITH (NOLOCK) ", false)
			AccountSelect1 = cmAccountSelect1.FetchData()
			' Guards against a NULL first column, giving 0 instead of a cast failure.
			If AccountSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = AccountSelect1.GetInt32(0)
			End If
			AccountSelect1.Close()
			Return recordCount
		End Function
		
		#End Region
		
		'************************************************************************
		' SectionType: GetFillParameters
		' ReferenceKey: RoutineF910CBBD-E86B-4E8B-A738-330577F93344
		'************************************************************************
		
		#Region " GetFillParameters "
		
		''' <summary>
		''' Builds one GUID-typed parameter through the SqlClient provider factory on first use and
		''' returns the same array afterwards, so a Value set by the caller persists into later Fill
		''' calls.
		''' </summary>
		Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				Dim provider As Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim accountGUID As Common.DbParameter = provider.CreateParameter()
				accountGUID.ParameterName = "AccountGUID"
				accountGUID.DbType = DbType.Guid
				fillDataParameters = New Common.DbParameter() {accountGUID}
			End If
			Return fillDataParameters
		End Function
		
		#End Region
		
		'************************************************************************
		' SectionType: Update
		' ReferenceKey: Routine93F7D25F-0BF6-4C1F-B805-9E9514BB1FCB
		'************************************************************************
		
		#Region " Update "
		
		''' <summary>
		''' Writes every changed row of the dataset's Account table. Added rows are inserted,
		''' deleted rows deleted and other changed rows updated, all in one transaction. Any
		''' exception, including one thrown by an AccountUpdating or AccountUpdated handler, rolls
		''' back every write in the batch. A dataset that is Nothing or of another type raises
		''' ArgumentException before any transaction is started.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IAccountDataAdapter.Update
			Me.InitializeMembers()
			' A DataSet of another type gives Nothing here and, like Nothing, reaches the
			' ArgumentException below.
			AccountSet = TryCast(dataSet, AccountDataSet)
			
			connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			If Not AccountSet Is Nothing Then
				Try
					' Opened before the loop so that all inserts, updates and deletes, and the
					' update locks taken by the concurrency checks, belong to one transaction.
					connDefault.BeginTransaction() ' DBMS_Start
					For	Each rowAccount In AccountSet.Account
						If Helpers.IsRowChanged(rowAccount) Then
							' Must run before the dispatch below: it sets _Gxremove and, for
							' deleted rows, swaps rowAccount for a readable clone.
							ReadRowAccount()
							' Added rows go to InsertAccount; of the rest, rows flagged by
							' ReadRowAccount as deleted go to Delete and the others to
							' UpdateAccount.
							If rowAccount.RowState =DataRowState.Added Then
								InsertAccount()
							Else
								If _Gxremove Then
									Delete()
								Else
									UpdateAccount()
								End If
							End If
						End If
					Next
					' Changes are accepted only after every row has been written and committed, so
					' the dataset keeps its pending state if any row or the commit fails.
					connDefault.Commit()  'DBMS_Commit
					dataSet.AcceptChanges()
				Catch ex1 As Exception
					' Undoes every statement of the batch, then rethrows so the caller sees the
					' original failure; the dataset is left with its pending changes.
					connDefault.Rollback() 'DBMS_Rollback
					Throw ex1
				Finally
					Me.Cleanup()
				End Try
			Else
				Me.Cleanup()
				Throw New ArgumentException(m_resourceManager.GetString("nulldset"))
			End If
			Return 0
		End Function
		
		Private Function IDataAdapterUpdate(ByVal dataSet As System.Data.DataSet) As System.Int32 Implements System.Data.IDataAdapter.Update
			Return Me.Update(dataSet)
		End Function
		
		#End Region
		
		'************************************************************************
		' SectionType: InternalMethods
		' ReferenceKey: Routine9FB14EF7-0295-42F3-B0FD-8450D6DA743B
		'************************************************************************
		
		#Region " Internal methods "
		
		'************************************************************************
		' SectionType: Load
		' ReferenceKey: Routine581A7CC7-EF38-4A01-A46E-53FA16F9BF5F
		'************************************************************************
		
		Private Sub LoadRowAccount()
			AddRowAccount()
		End Sub
		
		''' <summary>
		''' Captures the values the row had when loaded, which CheckOptimisticConcurrencyAccount
		''' later compares with the database. It also records whether the row is a deletion.
		''' </summary>
		Private Sub ReadRowAccount()
			Gx_mode = Utils.Mode.FromRowState(rowAccount.RowState)
			' Only rows that are not Added have an Original version; an Added row has none, so its
			' current values are captured instead.
			If Not rowAccount.RowState = DataRowState.Added Then
				m__AccountNameOriginal = rowAccount("AccountName",DataRowVersion.Original)
				m__AccountAbbreviationOriginal = rowAccount("AccountAbbreviation",DataRowVersion.Original)
				m__AccountDescriptionOriginal = rowAccount("AccountDescription",DataRowVersion.Original)
				m__AccountTypeIDOriginal = rowAccount("AccountTypeID",DataRowVersion.Original)
				m__AccountColourOriginal = rowAccount("AccountColour",DataRowVersion.Original)
			Else
				m__AccountNameOriginal = rowAccount("AccountName")
				m__AccountAbbreviationOriginal = rowAccount("AccountAbbreviation")
				m__AccountDescriptionOriginal = rowAccount("AccountDescription")
				m__AccountTypeIDOriginal = rowAccount("AccountTypeID")
				m__AccountColourOriginal = rowAccount("AccountColour")
			End If
			' A Deleted DataRow's current values cannot be read, so the clone of its original
			' version supplies AccountGUID to the DELETE and the later checks.
			_Gxremove= rowAccount.RowState = DataRowState.Deleted
			If _Gxremove Then
				rowAccount = DataSetUtil.CloneOriginalDataRow(rowAccount)
			End If
		End Sub
		
		''' <summary>
		''' Rejects an empty GUID as the key before an insert or update is sent to the database.
		''' </summary>
		Private Sub CheckExtendedTableAccount()
			Dim EmptyGUID As Guid = Guid.Empty
			If CType(rowAccount.AccountGUID, Guid).Equals(EmptyGUID) Then
				Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Account GUID"))
			End If
		End Sub
		
		''' <summary>
		''' Reads one account by key into rowAccount, setting RcdFound111 to 1 when it exists and 0
		''' when it does not.
		''' </summary>
		Private Sub GetByPrimaryKey()
			Dim AccountSelect2 As IDataReader
			Dim cmAccountSelect2 as ReadWriteCommand = connDefault.GetCommand("SELECT [AccountGUID], [AccountName], [AccountAbbreviation], [AccountDescription], [AccountTypeID], [AccountColour] FROM [Account] WITH (NOLOCK) WHERE [AccountGUID] = @AccountGUID ", false)
			If cmAccountSelect2.IDbCommand.Parameters.Count = 0 Then
				cmAccountSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
			End If
			cmAccountSelect2.SetParameterGuid(0, rowAccount("AccountGUID"))
			 AccountSelect2 = cmAccountSelect2.FetchData()
			' Mode is saved and restored around the assignment, so Gx_mode ends with the value it
			' had on entry.
			If cmAccountSelect2.HasMoreRows Then
				RcdFound111 = 1
				rowAccount("AccountGUID") = dsDefault.Db.GetGuidNE  (AccountSelect2, 0)
				rowAccount("AccountName") = dsDefault.Db.GetString  (AccountSelect2, 1)
				rowAccount("AccountAbbreviation") = dsDefault.Db.GetString  (AccountSelect2, 2)
				rowAccount("AccountDescription") = dsDefault.Db.GetString  (AccountSelect2, 3)
				rowAccount("AccountTypeID") = dsDefault.Db.GetInt32  (AccountSelect2, 4)
				rowAccount("AccountColour") = dsDefault.Db.GetInt32NE  (AccountSelect2, 5)
				sMode111 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode111
			Else
				RcdFound111 = 0
			End If
			AccountSelect2.Close()
		End Sub
		
		''' <summary>
		''' Optimistic concurrency check for update and delete; rows in Insert mode skip it. It
		''' reads the stored row under an update lock and compares every non-key column with the
		''' values captured by ReadRowAccount.
		''' </summary>
		Private Sub CheckOptimisticConcurrencyAccount()
				If Gx_mode <> StatementType.Insert Then
					Dim AccountSelect3 As IDataReader
					' UPDLOCK holds the row for the open transaction, so it cannot be changed by
					' another session between this check and the write that follows.
					Dim cmAccountSelect3 as ReadWriteCommand = connDefault.GetCommand("SELECT [AccountGUID], [AccountName], [AccountAbbreviation], [AccountDescription], [AccountTypeID], [AccountColour] FROM [Account] WITH (UPDLOCK) WHERE [AccountGUID] = @AccountGUID ", false)
					If cmAccountSelect3.IDbCommand.Parameters.Count = 0 Then
						cmAccountSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
					End If
					cmAccountSelect3.SetParameterGuid(0, rowAccount("AccountGUID"))
					 AccountSelect3 = cmAccountSelect3.FetchData()
					' A row held by another session raises AccountDataLockedException, which
					' Update turns into a rollback of the batch.
					If cmAccountSelect3.Locked Then
						AccountSelect3.Close()
						Throw new AccountDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, m_resourceManager.GetString("lock"), resourceManagerTables.GetString("Account")))
					End If
					' A vanished row or any differing column raises AccountDataChangedException.
					' For example, if this dataset loaded AccountName "Cash" and another session
					' has since stored "Bank", the name comparison fails and nothing in the batch
					' is written.
					If ( Not cmAccountSelect3.HasMoreRows OrElse ( Not StringUtil.ObjectStringEquals(m__AccountNameOriginal, dsDefault.Db.GetString  (AccountSelect3, 1)) OrElse  Not StringUtil.ObjectStringEquals(m__AccountAbbreviationOriginal, dsDefault.Db.GetString  (AccountSelect3, 2)) OrElse  Not StringUtil.ObjectStringEquals(m__AccountDescriptionOriginal, dsDefault.Db.GetString  (AccountSelect3, 3)) OrElse  Not m__AccountTypeIDOriginal.Equals(dsDefault.Db.GetInt32  (AccountSelect3, 4)) OrElse  Not m__AccountColourOriginal.Equals(dsDefault.Db.GetInt32NE  (AccountSelect3, 5))))Then
						AccountSelect3.Close()
						Throw new AccountDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, m_resourceManager.GetString("waschg"), resourceManagerTables.GetString("Account")))
					End If
					AccountSelect3.Close()
				End If
		End Sub
		
		''' <summary>
		''' Order matters: the checks run before AccountUpdating is raised, and the handler runs
		''' before the INSERT, so a handler can still change rowAccount's values or abort by
		''' throwing.
		''' </summary>
		Private Sub InsertAccount()
				CheckOptimisticConcurrencyAccount()
				CheckExtendedTableAccount()
				AfterConfirmAccount()
				Dim cmAccountInsert4 as ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Account] ([AccountGUID], [AccountName], [AccountAbbreviation], [AccountDescription], [AccountTypeID], [AccountColour]) VALUES (@AccountGUID, @AccountName, @AccountAbbreviation, @AccountDescription, @AccountTypeID, @AccountColour)", FALSE)
					' Parameters are added only while the command has none, so a command that
					' already carries them is reused with fresh values; their order must match the
					' positional indexes set below.
					If cmAccountInsert4.IDbCommand.Parameters.Count = 0 Then
						cmAccountInsert4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
						cmAccountInsert4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountName", DbType.AnsiString, 50 ))
						cmAccountInsert4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountAbbreviation", DbType.AnsiString, 10 ))
						cmAccountInsert4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountDescription", DbType.AnsiString, 255 ))
						cmAccountInsert4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountTypeID", DbType.Int32))
						cmAccountInsert4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountColour", DbType.Int32))
					End If
					' With the duplicate key bit in ErrorMask, a key clash is read back through
					' DupKey and turned into AccountDuplicateKeyException.
					cmAccountInsert4.ErrorMask = cmAccountInsert4.ErrorMask Or ErrorMask.DuplicateKeyError
					cmAccountInsert4.SetParameterGuid(0, rowAccount("AccountGUID"))
					cmAccountInsert4.SetParameter(1, rowAccount("AccountName"))
					cmAccountInsert4.SetParameter(2, rowAccount("AccountAbbreviation"))
					cmAccountInsert4.SetParameter(3, rowAccount("AccountDescription"))
					cmAccountInsert4.SetParameter(4, rowAccount("AccountTypeID"))
					cmAccountInsert4.SetParameterNumeric(5, rowAccount("AccountColour"))
					cmAccountInsert4.ExecuteStmt()
					If cmAccountInsert4.DupKey Then
						Throw new AccountDuplicateKeyException(m_resourceManager.GetString("noupdate"))
					End If
					' AccountUpdated is raised only after the statement ran, so handlers see rows
					' that were written within the still-open transaction.
					OnAccountUpdated(New AccountEventArgs(rowAccount, StatementType.Insert))
				EndLevelAccount()
		End Sub
		
		''' <summary>
		''' Same check, validate, event and write sequence as InsertAccount; the row is known to
		''' exist because the concurrency check just found it under lock.
		''' </summary>
		Private Sub UpdateAccount()
				CheckOptimisticConcurrencyAccount()
				CheckExtendedTableAccount()
				AfterConfirmAccount()
				Dim cmAccountUpdate4 as ReadWriteCommand = connDefault.GetCommand("UPDATE [Account] SET [AccountName]=@AccountName, [AccountAbbreviation]=@AccountAbbreviation, [AccountDescription]=@AccountDescription, [AccountTypeID]=@AccountTypeID, [AccountColour]=@AccountColour  WHERE [AccountGUID] = @AccountGUID", FALSE)
					If cmAccountUpdate4.IDbCommand.Parameters.Count = 0 Then
						cmAccountUpdate4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountName", DbType.AnsiString, 50 ))
						cmAccountUpdate4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountAbbreviation", DbType.AnsiString, 10 ))
						cmAccountUpdate4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountDescription", DbType.AnsiString, 255 ))
						cmAccountUpdate4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountTypeID", DbType.Int32))
						cmAccountUpdate4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountColour", DbType.Int32))
						' The key parameter is added last, to match index 5 used for the WHERE
						' clause below.
						cmAccountUpdate4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
					End If
					cmAccountUpdate4.SetParameter(0, rowAccount("AccountName"))
					cmAccountUpdate4.SetParameter(1, rowAccount("AccountAbbreviation"))
					cmAccountUpdate4.SetParameter(2, rowAccount("AccountDescription"))
					cmAccountUpdate4.SetParameter(3, rowAccount("AccountTypeID"))
					cmAccountUpdate4.SetParameterNumeric(4, rowAccount("AccountColour"))
					cmAccountUpdate4.SetParameterGuid(5, rowAccount("AccountGUID"))
					cmAccountUpdate4.ExecuteStmt()
					OnAccountUpdated(New AccountEventArgs(rowAccount, StatementType.Update))
				EndLevelAccount()
		End Sub
		
		''' <summary>
		''' Gx_mode is forced to Delete, so the concurrency check runs and AccountUpdating reports a
		''' delete even though no empty-key check is made.
		''' </summary>
		Private Sub Delete()
			Gx_mode = StatementType.Delete
				CheckOptimisticConcurrencyAccount()
				AfterConfirmAccount()
				Dim cmAccountDelete4 As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Account]  WHERE [AccountGUID] = @AccountGUID", False)
				If cmAccountDelete4.IDbCommand.Parameters.Count = 0 Then
					cmAccountDelete4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
				End If
				' A foreign key failure is flagged rather than raised directly, so
				' CheckDeleteErrorsAccount can report which table blocks the delete.
				cmAccountDelete4.ErrorMask = cmAccountDelete4.ErrorMask Or ErrorMask.ForeignKeyError
				cmAccountDelete4.SetParameterGuid(0, rowAccount("AccountGUID"))
				cmAccountDelete4.ExecuteStmt()
				If cmAccountDelete4.ForeignKeyError Then
					CheckDeleteErrorsAccount()
				End If
				OnAccountUpdated(New AccountEventArgs(rowAccount, StatementType.Delete))
				' Acts on the clone made by ReadRowAccount, not on the row in the caller's
				' dataset; the caller's row is settled by AcceptChanges after the commit.
				rowAccount.Delete()
			' Gx_mode is saved, forced to Delete for EndLevelAccount and restored, so it ends with
			' the value it had before this step.
			sMode111 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelAccount()
			Gx_mode = sMode111
		End Sub
		
		''' <summary>
		''' Called after a foreign key failure on delete; throws ItemsInvalidDeleteException when
		''' any Items row still references this account. If none does, the method returns without
		''' raising anything.
		''' </summary>
		Private Sub CheckDeleteErrorsAccount()
				Dim AccountSelect5 As IDataReader
				Dim cmAccountSelect5 as ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [ItemGUID] FROM [Items] WITH (NOLOCK) WHERE [AccountGUID] = @AccountGUID ", false)
				If cmAccountSelect5.IDbCommand.Parameters.Count = 0 Then
					cmAccountSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
				End If
				cmAccountSelect5.SetParameterGuid(0, rowAccount("AccountGUID"))
				 AccountSelect5 = cmAccountSelect5.FetchData()
				If cmAccountSelect5.HasMoreRows Then
					AccountSelect5.Close()
					Throw New ItemsInvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "Items"))
				End If
				AccountSelect5.Close()
		End Sub
		
		''' <summary>
		''' Clears the modified flag after each row's write.
		''' </summary>
		Private Sub EndLevelAccount()
				IsModified = 0
		End Sub
		
		'************************************************************************
		' SectionType: Scan
		' ReferenceKey: Routine107A545A-D773-498A-9060-B1A4EBBD1F3D
		'************************************************************************
		
		Private Sub ScanByAccountGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			' Loads the rows whose key equals rowAccount's AccountGUID, so the caller must put the
			' key into rowAccount first.
			m_WhereString =" WHERE TM1.[AccountGUID] = @AccountGUID"
			' Three shapes: maxRows below 0 loads all matches, startRow 0 uses TOP maxRows, and
			' any other startRow pages with ROW_NUMBER.
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf ="SELECT TOP "+ maxRows.ToString() +"  "+ m_SelectString111+  "  FROM [Account] TM1 WITH (NOLOCK)" + m_WhereString+ " ORDER BY TM1.[AccountGUID]"
				Else
					' Paging is one-based inside the query: startRow 20 with maxRows 10 gives
					' BETWEEN 21 AND 30. The extra DK_PAGENUM column comes after ordinal 5 and is
					' not read.
					scmdbuf =" SELECT * FROM ( SELECT  "+ m_SelectString111+ ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AccountGUID] ) AS DK_PAGENUM   FROM [Account] TM1 WITH (NOLOCK) "+ m_WhereString+ " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN "+ (startRow + 1).ToString()+ " AND "+ (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf  =  "SELECT " + m_SelectString111 +  " FROM [Account] TM1 WITH (NOLOCK)" + m_WhereString+ " ORDER BY TM1.[AccountGUID] "
			End If
			
			cmAccountSelect4 =connDefault.GetCommand(scmdbuf, FALSE)
			If cmAccountSelect4.IDbCommand.Parameters.Count = 0 Then
				cmAccountSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
			End If
			cmAccountSelect4.SetParameterGuid(0, rowAccount("AccountGUID"))
			AccountSelect4 = cmAccountSelect4.FetchData()
			RcdFound111 = 0
			ScanLoadAccount()
			LoadDataAccount(maxRows) 
		End Sub
		
		''' <summary>
		''' Same query shapes as ScanByAccountGUID with no WHERE clause, so it covers the whole
		''' table in AccountGUID order. It leaves the reader open for LoadDataAccount, which closes
		''' it.
		''' </summary>
		Private Sub ScanStartAccount(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString ="" 
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf  =  "SELECT TOP "+ maxRows.ToString() +"  "+ m_SelectString111+  "  FROM [Account] TM1 WITH (NOLOCK)" + m_WhereString+ " ORDER BY TM1.[AccountGUID]"
				Else
					scmdbuf  =  " SELECT * FROM ( SELECT  "+ m_SelectString111+ ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AccountGUID] ) AS DK_PAGENUM   FROM [Account] TM1 WITH (NOLOCK) "+ m_WhereString+ " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN "+ (startRow + 1).ToString()+ " AND "+ (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf  =  "SELECT " + m_SelectString111 +  " FROM [Account] TM1 WITH (NOLOCK)" + m_WhereString+ " ORDER BY TM1.[AccountGUID] "
			End If
			cmAccountSelect4 =connDefault.GetCommand(scmdbuf, FALSE)
			AccountSelect4 = cmAccountSelect4.FetchData()
			RcdFound111 = 0
			ScanLoadAccount()
			LoadDataAccount(maxRows) 
		End Sub
		
		Private Sub ScanNextAccount()
			' Advances the shared reader and records whether a row was read, which ScanLoadAccount
			' uses to decide whether to copy.
			cmAccountSelect4.HasMoreRows = AccountSelect4.Read()
			RcdFound111 = 0
			ScanLoadAccount()
		End Sub
		
		''' <summary>
		''' Copies the reader's current row into rowAccount by ordinal, in the column order of
		''' m_SelectString111, and sets RcdFound111 to 1. When no row is left, RcdFound111 keeps the
		''' 0 set by the caller.
		''' </summary>
		Private Sub ScanLoadAccount()
			Gx_mode  = StatementType.Select
			If cmAccountSelect4.HasMoreRows Then
				RcdFound111 = 1
				rowAccount("AccountGUID") = dsDefault.Db.GetGuidNE  (AccountSelect4, 0)
				rowAccount("AccountName") = dsDefault.Db.GetString  (AccountSelect4, 1)
				rowAccount("AccountAbbreviation") = dsDefault.Db.GetString  (AccountSelect4, 2)
				rowAccount("AccountDescription") = dsDefault.Db.GetString  (AccountSelect4, 3)
				rowAccount("AccountTypeID") = dsDefault.Db.GetInt32  (AccountSelect4, 4)
				rowAccount("AccountColour") = dsDefault.Db.GetInt32NE  (AccountSelect4, 5)
			End If
		End Sub
		
		''' <summary>
		''' Closes the reader opened by the scan; LoadDataAccount calls it after its loop.
		''' </summary>
		Private Sub ScanEndAccount()
			AccountSelect4.Close()
		End Sub
		
		#End Region
		
		'************************************************************************
		' SectionType: Events
		' ReferenceKey: Routine1513AF67-610E-46A6-BC26-5238AC94F604
		'************************************************************************
		
		#Region " Events "
		
		''' <summary>
		''' Raises AccountUpdating with the row and its current mode before each write; a handler
		''' that throws stops the batch and triggers the rollback in Update.
		''' </summary>
		Private Sub AfterConfirmAccount()
			OnAccountUpdating(New AccountEventArgs(rowAccount, Gx_mode))
		End Sub
		
		#End Region
		
		'************************************************************************
		' SectionType: CreateNewRow
		' ReferenceKey: Routinee69a3b99-ea72-4560-9c6f-003955eace7b
		'************************************************************************
		
		#Region " Create New Row "
		
		''' <summary>
		''' A fresh detached row for the next scan result; it joins the table only through
		''' AddRowAccount.
		''' </summary>
		Private Sub CreateNewRowAccount()
			rowAccount = AccountSet.Account.NewAccountRow()
		End Sub
		
		''' <summary>
		''' A blank row must exist before scanning, because the first scan result is copied into
		''' rowAccount before it is appended.
		''' </summary>
		Private Sub LoadChildAccount(ByVal startRow As Integer, ByVal maxRows As Integer)
			CreateNewRowAccount()
			' BeginLoadData suspends notifications, index upkeep and constraints while rows are
			' appended; the saved EnforceConstraints value is put back afterwards.
			Dim enforce As Boolean = AccountSet.EnforceConstraints
			AccountSet.Account.BeginLoadData()
			ScanStartAccount(startRow, maxRows)
			AccountSet.Account.EndLoadData()
			AccountSet.EnforceConstraints = enforce
		End Sub
		
		''' <summary>
		''' Appends scan results until the reader runs out or maxRows rows are loaded. Each pass
		''' appends the filled row, creates a new blank one and reads the next result into it. For
		''' example, with 3 matching rows and maxRows 2, two rows are appended and the third read is
		''' left unused.
		''' </summary>
		Private Sub LoadDataAccount(ByVal maxRows As Integer)
			Dim currentMaxRows As Integer = 0
			If RcdFound111 <> 0 Then
				ScanLoadAccount()
				' A negative maxRows is never equal to the counter, so only the end of the rows
				' stops the loop; maxRows 0 stops it before any row is appended.
				While RcdFound111 <> 0 AndAlso currentMaxRows <> maxRows
					currentMaxRows = currentMaxRows + 1
					LoadRowAccount()
					CreateNewRowAccount()
					ScanNextAccount()
				End While
			End If
			' Marks success when any row was appended, since the last scan in the loop has reset
			' RcdFound111 to 0.
			If currentMaxRows > 0 Then
				RcdFound111 = 1
			End If
			ScanEndAccount()
			' Points rowAccount back at the last appended row, leaving the trailing blank row
			' unused.
			If AccountSet.Account.Count > 0 Then
				rowAccount = AccountSet.Account(AccountSet.Account.Count - 1)
			End If
		End Sub
		
		''' <summary>
		''' Same load bracket as LoadChildAccount, but without creating a blank row, since
		''' FillByAccountGUID supplies the keyed one.
		''' </summary>
		Private Sub LoadByAccountGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim enforce As Boolean = AccountSet.EnforceConstraints
			AccountSet.Account.BeginLoadData()
			ScanByAccountGUID(startRow, maxRows)
			AccountSet.Account.EndLoadData()
			AccountSet.EnforceConstraints = enforce
			If AccountSet.Account.Count > 0 Then
				rowAccount = AccountSet.Account(AccountSet.Account.Count - 1)
			End If
		End Sub
		
		''' <summary>
		''' Appends rowAccount to the Account table; the row must still be detached here.
		''' </summary>
		Private Sub AddRowAccount()
			AccountSet.Account.AddAccountRow(rowAccount)
		End Sub
		
		#End Region
		
		'************************************************************************
		' SectionType: OnEvent
		' ReferenceKey: Routine612A8630-6766-41C6-A934-A77EADB89D4B
		'************************************************************************
		
		#Region " On Event Updated "
		
		''' <summary>
		''' Raised after each insert, update or delete statement has run inside the Update
		''' transaction.
		''' </summary>
		Public Event AccountUpdated As AccountUpdateEventHandler
		
		Private Sub OnAccountUpdated(ByVal e As AccountEventArgs)
			RaiseEvent AccountUpdated(Me, e)
		End Sub
		
		#End Region
		
		'************************************************************************
		' SectionType: OnEvent
		' ReferenceKey: Routine476411B1-95A5-4204-9051-F40B94DD9C27
		'************************************************************************
		
		#Region " On Event Updating "
		
		''' <summary>
		''' Raised before each insert, update or delete statement, after the concurrency and key
		''' checks.
		''' </summary>
		Public Event AccountUpdating As AccountUpdateEventHandler
		
		Private Sub OnAccountUpdating(ByVal e As AccountEventArgs)
			RaiseEvent AccountUpdating(Me, e)
		End Sub
		
		
		#End Region
		
		'************************************************************************
		' SectionType: Variables
		' ReferenceKey: Routine5EDB2FBB-02DC-4B21-808C-4F24989E9DB1
		'************************************************************************
		
		#Region " Private variables "
		
		''' <summary>
		''' Set to 1 when the last scan or lookup found a row and 0 otherwise; FillByAccountGUID
		''' reads it for its result.
		''' </summary>
		Private RcdFound111 As Int16
		Private IsModified As Int16
		Private recordCount As Int32
		''' <summary>
		''' SQL text of the current scan, built by ScanStartAccount or ScanByAccountGUID.
		''' </summary>
		Private scmdbuf As String
		Private m_WhereString As String
		''' <summary>
		''' True while the row being written by Update is a deletion.
		''' </summary>
		Private _Gxremove As Boolean
		Private dsDefault As Deklarit.Data.DataStore
		Private m_resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		''' <summary>
		''' Connection for the current call, taken from dsDefault with the current transaction;
		''' Update begins, commits and rolls back on it.
		''' </summary>
		Private connDefault As ReadWriteConnection
		Private cmAccountSelect1 As ReadWriteCommand
		Dim AccountSelect1 As System.Data.IDataReader
		''' <summary>
		''' Scan command and reader shared by the scan steps, from start to close.
		''' </summary>
		Private cmAccountSelect4 As ReadWriteCommand
		Dim AccountSelect4 As System.Data.IDataReader
		''' <summary>
		''' Statement kind of the row being processed; it is passed to AccountUpdating and decides
		''' whether the concurrency check runs.
		''' </summary>
		Private Gx_mode As StatementType
		Private sMode111 As StatementType
		
		
		''' <summary>
		''' Values captured by ReadRowAccount for the concurrency comparison; Initialize sets them
		''' to placeholder objects.
		''' </summary>
		Private m__AccountNameOriginal As Object
		Private m__AccountAbbreviationOriginal As Object
		Private m__AccountDescriptionOriginal As Object
		Private m__AccountTypeIDOriginal As Object
		Private m__AccountColourOriginal As Object
		
		#End Region
		
		'************************************************************************
		' SectionType: Routine
		' ReferenceKey: Routine7D3DEEE6-E1E7-4D7D-8762-E54B05AAF59D
		'************************************************************************
		
		#Region " Cleanup "
		
		''' <summary>
		''' Disposes the DataStore made in InitializeMembers; every public entry point calls it on
		''' the way out, including when it throws.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub
		
		''' <summary>
		''' Resets the per-call state, loads the resource managers used for error messages and table
		''' names, and resolves the transaction.
		''' </summary>
		Private Sub Initialize()
			m_resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound111 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = false
			m__AccountNameOriginal = New Object()
			m__AccountAbbreviationOriginal = New Object()
			m__AccountDescriptionOriginal = New Object()
			m__AccountTypeIDOriginal = New Object()
			m__AccountColourOriginal = New Object()
			IsModified = 0
			m_WhereString = ""
			
			' An explicit Transaction wins; otherwise the transaction stored in the thread's named
			' slot is used, or none if that slot is empty.
			If Transaction Is Nothing Then
				Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
			End If
		End Sub
		
		#End Region
		
		'************************************************************************
		' SectionType: EnumerationInternalType
		' ReferenceKeyX: Routine72ED77C7-B139-4BFA-AEC9-0CFD822CBE21
		'************************************************************************
		
		#Region " EventArgs and delegate "
		
		''' <summary>
		''' Signature of both AccountUpdating and AccountUpdated handlers.
		''' </summary>
		Public Delegate Sub AccountUpdateEventHandler(sender As Object, e As AccountEventArgs)
		
		''' <summary>
		''' Carries the affected row and the statement kind; for deletes the row is the clone of the
		''' original values.
		''' </summary>
		Public Class AccountEventArgs
			Inherits EventArgs
			Public Sub New(ByVal row As AccountDataSet.AccountRow, ByVal statementType As StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub
			Private m_statementType As StatementType
			
			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property
			
			Private m_dataRow As AccountDataSet.AccountRow
			
			Public Property Row() As AccountDataSet.AccountRow
				Get
					Return m_dataRow
				End Get
				Set
					m_dataRow = Value
				End Set
			End Property
			
		End Class
		
		#End Region
		
		#Region " Exception classes "
		
		''' <summary>
		''' Each exception type below wraps its base type with the usual constructors, including the
		''' serialization one.
		''' </summary>
		<Serializable()> _
		Public Class AccountNotFoundException
			Inherits DataNotFoundException
			Public Sub New()
				MyBase.New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
		
		<Serializable()> _
		Public Class AccountDataLockedException
			Inherits DataLockedException
			Public Sub New()
				MyBase.New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
		
		<Serializable()> _
		Public Class AccountDataChangedException
			Inherits DataChangedException
			Public Sub New()
				MyBase.New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
		
		<Serializable()> _
		Public Class AccountDuplicateKeyException
			Inherits DuplicateKeyException
			Public Sub New()
				MyBase.New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
		<Serializable()> _
		Public Class ItemsInvalidDeleteException
			Inherits InvalidDeleteException
			Public Sub New()
				MyBase.New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
		
		#End Region
		
	End Class
	
End Namespace
