' Moves rows of the PaymentTypes table between SQL Server and a typed PaymentTypesDataSet, as an
' IDataAdapter. The Fill variants and FillPage build a SELECT, optionally limited with TOP or
' ROW_NUMBER paging, and copy each reader row into a new typed row that is then added to the
' dataset. Update walks the changed rows inside one transaction and sends each to insert, update
' or delete; each write is preceded by a locked re-read that compares the stored PaymentType with
' the row's original value. Most public entry points call InitializeMembers first, which creates a
' new DataStore, and end with Cleanup, which disposes it. The private helpers pass data through
' shared fields (rowPaymentTypes, RcdFound116, Gx_mode, the scan reader) rather than parameters,
' so they must run in the order the public methods call them, one call at a time per instance.
Option Strict Off
Option Explicit On 

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils.Mode
Imports Deklarit.Utils.DataSetUtil
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Resources
Imports System.Runtime.Serialization

Namespace MPBF.SQL
Public Class PaymentTypesDataAdapter
	Implements IDataAdapter
	Implements IPaymentTypesDataAdapter

#Region " Member Fields and Properties "

	''' <summary>
	''' The dataset being filled or updated. InitializeMembers replaces it with an empty one, so
	''' every public method assigns the caller's dataset only after that call.
	''' </summary>
	Private PaymentTypesSet As PaymentTypesDataSet

	''' <summary>
	''' The ambient transaction handed to GetReadWriteConnection. If it is Nothing when Initialize
	''' runs, it is taken from the thread's named data slot and then kept for later calls on this
	''' instance.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' The current-row cursor shared by every helper. During a scan it is a detached new row that
	''' the reader fills before it is added. During Update it is the row being written, or a copy of
	''' a deleted row.
	''' </summary>
	Private rowPaymentTypes As PaymentTypesDataSet.PaymentTypesRow
	''' <summary>
	''' Created lazily by GetFillParameters. Fill(dataSet) tests element 0 to choose between a
	''' single-key load and a full load.
	''' </summary>
	Private fillDataParameters() As DbParameter

	''' <summary>
	''' Column order matters: ScanLoadPaymenttypes reads ordinal 0 as the GUID and ordinal 1 as
	''' PaymentType.
	''' </summary>
	Private ReadOnly m_SelectString116 As String = "TM1.[PaymentTypeGUID], " & _
						"TM1.[PaymentType]"

	Public Event PaymentTypesUpdated As PaymentTypesUpdateEventHandler
	Public Event PaymentTypesUpdating As PaymentTypesUpdateEventHandler

	''' <summary>
	''' 1 when the latest read produced a row, 0 otherwise. FillByPaymentTypeGUID turns this value
	''' into its Boolean result.
	''' </summary>
	Private RcdFound116 As Int16
	Private IsModified As Int16
	Private recordCount As Integer
	Private scmdbuf As String

	Private m_WhereString As String

	''' <summary>
	''' True while Update is handling a row whose RowState is Deleted. Set by ReadRowPaymenttypes.
	''' </summary>
	Private _Gxremove As Boolean

	''' <summary>
	''' Built anew by InitializeMembers and disposed by Cleanup, so it is valid only between those
	''' two calls.
	''' </summary>
	Private dsDefault As DataStore
	Private messageResources As ResourceManager
	Private resourceManagerTables As ResourceManager
	Private connDefault As ReadWriteConnection

	Private cmPaymentTypesSelect1 As ReadWriteCommand
	Private PaymentTypesSelect1 As IDataReader

	''' <summary>
	''' The scan command and its reader stay open across ScanStart/ScanBy, ScanNext and ScanEnd,
	''' which closes the reader.
	''' </summary>
	Private cmPaymentTypesSelect4 As ReadWriteCommand
	Private PaymentTypesSelect4 As IDataReader

	''' <summary>
	''' The statement type of the current operation. It is passed to the Updating event, and when it
	''' is Insert the concurrency check is skipped.
	''' </summary>
	Private Gx_mode As StatementType
	Private sMode116 As StatementType

	''' <summary>
	''' The PaymentType value the row had when it was loaded. CheckOptimisticConcurrencyPaymenttypes
	''' compares it with the value now stored in the database.
	''' </summary>
	Private m__PaymentTypeOriginal As Object

#End Region

	''' <summary>
	''' Runs at the start of each operation. Initialize goes first so the thread-slot transaction is
	''' already in place, and then a fresh DataStore is opened on Configuration.ConnectionString.
	''' </summary>
	Private Sub InitializeMembers()
		PaymentTypesSet = New PaymentTypesDataSet()
		Initialize() 'Initializes members
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

