' Reads and writes rows of the SQL Server table DBOptions for a typed DBOptionsDataSet, through
' the DataStore, ReadWriteConnection and ReadWriteCommand types. Each public call follows the same
' cycle: InitializeMembers builds a new DataStore, a connection is taken with the current
' transaction, the work runs, and Cleanup disposes the store in a Finally block. Reads build a
' SELECT, keep its reader in cmDBOptionsSelect5, and copy each record into the row held in
' rowDBOptions before adding it to the table. Update walks the changed rows inside one transaction
' and sends each to the insert, update or delete routine; every one of those checks the stored row
' under an update lock and raises DBOptionsUpdating before its SQL and DBOptionsUpdated after it.
' The cursor row, the mode and the found flag are instance fields shared by all these routines, so
' an instance handles one call at a time.
Imports System.Runtime.Serialization
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

	Public Class DBOptionsDataAdapter
		Implements IDataAdapter
		Implements IDBOptionsDataAdapter


#Region "Member Variables"
		''' <summary>
		''' The dataset being filled or updated; each public method replaces it with the caller's
		''' dataset.
		''' </summary>
		Private DBOptionsSet As DBOptionsDataSet
		''' <summary>
		''' Set through the Transaction property; if it is Nothing, Initialize takes the transaction
		''' stored in the thread's named data slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' Cursor row: the scan routines write fetched columns into it, and Update points it at
		''' each changed row in turn.
		''' </summary>
		Private rowDBOptions As DBOptionsDataSet.DBOptionsRow
		''' <summary>
		''' Created on first use by GetFillParameters; when the caller gives its single parameter a
		''' value, Fill(DBOptionsDataSet) loads only that ID.
		''' </summary>
		Private fillDataParameters() As Common.DbParameter
		''' <summary>
		''' Column list with the TM1 alias, shared by all three scan query shapes.
		''' </summary>
		Private Const m_SelectString31 As String = "TM1.[DBOptionID], TM1.[DBOption], TM1.[DBOptionValue]"
		Public Event DBOptionsUpdated As DBOptionsUpdateEventHandler
		Public Event DBOptionsUpdating As DBOptionsUpdateEventHandler
		''' <summary>
		''' Set to 1 when the last fetch found a record and 0 otherwise; FillByDBOptionID turns it
		''' into its Boolean result.
		''' </summary>
		Private RcdFound31 As Short
		Private IsModified As Short
		Private recordCount As Integer
		Private scmdbuf As String
		Private m_WhereString As String
		''' <summary>
		''' True when the row being written is Deleted; it selects the Delete branch in Update.
		''' </summary>
		Private _Gxremove As Boolean
		''' <summary>
		''' A new store is built on every public call and disposed in Cleanup, so it never lives
		''' past one call.
		''' </summary>
		Private dsDefault As DataStore
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager

		'DataReaders
		Private connDefault As Deklarit.Data.ReadWriteConnection
		''' <summary>
		''' Pairs of command and reader: 1 serves the count by DBOption, 2 the total count, and 5
		''' every scan.
		''' </summary>
		Private cmDBOptionsSelect1 As ReadWriteCommand
		Private DBOptionsSelect1 As IDataReader
		Private cmDBOptionsSelect2 As ReadWriteCommand
		Private DBOptionsSelect2 As IDataReader
		Private cmDBOptionsSelect5 As ReadWriteCommand
		Private DBOptionsSelect5 As IDataReader
		''' <summary>
		''' Statement type of the row being handled; it decides whether the concurrency check runs
		''' and is passed to the Updating event.
		''' </summary>
		Private Gx_mode As StatementType
		Private sMode31 As StatementType

		'original values OCS
		Private m__DBOptionOriginal As Object
		''' <summary>
		''' Values of the row before editing, set by ReadRowDboptions and compared with the database
		''' in CheckOptimisticConcurrencyDboptions.
		''' </summary>
		Private m__DBOptionValueOriginal As Object
#End Region

		''' <summary>
		''' Must run before any connection is taken, because Cleanup disposes the store left by the
		''' previous call; the new store uses the SqlClient provider, the configured connection
		''' string and the transaction slot name.
		''' </summary>
		Private Sub InitializeMembers()
			DBOptionsSet = New DBOptionsDataSet()
			Initialize()
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub

