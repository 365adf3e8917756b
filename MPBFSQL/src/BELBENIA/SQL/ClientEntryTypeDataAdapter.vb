' Moves rows of the ClientEntryType table between a SQL Server database and a strongly typed
' dataset, exposing the standard IDataAdapter contract plus key-based and paged loads. Each load
' or save entry point calls InitializeMembers to get a new DataStore and reset state. It then
' takes a connection tied to the current transaction and disposes the store in Cleanup when done.
' Loads open one shared reader, copy each record into the working row rowClientEntryType and add
' that row to the table. Update walks the changed rows, checks each against the database under an
' update lock, runs INSERT, UPDATE or DELETE, and raises Updating/Updated events around each
' statement. All of this in one transaction. Calls on one instance share these fields, so they
' cannot overlap.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.DataExceptions

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Imports System.Text

Namespace MPBF.SQL


''' <summary>
''' TableMappings, MissingMappingAction and MissingSchemaAction return fixed values and ignore
''' assignments, so only the ClientEntryType table and its two columns are ever mapped.
''' </summary>
Public Class ClientEntryTypeDataAdapter
	Implements IDataAdapter
	Implements IClientEntryTypeDataAdapter
	
	''' <summary>
	''' Replaced by the caller's dataset in every Fill and Update, after InitializeMembers has first
	''' reset it to a new empty one.
	''' </summary>
	Private ClientEntryTypeSet As ClientEntryTypeDataSet

	
	''' <summary>
	''' Passed to GetReadWriteConnection so reads and writes join this transaction; when unset,
	''' Initialize fills it from the thread data slot named by
	''' DeklaritTransaction.TransactionSlotName.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	
	''' <summary>
	''' Working row shared by every private helper: scans write each fetched record into it before
	''' it is added to the table, and Update points it at each changed row in turn.
	''' </summary>
	Private rowClientEntryType As ClientEntryTypeDataSet.ClientEntryTypeRow

	''' <summary>
	''' Built on first use by GetFillParameters; Fill(dataSet) reads the Value of its first element
	''' to choose between a single-key load and a full load.
	''' </summary>
	Private fillDataParameters() As DbParameter

	''' <summary>
	''' Column order here must match the ordinals 0 and 1 read by ScanLoadCliententrytype, and both
	''' scan builders reuse it.
	''' </summary>
	Private ReadOnly m_SelectString19 As String = "TM1.[ClientEntryTypeID], TM1.[ClientEntryType]"
	Public Event ClientEntryTypeUpdated As ClientEntryTypeUpdateEventHandler
	Public Event ClientEntryTypeUpdating As ClientEntryTypeUpdateEventHandler
	''' <summary>
	''' 1 when the last fetch produced a record, 0 otherwise; FillByClientEntryTypeID turns it into
	''' its Boolean result.
	''' </summary>
	Dim RcdFound19 As System.Int16
	Dim IsModified As System.Int16
	Dim recordCount As Integer
	Dim scmdbuf As String
	Dim m_WhereString As String
	Dim _Gxremove As Boolean
	''' <summary>
	''' Rebuilt by InitializeMembers and disposed by Cleanup, so one store serves a single public
	''' call.
	''' </summary>
	Dim dsDefault As DataStore
	Dim resourceManager As System.Resources.ResourceManager
	Dim resourceManagerTables As System.Resources.ResourceManager
	Dim connDefault As ReadWriteConnection

   	''' <summary>
   	''' The Select4 command and reader are shared across the scan: ScanStart or ScanBy opens them,
   	''' ScanNext advances, ScanEnd closes.
   	''' </summary>
   	Dim cmClientEntryTypeSelect1 As ReadWriteCommand
	Dim ClientEntryTypeSelect1 As IDataReader
	Dim cmClientEntryTypeSelect4 As ReadWriteCommand
	Dim ClientEntryTypeSelect4 As IDataReader

	''' <summary>
	''' Statement type of the row being processed; passed to the Updating event and used by the
	''' concurrency check to skip inserts.
	''' </summary>
	Dim Gx_mode As StatementType
	
	''' <summary>
	''' Gives each call a fresh dataset, resets scan state and the transaction through Initialize,
	''' then builds a SQL Server DataStore from the configured connection string.
	''' </summary>
	Private Sub InitializeMembers()
		ClientEntryTypeSet = New ClientEntryTypeDataSet
		
		Initialize()
		dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	''' <summary>
	''' Outside the IDataAdapter contract; once set, the value persists across calls because
	''' Initialize consults the thread slot only while it is Nothing.
	''' </summary>
	Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
                    End Get

        Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
        End Set
    End Property

	''' <summary>
	''' Always Passthrough; assignments are discarded.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
			' nothing to do...
		End Set
	End Property

	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
			' nothing to do...
		End Set
	End Property

	''' <summary>
	''' Builds a new empty collection on each read; nothing is stored between reads.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Dim tableMappingCollection As New DataTableMappingCollection()
			Return tableMappingCollection
		End Get
	End Property
	
	''' <summary>
	''' Does no schema work and ignores schemaType: returns the dataset's existing tables as an
	''' array, e.g. two tables give an array with upper bound 1, and an empty dataset gives an empty
	''' array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim result(dataSet.Tables.Count - 1) As Data.DataTable
		dataSet.Tables.CopyTo(result, 0)
		Return result			
	End Function

	'''<overload>Loads the data source with rows from the database table 'ClientEntryType'</overload>
	''' <param name="dataSet">The strongly-typed dataset that will receive the data records.</param>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientEntryTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
		' The record must hold a ClientEntryTypeID convertible to Integer; loading then proceeds
		' as in the key overload, including the not-found exception.
		Return Fill(dataSet, CType(dataRecord("ClientEntryTypeID"), Integer))
	End Function
	''' <param name="dataSet">The strongly-typed dataset that will receive the data records.</param>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientEntryTypeDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("ClientEntryTypeID"), Integer))
	End Function
	''' <summary>Loads the data source with a single row from the 'ClientEntryType' table that matches a specific primary key.</summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientEntryTypeDataSet, ByVal clientEntryTypeID As Integer) As Integer Implements IClientEntryTypeDataAdapter.Fill
		' Returns 0 on success rather than a row count; a False result from the key load becomes
		' ClientEntryTypeNotFoundException with a localized message naming the table.
		Dim result As Boolean
		result = FillByClientEntryTypeID(dataSet, clientEntryTypeID)
		If (Not result) Then
			Throw New ClientEntryTypeNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientEntryType")))
		End If
		Return 0
	End Function
	''' <summary>Loads the data source with records from the database table 'ClientEntryType' passing the parameters 'as they have been declared in the historic program'.</summary>
	''' <remarks>Use GetFillParameters() to examine the parameters.</remarks>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientEntryTypeDataSet) As Integer Implements IClientEntryTypeDataAdapter.Fill
		' fillDataParameters exists only after GetFillParameters has been called, so without that
		' call this overload loads the whole table.
		If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
			' Once the first fill parameter has a Value, it must hold an integer key.
			' Only that one row is then loaded, and ClientEntryTypeNotFoundException is thrown if
			' it is absent.
			Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
		Else
			Try
				InitializeMembers()

				
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				
				ClientEntryTypeSet = dataSet
	
				' startRow 0 with maxRows -1 selects the unbounded ORDER BY query in
				' ScanStartCliententrytype.
				LoadChildCliententrytype(0, -1)
				' Marks the loaded rows Unchanged, so a later Update on the same dataset does not
				' see them as Added rows to insert.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return 0
	End Function

	''' <summary>Loads the data source with a single row from the 'ClientEntryType' table that matches a specific primary key.</summary>
	Public Overridable Function FillByClientEntryTypeID(ByVal dataSet As ClientEntryTypeDataSet, ByVal clientEntryTypeID As Integer) As Boolean Implements IClientEntryTypeDataAdapter.FillByClientEntryTypeID
		InitializeMembers()


		

		
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		

		
			ClientEntryTypeSet = dataSet
			' The detached row carries only the key; ScanByClientEntryTypeID reads the key from it
			' as the query parameter, and the scan then overwrites both columns with the fetched
			' values.
			rowClientEntryType = ClientEntryTypeSet.ClientEntryType.NewClientEntryTypeRow()
			rowClientEntryType.ClientEntryTypeID = clientEntryTypeID
	
			LoadByClientEntryTypeID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' Read after Cleanup; LoadDataCliententrytype leaves it at 1 when at least one row was
		' loaded, otherwise 0.
		If (RcdFound19 = 0) Then
            Return False
		End If
        Return True
	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IClientEntryTypeDataAdapter.Fill
		' A typed dataset is filled directly; any other DataSet receives the table through Merge
		' from a freshly filled typed dataset.
		ClientEntryTypeSet = TryCast(dataSet, ClientEntryTypeDataSet)
		If Not ClientEntryTypeSet Is Nothing Then
			Return Fill(ClientEntryTypeSet)
		Else
			ClientEntryTypeSet = New ClientEntryTypeDataSet
			Fill(ClientEntryTypeSet)
			dataSet.Merge(ClientEntryTypeSet)
			Return 0
		End If
	End Function
	
	

	''' <summary>Loads the data source with records from the database table 'ClientEntryType' starting at the 'startRow' and returning 'maxRow' records.</summary>
	''' <param name="dataSet">The strongly-typed dataset that will receive the data records.</param>
	''' <param name="startRow">Record number where to start retrieving records.</param>
	''' <param name="maxRows">Number of records to retrieve.</param>
	''' <returns>Zero.</returns>
	Public Overridable Function FillPage(ByVal dataSet As ClientEntryTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientEntryTypeDataAdapter.FillPage
		' Example: startRow 0, maxRows 10 runs SELECT TOP 10; startRow 20, maxRows 10 uses
		' ROW_NUMBER BETWEEN 21 AND 30; a negative maxRows loads all rows and ignores startRow;
		' maxRows 0 loads nothing.
		InitializeMembers()


		
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		

		
			ClientEntryTypeSet = dataSet

			LoadChildCliententrytype(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
		
	End Function

	''' <summary>Obtains the number of rows in the underlying table.</summary>
	''' <returns>Returns the record count.</returns>
	Public Overridable Function GetRecordCount() As Integer Implements IClientEntryTypeDataAdapter.GetRecordCount

		Try
				InitializeMembers()
				' This local shadows the field of the same name; GetInternalRecordCount writes the
				' field and returns its value.
				Dim recordCount As Integer
				recordCount = GetInternalRecordCount()
				Return recordCount
		Finally
			Cleanup()
		End Try

	End Function
	

	
	Private Function GetInternalRecordCount() As Integer

		
		
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		

	  	' The NOLOCK hint reads without shared locks, so the count can include rows of
	  	' transactions not yet committed.
	  	cmClientEntryTypeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientEntryType] WITH (NOLOCK) ", False)
		
		ClientEntryTypeSelect1 = cmClientEntryTypeSelect1.FetchData()
		' A DBNull result is reported as zero.
		If (ClientEntryTypeSelect1.IsDBNull(0)) Then
			recordCount = 0
		Else
			recordCount = ClientEntryTypeSelect1.GetInt32(0)
		End If
		ClientEntryTypeSelect1.Close()

		Return recordCount
	End Function
	
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			' Created through the SqlClient provider factory and cached, so a caller can set Value
			' on the returned element and have the next Fill(dataSet) load that key only.
			Dim dbf As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim dbp As DbParameter
	
			dbp = dbf.CreateParameter()
			dbp.ParameterName = "ClientEntryTypeID"
			dbp.DbType = DbType.Int32
	
			fillDataParameters = New DbParameter() { _
				dbp _
			}
		End If
		GetFillParameters = fillDataParameters
	End Function

	''' <summary>Updates the Datasource based on the Dataset's modified rows.</summary>
	''' <returns>Zero.</returns>
	Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IClientEntryTypeDataAdapter.Update

		InitializeMembers()

		' A dataset of any other type yields Nothing here and ends in ArgumentException after
		' Cleanup.
		ClientEntryTypeSet = TryCast(dataSet, ClientEntryTypeDataSet)
		
		
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		

		If Not ClientEntryTypeSet Is Nothing Then
			
			Try
				' Every row's statement runs in this one transaction: an exception from any row,
				' including one thrown by an event handler, rolls back the earlier rows too and
				' skips AcceptChanges, so the dataset keeps its pending changes.
				connDefault.BeginTransaction()
				Dim z As ClientEntryTypeDataSet.ClientEntryTypeRow
				
				For Each z In ClientEntryTypeSet.ClientEntryType
					rowClientEntryType = z
					' Unchanged rows are skipped; deleted rows are still enumerated because the
					' table keeps them until AcceptChanges.
					If Helpers.IsRowChanged(DirectCast(rowClientEntryType, DataRow)) Then
						' Sets Gx_mode, the original ClientEntryType value and _Gxremove; for a
						' deleted row it swaps in a copy built from the original values, since a
						' deleted row's current values cannot be read.
						ReadRowCliententrytype()
	
		 
						' Added rows are inserted; other changed rows are deleted when _Gxremove
						' is set, otherwise updated.
						If (DirectCast(rowClientEntryType, DataRow).RowState = DataRowState.Added) Then
							InsertCliententrytype()
						Else
							If (_Gxremove) Then
								Delete()
							Else
								UpdateCliententrytype()
							End If
						End If
					End If
				Next



				
				' Committing before AcceptChanges means the dataset is marked clean only after the
				' database has taken every statement.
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
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If

		Return 0
		
	End Function

	


	
	Private Sub LoadRowCliententrytype()
		AddRowCliententrytype()
	End Sub
	
	
	
	
	Dim sMode19 As StatementType
	Dim m__ClientEntryTypeOriginal As Object
	''' <summary>
	''' Modified and deleted rows keep the value as first loaded in their Original version, which
	''' the concurrency check compares with the database; an Added row has no Original version, so
	''' its current value is taken instead.
	''' </summary>
	Private Sub ReadRowCliententrytype()


		Gx_mode = Mode.FromRowState(rowClientEntryType.RowState)

		If (rowClientEntryType.RowState <> DataRowState.Added) Then
			
			m__ClientEntryTypeOriginal = DirectCast(rowClientEntryType, DataRow)("ClientEntryType", DataRowVersion.Original)
		Else
			
			m__ClientEntryTypeOriginal = DirectCast(rowClientEntryType, DataRow)("ClientEntryType")
		End If


		_Gxremove = (DirectCast(rowClientEntryType, DataRow).RowState = DataRowState.Deleted)
		

		If (_Gxremove) Then
			rowClientEntryType =  DirectCast(DataSetUtil.CloneOriginalDataRow(rowClientEntryType), ClientEntryTypeDataSet.ClientEntryTypeRow)
		End If
	End Sub
	''' <summary>
	''' Copies both columns of the database row whose key matches the working row back into it and
	''' sets RcdFound19 to 1 or 0.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim ClientEntryTypeSelect2 As ReadWriteCommand
		ClientEntryTypeSelect2 = connDefault.GetCommand("SELECT [ClientEntryTypeID], [ClientEntryType] FROM [ClientEntryType] WITH (NOLOCK) WHERE [ClientEntryTypeID] = @ClientEntryTypeID ", False)
		' The parameter is added only when the command has none, so a command that already carries
		' it does not get a second copy; the other statements follow the same pattern.
		If (ClientEntryTypeSelect2.IDbCommand.Parameters.Count = 0) Then
			ClientEntryTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
		End If
		ClientEntryTypeSelect2.SetParameter(0, DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID"))
		Dim reader As IDataReader = ClientEntryTypeSelect2.FetchData()


		If ClientEntryTypeSelect2.HasMoreRows Then
			
			RcdFound19 = 1
			
			DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID") = dsDefault.Db.GetInt32(reader, 0 )
			
			DirectCast(rowClientEntryType, DataRow)("ClientEntryType") = dsDefault.Db.GetString(reader, 1 )
			
			sMode19 = Gx_mode
			
			Gx_mode = StatementType.Select
			

			Gx_mode = sMode19
		Else
			
			RcdFound19 = 0
		End If
		reader.Close()
	End Sub
	''' <summary>
	''' Skipped in Insert mode. Otherwise re-reads the row with UPDLOCK, which holds the lock until
	''' the Update transaction ends. A lock reported by the command raises DataLockedException; a
	''' missing row or a different ClientEntryType raises DataChangedException. Example: loaded as
	''' "Web", changed meanwhile to "Phone", so nothing is written and the batch rolls back.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyCliententrytype()
		Dim ClientEntryTypeSelect3 As ReadWriteCommand
		
		If (Gx_mode <> StatementType.Insert) Then
			ClientEntryTypeSelect3 = connDefault.GetCommand("SELECT [ClientEntryTypeID], [ClientEntryType] FROM [ClientEntryType] WITH (UPDLOCK) WHERE [ClientEntryTypeID] = @ClientEntryTypeID ", False)

			If (ClientEntryTypeSelect3.IDbCommand.Parameters.Count = 0) Then
				ClientEntryTypeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
			End If
			ClientEntryTypeSelect3.SetParameter(0, DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID"))

			Dim reader As IDataReader = ClientEntryTypeSelect3.FetchData()
	   		If (ClientEntryTypeSelect3.Locked ) Then
				reader.Close()
				Throw new ClientEntryTypeDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("ClientEntryType")))
			End If
			If (Not ClientEntryTypeSelect3.HasMoreRows OrElse Not StringUtil.ObjectStringEquals(m__ClientEntryTypeOriginal, dsDefault.Db.GetString(reader, 1 ))) Then
				reader.Close()
				Throw New ClientEntryTypeDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("ClientEntryType")))
			End If
			reader.Close()
		End If
	End Sub
	''' <summary>
	''' Order: concurrency check, then the Updating event so handlers see the row before the INSERT,
	''' then the INSERT with the key taken from the row itself, then the Updated event.
	''' </summary>
	Private Sub InsertCliententrytype()
		
		CheckOptimisticConcurrencyCliententrytype()
		AfterConfirmCliententrytype()
		Dim ClientEntryTypeInsert1 As ReadWriteCommand
		ClientEntryTypeInsert1 = connDefault.GetCommand("INSERT INTO [ClientEntryType] ([ClientEntryTypeID], [ClientEntryType]) VALUES (@ClientEntryTypeID, @ClientEntryType)", False)
		If (ClientEntryTypeInsert1.IDbCommand.Parameters.Count = 0) Then
			ClientEntryTypeInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
			' AnsiString with size 50 sends ClientEntryType as a non-Unicode value of at most 50
			' characters.
			ClientEntryTypeInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryType", DbType.AnsiString, 50))
		End If

		' The mask asks the command to report a duplicate key through its DupKey flag, which is
		' then turned into ClientEntryTypeDuplicateKeyException and so rolls back the whole batch.
		ClientEntryTypeInsert1.ErrorMask = ClientEntryTypeInsert1.ErrorMask Or Deklarit.Data.ErrorMask.DupKey
		ClientEntryTypeInsert1.SetParameter(0, DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID"))
		ClientEntryTypeInsert1.SetParameter(1, DirectCast(rowClientEntryType, DataRow)("ClientEntryType"))
		ClientEntryTypeInsert1.ExecuteStmt()

		If (ClientEntryTypeInsert1.DupKey) Then
			Throw New ClientEntryTypeDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If

		OnClientEntryTypeUpdated(New ClientEntryTypeEventArgs(rowClientEntryType, StatementType.Insert))

		EndLevelCliententrytype()
	End Sub

	''' <summary>
	''' Only ClientEntryType is written; the key is the WHERE filter and cannot be changed here, and
	''' the row's existence was already confirmed under UPDLOCK.
	''' </summary>
	Private Sub UpdateCliententrytype()
		
		CheckOptimisticConcurrencyCliententrytype()
		AfterConfirmCliententrytype()
		Dim ClientEntryTypeUpdate1 As ReadWriteCommand
		ClientEntryTypeUpdate1 = connDefault.GetCommand("UPDATE [ClientEntryType] SET [ClientEntryType]=@ClientEntryType  WHERE [ClientEntryTypeID] = @ClientEntryTypeID", False)
		If (ClientEntryTypeUpdate1.IDbCommand.Parameters.Count = 0) Then
			ClientEntryTypeUpdate1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryType", DbType.AnsiString, 50))
			ClientEntryTypeUpdate1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
		End If

		ClientEntryTypeUpdate1.SetParameter(0, DirectCast(rowClientEntryType, DataRow)("ClientEntryType"))
		ClientEntryTypeUpdate1.SetParameter(1, DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID"))
		ClientEntryTypeUpdate1.ExecuteStmt()
		OnClientEntryTypeUpdated(New ClientEntryTypeEventArgs(rowClientEntryType, StatementType.Update))
		EndLevelCliententrytype()
	End Sub

	Private Sub Delete()
		' Forcing Delete mode makes the concurrency check run and the Updating event report a
		' deletion.
		Gx_mode = StatementType.Delete
		

		
		CheckOptimisticConcurrencyCliententrytype()
		AfterConfirmCliententrytype()
		Dim ClientEntryTypeDelete1 As ReadWriteCommand
		ClientEntryTypeDelete1 = connDefault.GetCommand("DELETE FROM [ClientEntryType]  WHERE [ClientEntryTypeID] = @ClientEntryTypeID", False)
		If (ClientEntryTypeDelete1.IDbCommand.Parameters.Count = 0) Then
			ClientEntryTypeDelete1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
		End If

		' A foreign key violation is reported through the ForeignKeyError flag rather than
		' stopping the statement, so CheckDeleteErrorsCliententrytype can look for the referencing
		' row.
		ClientEntryTypeDelete1.ErrorMask = ClientEntryTypeDelete1.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError
		ClientEntryTypeDelete1.SetParameter(0, DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID"))
		ClientEntryTypeDelete1.ExecuteStmt()

		If ( ClientEntryTypeDelete1.ForeignKeyError ) Then
			CheckDeleteErrorsCliententrytype()
		End If

		OnClientEntryTypeUpdated(New ClientEntryTypeEventArgs(rowClientEntryType,StatementType.Delete))
		
		DirectCast(rowClientEntryType, DataRow).Delete()

		sMode19 = Gx_mode
		Gx_mode = StatementType.Delete
		
		EndLevelCliententrytype()
		Gx_mode = sMode19
		

	End Sub

	''' <summary>
	''' One referencing Client row is enough to refuse the delete, hence TOP 1; the thrown
	''' ClientInvalidDeleteException rolls back the whole Update. If none is found, Delete carries
	''' on to its events.
	''' </summary>
	Private Sub CheckDeleteErrorsCliententrytype()
		
		Dim ClientEntryTypeCheckDeleteErrors As ReadWriteCommand
		Dim reader As IDataReader
		ClientEntryTypeCheckDeleteErrors = connDefault.GetCommand("SELECT TOP 1 [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientEntryTypeID] = @ClientEntryTypeID ",False)
		If (ClientEntryTypeCheckDeleteErrors.IDbCommand.Parameters.Count = 0) Then
			ClientEntryTypeCheckDeleteErrors.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
		End If
		ClientEntryTypeCheckDeleteErrors.SetParameter(0, DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID"))

		reader = ClientEntryTypeCheckDeleteErrors.FetchData()

		If ClientEntryTypeCheckDeleteErrors.HasMoreRows Then
			reader.Close()
			Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
		End If
		reader.Close()
		
	End Sub


	Private Sub EndLevelCliententrytype()
		IsModified = 0
		
	End Sub
	
	'''<summary>Scans the ClientEntryType table for a given set of parameters</summary>
	Private Sub ScanByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ClientEntryTypeID] = @ClientEntryTypeID"
		
		If ( maxRows >= 0 ) Then
			If ( startRow = 0 ) Then
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString19 + "  FROM [ClientEntryType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientEntryTypeID]"
			Else
				' ROW_NUMBER starts at 1, hence the +1: startRow 5, maxRows 3 selects numbers 6 to
				' 8.
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString19 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientEntryTypeID] ) AS DK_PAGENUM   FROM [ClientEntryType] TM1 WITH (NOLOCK) " + m_WhereString +  " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString() 
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString19 + " FROM [ClientEntryType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientEntryTypeID] "
		End If
		cmClientEntryTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
		If (cmClientEntryTypeSelect4.IDbCommand.Parameters.Count = 0 ) Then
				cmClientEntryTypeSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
		End If
		cmClientEntryTypeSelect4.SetParameter(0, DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID"))
		
		ClientEntryTypeSelect4 = cmClientEntryTypeSelect4.FetchData()

		' ScanLoad copies the first fetched record, if any, into the working row and sets the flag
		' that LoadDataCliententrytype uses to start its loop.
		RcdFound19 = 0
		ScanLoadCliententrytype()
 		LoadDataCliententrytype(maxRows)
	End Sub
	
	Private Sub ScanStartCliententrytype(ByVal startRow As Integer, ByVal maxRows As Integer)
		' An empty filter makes these the whole-table versions of the ScanBy queries, so no
		' parameter is needed.
		m_WhereString = ""
		If ( maxRows >= 0 ) Then
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString19 + "  FROM [ClientEntryType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientEntryTypeID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString19 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientEntryTypeID] ) AS DK_PAGENUM   FROM [ClientEntryType] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString() 
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString19 + " FROM [ClientEntryType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientEntryTypeID] "
		End If
		cmClientEntryTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
		
		ClientEntryTypeSelect4 = cmClientEntryTypeSelect4.FetchData()

		RcdFound19 = 0
		ScanLoadCliententrytype()
		LoadDataCliententrytype(maxRows)
	End Sub
	
	Private Sub ScanNextCliententrytype()

		' Read returns False past the last record; storing that in HasMoreRows leaves RcdFound19
		' at 0 in ScanLoad and ends the loop in LoadDataCliententrytype.
		cmClientEntryTypeSelect4.HasMoreRows = ClientEntryTypeSelect4.Read()
		RcdFound19 = 0
		ScanLoadCliententrytype()
	End Sub

	''' <summary>
	''' When no record remains, the working row is left untouched and RcdFound19 keeps the value set
	''' by the caller.
	''' </summary>
	Private Sub ScanLoadCliententrytype()
		
		Gx_mode = System.Data.StatementType.Select
		If cmClientEntryTypeSelect4.HasMoreRows Then
			
			RcdFound19 = 1
			
			DirectCast(rowClientEntryType, DataRow)("ClientEntryTypeID") = dsDefault.Db.GetInt32(ClientEntryTypeSelect4, 0 )
			
			DirectCast(rowClientEntryType, DataRow)("ClientEntryType") = dsDefault.Db.GetString(ClientEntryTypeSelect4, 1 )
			
		End If
		
	End Sub
	
	Private Sub ScanEndCliententrytype()
		ClientEntryTypeSelect4.Close()

		
	End Sub
	
	Private Sub AfterConfirmCliententrytype()
		OnClientEntryTypeUpdating(New ClientEntryTypeEventArgs(rowClientEntryType, Gx_mode))
	End Sub
	
	Private Sub CreateNewRowCliententrytype()
		rowClientEntryType = ClientEntryTypeSet.ClientEntryType.NewClientEntryTypeRow()

	End Sub
	''' <summary>
	''' Starts from a fresh detached row; BeginLoadData suspends notifications, index upkeep and
	''' constraints during the bulk add, and the dataset's EnforceConstraints value is restored
	''' afterwards.
	''' </summary>
	Private Sub LoadChildCliententrytype(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowCliententrytype()
		Dim prevEnforceConstraints As Boolean = ClientEntryTypeSet.EnforceConstraints
		ClientEntryTypeSet.ClientEntryType.BeginLoadData()

		ScanStartCliententrytype(startRow, maxRows)

		ClientEntryTypeSet.ClientEntryType.EndLoadData()
		ClientEntryTypeSet.EnforceConstraints = prevEnforceConstraints
	End Sub
	
	''' <summary>
	''' Each pass adds the filled working row, creates a new one, then reads the next record, so
	''' every record gets its own DataRow. Example: maxRows 2 with five records stops after two;
	''' maxRows -1 never equals rowCount, so all rows load.
	''' </summary>
	Private Sub LoadDataCliententrytype(ByVal maxRows As Integer)
		Dim rowCount As Integer = 0
		If ( RcdFound19 <> 0 ) Then
			ScanLoadCliententrytype()
			Do While (RcdFound19 <> 0 AndAlso rowCount <> maxRows)
				rowCount = rowCount + 1
				LoadRowCliententrytype()
				CreateNewRowCliententrytype()
				ScanNextCliententrytype()
			Loop
		End If
		' The loop always ends with RcdFound19 at 0 once the reader is exhausted; one matching
		' record gives rowCount 1, and this resets the flag to 1 so FillByClientEntryTypeID
		' reports success.
		If (rowCount > 0 ) Then
			RcdFound19 = 1
		End If
		ScanEndCliententrytype()
		If (ClientEntryTypeSet.ClientEntryType.Count > 0) Then
			' Leaves the working row on the last loaded table row rather than on the empty row
			' created after it.
			rowClientEntryType = CType(ClientEntryTypeSet.ClientEntryType(ClientEntryTypeSet.ClientEntryType.Count - 1), ClientEntryTypeDataSet.ClientEntryTypeRow)
		End If
	End Sub

		''' <summary>
		''' Unlike LoadChildCliententrytype it keeps the caller's detached row, because that row
		''' supplies the key parameter.
		''' </summary>
		Private Sub LoadByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim prevEnforceConstraints As Boolean = ClientEntryTypeSet.EnforceConstraints
		ClientEntryTypeSet.ClientEntryType.BeginLoadData()
		
		ScanByClientEntryTypeID(startRow, maxRows)

		ClientEntryTypeSet.ClientEntryType.EndLoadData()
		ClientEntryTypeSet.EnforceConstraints = prevEnforceConstraints
		If (ClientEntryTypeSet.ClientEntryType.Count > 0) Then
			rowClientEntryType = CType(ClientEntryTypeSet.ClientEntryType(ClientEntryTypeSet.ClientEntryType.Count - 1), ClientEntryTypeDataSet.ClientEntryTypeRow)
		End If
	End Sub

			''' <summary>
			''' AddClientEntryTypeRow needs a detached row not yet in the table, which is why
			''' LoadDataCliententrytype creates a new one after each add.
			''' </summary>
			Private Sub AddRowCliententrytype()
		ClientEntryTypeSet.ClientEntryType.AddClientEntryTypeRow(rowClientEntryType)
	End Sub

	''' <summary>
	''' Raised after the statement succeeds, still inside the Update transaction.
	''' </summary>
	Private Sub OnClientEntryTypeUpdated(ByVal e As ClientEntryTypeEventArgs)
		RaiseEvent ClientEntryTypeUpdated(Me, e)
	End Sub

	''' <summary>
	''' Raised after the concurrency check and before the statement; an exception from a handler
	''' rolls back the whole batch.
	''' </summary>
	Private Sub OnClientEntryTypeUpdating(ByVal e As ClientEntryTypeEventArgs)
		RaiseEvent ClientEntryTypeUpdating(Me, e)
	End Sub

	''' <summary>
	''' Disposes the DataStore built by InitializeMembers; callers run it in Finally blocks so the
	''' store is released on failure too.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	
	''' <summary>
	''' Row has a setter, but the adapter goes on using its own working row after raising the event,
	''' so replacing e.Row does not change what is written.
	''' </summary>
	Public Class ClientEntryTypeEventArgs
		Inherits System.EventArgs
	
		Private m_statementType As StatementType
		Private m_dataRow As ClientEntryTypeDataSet.ClientEntryTypeRow
	
		Sub New (ByVal row as ClientEntryTypeDataSet.ClientEntryTypeRow, ByVal statementType as StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		ReadOnly Property StatementType As StatementType
			Get
				Return m_statementType
			End Get
		End Property

		Property Row As ClientEntryTypeDataSet.ClientEntryTypeRow
			Get 
				Return m_dataRow
			End Get
			Set 
                m_dataRow = Value
            End Set

		End Property

	End Class
	
		''' <summary>
		''' Thrown by Fill(dataSet, key) when no row has the key; the protected constructor lets the
		''' exception be deserialized.
		''' </summary>
		<Serializable()> _
	Public Class ClientEntryTypeNotFoundException
		Inherits Deklarit.DataNotFoundException
		Public Sub New
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub
	
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class


		''' <summary>
		''' Thrown by the concurrency check when the command reports the row as locked.
		''' </summary>
		<Serializable()> _
	Public Class ClientEntryTypeDataLockedException
		Inherits Deklarit.DataLockedException
		Public Sub New
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub  
		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub
	
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when the row is gone or its ClientEntryType no longer matches the value originally
	''' loaded.
	''' </summary>
	<Serializable()> _
	Public Class ClientEntryTypeDataChangedException
		Inherits Deklarit.DataChangedException
		Public Sub New
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub
	
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when an INSERT hits an existing key.
	''' </summary>
	<Serializable()> _
	Public Class ClientEntryTypeDuplicateKeyException
		Inherits Deklarit.DuplicateKeyException
		Public Sub New()
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	
	''' <summary>
	''' Thrown when Client rows still reference the ClientEntryTypeID being deleted.
	''' </summary>
	<Serializable()> _
	Public Class ClientInvalidDeleteException
		Inherits Deklarit.InvalidDeleteException
		Public Sub New
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>Executes initialization code. This function should only be called internally.</summary>
	Private Sub Initialize()
		' Initialize localization specific members
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		' Table display names for error messages come from a resource named "Tables" in this
		' assembly.
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		RcdFound19 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__ClientEntryTypeOriginal = new object()
		IsModified = 0
		
		m_WhereString = ""
		' The thread slot is read only while Transaction is Nothing, so an explicitly set or
		' previously picked-up transaction is kept for later calls.
		If (Transaction Is Nothing) Then
			Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub
	
	''' <summary>
	''' Signature shared by the ClientEntryTypeUpdating and ClientEntryTypeUpdated events.
	''' </summary>
	Public Delegate Sub ClientEntryTypeUpdateEventHandler(ByVal sender As Object, ByVal e As ClientEntryTypeEventArgs)
End Class
End Namespace