#Region " Implemented IDataAdapter Members "

	Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			' Always reports Passthrough; the setter below discards whatever is assigned.
			MissingMappingAction = System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)
			' We want all columns not defined in the table schema to go through
			' so we ignore this setting
		End Set
	End Property

	Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			' Always reports Ignore, whatever was assigned.
			MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)
			' We want all unknown tables to get ignored
			' so we ignore this setting
		End Set
	End Property

	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			' Each read returns a new empty collection, so mappings added to it are not kept.
			TableMappings = New DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Does not query the database and ignores schemaType. It returns the tables already in the
	''' dataset, and a dataset with no tables yields an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim schema(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(schema, 0)
		Return schema
	End Function

#Region " Fill Methods "

#Region " Fill by composite IDataRecord "

	Public Overridable Function Fill(ByVal dataSet As PaymentTypesDataSet, ByVal dataRecord As IDataRecord) As Integer
		' The record must have a PaymentTypeGUID column whose value converts to a Guid; a DBNull
		' value makes the cast throw.
		Return Fill(dataSet, CType(dataRecord.Item("PaymentTypeGUID"), System.Guid))
	End Function

#End Region

#Region " Fill by composite DataRow"

	Public Overridable Function Fill(ByVal dataSet As PaymentTypesDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord.Item("PaymentTypeGUID"), System.Guid))
	End Function

#End Region

	''' <summary>
	''' Single-key load. It returns 0 even on success, and throws PaymentTypesNotFoundException when
	''' no row has the key.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As PaymentTypesDataSet, ByVal paymentTypeGUID As System.Guid) As Integer Implements IPaymentTypesDataAdapter.Fill
		If Not FillByPaymentTypeGUID(dataSet, paymentTypeGUID) Then
			Throw New PaymentTypesNotFoundException(String.Format(CultureInfo.InvariantCulture, messageResources.GetString("inex"), resourceManagerTables.GetString("Payment Types")))
		End If
		Return 0
	End Function

	Public Overridable Function Fill(ByVal dataSet As PaymentTypesDataSet) As Integer Implements IPaymentTypesDataAdapter.Fill
		' fillDataParameters stays Nothing until GetFillParameters is called, and the full load
		' runs whenever no value has been set. The value goes through ToString, so it must be text
		' that New Guid can parse.
		If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
			' When the caller has set the GUID value on the single fill parameter, only that row is
			' loaded.
			Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
		Else
			Try
				' InitializeMembers replaces PaymentTypesSet, which is why the caller's dataset is
				' assigned after it.
				InitializeMembers() 'Initializes members

				' Transaction Support
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				PaymentTypesSet = dataSet
				' startRow 0 with maxRows -1 means no TOP and no paging, so every row is read.
				LoadChildPaymenttypes(0, -1)

				' Marks the loaded rows Unchanged, so a later Update does not write them back as
				' inserts.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return 0
	End Function

	''' <summary>
	''' The key travels to the scan through a detached row. ScanByPaymentTypeGUID reads the
	''' parameter value from rowPaymentTypes, so the row must be seeded before LoadByPaymentTypeGUID
	''' runs.
	''' </summary>
	Public Overridable Function FillByPaymentTypeGUID(ByVal dataSet As PaymentTypesDataSet, ByVal paymentTypeGUID As System.Guid) As Boolean Implements IPaymentTypesDataAdapter.FillByPaymentTypeGUID

		InitializeMembers() 'Initializes members

		' Transaction Support
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			PaymentTypesSet = dataSet
			rowPaymentTypes = PaymentTypesSet.PaymentTypes.NewPaymentTypesRow()
			rowPaymentTypes.PaymentTypeGUID = paymentTypeGUID

			LoadByPaymentTypeGUID(0, -1)

			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' RcdFound116 is set to 1 by LoadDataPaymenttypes when at least one row was added.
		Return (RcdFound116 <> 0)
	End Function

#End Region

#Region " Generic Fill Method "

	''' <summary>
	''' A PaymentTypesDataSet is filled directly. Any other DataSet is filled through a new typed
	''' dataset whose contents are then merged into it.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IPaymentTypesDataAdapter.Fill

		' A DataSet that is not a PaymentTypesDataSet is filled through a new one and merged.
		PaymentTypesSet = TryCast(dataSet, PaymentTypesDataSet)

		If Not PaymentTypesSet Is Nothing Then
			Return Fill(PaymentTypesSet)
		Else
			PaymentTypesSet = New PaymentTypesDataSet()
			Fill(PaymentTypesSet)
			dataSet.Merge(PaymentTypesSet)
			Return 0
		End If

	End Function

