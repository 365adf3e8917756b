' Moves rows of the SyncTable database table between a SQL Server Compact database and a typed
' SyncTableDataSet through a Deklarit DataStore. Each public fill, count or update call first runs
' InitializeMembers, which builds a fresh DataStore and picks up a transaction, and ends with
' Cleanup, which disposes it. Reads share one command and reader. A Scan method opens the query,
' ScanLoadSynctable copies the current record into the shared rowSyncTable, and LoadDataSynctable
' skips and adds rows to apply paging. Update walks the changed rows inside one connection
' transaction and hands each to an insert, update or delete method, which raises SyncTableUpdating
' before its statement and SyncTableUpdated after it.
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data


Namespace MPBF.SQLCE
	''' <summary>
	''' Per-call state lives in instance fields: the cursor row, the scan reader, the found flag and
	''' the connection. Overlapping calls on one instance would share all of them.
	''' </summary>
	Public Class SyncTableDataAdapter
		Implements ISyncTableDataAdapter, IDataAdapter
		''' <summary>
		''' Dataset that the current call fills or updates. The fill and update paths replace it
		''' with the caller's dataset before using it.
		''' </summary>
		Private SyncTableSet As SyncTableDataSet
		''' <summary>
		''' Passed to GetReadWriteConnection. When Nothing, Initialize fills it from the thread's
		''' named data slot, and that value then stays on the instance for later calls.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction

		' used for dataset/accessor communication
		Private rowSyncTable As SyncTableDataSet.SyncTableRow
		''' <summary>
		''' Built once by GetFillParameters, which always returns this same array. A Value the
		''' caller sets on its first element is therefore seen by Fill(SyncTableDataSet).
		''' </summary>
		Private fillDataParameters As SqlCeParameter()

		'main select string SyncTable
		Private ReadOnly m_SelectString69 As String = "TM1.[SyncTableID], TM1.[SyncTable], TM1.[SyncOrder], TM1.[SyncGroupID]"

		''' <summary>
		''' Gives each operation a new DataStore on the configured connection string. The
		''' SyncTableDataSet made here is replaced by the caller's dataset before the fill and
		''' update methods use it.
		''' </summary>
		Private Sub InitializeMembers()
			SyncTableSet = New SyncTableDataSet()
			Initialize()

			' Pass the connection string to the DataStore.
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString,
				vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
		End Sub

		''' <summary>
		''' Set by a caller to run reads and writes inside its own transaction.
		''' </summary>
		Public Property Transaction() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		Public Property MissingMappingAction() As MissingMappingAction Implements ISyncTableDataAdapter.MissingMappingAction
			Get
				' Fixed value. The setter discards whatever it is given.
				Return MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As MissingMappingAction)
				' Do nothing
			End Set
		End Property

		Public Property MissingSchemaAction() As MissingSchemaAction Implements ISyncTableDataAdapter.MissingSchemaAction
			Get
				' Fixed value. The setter discards whatever it is given.
				Return MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As MissingSchemaAction)
				' Do nothing
			End Set
		End Property

		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements ISyncTableDataAdapter.TableMappings
			Get
				' Returns a new empty collection on every read, so mappings added to it are not
				' kept.
				Return New DataTableMappingCollection()
			End Get
		End Property

		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements ISyncTableDataAdapter.FillSchema
			' Reads no schema from the database. It only copies the tables the dataset already
			' holds into a new array, and an empty dataset gives an empty array (upper bound -1).
			Dim additionalTable(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(additionalTable, 0)
			Return additionalTable
		End Function

		''' <summary>
		''' CType throws before any query if SyncTableID is DBNull or cannot become an Integer.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As SyncTableDataSet, ByVal dataRecord As IDataRecord) As Integer
			Return Fill(dataSet, CType(dataRecord("SyncTableID"), Integer))
		End Function

		Public Overridable Overloads Function Fill(ByVal dataSet As SyncTableDataSet, ByVal dataRecord As DataRow) As Integer
			Return Fill(dataSet, CType(dataRecord("SyncTableID"), Integer))
		End Function

		Public Overridable Overloads Function Fill(ByVal dataSet As SyncTableDataSet, ByVal syncTableID As Integer) As Integer Implements ISyncTableDataAdapter.Fill
			' When FillBySyncTableID loads nothing, throws SyncTableNotFoundException. Its message
			' is the "inex" resource formatted with the table's display name from the Tables
			' resources.
			If Not FillBySyncTableID(dataSet, syncTableID) Then
				Throw New SyncTableNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture,
					resourceManager.GetString("inex"), resourceManagerTables.GetString("SyncTable")))
			End If
			' return dummy value
			Return 0
		End Function

		Public Overridable Overloads Function Fill(ByVal dataSet As SyncTableDataSet) As Integer Implements ISyncTableDataAdapter.Fill
			If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
				' GetFillParameters must have been called and its first parameter's Value set to
				' the SyncTableID. The value is parsed from its string form; an unset Value loads
				' all rows.
				Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
			Else
				' With no key, every row is loaded. startRow 0 skips nothing, and maxRows -1 is
				' never equal to the row count, so LoadDataSynctable reads to the end.
				Try
					InitializeMembers()
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

					SyncTableSet = dataSet

					LoadChildSynctable(0, -1)
					' Marks the loaded rows Unchanged, so a later Update does not send them back
					' as inserts.
					SyncTableSet.AcceptChanges()
				Finally
					Cleanup()
				End Try
			End If
			' return dummy value
			Return 0
		End Function

		Public Overridable Overloads Function FillBySyncTableID(ByVal dataSet As SyncTableDataSet, ByVal syncTableID As Integer) As Boolean Implements ISyncTableDataAdapter.FillBySyncTableID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				SyncTableSet = dataSet
				' This row is not added to the table yet. It only carries the key that
				' ScanBySyncTableID binds, then receives the first matching record and is added by
				' LoadDataSynctable.
				rowSyncTable = SyncTableSet.SyncTable.NewSyncTableRow()
				rowSyncTable.SyncTableID = syncTableID

				LoadBySyncTableID(0, -1)
				SyncTableSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			' Here RcdFound69 is 1 only if LoadDataSynctable added at least one row, so the result
			' tells whether the key exists.
			If RcdFound69 = 0 Then
				Return False
			Else
				Return True
			End If
		End Function

		Public Overridable Overloads Function FillBySyncGroupID(ByVal dataSet As SyncTableDataSet, ByVal syncGroupID As Integer) As Integer Implements ISyncTableDataAdapter.FillBySyncGroupID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				SyncTableSet = dataSet
				rowSyncTable = SyncTableSet.SyncTable.NewSyncTableRow()
				' The SyncGroupID set here is the query parameter. The same row object then
				' becomes the first loaded record.
				rowSyncTable.SyncGroupID = syncGroupID

				LoadBySyncGroupID(0, -1)
				SyncTableSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			' return dummy value
			Return 0
		End Function

		Public Overridable Overloads Function FillPageBySyncGroupID(ByVal dataSet As SyncTableDataSet, ByVal syncGroupID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISyncTableDataAdapter.FillPageBySyncGroupID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				SyncTableSet = dataSet
				rowSyncTable = SyncTableSet.SyncTable.NewSyncTableRow()
				rowSyncTable.SyncGroupID = syncGroupID

				' Example: startRow 10 and maxRows 5 skip the first ten matches in SyncTableID
				' order and load the next five. maxRows 0 loads nothing, and a negative value
				' loads all remaining rows.
				LoadBySyncGroupID(startRow, maxRows)
				SyncTableSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			' return dummy value
			Return 0
		End Function

		Public Overridable Overloads Function GetRecordCountBySyncGroupID(ByVal syncGroupID As Integer) As Integer Implements ISyncTableDataAdapter.GetRecordCountBySyncGroupID
			Try
				InitializeMembers()
				Return GetInternalRecordCountBySyncGroupID(syncGroupID)
			Finally
				Cleanup()
			End Try
		End Function

		''' <summary>
		''' Column 0 is read straight after FetchData with no Read call. A DBNull result is returned
		''' as 0.
		''' </summary>
		Private Function GetInternalRecordCountBySyncGroupID(ByVal syncGroupID As Integer) As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			cmSyncTableSelect1 = connDefault.GetNewCommand( _
			 "SELECT COUNT(*) FROM [SyncTable] WHERE [SyncGroupID] = ? ", False)

			' The parameter is added only when the command has none, so a command that already
			' carries it does not get a second one.
			If cmSyncTableSelect1.IDbCommand.Parameters.Count = 0 Then
				cmSyncTableSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
			End If
			cmSyncTableSelect1.SetParameter(0, syncGroupID)
			SyncTableSelect1 = cmSyncTableSelect1.FetchData()

			If SyncTableSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = SyncTableSelect1.GetInt32(0)
			End If
			SyncTableSelect1.Close()

			Return recordCount
		End Function

		''' <summary>
		''' A plain DataSet is filled through a temporary SyncTableDataSet. Its contents are then
		''' merged in, so the caller receives the SyncTable table and its rows.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements ISyncTableDataAdapter.Fill, IDataAdapter.Fill
			SyncTableSet = TryCast(dataSet, SyncTableDataSet)
			If Not (SyncTableSet Is Nothing) Then
				' fill typed dataset
				Return Fill(SyncTableSet)
			Else
				' fill base dataset
				SyncTableSet = New SyncTableDataSet()
				Fill(SyncTableSet)
				dataSet.Merge(SyncTableSet)
				' return dummy value
				Return 0
			End If
		End Function

		Public Overridable Function FillPage(ByVal dataSet As SyncTableDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISyncTableDataAdapter.FillPage
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				SyncTableSet = dataSet

				' Same skip-and-take paging as FillPageBySyncGroupID, but over all rows with no
				' filter.
				LoadChildSynctable(startRow, maxRows)
				SyncTableSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			' return dummy value
			Return 0
		End Function

		Public Overridable Overloads Function GetRecordCount() As Integer Implements ISyncTableDataAdapter.GetRecordCount
			Try
				InitializeMembers()
				Return GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
		End Function

		''' <summary>
		''' Counts every row in SyncTable. A DBNull result is treated as 0.
		''' </summary>
		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			cmSyncTableSelect2 = connDefault.GetNewCommand( _
			 "SELECT COUNT(*) FROM [SyncTable] ", False)

			SyncTableSelect2 = cmSyncTableSelect2.FetchData()

			If SyncTableSelect2.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = SyncTableSelect2.GetInt32(0)
			End If
			SyncTableSelect2.Close()

			Return recordCount
		End Function

		Public Overridable Function GetFillParameters() As IDataParameter() Implements ISyncTableDataAdapter.GetFillParameters
			' Creates the single SyncTableID parameter on first use. Later calls return the same
			' array, so values set on it persist.
			If fillDataParameters Is Nothing Then
				Dim param1 As New SqlCeParameter("SyncTableID", SqlDbType.Int)

				fillDataParameters = New SqlCeParameter() {param1}
			End If

			Return fillDataParameters
		End Function

		''' <summary>
		''' Writes each changed row with its own statement inside one connection transaction.
		''' Returns 0 no matter how many rows were written.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements ISyncTableDataAdapter.Update, IDataAdapter.Update
			InitializeMembers()
			SyncTableSet = TryCast(dataSet, SyncTableDataSet)
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			If Not (SyncTableSet Is Nothing) Then
				Try
					connDefault.BeginTransaction()

					For Each syncTableRow As SyncTableDataSet.SyncTableRow In SyncTableSet.SyncTable
						rowSyncTable = syncTableRow
						' Rows that IsRowChanged does not report are skipped, so no statement runs
						' for them.
						If Helpers.IsRowChanged(rowSyncTable) Then
							ReadRowSynctable()
							' The Added state is tested first, so a new row is always inserted,
							' and the delete branch applies only when ReadRowSynctable flagged the
							' row as Deleted.
							If rowSyncTable.RowState = DataRowState.Added Then
								InsertSynctable()
							ElseIf _Gxremove Then
								Delete()
							Else
								UpdateSynctable()
							End If
						End If
					Next

					connDefault.Commit()
					' AcceptChanges runs only after Commit succeeds. A failed save therefore
					' leaves the row states in place, and the call can be retried.
					dataSet.AcceptChanges()

				Catch ex As Exception
					' Any failure undoes every row written in this call, including one thrown by a
					' SyncTableUpdating or SyncTableUpdated handler.
					connDefault.Rollback()
					Throw ex
				Finally
					Cleanup()
				End Try
			Else
				' Reached for Nothing and for a DataSet that is not a SyncTableDataSet, which the
				' TryCast above turns into Nothing.
				Cleanup()
				Throw New ArgumentException(resourceManager.GetString("nulldset"))
			End If

			Return 0
		End Function

		Private Sub LoadRowSynctable()
			AddRowSynctable()
		End Sub

		Private Gx_mode As StatementType
		Private _Gxremove As Boolean
		Private Sub ReadRowSynctable()
			' Stores the row's original column values for rows that already existed, and the
			' current values for added rows. Gx_mode comes from the row state.
			Gx_mode = Deklarit.Utils.Mode.FromRowState(rowSyncTable.RowState)
			If rowSyncTable.RowState <> DataRowState.Added Then
				m__SyncTableOriginal = rowSyncTable("SyncTable", DataRowVersion.Original)
				m__SyncOrderOriginal = rowSyncTable("SyncOrder", DataRowVersion.Original)
				m__SyncGroupIDOriginal = rowSyncTable("SyncGroupID", DataRowVersion.Original)
			Else
				m__SyncTableOriginal = rowSyncTable("SyncTable")
				m__SyncOrderOriginal = rowSyncTable("SyncOrder")
				m__SyncGroupIDOriginal = rowSyncTable("SyncGroupID")
			End If
			_Gxremove = rowSyncTable.RowState = DataRowState.Deleted
			' A deleted row's current values cannot be read, so the cursor row is replaced by the
			' row that CloneOriginalDataRow returns. Delete then takes SyncTableID from it.
			If _Gxremove Then rowSyncTable = CType(DataSetUtil.CloneOriginalDataRow(rowSyncTable), SyncTableDataSet.SyncTableRow)
		End Sub

		''' <summary>
		''' Called only after a write reports a foreign-key error, and it ends in an exception
		''' either way. SyncGroupForeignKeyNotFoundException is thrown when the row's SyncGroupID
		''' has no SyncGroup row; otherwise the general ForeignKeyNotFoundException is thrown.
		''' </summary>
		Private Sub CheckIntegrityErrorsSynctable()
			Dim cmForeignKey As ReadWriteCommand

			cmForeignKey = connDefault.GetNewCommand(
				"SELECT [SyncGroupID] FROM [SyncGroup] WHERE [SyncGroupID] = ? ", False)
			If cmForeignKey.IDbCommand.Parameters.Count = 0 Then
				cmForeignKey.IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
			End If
			cmForeignKey.SetParameter(0, rowSyncTable("SyncGroupID"))
			Dim FDR As IDataReader = cmForeignKey.FetchData()
			If Not cmForeignKey.HasMoreRows Then
				FDR.Close()
				Throw New SyncGroupForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("SyncGroup")))
			End If
			FDR.Close()

			Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End Sub

		''' <summary>
		''' Set to 1 when the last lookup or scan left a record in rowSyncTable, 0 otherwise.
		''' FillBySyncTableID also returns it as its found result.
		''' </summary>
		Dim RcdFound69 As Short
		''' <summary>
		''' Looks up the SyncTableID held in rowSyncTable. If a match exists, overwrites the row's
		''' four columns with the stored values and sets RcdFound69.
		''' </summary>
		Private Sub GetByPrimaryKey()
			Dim cmAccessor As ReadWriteCommand
			cmAccessor = connDefault.GetNewCommand(
			"SELECT [SyncTableID], [SyncTable], [SyncOrder], [SyncGroupID] FROM [SyncTable] WHERE [SyncTableID] = ? ", False)

			If cmAccessor.IDbCommand.Parameters.Count = 0 Then
				cmAccessor.IDbCommand.Parameters.Add(New SqlCeParameter("SyncTableID", SqlDbType.Int))
			End If
			cmAccessor.SetParameter(0, rowSyncTable("SyncTableID"))

			Dim DR As IDataReader = cmAccessor.FetchData()
			If cmAccessor.HasMoreRows Then
				RcdFound69 = 1
				rowSyncTable("SyncTableID") = dsDefault.Db.GetInt32(DR, 0)
				rowSyncTable("SyncTable") = dsDefault.Db.GetString(DR, 1)
				rowSyncTable("SyncOrder") = dsDefault.Db.GetInt32(DR, 2)
				rowSyncTable("SyncGroupID") = dsDefault.Db.GetInt32(DR, 3)
				sMode69 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode69
			Else
				RcdFound69 = 0
			End If
			DR.Close()
		End Sub

		Private Sub InsertSynctable()
			Dim cmGuid As ReadWriteCommand
			Dim cmInsert As ReadWriteCommand
			Dim DR As IDataReader
			' SyncTableUpdating is raised before the key is assigned, so handlers see the row with
			' the SyncTableID the caller gave it.
			AfterConfirmSynctable()

			cmGuid = Me.connDefault.GetNewCommand( _
				"SELECT  MAX(SyncTableID) FROM [SyncTable] ", True)
			DR = cmGuid.FetchData
			' The new key is the largest stored SyncTableID plus one: an empty table gives 1, and
			' a maximum of 41 gives 42. The sum is done as Long, and CInt throws OverflowException
			' past Int32.MaxValue. The key is written into the dataset row, so the caller sees it
			' after Update.
			If DR.IsDBNull(0) Then
				rowSyncTable.SyncTableID = 1
			Else
				rowSyncTable.SyncTableID = CInt(DR.GetInt64(0) + 1)
			End If
			DR.Close()

			cmInsert = connDefault.GetNewCommand("INSERT INTO [SyncTable] ([SyncTableID], [SyncTable], [SyncOrder], [SyncGroupID]) VALUES (?, ?, ?, ?)", False)

			' The ? placeholders bind by position, so parameters are added in the same order as
			' the column list.
			If cmInsert.IDbCommand.Parameters.Count = 0 Then
				cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("SyncTableID", SqlDbType.Int))
				cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("SyncTable", SqlDbType.NVarChar, 50))
				cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("SyncOrder", SqlDbType.Int))
				cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
			End If

			' These masks make ExecuteStmt report duplicate-key and foreign-key failures through
			' the DupKey and ForeignKeyError flags checked below.
			cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.Dups
			cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.ForeignKey

			cmInsert.SetParameter(0, rowSyncTable("SyncTableID"))
			cmInsert.SetParameter(1, rowSyncTable("SyncTable"))
			cmInsert.SetParameter(2, rowSyncTable("SyncOrder"))
			cmInsert.SetParameter(3, rowSyncTable("SyncGroupID"))

			cmInsert.ExecuteStmt()
			If cmInsert.DupKey Then
				Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
			End If

			' A foreign-key error always ends in an exception from CheckIntegrityErrorsSynctable,
			' so the Updated event below is not raised.
			If cmInsert.ForeignKeyError Then
				CheckIntegrityErrorsSynctable()
			End If

			' SyncTableUpdated is raised only after the INSERT has run and neither error flag was
			' set.
			OnSyncTableUpdated(New SyncTableEventArgs(rowSyncTable, StatementType.Insert))
			EndLevelSynctable()
		End Sub

		Private Sub UpdateSynctable()
			Dim cmUpdate As ReadWriteCommand
			AfterConfirmSynctable()

			cmUpdate = connDefault.GetNewCommand("UPDATE [SyncTable] SET [SyncTable]=?, [SyncOrder]=?, [SyncGroupID]=?  WHERE [SyncTableID] = ?", False)

			' SyncTableID is added last because it fills the WHERE placeholder that follows the
			' three SET values.
			If cmUpdate.IDbCommand.Parameters.Count = 0 Then
				cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("SyncTable", SqlDbType.NVarChar, 50))
				cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("SyncOrder", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("SyncTableID", SqlDbType.Int))
			End If
			cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.Dups
			cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.ForeignKey

			cmUpdate.SetParameter(0, rowSyncTable("SyncTable"))
			cmUpdate.SetParameter(1, rowSyncTable("SyncOrder"))
			cmUpdate.SetParameter(2, rowSyncTable("SyncGroupID"))
			cmUpdate.SetParameter(3, rowSyncTable("SyncTableID"))
			cmUpdate.ExecuteStmt()

			If cmUpdate.ForeignKeyError Then
				CheckIntegrityErrorsSynctable()
			End If
			OnSyncTableUpdated(New SyncTableEventArgs(rowSyncTable, StatementType.Update))
			EndLevelSynctable()
		End Sub

		Dim sMode69 As StatementType
		''' <summary>
		''' Forces Gx_mode to Delete so that the Updating event reports a delete, whatever mode
		''' ReadRowSynctable derived.
		''' </summary>
		Private Sub Delete()
			Dim cmDelete As ReadWriteCommand
			Gx_mode = StatementType.Delete
			AfterConfirmSynctable()

			cmDelete = connDefault.GetNewCommand(
			"DELETE FROM [SyncTable]  WHERE [SyncTableID] = ?", False)

			If cmDelete.IDbCommand.Parameters.Count = 0 Then
				cmDelete.IDbCommand.Parameters.Add(New SqlCeParameter("SyncTableID", SqlDbType.Int))
			End If
			cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.Dups
			cmDelete.SetParameter(0, rowSyncTable("SyncTableID"))
			cmDelete.ExecuteStmt()
			' Raised after the DELETE statement runs and before the row is marked deleted.
			OnSyncTableUpdated(New SyncTableEventArgs(rowSyncTable, StatementType.Delete))

			rowSyncTable.Delete()
			sMode69 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelSynctable()
			Gx_mode = sMode69
		End Sub

		''' <summary>
		''' Resets the modification counter after each insert, update or delete.
		''' </summary>
		Private Sub EndLevelSynctable()
			IsModified = 0
		End Sub

		Dim scmdbuf As String
		Dim IsModified As Short
		''' <summary>
		''' Last value read by the record-count methods.
		''' </summary>
		Dim recordCount As Integer

		''' <summary>
		''' startRow and maxRows are not used in the SQL. Paging is done in LoadDataSynctable by
		''' stepping through the reader.
		''' </summary>
		Private Sub ScanBySyncTableID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim strsql As String

			m_WhereString = " WHERE TM1.[SyncTableID] = ?"
			strsql = "SELECT " & m_SelectString69 & _
			 "  FROM [SyncTable] TM1" & _
			m_WhereString & _
			 "  ORDER BY TM1.[SyncTableID] "

			cmSyncTableSelect5 = connDefault.GetNewCommand(strsql, False)
			If cmSyncTableSelect5.IDbCommand.Parameters.Count = 0 Then
				cmSyncTableSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("SyncTableID", SqlDbType.Int))
			End If

			cmSyncTableSelect5.SetParameter(0, rowSyncTable("SyncTableID"))

			SyncTableSelect5 = cmSyncTableSelect5.FetchData()
			' RcdFound69 is cleared so that ScanLoadSynctable alone decides, from HasMoreRows,
			' whether a first record exists.
			RcdFound69 = 0
			ScanLoadSynctable()
		End Sub

		''' <summary>
		''' Same shape as ScanBySyncTableID, but filters on the SyncGroupID held in rowSyncTable.
		''' </summary>
		Private Sub ScanBySyncGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim strsql As String

			m_WhereString = " WHERE TM1.[SyncGroupID] = ?"
			strsql = "SELECT " & m_SelectString69 & _
			 "  FROM [SyncTable] TM1" & _
			m_WhereString & _
			 "  ORDER BY TM1.[SyncTableID] "

			cmSyncTableSelect5 = connDefault.GetNewCommand(strsql, False)
			If cmSyncTableSelect5.IDbCommand.Parameters.Count = 0 Then
				cmSyncTableSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
			End If

			cmSyncTableSelect5.SetParameter(0, rowSyncTable("SyncGroupID"))

			SyncTableSelect5 = cmSyncTableSelect5.FetchData()
			RcdFound69 = 0
			ScanLoadSynctable()
		End Sub

		''' <summary>
		''' Unfiltered scan of all rows in SyncTableID order. It binds no parameter.
		''' </summary>
		Private Sub ScanStartSynctable(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim strsql As String

			m_WhereString = ""
			strsql = "SELECT " & m_SelectString69 & _
			 "  FROM [SyncTable] TM1" & _
			m_WhereString & _
			 "  ORDER BY TM1.[SyncTableID] "

			cmSyncTableSelect5 = connDefault.GetNewCommand(strsql, False)
			SyncTableSelect5 = cmSyncTableSelect5.FetchData()
			RcdFound69 = 0
			ScanLoadSynctable()
		End Sub

		''' <summary>
		''' Advances the reader, stores in HasMoreRows whether a record was read, and copies that
		''' record into rowSyncTable.
		''' </summary>
		Private Sub ScanNextSynctable()
			cmSyncTableSelect5.HasMoreRows = SyncTableSelect5.Read()
			RcdFound69 = 0
			ScanLoadSynctable()
		End Sub

		''' <summary>
		''' Advances the reader without copying columns, so skipped records leave rowSyncTable
		''' untouched. Used to apply the startRow offset.
		''' </summary>
		Private Sub SkipNextSynctable()
			cmSyncTableSelect5.HasMoreRows = SyncTableSelect5.Read()
			RcdFound69 = 0
			If cmSyncTableSelect5.HasMoreRows Then
				RcdFound69 = 1
			End If
		End Sub

		''' <summary>
		''' Copies the current record into rowSyncTable by ordinals 0 to 3. These must match the
		''' column order of m_SelectString69. With no record, RcdFound69 stays as the caller set it.
		''' </summary>
		Private Sub ScanLoadSynctable()
			Gx_mode = StatementType.Select

			If cmSyncTableSelect5.HasMoreRows Then
				RcdFound69 = 1
				rowSyncTable("SyncTableID") = dsDefault.Db.GetInt32(SyncTableSelect5, 0)
				rowSyncTable("SyncTable") = dsDefault.Db.GetString(SyncTableSelect5, 1)
				rowSyncTable("SyncOrder") = dsDefault.Db.GetInt32(SyncTableSelect5, 2)
				rowSyncTable("SyncGroupID") = dsDefault.Db.GetInt32(SyncTableSelect5, 3)
			End If
		End Sub

		Private Sub ScanEndSynctable()
			SyncTableSelect5.Close()
		End Sub

		''' <summary>
		''' Values captured by ReadRowSynctable: the original version for existing rows, the current
		''' version for added rows.
		''' </summary>
		Private m__SyncTableOriginal As Object
		Private m__SyncOrderOriginal As Object
		Private m__SyncGroupIDOriginal As Object

		' generate code to save only in Insert/Update/Delete AFTER Confirm Events.
		Private Sub AfterConfirmSynctable()
			' Raises SyncTableUpdating with the current Gx_mode before each insert, update or
			' delete statement.
			OnSyncTableUpdating(New SyncTableEventArgs(rowSyncTable, Gx_mode))
		End Sub

		' -------------------------------------------------------------------------------
		' Primary select command to fill syncTable
		' -------------------------------------------------------------------------------

		Private Sub CreateNewRowSynctable()
			' Creates a detached row. It joins the table only through AddRowSynctable, so the
			' spare row made after the last record is never added.
			rowSyncTable = SyncTableSet.SyncTable.NewSyncTableRow()
		End Sub

		''' <summary>
		''' Creates the first target row itself, because the unfiltered scan needs no parameter row.
		''' </summary>
		Private Sub LoadChildSynctable(ByVal startRow As Integer, ByVal maxRows As Integer)
			CreateNewRowSynctable()

			' Prevent possible reload problems with foreign constraints
			Dim oldConstraints As Boolean = SyncTableSet.EnforceConstraints

			' reader
			SyncTableSet.SyncTable.BeginLoadData()

			ScanStartSynctable(startRow, maxRows)
			LoadDataSynctable(startRow, maxRows)
			' EndLoadData restores the table's normal checking after the bulk load. Rows that
			' break a constraint surface here rather than during the adds.
			SyncTableSet.SyncTable.EndLoadData()

			SyncTableSet.EnforceConstraints = oldConstraints
		End Sub

		Private Sub LoadDataSynctable(ByVal startRow As Integer, ByVal maxRows As Integer)
			' Skip to start row
			While RcdFound69 <> 0 And startRow > 0
				startRow -= 1
				SkipNextSynctable()
			End While

			Dim nRows As Integer = 0
			If RcdFound69 <> 0 Then
				' Skipped records were never copied, so the current record is loaded into
				' rowSyncTable again before adding starts.
				ScanLoadSynctable()

				' Load maximum rows
				While RcdFound69 <> 0 And nRows <> maxRows
					nRows += 1

					LoadRowSynctable()
					' A fresh row is needed after each add. Otherwise the next record would
					' overwrite a row that is already in the table.
					CreateNewRowSynctable()
					ScanNextSynctable()
				End While
			End If

			If nRows > 0 Then
				' The loop usually ends with RcdFound69 0 after reading past the last record, so
				' the flag is set again whenever anything was added.
				RcdFound69 = 1
			End If

			' Closes the shared reader so the next scan can open it again.
			ScanEndSynctable()
		End Sub

		''' <summary>
		''' Same load sequence as LoadChildSynctable, but it reuses the key row that
		''' FillBySyncTableID prepared instead of creating one.
		''' </summary>
		Private Sub LoadBySyncTableID(ByVal startRow As Integer, ByVal maxRows As Integer)

			' Prevent possible reload problems with foreign constraints
			Dim oldConstraints As Boolean = SyncTableSet.EnforceConstraints

			' reader
			SyncTableSet.SyncTable.BeginLoadData()

			ScanBySyncTableID(startRow, maxRows)
			LoadDataSynctable(startRow, maxRows)

			SyncTableSet.SyncTable.EndLoadData()

			SyncTableSet.EnforceConstraints = oldConstraints
		End Sub

		''' <summary>
		''' Reuses the row that holds the SyncGroupID parameter as the first target row.
		''' </summary>
		Private Sub LoadBySyncGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)

			' Prevent possible reload problems with foreign constraints
			Dim oldConstraints As Boolean = SyncTableSet.EnforceConstraints

			' reader
			SyncTableSet.SyncTable.BeginLoadData()

			ScanBySyncGroupID(startRow, maxRows)
			LoadDataSynctable(startRow, maxRows)

			SyncTableSet.SyncTable.EndLoadData()

			SyncTableSet.EnforceConstraints = oldConstraints
		End Sub

		' -------------------------------------------------------------------------------
		' Add select command
		' -------------------------------------------------------------------------------
		Private Sub AddRowSynctable()
			' Adding the row puts it in the Added state; the fill methods' AcceptChanges later
			' changes that to Unchanged.
			SyncTableSet.SyncTable.AddSyncTableRow(rowSyncTable)
		End Sub

		' -------------------------------------------------------------------------------
		' SyncTableUpdated Event
		' -------------------------------------------------------------------------------
		Public Event SyncTableUpdated As SyncTableUpdateEventHandler
		''' <summary>
		''' Raised after each insert, update and delete statement, with the row and statement type.
		''' </summary>
		Private Sub OnSyncTableUpdated(ByVal e As SyncTableEventArgs)
			RaiseEvent SyncTableUpdated(Me, e)
		End Sub

		' -------------------------------------------------------------------------------
		' SyncTableUpdating Event
		' -------------------------------------------------------------------------------
		Public Event SyncTableUpdating As SyncTableUpdateEventHandler
		''' <summary>
		''' Raised before each write statement. An exception from a handler aborts Update and rolls
		''' back the transaction.
		''' </summary>
		Private Sub OnSyncTableUpdating(ByVal e As SyncTableEventArgs)
			RaiseEvent SyncTableUpdating(Me, e)
		End Sub

		''' <summary>
		''' Created anew by InitializeMembers and disposed by Cleanup on each public call.
		''' </summary>
		Dim dsDefault As Deklarit.Data.DataStore
		Dim resourceManager As System.Resources.ResourceManager
		Dim resourceManagerTables As System.Resources.ResourceManager

		' Dataconnection to default/single connection
		Dim connDefault As Deklarit.Data.ReadWriteConnection

		''' <summary>
		''' Disposes the DataStore created by InitializeMembers. Every public path calls it, either
		''' in a Finally block or just before throwing.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub

		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			' The Tables resources supply table display names for exception messages.
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

			RcdFound69 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False

			m__SyncTableOriginal = New Object()
			m__SyncOrderOriginal = New Object()
			m__SyncGroupIDOriginal = New Object()

			IsModified = 0

			m_WhereString = ""

			' An explicitly set Transaction takes priority. Otherwise the value stored on this
			' thread under DeklaritTransaction.TransactionSlotName is used, and that value may be
			' Nothing.
			If (Me.Transaction Is Nothing) Then
				'When called from outside an enclosing transaction
				Me.Transaction = CType(Threading.Thread.GetData( _
					Threading.Thread.GetNamedDataSlot( _
					vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
			End If
		End Sub

		''' <summary>
		''' Carries the row being written and the statement kind to SyncTableUpdating and
		''' SyncTableUpdated handlers.
		''' </summary>
		Class SyncTableEventArgs
			Inherits EventArgs

			Private m_statementType As StatementType
			Private m_dataRow As SyncTableDataSet.SyncTableRow

			Sub New(ByVal row As SyncTableDataSet.SyncTableRow, ByVal statementType As StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property

			''' <summary>
			''' Settable, but the adapter never reads the args back, so replacing the row does not
			''' change what gets written.
			''' </summary>
			Public Property Row() As SyncTableDataSet.SyncTableRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal Value As SyncTableDataSet.SyncTableRow)
					m_dataRow = Value
				End Set
			End Property

		End Class

		Dim cmSyncTableSelect1 As ReadWriteCommand
		Dim SyncTableSelect1 As IDataReader

		Dim cmSyncTableSelect2 As ReadWriteCommand
		Dim SyncTableSelect2 As IDataReader

		Dim m_WhereString As String

		''' <summary>
		''' Command and reader shared by the Scan methods and LoadDataSynctable. Only one scan can
		''' be open at a time.
		''' </summary>
		Dim cmSyncTableSelect5 As ReadWriteCommand
		Dim SyncTableSelect5 As IDataReader

		''' <summary>
		''' Thrown by Fill(dataSet, syncTableID) when no row has that key.
		''' </summary>
		<Serializable()> _
		Class SyncTableNotFoundException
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
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Thrown when a write fails a foreign-key check and the SyncGroup row for the row's
		''' SyncGroupID does not exist.
		''' </summary>
		<Serializable()> _
		Class SyncGroupForeignKeyNotFoundException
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
		''' Shares its name with the Deklarit type it inherits from, so unqualified uses inside this
		''' class resolve to this nested type.
		''' </summary>
		<Serializable()> _
		Class ForeignKeyNotFoundException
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
		''' Signature shared by the SyncTableUpdating and SyncTableUpdated events.
		''' </summary>
		Public Delegate Sub SyncTableUpdateEventHandler(ByVal sender As Object, ByVal e As SyncTableEventArgs)

	End Class
End Namespace