#Region "Public Methods"
		Public Property Transaction() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		''' <summary>
		''' Always reports Passthrough; assigned values are discarded.
		''' </summary>
		Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
			Get
				Return MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As MissingMappingAction)

			End Set
		End Property

		''' <summary>
		''' Always reports Ignore; assigned values are discarded.
		''' </summary>
		Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
			Get
				Return MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As MissingSchemaAction)

			End Set
		End Property

		''' <summary>
		''' Returns a new empty collection on each read, so mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
			Get
				Dim ret As ITableMappingCollection
				Dim col As New Common.DataTableMappingCollection
				ret = col
				Return ret
			End Get
		End Property

		''' <summary>
		''' No schema is read from the database: the dataset's existing tables are copied into an
		''' array (one table gives an array of length 1), and schemaType is not used.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
			Dim dt(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(dt, 0)
			Return dt
		End Function
		''' <summary>
		''' Takes the key from the record's DBOptionID column, converts it with CInt, and loads it
		''' through the ID overload.
		''' </summary>
		Overridable Overloads Function Fill(ByVal dataSet As DBOptionsDataSet, ByVal dataRecord As IDataRecord) As Integer
			Return Fill(dataSet, CInt(dataRecord("DBOptionID")))
		End Function
		Overridable Overloads Function Fill(ByVal dataSet As DBOptionsDataSet, ByVal dataRecord As DataRow) As Integer
			Return Fill(dataSet, CInt(dataRecord("DBOptionID")))
		End Function
		''' <summary>
		''' Throws DBOptionsNotFoundException, with a message built from the resource strings "inex"
		''' and "DBOptions", when no row has the ID; otherwise it always returns 0.
		''' </summary>
		Overridable Overloads Function Fill(ByVal dataSet As DBOptionsDataSet, ByVal dBOptionID As Integer) As Integer Implements IDBOptionsDataAdapter.Fill

			If (Not FillByDBOptionID(dataSet, dBOptionID)) Then
				Throw New DBOptionsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("DBOptions")))
			End If


			Return 0
		End Function

		''' <summary>
		''' If the fill parameter has a value, its text is parsed as an integer (text that is not a
		''' number throws FormatException) and only that ID is loaded, throwing if it is absent;
		''' otherwise every row is loaded, since maxRows -1 means no limit.
		''' </summary>
		Overridable Overloads Function Fill(ByVal dataSet As DBOptionsDataSet) As Integer Implements IDBOptionsDataAdapter.Fill
			If (Not fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
				Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
			Else
				Try
					InitializeMembers()
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
					DBOptionsSet = dataSet
					LoadChildDboptions(0, -1)
					dataSet.AcceptChanges()
				Finally
					Cleanup()
				End Try
			End If
			Return 0
		End Function


		''' <summary>
		''' A new row that is not yet in the table carries the key into the scan as its parameter;
		''' the scan overwrites the row's columns and adds it only when a match is read.
		''' </summary>
		Overridable Overloads Function FillByDBOptionID(ByVal dataSet As DBOptionsDataSet, ByVal dBOptionID As Integer) As Boolean Implements IDBOptionsDataAdapter.FillByDBOptionID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				DBOptionsSet = dataSet
				rowDBOptions = DBOptionsSet.DBOptions.NewDBOptionsRow()
				rowDBOptions.DBOptionID = dBOptionID
				LoadByDBOptionID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			' LoadDataDboptions leaves RcdFound31 at 1 whenever at least one row was added, so
			' True means the ID was found.
			If (RcdFound31 = 0) Then
				Return False
			Else
				Return True
			End If
		End Function

		''' <summary>
		''' Loads every row whose DBOption equals the argument, ordered by DBOptionID; it returns 0
		''' and throws nothing when none match.
		''' </summary>
		Overridable Overloads Function FillByDBOption(ByVal dataSet As DBOptionsDataSet, ByVal dBOption As String) As Integer Implements IDBOptionsDataAdapter.FillByDBOption
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				DBOptionsSet = dataSet
				rowDBOptions = DBOptionsSet.DBOptions.NewDBOptionsRow()
				rowDBOptions.DBOption = dBOption
				LoadByDBOption(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function


		''' <summary>
		''' startRow is a zero-based offset and maxRows the page size: startRow 20 with maxRows 10
		''' selects row numbers 21 to 30, while startRow 0 uses TOP 10.
		''' </summary>
		Overridable Overloads Function FillPageByDBOption(ByVal dataSet As DBOptionsDataSet, ByVal dBOption As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDBOptionsDataAdapter.FillPageByDBOption
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				DBOptionsSet = dataSet
				rowDBOptions = DBOptionsSet.DBOptions.NewDBOptionsRow()
				rowDBOptions.DBOption = dBOption
				LoadByDBOption(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function
		''' <summary>
		''' The DataStore is disposed in Finally even when the count query throws.
		''' </summary>
		Overridable Overloads Function GetRecordCountByDBOption(ByVal dBOption As String) As Integer Implements IDBOptionsDataAdapter.GetRecordCountByDBOption
			Dim count As Integer
			Try
				InitializeMembers()
				count = GetInternalRecordCountByDBOption(dBOption)
			Finally
				Cleanup()
			End Try
			Return count
		End Function

		''' <summary>
		''' Parameters are added only when the command has none, so a command that already carries
		''' them is used as is; the value is right-trimmed and bound as a 50-character AnsiString.
		''' </summary>
		Private Function GetInternalRecordCountByDBOption(ByVal dBOption As String) As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			'Main SQL string SELECT COUNT(*)
			cmDBOptionsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [DBOptions] WITH (NOLOCK) WHERE [DBOption] = @DBOption ", False)

			If Not 0 < cmDBOptionsSelect1.IDbCommand.Parameters.Count Then
				cmDBOptionsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOption", DbType.AnsiString, 50))
			End If
			cmDBOptionsSelect1.SetParameter(0, StringUtil.ObjectStringRightTrim(dBOption))
			'Where SQL parameter(s)
			DBOptionsSelect1 = cmDBOptionsSelect1.FetchData()
			' A NULL in the single result column is read as a count of 0.
			If DBOptionsSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = DBOptionsSelect1.GetInt32(0)
			End If
			DBOptionsSelect1.Close()
			Return recordCount
		End Function

		''' <summary>
		''' A DataSet that is not a DBOptionsDataSet gets a temporary typed set, which is filled and
		''' then merged into it; Nothing throws ArgumentNullException.
		''' </summary>
		Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IDBOptionsDataAdapter.Fill

			If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")
			DBOptionsSet = TryCast(dataSet, DBOptionsDataSet)

			If (Not DBOptionsSet Is Nothing) Then
				Return Fill(DBOptionsSet)
			Else
				DBOptionsSet = New DBOptionsDataSet()
				Fill(DBOptionsSet)
				dataSet.Merge(DBOptionsSet)
			End If

			Return 0
		End Function

		''' <summary>
		''' Pages over all rows with the same startRow and maxRows rules as FillPageByDBOption.
		''' </summary>
		Overridable Overloads Function FillPage(ByVal dataSet As DBOptionsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDBOptionsDataAdapter.FillPage
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				DBOptionsSet = dataSet
				LoadChildDboptions(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function

		Overridable Overloads Function GetRecordCount() As Integer Implements IDBOptionsDataAdapter.GetRecordCount
			Dim count As Integer
			Try
				InitializeMembers()
				count = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
			Return count
		End Function

		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			'Main SQL string SELECT COUNT(*)
			cmDBOptionsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [DBOptions] WITH (NOLOCK) ", False)

			DBOptionsSelect2 = cmDBOptionsSelect2.FetchData()
			If DBOptionsSelect2.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = DBOptionsSelect2.GetInt32(0)
			End If
			DBOptionsSelect2.Close()
			Return recordCount
		End Function


		''' <summary>
		''' The single Int32 parameter named DBOptionID is created once from the SqlClient factory
		''' and the same array is returned afterwards, so a value set on it changes what the next
		''' Fill loads.
		''' </summary>
		Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				Dim factory As Common.DbProviderFactory = Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim dbParam As Common.DbParameter = factory.CreateParameter
				dbParam.ParameterName = "DBOptionID"
				dbParam.DbType = DbType.Int32
				fillDataParameters = New Common.DbParameter() {dbParam}
			End If
			Return fillDataParameters
		End Function

		''' <summary>
		''' Accepts only a DBOptionsDataSet, otherwise throws ArgumentException with the "nulldset"
		''' message; rows are written in table order inside one transaction, and any exception rolls
		''' the whole batch back and is thrown again.
		''' </summary>
		Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IDBOptionsDataAdapter.Update
			Dim row As DBOptionsDataSet.DBOptionsRow
			InitializeMembers()
			DBOptionsSet = TryCast(dataSet, DBOptionsDataSet)
			If (Not DBOptionsSet Is Nothing) Then
				Try
					' A failure to connect happens before the main Try, so this handler disposes
					' the store itself before rethrowing.
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				Catch
					Cleanup()
					Throw
				End Try
				Try
					connDefault.BeginTransaction()
					For Each row In DBOptionsSet.DBOptions
						rowDBOptions = row
						' Rows that Helpers.IsRowChanged does not report are skipped; Added rows
						' are inserted, Deleted rows deleted, and any other changed row updated.
						If (Helpers.IsRowChanged(rowDBOptions)) Then
							ReadRowDboptions()
							If (rowDBOptions.RowState = DataRowState.Added) Then
								InsertDboptions()
							ElseIf (_Gxremove) Then
								Delete()
							Else
								UpdateDboptions()
							End If
						End If
					Next row
					connDefault.Commit()
					' AcceptChanges runs only after Commit, so after a rollback the rows keep
					' their Added, Modified or Deleted states.
					dataSet.AcceptChanges()
				Catch ex As Exception
					connDefault.Rollback()
					Throw ex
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


		Private Sub LoadRowDboptions()
			AddRowDboptions()
		End Sub
		''' <summary>
		''' Gx_mode comes from the row state through Mode.FromRowState. An Added row has no Original
		''' version, so its current values serve as originals. A Deleted row's current values cannot
		''' be read in ADO.NET, so the cursor is replaced by a copy of its original version for the
		''' later SQL.
		''' </summary>
		Private Sub ReadRowDboptions()
			Gx_mode = Mode.FromRowState(rowDBOptions.RowState)
			If (rowDBOptions.RowState <> DataRowState.Added) Then
				m__DBOptionOriginal = rowDBOptions("DBOption", DataRowVersion.Original)
				m__DBOptionValueOriginal = rowDBOptions("DBOptionValue", DataRowVersion.Original)
			Else
				m__DBOptionOriginal = rowDBOptions("DBOption")
				m__DBOptionValueOriginal = rowDBOptions("DBOptionValue")
			End If
			_Gxremove = (rowDBOptions.RowState = DataRowState.Deleted)
			If _Gxremove Then
				rowDBOptions = CType(DataSetUtil.CloneOriginalDataRow(rowDBOptions), DBOptionsDataSet.DBOptionsRow)
			End If
		End Sub
		''' <summary>
		''' Reads one row by DBOptionID into the cursor row, trimming trailing spaces from both
		''' strings, and sets RcdFound31 to 1 or 0.
		''' </summary>
		Private Sub GetByPrimaryKey()
			Dim cmGetBy As ReadWriteCommand = connDefault.GetCommand( _
			"SELECT [DBOptionID], [DBOption], [DBOptionValue] FROM [DBOptions] WITH (NOLOCK) WHERE [DBOptionID] = @DBOptionID ", False)

			'Set query parameters
			If Not 0 < cmGetBy.IDbCommand.Parameters.Count Then
				cmGetBy.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOptionID", DbType.Int32))
			End If
			cmGetBy.SetParameter(0, rowDBOptions("DBOptionID"))

			'SELECT query
			Dim reader As IDataReader = cmGetBy.FetchData()
			If (cmGetBy.HasMoreRows) Then
				RcdFound31 = 1
				rowDBOptions("DBOptionID") = CType(dsDefault.Db.GetInt32(reader, 0), Integer)
				rowDBOptions("DBOption") = CType(StringUtil.ObjectStringRightTrim(CType(dsDefault.Db.GetString(reader, 1), String)), String)
				rowDBOptions("DBOptionValue") = CType(StringUtil.ObjectStringRightTrim(CType(dsDefault.Db.GetString(reader, 2), String)), String)
				sMode31 = Gx_mode
				Gx_mode = StatementType.Select

				Gx_mode = sMode31
			Else
				RcdFound31 = 0
			End If
			reader.Close()
		End Sub

		''' <summary>
		''' Skipped for inserts. Reading with UPDLOCK keeps the row locked for the rest of the
		''' transaction. A locked result throws DBOptionsDataLockedException. A missing row, or
		''' stored values that differ from the originals after trimming, throws
		''' DBOptionsDataChangedException: originals "Theme"/"Dark" against stored "Theme"/"Light"
		''' fail, and Update rolls back the whole batch.
		''' </summary>
		Private Sub CheckOptimisticConcurrencyDboptions()
			If Gx_mode <> StatementType.Insert Then
				'Main SQL string SELECT ... WITH (UPDLOCK)
				Dim cm As ReadWriteCommand = connDefault.GetCommand("SELECT [DBOptionID], [DBOption], [DBOptionValue] FROM [DBOptions] WITH (UPDLOCK) WHERE [DBOptionID] = @DBOptionID ", False)

				If Not 0 < cm.IDbCommand.Parameters.Count Then
					cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOptionID", DbType.Int32))
				End If
				cm.SetParameter(0, rowDBOptions("DBOptionID"))
				Dim reader As IDataReader = cm.FetchData()
				If (cm.Locked) Then
					reader.Close()
					Throw New DBOptionsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("DBOptions")))
				Else
					If (Not cm.HasMoreRows) OrElse _
					Not ((StringUtil.ObjectStringEquals(m__DBOptionOriginal, CType(StringUtil.ObjectStringRightTrim(CType(dsDefault.Db.GetString(reader, 1), String)), String))) AndAlso _
					(StringUtil.ObjectStringEquals(m__DBOptionValueOriginal, CType(StringUtil.ObjectStringRightTrim(CType(dsDefault.Db.GetString(reader, 2), String)), String)))) Then
						reader.Close()
						Throw New DBOptionsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("DBOptions")))
					End If
				End If
				reader.Close()
			End If
		End Sub

		''' <summary>
		''' Runs the insert and reads the new key back in one statement; both text values are
		''' right-trimmed before binding.
		''' </summary>
		Private Sub InsertDboptions()
			CheckOptimisticConcurrencyDboptions()
			AfterConfirmDboptions()

			Dim cmInsert As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [DBOptions] ([DBOption], [DBOptionValue]) VALUES (@DBOption, @DBOptionValue); SELECT SCOPE_IDENTITY()", False)

			'Set query parameters
			If Not 0 < cmInsert.IDbCommand.Parameters.Count Then
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOption", DbType.AnsiString, 50))
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOptionValue", DbType.AnsiString, 50))
			End If
			' Or keeps the flags the command already has and adds RecordDuplicated.
			cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.RecordDuplicated
			cmInsert.SetParameter(0, StringUtil.ObjectStringRightTrim(rowDBOptions("DBOption")))
			cmInsert.SetParameter(1, StringUtil.ObjectStringRightTrim(rowDBOptions("DBOptionValue")))
			'INSERT query - return inserted values

			Dim reader As IDataReader = cmInsert.FetchData()
			' SCOPE_IDENTITY returns a numeric value, so it is read as Decimal and converted
			' before being stored as the row's key.
			rowDBOptions.DBOptionID = Convert.ToInt32(reader.GetDecimal(0))
			reader.Close()

			'End of INSERT query
			OnDBOptionsUpdated(New DBOptionsEventArgs(rowDBOptions, StatementType.Insert))
			' The Updated event is raised before EndLevelDboptions, once the new key is already on
			' the row.
			EndLevelDboptions()
		End Sub

		''' <summary>
		''' Overwrites both text columns of the row with the same DBOptionID after the concurrency
		''' check and the Updating event have passed.
		''' </summary>
		Private Sub UpdateDboptions()
			CheckOptimisticConcurrencyDboptions()
			AfterConfirmDboptions()

			Dim cmUpdate As ReadWriteCommand = connDefault.GetCommand("UPDATE [DBOptions] SET [DBOption]=@DBOption, [DBOptionValue]=@DBOptionValue " & " WHERE [DBOptionID] = @DBOptionID", False)

			'Set query parameters
			If Not 0 < cmUpdate.IDbCommand.Parameters.Count Then
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOption", DbType.AnsiString, 50))
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOptionValue", DbType.AnsiString, 50))
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOptionID", DbType.Int32))
			End If
			cmUpdate.SetParameter(0, StringUtil.ObjectStringRightTrim(rowDBOptions("DBOption")))
			cmUpdate.SetParameter(1, StringUtil.ObjectStringRightTrim(rowDBOptions("DBOptionValue")))
			cmUpdate.SetParameter(2, rowDBOptions("DBOptionID"))
			'UPDATE query

			cmUpdate.ExecuteStmt()
			'End of UPDATE query

			OnDBOptionsUpdated(New DBOptionsEventArgs(rowDBOptions, StatementType.Update))
			EndLevelDboptions()
		End Sub

		''' <summary>
		''' Gx_mode is forced to Delete so that the concurrency check runs and the Updating and
		''' Updated events report a delete.
		''' </summary>
		Private Sub Delete()
			Gx_mode = StatementType.Delete
			CheckOptimisticConcurrencyDboptions()
			AfterConfirmDboptions()

			Dim cmDelete As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [DBOptions] " & " WHERE [DBOptionID] = @DBOptionID", False)

			'Set query parameters
			If Not 0 < cmDelete.IDbCommand.Parameters.Count Then
				cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOptionID", DbType.Int32))
			End If
			' Or keeps the existing flags and adds MissingForeignKey for this statement.
			cmDelete.ErrorMask = cmDelete.ErrorMask Or Deklarit.Data.ErrorMask.MissingForeignKey
			cmDelete.SetParameter(0, rowDBOptions("DBOptionID"))
			'DELETE query

			cmDelete.ExecuteStmt()
			'End of DELETE query
			OnDBOptionsUpdated(New DBOptionsEventArgs(rowDBOptions, StatementType.Delete))
			' Marks the cursor row deleted after the SQL has run and the Updated event has been
			' raised with it.
			rowDBOptions.Delete()
			sMode31 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelDboptions()
			Gx_mode = sMode31
		End Sub

		Private Sub EndLevelDboptions()
			IsModified = 0
		End Sub


		''' <summary>
		''' Three query shapes: a negative maxRows gives no limit; startRow 0 gives TOP maxRows; any
		''' other startRow numbers the rows by DBOptionID and keeps numbers startRow+1 through
		''' startRow+maxRows. The key is then bound, the reader opened and the first record loaded.
		''' </summary>
		Private Sub ScanByDBOptionID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[DBOptionID] = @DBOptionID"
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString31 & "  FROM [DBOptions] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DBOptionID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString31 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[DBOptionID] ) AS DK_PAGENUM   FROM [DBOptions] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
				End If
			Else
				scmdbuf = "SELECT " & m_SelectString31 & " FROM [DBOptions] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DBOptionID] "
			End If
			cmDBOptionsSelect5 = connDefault.GetCommand(scmdbuf, False)
			'Set query parameters
			If Not 0 < cmDBOptionsSelect5.IDbCommand.Parameters.Count Then
				cmDBOptionsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOptionID", DbType.Int32))
			End If
			cmDBOptionsSelect5.SetParameter(0, rowDBOptions("DBOptionID"))
			DBOptionsSelect5 = cmDBOptionsSelect5.FetchData()
			' Reset so that ScanLoadDboptions alone decides whether the first record exists.
			RcdFound31 = 0
			ScanLoadDboptions()
			LoadDataDboptions(maxRows)
		End Sub

		''' <summary>
		''' Same three query shapes as ScanByDBOptionID, filtered on DBOption, with the value
		''' right-trimmed and bound as a 50-character AnsiString.
		''' </summary>
		Private Sub ScanByDBOption(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[DBOption] = @DBOption"
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString31 & "  FROM [DBOptions] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DBOptionID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString31 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[DBOptionID] ) AS DK_PAGENUM   FROM [DBOptions] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
				End If
			Else
				scmdbuf = "SELECT " & m_SelectString31 & " FROM [DBOptions] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DBOptionID] "
			End If
			cmDBOptionsSelect5 = connDefault.GetCommand(scmdbuf, False)
			'Set query parameters
			If Not 0 < cmDBOptionsSelect5.IDbCommand.Parameters.Count Then
				cmDBOptionsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOption", DbType.AnsiString, 50))
			End If
			cmDBOptionsSelect5.SetParameter(0, StringUtil.ObjectStringRightTrim(rowDBOptions("DBOption")))
			DBOptionsSelect5 = cmDBOptionsSelect5.FetchData()
			RcdFound31 = 0
			ScanLoadDboptions()
			LoadDataDboptions(maxRows)
		End Sub

		''' <summary>
		''' No WHERE clause and no parameters, so the query covers the whole table in DBOptionID
		''' order.
		''' </summary>
		Private Sub ScanStartDboptions(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString31 & "  FROM [DBOptions] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DBOptionID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString31 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[DBOptionID] ) AS DK_PAGENUM   FROM [DBOptions] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
				End If
			Else
				scmdbuf = "SELECT " & m_SelectString31 & " FROM [DBOptions] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DBOptionID] "
			End If
			cmDBOptionsSelect5 = connDefault.GetCommand(scmdbuf, False)
			DBOptionsSelect5 = cmDBOptionsSelect5.FetchData()
			RcdFound31 = 0
			ScanLoadDboptions()
			LoadDataDboptions(maxRows)
		End Sub

		''' <summary>
		''' Stores whether Read found a record in HasMoreRows, which ScanLoadDboptions then checks.
		''' </summary>
		Private Sub ScanNextDboptions()
			cmDBOptionsSelect5.HasMoreRows = DBOptionsSelect5.Read()
			RcdFound31 = 0
			ScanLoadDboptions()
		End Sub

		''' <summary>
		''' Copies the reader's current record into the cursor row with trailing spaces trimmed;
		''' when the reader is exhausted it leaves RcdFound31 at 0.
		''' </summary>
		Private Sub ScanLoadDboptions()
			Gx_mode = StatementType.Select
			If (cmDBOptionsSelect5.HasMoreRows) Then
				RcdFound31 = 1
				rowDBOptions("DBOptionID") = CType(dsDefault.Db.GetInt32(DBOptionsSelect5, 0), Integer)
				rowDBOptions("DBOption") = CType(StringUtil.ObjectStringRightTrim(CType(dsDefault.Db.GetString(DBOptionsSelect5, 1), String)), String)
				rowDBOptions("DBOptionValue") = CType(StringUtil.ObjectStringRightTrim(CType(dsDefault.Db.GetString(DBOptionsSelect5, 2), String)), String)
			End If
		End Sub

		Private Sub ScanEndDboptions()
			DBOptionsSelect5.Close()
		End Sub

		Private Sub AfterConfirmDboptions()
			OnDBOptionsUpdating(New DBOptionsEventArgs(rowDBOptions, Gx_mode))
		End Sub

		''' <summary>
		''' A new row that is not in the table yet; it becomes a table row only through
		''' AddRowDboptions.
		''' </summary>
		Private Sub CreateNewRowDboptions()
			rowDBOptions = DBOptionsSet.DBOptions.NewDBOptionsRow()
		End Sub

		''' <summary>
		''' BeginLoadData suspends notifications, index upkeep and constraints while rows are added,
		''' and EndLoadData turns them back on; EnforceConstraints is restored to the value it had
		''' before.
		''' </summary>
		Private Sub LoadChildDboptions(ByVal startRow As Integer, ByVal maxRows As Integer)
			CreateNewRowDboptions()
			Dim p__oldEnforceConstraints As Boolean = DBOptionsSet.EnforceConstraints
			DBOptionsSet.DBOptions.BeginLoadData()
			ScanStartDboptions(startRow, maxRows)
			DBOptionsSet.DBOptions.EndLoadData()
			DBOptionsSet.EnforceConstraints = p__oldEnforceConstraints
		End Sub

		''' <summary>
		''' Adds rows until the reader ends or maxRows rows are in. With maxRows 2 and five matches
		''' it adds two and stops; with -1 the count never equals maxRows, so every match is added.
		''' Each added row is followed by a new empty cursor row before the next read.
		''' </summary>
		Private Sub LoadDataDboptions(ByVal maxRows As Integer)
			Dim rowCount As Integer = 0
			If RcdFound31 <> 0 Then
				ScanLoadDboptions()
				While (RcdFound31 <> 0) AndAlso (rowCount <> maxRows)
					rowCount += 1
					LoadRowDboptions()
					CreateNewRowDboptions()
					ScanNextDboptions()
				End While
			End If
			' The loop ends with RcdFound31 at 0, so it is set back to 1 when any row was added
			' and callers see a match.
			If rowCount > 0 Then
				RcdFound31 = 1
			End If
			' The reader is closed on both the found and the not-found path.
			ScanEndDboptions()
			If DBOptionsSet.DBOptions.Count > 0 Then
				' Points the cursor at the table's last row, which may be a row the dataset held
				' before this fill.
				rowDBOptions = DBOptionsSet.DBOptions(DBOptionsSet.DBOptions.Count - 1)
			End If
		End Sub

		''' <summary>
		''' Same bulk-load steps as LoadChildDboptions, but the cursor row and its key must already
		''' be set by the caller.
		''' </summary>
		Private Sub LoadByDBOptionID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim p__oldEnforceConstraints As Boolean = DBOptionsSet.EnforceConstraints
			DBOptionsSet.DBOptions.BeginLoadData()
			ScanByDBOptionID(startRow, maxRows)
			DBOptionsSet.DBOptions.EndLoadData()
			DBOptionsSet.EnforceConstraints = p__oldEnforceConstraints
			If DBOptionsSet.DBOptions.Count > 0 Then
				rowDBOptions = DBOptionsSet.DBOptions(DBOptionsSet.DBOptions.Count - 1)
			End If
		End Sub

		''' <summary>
		''' Same bulk-load steps, with the DBOption value already set on the cursor row by the
		''' caller.
		''' </summary>
		Private Sub LoadByDBOption(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim p__oldEnforceConstraints As Boolean = DBOptionsSet.EnforceConstraints
			DBOptionsSet.DBOptions.BeginLoadData()
			ScanByDBOption(startRow, maxRows)
			DBOptionsSet.DBOptions.EndLoadData()
			DBOptionsSet.EnforceConstraints = p__oldEnforceConstraints
			If DBOptionsSet.DBOptions.Count > 0 Then
				rowDBOptions = DBOptionsSet.DBOptions(DBOptionsSet.DBOptions.Count - 1)
			End If
		End Sub

		Private Sub AddRowDboptions()
			DBOptionsSet.DBOptions.AddDBOptionsRow(rowDBOptions)
		End Sub

		Private Sub OnDBOptionsUpdated(ByVal e As DBOptionsEventArgs)
			RaiseEvent DBOptionsUpdated(Me, e)
		End Sub

		Private Sub OnDBOptionsUpdating(ByVal e As DBOptionsEventArgs)
			RaiseEvent DBOptionsUpdating(Me, e)
		End Sub

		Public Delegate Sub DBOptionsUpdateEventHandler(ByVal sender As Object, ByVal e As DBOptionsEventArgs)

		''' <summary>
		''' Carries the affected row and its statement type to DBOptionsUpdating and
		''' DBOptionsUpdated handlers; for a delete the row is the copy holding the original values.
		''' </summary>
		Public Class DBOptionsEventArgs
			Inherits EventArgs
			Public Sub New(ByVal row As DBOptionsDataSet.DBOptionsRow, ByVal statementType As StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub
			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property
			Public Property Row() As DBOptionsDataSet.DBOptionsRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal Value As DBOptionsDataSet.DBOptionsRow)
					m_dataRow = Value
				End Set
			End Property
			Private m_statementType As StatementType
			Private m_dataRow As DBOptionsDataSet.DBOptionsRow
		End Class

		''' <summary>
		''' Thrown by Fill(DBOptionsDataSet, Integer) when no row has the requested ID.
		''' </summary>
		<Serializable()> _
		Public Class DBOptionsNotFoundException
			Inherits Deklarit.DataNotFoundException
			Public Sub New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
#If Not PocketPC Then
			''' <summary>
			''' Serialization constructor, compiled only when PocketPC is not defined.
			''' </summary>
			Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
#End If
		End Class

		''' <summary>
		''' Thrown by the concurrency check when the locked read reports the row as locked.
		''' </summary>
		<Serializable()> _
		Public Class DBOptionsDataLockedException
			Inherits Deklarit.DataLockedException
			Public Sub New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
#If Not PocketPC Then
			Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
#End If
		End Class

		''' <summary>
		''' Thrown by the concurrency check when the row is gone or its stored values no longer
		''' match the originals.
		''' </summary>
		<Serializable()> _
		Public Class DBOptionsDataChangedException
			Inherits Deklarit.DataChangedException
			Public Sub New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
#If Not PocketPC Then
			Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
#End If
		End Class


		''' <summary>
		''' Disposes the DataStore built by InitializeMembers; public methods call it in Finally
		''' blocks.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub

		''' <summary>
		''' Resets the state shared by each call. The originals start as new Object instances, so
		''' they hold no string until ReadRowDboptions sets them. A transaction taken from the
		''' thread slot stays in the field for later calls.
		''' </summary>
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

			RcdFound31 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__DBOptionOriginal = New Object
			m__DBOptionValueOriginal = New Object
			IsModified = 0
			m_WhereString = ""
			If Transaction Is Nothing Then Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End Sub

	End Class

End Namespace