#End Region

	''' <summary>
	''' startRow is zero-based. For example, startRow 20 with maxRows 10 selects ROW_NUMBER 21 to
	''' 30. A negative maxRows loads everything, and maxRows 0 loads no rows.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As PaymentTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPaymentTypesDataAdapter.FillPage

		InitializeMembers() 'Initializes members

		' Transaction Support
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			PaymentTypesSet = dataSet
			LoadChildPaymenttypes(startRow, maxRows)

			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts every row of the table; unlike the Fill methods, it does not call AcceptChanges or
	''' touch a dataset.
	''' </summary>
	Public Overridable Function GetRecordCount() As Integer Implements IPaymentTypesDataAdapter.GetRecordCount
		Try
			InitializeMembers() 'Initializes members

			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount() As Integer
		' Transaction Support
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Read WITH (NOLOCK), so the count can include rows written by transactions that have not
		' yet committed.
		cmPaymentTypesSelect1 = connDefault.GetCommand("SELECT COUNT(" & "*" & ") FROM [PaymentTypes] WITH (NOLOCK) ",False)
		PaymentTypesSelect1 = cmPaymentTypesSelect1.FetchData()

		' A NULL result is reported as 0.
		If PaymentTypesSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = PaymentTypesSelect1.GetInt32(0)
		End If
		PaymentTypesSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Returns the same one-element array on every call. Its single Guid parameter starts without a
	''' value, so Fill(dataSet) loads all rows until the caller sets that value.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim providerFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim p1 As DbParameter = providerFactory.CreateParameter
			p1.ParameterName = "PaymentTypeGUID"
			p1.DbType = DbType.Guid
			fillDataParameters = New DbParameter() {p1}
		End If
		Return fillDataParameters
	End Function

	'Implements the IDataAdapter.Update method
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IPaymentTypesDataAdapter.Update
		' Writes each changed row and returns 0. Rows that Helpers.IsRowChanged does not flag are
		' skipped.
		InitializeMembers() 'Initializes members

		' TryCast yields Nothing for any other DataSet type, which leads to the ArgumentException
		' branch below.
		PaymentTypesSet = TryCast(dataSet, PaymentTypesDataSet)

		' Transaction Support
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		If Not PaymentTypesSet Is Nothing Then
			Dim PaymentTypes As PaymentTypesDataSet.PaymentTypesRow
			Try
				' All rows in this call share one transaction, so a failure on any row undoes the
				' earlier writes.
				connDefault.BeginTransaction()

				For Each PaymentTypes In PaymentTypesSet.PaymentTypes
					' The helpers read the row from this field, not from a parameter, so it must
					' be set before ReadRowPaymenttypes.
					rowPaymentTypes = PaymentTypes	'Needed for RowChanged function
					If Helpers.IsRowChanged(rowPaymentTypes) Then
						ReadRowPaymenttypes()
						' Added rows are inserted. ReadRowPaymenttypes has already set _Gxremove
						' for Deleted rows, and every other changed row is updated.
						If (rowPaymentTypes.RowState = DataRowState.Added) Then
							InsertPaymenttypes()
						Else
							If _Gxremove Then
								Delete()
							Else
								UpdatePaymenttypes()
							End If
						End If
					End If
				Next

				' Reached only when every changed row was written and committed. Any exception
				' rolls back all writes made in this call and is rethrown, and the dataset keeps
				' its pending changes.
				connDefault.Commit()
				' After the commit, modified and added rows become Unchanged and deleted rows
				' leave the table.
				dataSet.AcceptChanges()
			Catch ex As Exception
				connDefault.Rollback()
				Throw ex
			Finally
				Cleanup()
			End Try
		Else
			' The Try block is never entered on this path, so the DataStore is disposed here
			' before throwing.
			Cleanup()
			Throw New ArgumentException(messageResources.GetString("nulldset"))
		End If

		Return 0
	End Function

#End Region

#Region " PaymentTypes Data Access Methods "

	Private Sub LoadRowPaymenttypes()
		AddRowPaymenttypes()
	End Sub

	Private Sub ReadRowPaymenttypes()
		' Gx_mode follows the row state. An Added row has no Original version, so its current
		' PaymentType stands in as the "original"; the insert path skips the comparison anyway.
		Gx_mode = Utils.Mode.FromRowState(rowPaymentTypes.RowState)

		If rowPaymentTypes.RowState <> DataRowState.Added Then
			m__PaymentTypeOriginal = rowPaymentTypes("PaymentType", DataRowVersion.Original)
		Else
			m__PaymentTypeOriginal = rowPaymentTypes("PaymentType")
		End If

		_Gxremove = (rowPaymentTypes.RowState = DataRowState.Deleted)
		If _Gxremove Then
			' The current values of a Deleted DataRow cannot be read, so the delete path works on
			' the copy that CloneOriginalDataRow returns.
			rowPaymentTypes = CType(CloneOriginalDataRow(rowPaymentTypes), PaymentTypesDataSet.PaymentTypesRow)
		End If

	End Sub

	''' <summary>
	''' Rejects a row whose PaymentTypeGUID equals a default-constructed Guid, so a key that was
	''' never assigned cannot be inserted or updated. Delete does not call this check.
	''' </summary>
	Private Sub CheckExtendedTablePaymenttypes()
		Dim gxEmptyGuid As New Guid

		If gxEmptyGuid.Equals(rowPaymentTypes.PaymentTypeGUID) Then
			Throw New EmptyNotAllowedException(String.Format(messageResources.GetString("notnullempty"), "Payment Type GUID"))
		End If
	End Sub

	Private Sub GetByPrimaryKey()
		Dim cmPaymentTypesSelect2 As ReadWriteCommand
		Dim PaymentTypesSelect2 As IDataReader

		cmPaymentTypesSelect2 = connDefault.GetCommand("SELECT [PaymentTypeGUID], " & _
												"[PaymentType] " & _
												"FROM [PaymentTypes] WITH (NOLOCK) " & _
												"WHERE [PaymentTypeGUID] = @PaymentTypeGUID ",False)
		If cmPaymentTypesSelect2.IDbCommand.Parameters.Count=0 Then
			cmPaymentTypesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", DbType.Guid))
		End If
		cmPaymentTypesSelect2.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
		PaymentTypesSelect2 = cmPaymentTypesSelect2.FetchData()

		If cmPaymentTypesSelect2.HasMoreRows Then
			RcdFound116 = 1
			rowPaymentTypes.Item("PaymentTypeGUID") = dsDefault.Db.GetGuidNE(PaymentTypesSelect2, 0)
			rowPaymentTypes.Item("PaymentType") = dsDefault.Db.GetString(PaymentTypesSelect2, 1)
			sMode116 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode116
		Else
			RcdFound116 = 0
		End If
		PaymentTypesSelect2.Close()

	End Sub

	''' <summary>
	''' Inside Update's transaction, the row is re-read WITH (UPDLOCK), so it stays locked against
	''' other writers until commit. For example, if the row was loaded as "Cash" and another user
	''' stored "Card", the comparison fails, PaymentTypesDataChangedException is thrown and Update
	''' rolls back.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyPaymenttypes()
		Dim cmPaymentTypesSelect3 As ReadWriteCommand
		Dim PaymentTypesSelect3 As IDataReader

		' An insert has no stored row to compare with, so the check is skipped.
		If Gx_mode <> StatementType.Insert Then
			cmPaymentTypesSelect3 = connDefault.GetCommand("SELECT [PaymentTypeGUID], " & _
												"[PaymentType] " & _
												"FROM [PaymentTypes] WITH (UPDLOCK) " & _
												"WHERE [PaymentTypeGUID] = @PaymentTypeGUID ",False)
			' Parameters are added only when the command has none, so a command that already
			' carries them is reused as is.
			If cmPaymentTypesSelect3.IDbCommand.Parameters.Count=0 Then
				cmPaymentTypesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", DbType.Guid))
			End If
			cmPaymentTypesSelect3.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
			PaymentTypesSelect3 = cmPaymentTypesSelect3.FetchData()

			If cmPaymentTypesSelect3.Locked Then
				PaymentTypesSelect3.Close()
				Throw New PaymentTypesDataLockedException(String.Format(CultureInfo.InvariantCulture, messageResources.GetString("lock"), resourceManagerTables.GetString("PaymentTypes")))
			End If

			' A missing row also counts as changed. This covers a row deleted by someone else, and
			' an edited key, because the lookup uses the row's current key value.
			If Not cmPaymentTypesSelect3.HasMoreRows OrElse Not Utils.StringUtil.ObjectStringEquals(m__PaymentTypeOriginal, dsDefault.Db.GetString(PaymentTypesSelect3, 1)) Then
				PaymentTypesSelect3.Close()
				Throw New PaymentTypesDataChangedException(String.Format(CultureInfo.InvariantCulture, messageResources.GetString("waschg"), resourceManagerTables.GetString("PaymentTypes")))
			End If
			PaymentTypesSelect3.Close()
		End If
	End Sub

	Private Sub InsertPaymenttypes()
		' Order: concurrency check (a no-op for Insert), empty-key check, then the Updating event.
		' A handler can throw to stop the write, and Update then rolls back.
		CheckOptimisticConcurrencyPaymenttypes()
		CheckExtendedTablePaymenttypes()
		AfterConfirmPaymenttypes()

		Dim cmPaymentTypesInsert1 As ReadWriteCommand
		cmPaymentTypesInsert1 = connDefault.GetCommand("INSERT INTO [PaymentTypes] " & _
												"([PaymentTypeGUID], [PaymentType]) VALUES " & _
												"(@PaymentTypeGUID, @PaymentType)",False)
		If cmPaymentTypesInsert1.IDbCommand.Parameters.Count=0 Then
			cmPaymentTypesInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", DbType.Guid))
			' PaymentType is sent as AnsiString with size 50.
			cmPaymentTypesInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentType", DbType.AnsiString,50))
		End If

		cmPaymentTypesInsert1.ErrorMask = cmPaymentTypesInsert1.ErrorMask Or ErrorMask.DuplicateMask
		cmPaymentTypesInsert1.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
		cmPaymentTypesInsert1.SetParameter(1, rowPaymentTypes.Item("PaymentType"))
		cmPaymentTypesInsert1.ExecuteStmt()

		' DupKey is tested after execution, so a duplicate key becomes
		' PaymentTypesDuplicateKeyException. The Updated event fires only when there is no
		' duplicate.
		If cmPaymentTypesInsert1.DupKey Then
			Throw New PaymentTypesDuplicateKeyException(messageResources.GetString("noupdate"))
		End If
		OnPaymentTypesUpdated(New PaymentTypesEventArgs(rowPaymentTypes, StatementType.Insert))
		EndLevelPaymenttypes()
	End Sub

	''' <summary>
	''' Only PaymentType is written; PaymentTypeGUID is used only to find the row.
	''' </summary>
	Private Sub UpdatePaymenttypes()
		CheckOptimisticConcurrencyPaymenttypes()
		CheckExtendedTablePaymenttypes()
		AfterConfirmPaymenttypes()

		Dim cmPaymentTypesUpdate2 As ReadWriteCommand
		cmPaymentTypesUpdate2 = connDefault.GetCommand("UPDATE [PaymentTypes] SET " & _
												"[PaymentType]=@PaymentType " & _
												" WHERE [PaymentTypeGUID] = @PaymentTypeGUID",False)
		If cmPaymentTypesUpdate2.IDbCommand.Parameters.Count=0 Then
			cmPaymentTypesUpdate2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentType", DbType.AnsiString,50))
			cmPaymentTypesUpdate2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", DbType.Guid))
		End If

		cmPaymentTypesUpdate2.SetParameter(0, rowPaymentTypes.Item("PaymentType"))
		cmPaymentTypesUpdate2.SetParameterGuid(1, rowPaymentTypes.Item("PaymentTypeGUID"))
		cmPaymentTypesUpdate2.ExecuteStmt()
		OnPaymentTypesUpdated(New PaymentTypesEventArgs(rowPaymentTypes, StatementType.Update))
		EndLevelPaymenttypes()
	End Sub

	Private Sub Delete()
		' The mode is forced to Delete so that the concurrency check runs and the Updating event
		' reports Delete.
		Gx_mode = StatementType.Delete
		CheckOptimisticConcurrencyPaymenttypes()
		AfterConfirmPaymenttypes()

		Dim cmPaymentTypesDelete3 As ReadWriteCommand
		cmPaymentTypesDelete3 = connDefault.GetCommand("DELETE FROM [PaymentTypes] " & _
												" WHERE [PaymentTypeGUID] = @PaymentTypeGUID",False)
		If cmPaymentTypesDelete3.IDbCommand.Parameters.Count=0 Then
			cmPaymentTypesDelete3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", DbType.Guid))
		End If

		cmPaymentTypesDelete3.ErrorMask = cmPaymentTypesDelete3.ErrorMask Or ErrorMask.ForeignKeyMask
		cmPaymentTypesDelete3.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
		cmPaymentTypesDelete3.ExecuteStmt()
		' When the command reports a foreign key error, CheckDeleteErrorsPaymenttypes looks for
		' the referencing table so it can throw a specific exception.
		If cmPaymentTypesDelete3.ForeignKeyError Then
			CheckDeleteErrorsPaymenttypes()
		End If
		OnPaymentTypesUpdated(New PaymentTypesEventArgs(rowPaymentTypes, StatementType.Delete))
		rowPaymentTypes.Delete()
		sMode116 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelPaymenttypes()
		Gx_mode = sMode116
	End Sub

	''' <summary>
	''' Checks Client.PreferredPaymentTypeGUID first and then GeneralLedger.GLPaymentTypeGUID; the
	''' first match throws. If neither query finds a row, it returns without an exception.
	''' </summary>
	Private Sub CheckDeleteErrorsPaymenttypes()
		Dim cmPaymentTypesDelete11 As ReadWriteCommand
		Dim PaymentTypesDelete11 As IDataReader

		cmPaymentTypesDelete11 = connDefault.GetCommand("SELECT TOP 1 [ClientGUID] " & _
												"FROM [Client] WITH (NOLOCK) " & _
												"WHERE [PreferredPaymentTypeGUID] = @PaymentTypeGUID ",False)
		If cmPaymentTypesDelete11.IDbCommand.Parameters.Count=0 Then
			cmPaymentTypesDelete11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", DbType.Guid))
		End If
		cmPaymentTypesDelete11.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
		PaymentTypesDelete11 = cmPaymentTypesDelete11.FetchData()

		If cmPaymentTypesDelete11.HasMoreRows Then
			PaymentTypesDelete11.Close()
			Throw New ClientInvalidDeleteException(String.Format(messageResources.GetString("del"), "Client"))
		End If
		PaymentTypesDelete11.Close()

		Dim cmPaymentTypesDelete12 As ReadWriteCommand
		Dim PaymentTypesDelete12 As IDataReader

		cmPaymentTypesDelete12 = connDefault.GetCommand("SELECT TOP 1 [GLGUID] " & _
												"FROM [GeneralLedger] WITH (NOLOCK) " & _
												"WHERE [GLPaymentTypeGUID] = @PaymentTypeGUID ",False)
		If cmPaymentTypesDelete12.IDbCommand.Parameters.Count=0 Then
			cmPaymentTypesDelete12.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", DbType.Guid))
		End If
		cmPaymentTypesDelete12.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
		PaymentTypesDelete12 = cmPaymentTypesDelete12.FetchData()

		If cmPaymentTypesDelete12.HasMoreRows Then
			PaymentTypesDelete12.Close()
			Throw New GeneralLedgerInvalidDeleteException(String.Format(messageResources.GetString("del"), "GeneralLedger"))
		End If
		PaymentTypesDelete12.Close()
	End Sub

	Private Sub EndLevelPaymenttypes()
		IsModified = 0
	End Sub

	''' <summary>
	''' Same query shapes as ScanStartPaymenttypes, plus a filter on the key held in
	''' rowPaymentTypes. FillByPaymentTypeGUID passes (0, -1), so the unpaged branch is used.
	''' </summary>
	Private Sub ScanByPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[PaymentTypeGUID] = @PaymentTypeGUID"
		If maxRows >= 0 Then
			If startRow = 0 Then
				' First page: TOP maxRows is enough, with no row numbering.
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString116 + "  FROM [PaymentTypes] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PaymentTypeGUID]"
			Else
				' Later pages: ROW_NUMBER is 1-based, hence startRow + 1 through startRow +
				' maxRows. Only integers are concatenated into the SQL text.
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString116 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PaymentTypeGUID] ) AS DK_PAGENUM " & _
				"  FROM [PaymentTypes] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
			End If
		Else
			' A negative maxRows means no limit.
			scmdbuf = "SELECT " + m_SelectString116 + " FROM [PaymentTypes] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PaymentTypeGUID] "
		End If

		cmPaymentTypesSelect4 = connDefault.GetCommand(scmdbuf,False)
		If cmPaymentTypesSelect4.IDbCommand.Parameters.Count=0 Then
			cmPaymentTypesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", DbType.Guid))
		End If

		cmPaymentTypesSelect4.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
		PaymentTypesSelect4 = cmPaymentTypesSelect4.FetchData()

		' RcdFound116 is cleared so that ScanLoadPaymenttypes can set it from the first reader
		' row.
		RcdFound116 = 0
		ScanLoadPaymenttypes()
		LoadDataPaymenttypes(maxRows)
	End Sub

	''' <summary>
	''' Scans the whole table in GUID order, with the same TOP/ROW_NUMBER paging as
	''' ScanByPaymentTypeGUID, then loads the rows.
	''' </summary>
	Private Sub ScanStartPaymenttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString116 + "  FROM [PaymentTypes] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PaymentTypeGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString116 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PaymentTypeGUID] ) AS DK_PAGENUM " & _
				"  FROM [PaymentTypes] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString116 + " FROM [PaymentTypes] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PaymentTypeGUID] "
		End If
		cmPaymentTypesSelect4 = connDefault.GetCommand(scmdbuf,False)
		PaymentTypesSelect4 = cmPaymentTypesSelect4.FetchData()
		RcdFound116 = 0
		ScanLoadPaymenttypes()
		LoadDataPaymenttypes(maxRows)
	End Sub

	Private Sub ScanNextPaymenttypes()
		' The result of Read is stored in HasMoreRows, the flag that ScanLoadPaymenttypes tests.
		cmPaymentTypesSelect4.HasMoreRows = PaymentTypesSelect4.Read()
		RcdFound116 = 0
		ScanLoadPaymenttypes()
	End Sub

	''' <summary>
	''' Copies ordinals 0 and 1 into rowPaymentTypes. When no row is left, RcdFound116 keeps the 0
	''' that its callers set just before.
	''' </summary>
	Private Sub ScanLoadPaymenttypes()
		Gx_mode = StatementType.Select
		If cmPaymentTypesSelect4.HasMoreRows Then
			RcdFound116 = 1
			rowPaymentTypes.Item("PaymentTypeGUID") = dsDefault.Db.GetGuidNE(PaymentTypesSelect4, 0)
			rowPaymentTypes.Item("PaymentType") = dsDefault.Db.GetString(PaymentTypesSelect4, 1)
		End If
	End Sub

	Private Sub ScanEndPaymenttypes()
		PaymentTypesSelect4.Close()
	End Sub

	Private Sub AfterConfirmPaymenttypes()
		' Raised before every insert, update and delete, with the row and the mode; an exception
		' thrown by a handler reaches Update's Catch.
		OnPaymentTypesUpdating(New PaymentTypesEventArgs(rowPaymentTypes, Gx_mode))
	End Sub

	Private Sub CreateNewRowPaymenttypes()
		rowPaymentTypes = PaymentTypesSet.PaymentTypes.NewPaymentTypesRow()
	End Sub

	''' <summary>
	''' Creates the detached row the scan fills. EnforceConstraints is saved and restored around
	''' BeginLoadData/EndLoadData, which suspend constraints and notifications while the rows are
	''' added.
	''' </summary>
	Private Sub LoadChildPaymenttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowPaymenttypes()
		Dim enforce As Boolean = PaymentTypesSet.EnforceConstraints
		PaymentTypesSet.PaymentTypes.BeginLoadData()
		ScanStartPaymenttypes(startRow, maxRows)
		PaymentTypesSet.PaymentTypes.EndLoadData()
		PaymentTypesSet.EnforceConstraints = enforce
	End Sub

	''' <summary>
	''' The first reader row was already copied by the scan method, and copying it again is
	''' harmless. Each pass adds the filled row, creates a new detached row and advances. For
	''' example, with 5 rows and maxRows 2 the loop stops after adding 2 rows; with maxRows -1,
	''' numRows never equals maxRows, so it runs until the reader is empty.
	''' </summary>
	Private Sub LoadDataPaymenttypes(ByVal maxRows As Integer)
		'Fill Level0 (Type 'PaymentTypes')
		Dim numRows As Integer = 0
		If RcdFound116 <> 0 Then
			ScanLoadPaymenttypes()
			While RcdFound116 <> 0 AndAlso numRows <> maxRows
				numRows = numRows + 1
				LoadRowPaymenttypes()
				CreateNewRowPaymenttypes()
				ScanNextPaymenttypes()
			End While
		End If
		If numRows > 0 Then
			RcdFound116 = 1
		End If
		ScanEndPaymenttypes()

		If PaymentTypesSet.PaymentTypes.Count > 0 Then
			' Afterwards rowPaymentTypes points at the last row in the table, not at the unused
			' detached row.
			rowPaymentTypes = PaymentTypesSet.PaymentTypes(PaymentTypesSet.PaymentTypes.Count - 1)
		End If
	End Sub

	''' <summary>
	''' Unlike LoadChildPaymenttypes, it creates no row of its own, because the key-seeded row from
	''' FillByPaymentTypeGUID must reach the scan.
	''' </summary>
	Private Sub LoadByPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforce As Boolean = PaymentTypesSet.EnforceConstraints
		PaymentTypesSet.PaymentTypes.BeginLoadData()
		ScanByPaymentTypeGUID(startRow, maxRows)
		PaymentTypesSet.PaymentTypes.EndLoadData()
		PaymentTypesSet.EnforceConstraints = enforce
		If PaymentTypesSet.PaymentTypes.Count > 0 Then
			rowPaymentTypes = PaymentTypesSet.PaymentTypes(PaymentTypesSet.PaymentTypes.Count - 1)
		End If
	End Sub

	Private Sub AddRowPaymenttypes()
		PaymentTypesSet.PaymentTypes.AddPaymentTypesRow(rowPaymentTypes)
	End Sub

	Private Sub OnPaymentTypesUpdated(ByVal e As PaymentTypesEventArgs)
		RaiseEvent PaymentTypesUpdated(Me, e)
	End Sub

	Private Sub OnPaymentTypesUpdating(ByVal e As PaymentTypesEventArgs)
		RaiseEvent PaymentTypesUpdating(Me, e)
	End Sub

	Protected Sub Cleanup()
		' Every Fill, FillPage, GetRecordCount and Update path ends here; dsDefault is unusable
		' until InitializeMembers runs again.
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Resets the per-call state. The resource managers provide the message formats and table names
	''' used in the exception texts.
	''' </summary>
	Private Sub Initialize()
		messageResources = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		RcdFound116 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__PaymentTypeOriginal = New Object

		IsModified = 0


		m_WhereString = ""

		' Code that stores an IDbTransaction in the named thread slot makes this adapter join it
		' without setting Transaction.
		If Transaction Is Nothing Then
			Transaction = DirectCast(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If

	End Sub

#End Region

	''' <summary>
	''' Carries the affected row and the statement type to PaymentTypesUpdating and
	''' PaymentTypesUpdated handlers; handlers can replace Row.
	''' </summary>
	Public Class PaymentTypesEventArgs
		Inherits EventArgs
		Dim m_statementType As StatementType
		Dim m_dataRow As PaymentTypesDataSet.PaymentTypesRow

		Sub New(ByVal eventRow As PaymentTypesDataSet.PaymentTypesRow, ByVal eventStatementType As StatementType)
			m_dataRow = eventRow
			m_statementType = eventStatementType
		End Sub

		Public ReadOnly Property StatementType() As StatementType
			Get
				StatementType = m_statementType
			End Get
		End Property

		Public Property Row() As PaymentTypesDataSet.PaymentTypesRow
			Get
				Row = m_dataRow
			End Get
			Set(ByVal Value As PaymentTypesDataSet.PaymentTypesRow)
				m_dataRow = Value
			End Set
		End Property
	End Class

	''' <summary>
	''' Thrown by Fill(dataSet, paymentTypeGUID) when the key matches no row.
	''' </summary>
	<Serializable()> _
	Public Class PaymentTypesNotFoundException
		Inherits DataNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	''' <summary>
	''' Thrown when the UPDLOCK re-read reports that the row is locked.
	''' </summary>
	<Serializable()> _
	Public Class PaymentTypesDataLockedException
		Inherits DataLockedException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	''' <summary>
	''' Thrown when the row is gone or its stored PaymentType differs from the original value.
	''' </summary>
	<Serializable()> _
	Public Class PaymentTypesDataChangedException
		Inherits DataChangedException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	''' <summary>
	''' Thrown when an insert hits an existing PaymentTypeGUID.
	''' </summary>
	<Serializable()> _
	Public Class PaymentTypesDuplicateKeyException
		Inherits DuplicateKeyException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	''' <summary>
	''' Thrown when a Client row still refers to the payment type being deleted.
	''' </summary>
	<Serializable()> _
	Public Class ClientInvalidDeleteException
		Inherits InvalidDeleteException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	''' <summary>
	''' Thrown when a GeneralLedger row still refers to the payment type being deleted.
	''' </summary>
	<Serializable()> _
	Public Class GeneralLedgerInvalidDeleteException
		Inherits InvalidDeleteException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	''' <summary>
	''' Signature shared by the PaymentTypesUpdating and PaymentTypesUpdated events.
	''' </summary>
	Public Delegate Sub PaymentTypesUpdateEventHandler(ByVal sender As Object, ByVal e As PaymentTypesEventArgs)
End Class
End Namespace
