Imports System.Configuration
Imports System.Reflection
Imports System.Resources
Imports System.Text
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports DeklaritLibrarySqlServerCe
Imports Deklarit.Utils.DataSetUtil
Imports Deklarit.Utils
Imports Deklarit


Namespace MPBF.SQLCE
	''' <summary>
	''' DBOptions data adapter.
	''' </summary>
	Public Class DBOptionsDataAdapter
		Implements IDataAdapter, IDBOptionsDataAdapter

		' We use the System.Resources provided ResourceManager to manage application
		' strings for internationalization
		'
		Private m_resourceManager As ResourceManager
		Private resourceManagerTables As ResourceManager

		' DB Manipulation
		'
		Private dsDefault As DataStore

		'*********************************************************************************
		' Rowset Load functions
		'*********************************************************************************
		Private RcdFound31 As Short
		Private scmdbuf As String


		' Complex properties
		'

		Private IsModified As Short


		' Logical Class representation of object
		'

		Private connDefault As ReadWriteConnection
		Private cmDBOptionsSelect1 As ReadWriteCommand
		Private DBOptionsSelect1 As IDataReader
		Private cmDBOptionsSelect2 As ReadWriteCommand
		Private DBOptionsSelect2 As IDataReader
		Private cmDBOptionsSelect5 As ReadWriteCommand
		Private DBOptionsSelect5 As IDataReader
		Private recordCount As Int32
		Private daCurrentTransaction As IDbTransaction
		Private DBOptionsSet As DBOptionsDataSet
		Private rowDBOptions As DBOptionsDataSet.DBOptionsRow
		Private fillDataParameters() As SqlCeParameter
		''' <summary>
		''' The column order here must match the ordinals 0, 1 and 2 that ScanLoadDboptions reads.
		''' </summary>
		Private ReadOnly m_SelectString31 As String = "TM1.[DBOptionID], TM1.[DBOption], TM1.[DBOptionValue]"
		Private m_WhereString As String
		Private _Gxremove As Boolean

		Private Gx_mode As StatementType
		Private sMode31 As StatementType

		Private m__DBOptionOriginal As Object
		Private m__DBOptionValueOriginal As Object

		Private Sub InitializeMembers()
			DBOptionsSet = New DBOptionsDataSet
			Initialize()
			' A new DataStore is created on every public call and disposed in Cleanup. No
			' connection state is kept between calls.
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub


		'*********************************************************************************
		' Public Functions
		'*********************************************************************************
		Public Property Transaction() As System.Data.IDbTransaction
			Get
				Return Me.daCurrentTransaction
			End Get
			Set(ByVal Value As System.Data.IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				' Always Passthrough, and values assigned to the setter are ignored.
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
				''Does nothing
			End Set
		End Property

		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				' Always Ignore, and values assigned to the setter are ignored.
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
				''Does nothing
			End Set
		End Property

		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				' A new empty collection is returned on each call, so mappings added to it are not
				' kept.
				Return New System.Data.Common.DataTableMappingCollection
			End Get
		End Property

		''' <summary>
		''' Not implemented
		''' </summary>
		''' <param name="dataSet"></param>
		''' <param name="schemaType"></param>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
			Dim list(dataSet.Tables.Count - 1) As System.Data.DataTable
			dataSet.Tables.CopyTo(list, 0)
			Return list
		End Function

		''' <summary>
		''' Fills the given DataSet using the information in the given DataRecord.
		''' </summary>
		''' <param name="dataSet"></param>
		''' <param name="dataRecord"></param>
		Public Overridable Function Fill(ByVal dataSet As DBOptionsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
			Fill = Fill(dataSet, CInt(dataRecord.Item("DBOptionID")))
		End Function

		''' <summary>
		''' Fills the given DataSet using the information in the given DataRow.
		''' </summary>
		''' <param name="dataSet"></param>
		''' <param name="dataRecord"></param>
		Public Overridable Function Fill(ByVal dataSet As DBOptionsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
			Fill = Fill(dataSet, CInt(dataRecord.Item("DBOptionID")))
		End Function

		''' <summary>
		''' Fill a DBOptions dataset by DBOptionID.
		''' </summary>
		''' <param name="dataSet">A DBOptions dataset.</param>
		''' <param name="dBOptionID">DBOptionID field value.</param>
		''' <returns>0</returns>
		Public Overridable Function Fill(ByVal dataSet As DBOptionsDataSet, _
									ByVal dBOptionID As Integer) As Integer Implements IDBOptionsDataAdapter.Fill

			' A missing key is reported by exception here. FillByDBOptionID reports it as False
			' instead.
			If (Not FillByDBOptionID(dataSet, dBOptionID)) Then
				Throw New DBOptionsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
					m_resourceManager.GetString("inex"), _
					resourceManagerTables.GetString("DBOptions")))
			End If

			Return 0

		End Function

		''' <summary>
		''' Perform a fill on a DBOptions dataset.
		''' </summary>
		''' <param name="dataSet">A DBOptions dataset.</param>
		''' <returns>0</returns>
		Public Overridable Function Fill(ByVal dataSet As DBOptionsDataSet) As Integer Implements IDBOptionsDataAdapter.Fill

			' Once GetFillParameters has created the parameter, Fill loads the single row whose
			' key is in it. It throws DBOptionsNotFoundException when that row is absent, and
			' Integer.Parse throws when the value is not numeric.
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				' Perform a fill on the specified dataset
				Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
			Else
				Try
					InitializeMembers()
					'load current transaction
					connDefault = DirectCast(dsDefault.GetReadWriteConnection(Transaction), ReadWriteConnection)

					DBOptionsSet = dataSet

					' For each child in our dataset first create an empty row with keys filled in.
					' Next, load the fields for this row.
					'
					' When both have been done then add the row to the dataset table.
					LoadChildDboptions(0, -1)

					dataSet.AcceptChanges()
				Finally
					Cleanup()
				End Try
			End If

			Return 0

		End Function

		''' <summary>
		''' Perform a fill by DBOptionID on a DBOptions dataset.
		''' </summary>
		''' <param name="dataSet">A DBOptions dataset.</param>
		''' <param name="dBOptionID">A DBOptionID field value. </param>
		''' <returns>
		''' <see langword="true"/> if a row is updated in the DBOptions dataset,
		''' otherwise <see langword="false"/>.
		''' </returns>
		Public Overridable Function FillByDBOptionID(ByVal dataSet As DBOptionsDataSet, _
									ByVal dBOptionID As Integer) As Boolean Implements IDBOptionsDataAdapter.FillByDBOptionID


			InitializeMembers()

			' get current transaction
			Try
				connDefault = DirectCast(dsDefault.GetReadWriteConnection(Transaction), ReadWriteConnection)

				' This dataset will be used in GetByPrimaryKey etc
				DBOptionsSet = dataSet

				' Create a new row in the DBOptions dataset, set the key value then
				' perform a load on it.
				rowDBOptions = DBOptionsSet.DBOptions.NewDBOptionsRow
				' Only the key is set on this row. It joins the table only if the scan finds a
				' matching record.
				rowDBOptions.DBOptionID = dBOptionID

				' Start 0 and maxRows -1 load every row matching the key.
				LoadByDBOptionID(0, -1)

				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			' If we didn't re-load our current row then return false
			If RcdFound31 = 0 Then
				Return False
			Else
				Return True
			End If

		End Function

		''' <summary>
		''' Perform a fill by DBOption on a DBOptions dataset.
		''' </summary>
		''' <param name="dataSet">A DBOptions dataset.</param>
		''' <param name="dBOption">A DBOption field value. </param>
		''' <returns>0</returns>
		Public Overridable Function FillByDBOption(ByVal dataSet As DBOptionsDataSet, _
									ByVal dBOption As String) As Integer Implements IDBOptionsDataAdapter.FillByDBOption

			InitializeMembers()

			'load current transaction
			Try
				connDefault = DirectCast(dsDefault.GetReadWriteConnection(Transaction), ReadWriteConnection)

				' This dataset will be used in GetByPrimaryKey etc
				DBOptionsSet = dataSet

				' Create a new row in the DBOptions dataset, set the key value then
				' perform a load on it.
				rowDBOptions = DBOptionsSet.DBOptions.NewDBOptionsRow
				rowDBOptions.DBOption = dBOption

				' Returns 0 whether or not a match is found. Use GetRecordCountByDBOption to test
				' for existence.
				LoadByDBOption(0, -1)

				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0

		End Function

		''' <summary>
		''' Perform a fill by DBOption on a DBOptions dataset. Paging is applied
		'''  to result.
		''' </summary>
		''' <param name="dataSet">A DBOptions dataset.</param>
		''' <param name="dBOption">A DBOption field value. </param>
		''' <param name="startRow">The row at which to start the load.</param>
		''' <param name="maxRows">The maximum number of rows to load.</param>
		''' <returns>0</returns>
		Public Overridable Function FillPageByDBOption(ByVal dataSet As DBOptionsDataSet, _
									ByVal dBOption As String, _
									ByVal startRow As Integer, _
									ByVal maxRows As Integer) As Integer Implements IDBOptionsDataAdapter.FillPageByDBOption

			InitializeMembers()

			'load current transaction
			Try
				connDefault = DirectCast(dsDefault.GetReadWriteConnection(Transaction), ReadWriteConnection)

				' This dataset will be used in GetByPrimaryKey etc
				DBOptionsSet = dataSet

				' Create a new row in the DBOptions dataset, set the key value then
				' perform a load on it.
				rowDBOptions = DBOptionsSet.DBOptions.NewDBOptionsRow
				rowDBOptions.DBOption = dBOption

				LoadByDBOption(startRow, maxRows)

				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0

		End Function

		''' <summary>
		''' Get the number of rows in DBOptions
		''' with the filled in search keys.
		''' </summary>
		''' <param name="dBOption">DBOption field value.</param>
		Public Overridable Function GetRecordCountByDBOption(ByVal dBOption As String) As Integer Implements IDBOptionsDataAdapter.GetRecordCountByDBOption
			Dim result As Integer
			Try
				InitializeMembers()
				' pass search key values on to internal method
				result = GetInternalRecordCountByDBOption(dBOption)
			Finally
				Cleanup()
			End Try
			Return result
		End Function

		Private Function GetInternalRecordCountByDBOption(ByVal dBOption As String) As Integer
			'load current transaction
			connDefault = DirectCast(dsDefault.GetReadWriteConnection(Transaction), ReadWriteConnection)

			cmDBOptionsSelect1 = connDefault.GetNewCommand( _
				"SELECT COUNT(*) FROM [DBOptions] WHERE [DBOption] = ? ", False)
			' Parameters are added only when the command has none, so a command that already
			' carries them is not given duplicates.
			If cmDBOptionsSelect1.IDbCommand.Parameters.Count = 0 Then
				cmDBOptionsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("DBOption", SqlDbType.NVarChar, 50))
			End If
			' The search key is right-trimmed the same way stored values are written, so "abc  "
			' is searched as "abc".
			cmDBOptionsSelect1.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(dBOption))
			DBOptionsSelect1 = cmDBOptionsSelect1.FetchData()
			' A null count is read as 0.
			If DBOptionsSelect1.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = DBOptionsSelect1.GetInt32(0)
			End If
			DBOptionsSelect1.Close()
			Return Me.recordCount
		End Function

		''' <summary>
		''' Perform a fill on the given DataSet.
		''' </summary>
		''' <param name="dataSet">The dataset to be filled.</param>
		''' <returns>0 if ok, some other number if not.</returns>
		Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IDBOptionsDataAdapter.Fill
			'if dataset is of the correct type
			Me.DBOptionsSet = TryCast(dataSet, DBOptionsDataSet)
			' A DataSet of another type is filled through a new typed dataset and then merged into
			' it, so the caller's own tables receive the rows.
			If Not Me.DBOptionsSet Is Nothing Then
				Return Fill(Me.DBOptionsSet)
			Else
				'create a new dataset of the correct type
				Me.DBOptionsSet = New DBOptionsDataSet
				' Perform a fill on the specially create dataset
				Fill(Me.DBOptionsSet)
				' Add the dataset created back into the one based in
				dataSet.Merge(Me.DBOptionsSet)
			End If
			Return 0
		End Function

		''' <summary>
		''' Perform a page fill on a DBOptions dataset.
		''' </summary>
		''' <param name="dataSet">A DBOptions dataset.</param>
		''' <param name="startRow">The row at which to start the load.</param>
		''' <param name="maxRows">The maximum number of rows to load.</param>
		''' <returns>0</returns>
		Public Overridable Function FillPage(ByVal dataSet As DBOptionsDataSet, _
			 ByVal startRow As Integer, _
			 ByVal maxRows As Integer) As Integer Implements IDBOptionsDataAdapter.FillPage

			InitializeMembers()
			'load current transaction
			Try
				connDefault = DirectCast(dsDefault.GetReadWriteConnection(Transaction), ReadWriteConnection)

				DBOptionsSet = dataSet

				' For each child in our dataset first create an empty row with keys filled in.
				' Next, load the fields for this row.
				'
				' When both have been done then add the row to the dataset table.
				LoadChildDboptions(startRow, maxRows)

				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0

		End Function

		''' <summary>
		''' Get the number of rows in DBOptions 
		''' </summary>
		''' <returns> The number of rows in DBOptions</returns>
		Public Overridable Function GetRecordCount() As Integer Implements IDBOptionsDataAdapter.GetRecordCount
			Dim result As Integer
			Try
				InitializeMembers()
				result = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
			Return result
		End Function

		Private Function GetInternalRecordCount() As Integer
			'load current transaction
			connDefault = DirectCast(dsDefault.GetReadWriteConnection(daCurrentTransaction), ReadWriteConnection)

			cmDBOptionsSelect2 = connDefault.GetNewCommand( _
				"SELECT COUNT(*) FROM [DBOptions] ", False)
			DBOptionsSelect2 = cmDBOptionsSelect2.FetchData()
			If DBOptionsSelect2.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = DBOptionsSelect2.GetInt32(0)
			End If
			DBOptionsSelect2.Close()
			Return Me.recordCount
		End Function

		''' <summary>
		''' Gets the parameters set by the user when calling any of the <c>Fill()</c> or
		''' <c>FillByXXX()</c> methods.
		''' </summary>
		''' <returns>A list of parameters set in a <c>Fill...()</c> method or
		'''  <see langword="null"/> if no parameters are set.</returns>
		Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				' The parameter is created without a value. The caller must set Value before
				' calling Fill.
				fillDataParameters = New SqlCeParameter() {New SqlCeParameter("DBOptionID", SqlDbType.Int)}
			End If
			Return fillDataParameters
		End Function


		''' <summary>
		''' Perform an update on the given DataSet.
		''' </summary>
		''' <param name="dataSet">The dataset to be updated.</param>
		''' <returns>0</returns>
		Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IDBOptionsDataAdapter.Update

			InitializeMembers()
			' Update requires a non-null dataset, and a null one raises ArgumentException.
			Me.DBOptionsSet = TryCast(dataSet, DBOptionsDataSet)
			'load current transaction
			connDefault = DirectCast(dsDefault.GetReadWriteConnection(Transaction), ReadWriteConnection)

			If Not Me.DBOptionsSet Is Nothing Then

				Try
					' Every changed row is written inside one transaction. Any exception rolls
					' back all rows written so far and is thrown again, and Cleanup still runs.
					connDefault.BeginTransaction()

					For Each rowDBOptions In Me.DBOptionsSet.DBOptions
						' See if the current reocrd is flagged as changed.
						If Deklarit.Data.Helpers.IsRowChanged(rowDBOptions) Then
							ReadRowDboptions()

							' Added is tested before the delete flag, so a row's mode is decided
							' by its own state.
							If rowDBOptions.RowState = DataRowState.Added Then
								InsertDboptions()
							ElseIf _Gxremove Then
								Delete()
							Else
								UpdateDboptions()
							End If
						End If ' IsRowChanged()
					Next

					connDefault.Commit()
					dataSet.AcceptChanges()
				Catch ex As Exception
					connDefault.Rollback()
					Throw ex
				Finally
					Cleanup()
				End Try
			Else
				'
				' Throw an exception "DataSet cannot be null"
				'
				Cleanup()
				Throw New ArgumentException(m_resourceManager.GetString("nulldset"))
			End If

			Return 0

		End Function

		'****************************************************************************
		' GXLevel Section
		'****************************************************************************
		Private Sub LoadRowDboptions()
			AddRowDboptions()
		End Sub

		Private Sub ReadRowDboptions()
			' The statement mode follows the row state: Added becomes Insert, Deleted becomes
			' Delete, and other changed states become Update.
			Gx_mode = Deklarit.Utils.Mode.FromRowState(rowDBOptions.RowState)
			If rowDBOptions.RowState <> DataRowState.Added Then
				' The Original version exists only for rows that have been accepted before.
				' Reading it on an Added row throws, which is why added rows read the current
				' values instead.
				m__DBOptionOriginal = rowDBOptions("DBOption", DataRowVersion.Original)
				m__DBOptionValueOriginal = rowDBOptions("DBOptionValue", DataRowVersion.Original)
			Else
				m__DBOptionOriginal = rowDBOptions("DBOption")
				m__DBOptionValueOriginal = rowDBOptions("DBOptionValue")
			End If
			_Gxremove = rowDBOptions.RowState = DataRowState.Deleted

			' A Deleted row cannot be read through its current version. A copy built from the
			' original values is used instead, so the key remains readable for the DELETE and for
			' the event handlers.
			If _Gxremove Then
				' The data access application assigned a "deleted" row state to the row.
				rowDBOptions = CType(DataSetUtil.CloneOriginalDataRow(rowDBOptions), DBOptionsDataSet.DBOptionsRow)
			End If
		End Sub

		Private Sub GetByPrimaryKey()
			'Get SELECT
			Dim cmSelect As ReadWriteCommand = connDefault.GetNewCommand( _
						"SELECT [DBOptionID], [DBOption], [DBOptionValue] FROM [DBOptions] WHERE [DBOptionID] = ? ", False)
			If cmSelect.IDbCommand.Parameters.Count = 0 Then
				cmSelect.IDbCommand.Parameters.Add(New SqlCeParameter("DBOptionID", SqlDbType.Int))
			End If
			cmSelect.SetParameter(0, rowDBOptions("DBOptionID"))
			Dim sqlReader As IDataReader = cmSelect.FetchData
			' HasMoreRows tells whether the key matched. RcdFound31 records the result for the
			' caller.
			If cmSelect.HasMoreRows Then
				RcdFound31 = 1
				rowDBOptions("DBOptionID") = dsDefault.Db.GetInt32(sqlReader, 0)
				rowDBOptions("DBOption") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(sqlReader, 1))
				rowDBOptions("DBOptionValue") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(sqlReader, 2))

				sMode31 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode31
			Else
				RcdFound31 = 0
			End If
			sqlReader.Close()
		End Sub

		Private Sub InsertDboptions()
			' The Updating event fires before the key is assigned, so an insert handler sees the
			' row's key as the caller left it. Parameters are read from the row after the event,
			' so a handler that edits the row's fields changes what gets inserted.
			AfterConfirmDboptions()
			' The new key is MAX(DBOptionID) + 1, or 1 when the table is empty. For example, a
			' highest stored key of 41 gives 42. The key is read inside the current transaction
			' and written to the row before the INSERT, so the Updated event and the caller's
			' dataset both see the assigned value.
			Dim cmAutoInc As ReadWriteCommand = connDefault.GetNewCommand("SELECT  MAX(DBOptionID) FROM [DBOptions] ", True)
			Dim sqlReader As IDataReader = cmAutoInc.FetchData
			If sqlReader.IsDBNull(0) Then
				rowDBOptions.DBOptionID = 1
			Else
				' The maximum is read as a 64-bit value and narrowed with CInt, which throws
				' OverflowException if the result exceeds Integer.MaxValue.
				rowDBOptions.DBOptionID = CInt(sqlReader.GetInt64(0) + 1)
			End If
			sqlReader.Close()

			Dim cmDBOptionsInsert As ReadWriteCommand = connDefault.GetNewCommand( _
				"INSERT INTO [DBOptions] ([DBOptionID], [DBOption], [DBOptionValue]) VALUES (?, ?, ?)", False)
			If cmDBOptionsInsert.IDbCommand.Parameters.Count = 0 Then
				cmDBOptionsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBOptionID", SqlDbType.Int))
				cmDBOptionsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBOption", SqlDbType.NVarChar, 50))
				cmDBOptionsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBOptionValue", SqlDbType.NVarChar, 50))
			End If

			' Only the INSERT is run with full constraint checking added to its error mask.
			cmDBOptionsInsert.ErrorMask = cmDBOptionsInsert.ErrorMask Or ErrorMask.FullConstraintChecking
			cmDBOptionsInsert.SetParameter(0, rowDBOptions("DBOptionID"))
			cmDBOptionsInsert.SetParameter(1, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowDBOptions("DBOption")))
			cmDBOptionsInsert.SetParameter(2, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowDBOptions("DBOptionValue")))
			cmDBOptionsInsert.ExecuteStmt()
			OnDBOptionsUpdated(New DBOptionsEventArgs(rowDBOptions, StatementType.Insert))
			EndLevelDboptions()
		End Sub

		Private Sub UpdateDboptions()
			AfterConfirmDboptions()

			Dim cmUpdate As ReadWriteCommand = connDefault.GetNewCommand( _
				"UPDATE [DBOptions] SET [DBOption]=?, [DBOptionValue]=?  WHERE [DBOptionID] = ?", False)
			If cmUpdate.IDbCommand.Parameters.Count = 0 Then
				cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBOption", SqlDbType.NVarChar, 50))
				cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBOptionValue", SqlDbType.NVarChar, 50))
				cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBOptionID", SqlDbType.Int))
			End If

			cmUpdate.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowDBOptions("DBOption")))
			cmUpdate.SetParameter(1, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowDBOptions("DBOptionValue")))
			cmUpdate.SetParameter(2, rowDBOptions("DBOptionID"))
			cmUpdate.ExecuteStmt()
			OnDBOptionsUpdated(New DBOptionsEventArgs(rowDBOptions, StatementType.Update))
			EndLevelDboptions()
		End Sub

		Private Sub Delete()
			' Marks the statement as a delete before the Updating event, so handlers receive
			' StatementType.Delete.
			Gx_mode = StatementType.Delete
			AfterConfirmDboptions()

			Dim cmDelete As ReadWriteCommand = connDefault.GetNewCommand( _
				"DELETE FROM [DBOptions]  WHERE [DBOptionID] = ?", False)
			If cmDelete.IDbCommand.Parameters.Count = 0 Then
				cmDelete.IDbCommand.Parameters.Add(New SqlCeParameter("DBOptionID", SqlDbType.Int))
			End If
			' Deleting a key that no longer exists is not treated as an error.
			cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.DoNotRaiseIfNotFound
			cmDelete.SetParameter(0, rowDBOptions("DBOptionID"))
			cmDelete.ExecuteStmt()
			OnDBOptionsUpdated(New DBOptionsEventArgs(rowDBOptions, StatementType.Delete))
			rowDBOptions.Delete()

			sMode31 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelDboptions()
			Gx_mode = sMode31

		End Sub

		Private Sub EndLevelDboptions()
			IsModified = 0
		End Sub

		'****************************************************************************
		' ScanXX Section
		'****************************************************************************
		''' <summary>
		''' DBOptions Recordset Scan
		''' </summary>
		Private Sub ScanByDBOptionID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[DBOptionID] = ?"
			Dim command As String = "SELECT "
			command = command & m_SelectString31
			command = command & "  FROM [DBOptions] TM1"
			command = command & m_WhereString

			' Paging counts rows in this order, so startRow and maxRows are only stable while
			' ordering is by DBOptionID.
			command = command & "  ORDER BY TM1.[DBOptionID] "
			cmDBOptionsSelect5 = connDefault.GetNewCommand(command, False)
			If cmDBOptionsSelect5.IDbCommand.Parameters.Count = 0 Then
				cmDBOptionsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("DBOptionID", SqlDbType.Int))
			End If
			cmDBOptionsSelect5.SetParameter(0, rowDBOptions("DBOptionID"))
			DBOptionsSelect5 = cmDBOptionsSelect5.FetchData()

			RcdFound31 = 0
			ScanLoadDboptions()
		End Sub

		''' <summary>
		''' DBOptions Recordset Scan
		''' </summary>
		Private Sub ScanByDBOption(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[DBOption] = ?"
			Dim command As String = "SELECT "
			command = command & m_SelectString31
			command = command & "  FROM [DBOptions] TM1"
			command = command & m_WhereString

			command = command & "  ORDER BY TM1.[DBOptionID] "
			cmDBOptionsSelect5 = connDefault.GetNewCommand(command, False)
			If cmDBOptionsSelect5.IDbCommand.Parameters.Count = 0 Then
				cmDBOptionsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("DBOption", SqlDbType.NVarChar, 50))
			End If
			cmDBOptionsSelect5.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowDBOptions("DBOption")))
			DBOptionsSelect5 = cmDBOptionsSelect5.FetchData()

			RcdFound31 = 0
			ScanLoadDboptions()
		End Sub

		''' <summary>
		''' DBOptions Recordset Scan
		''' </summary>
		Private Sub ScanStartDboptions(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""
			Dim command As String = "SELECT "
			command = command & m_SelectString31
			command = command & "  FROM [DBOptions] TM1"
			command = command & m_WhereString

			command = command & "  ORDER BY TM1.[DBOptionID] "
			cmDBOptionsSelect5 = connDefault.GetNewCommand(command, False)

			DBOptionsSelect5 = cmDBOptionsSelect5.FetchData()
			RcdFound31 = 0
			ScanLoadDboptions()
		End Sub

		''' <summary>
		''' Next DBOptions
		''' </summary>
		Private Sub ScanNextDboptions()
			' Advancing the reader sets HasMoreRows. A false value makes ScanLoadDboptions leave
			' the row untouched and ends the load loop.
			cmDBOptionsSelect5.HasMoreRows = DBOptionsSelect5.Read
			RcdFound31 = 0
			ScanLoadDboptions()
		End Sub

		''' <summary>
		''' Next DBOptions
		''' </summary>
		Private Sub SkipNextDboptions()
			' Moves past a row without copying its fields. It is used only to skip rows before
			' startRow.
			cmDBOptionsSelect5.HasMoreRows = DBOptionsSelect5.Read
			RcdFound31 = 0
			If cmDBOptionsSelect5.HasMoreRows Then
				RcdFound31 = 1
			End If
		End Sub

		''' <summary>
		''' Load record based on DBOptions
		''' </summary>
		Private Sub ScanLoadDboptions()
			Gx_mode = StatementType.Select
			' Fields are copied only when the reader is positioned on a row. Values are
			' right-trimmed, so trailing spaces never reach the dataset.
			If cmDBOptionsSelect5.HasMoreRows Then
				RcdFound31 = 1
				rowDBOptions("DBOptionID") = dsDefault.Db.GetInt32(DBOptionsSelect5, 0)
				rowDBOptions("DBOption") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(DBOptionsSelect5, 1))
				rowDBOptions("DBOptionValue") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(DBOptionsSelect5, 2))
			End If
		End Sub

		''' <summary>
		''' End of scan DBOptions
		''' </summary>
		Private Sub ScanEndDboptions()
			DBOptionsSelect5.Close()
		End Sub

		Private Sub AfterConfirmDboptions()
			' Handlers receive the row and the current mode before any SQL runs. An exception
			' thrown here stops the write and rolls back the whole Update.
			OnDBOptionsUpdating(New DBOptionsEventArgs(rowDBOptions, Gx_mode))
		End Sub

		Private Sub CreateNewRowDboptions()
			rowDBOptions = DBOptionsSet.DBOptions.NewDBOptionsRow
		End Sub

		''' <summary>
		''' Load all dboptions grid records.
		''' </summary>
		Private Sub LoadChildDboptions(ByVal startRow As Integer, _
			  ByVal maxRows As Integer)

			' First create a new row...
			CreateNewRowDboptions()

			Dim originalConstraints As Boolean
			originalConstraints = DBOptionsSet.EnforceConstraints
			' Load mode suspends notifications and index upkeep while rows are added. The caller's
			' EnforceConstraints setting is restored afterwards.
			DBOptionsSet.DBOptions.BeginLoadData()

			' Open the data view on which the scans will be performed
			ScanStartDboptions(startRow, maxRows)

			LoadDataDboptions(startRow, maxRows)

			DBOptionsSet.DBOptions.EndLoadData()
			DBOptionsSet.EnforceConstraints = originalConstraints
		End Sub

		Private Sub LoadDataDboptions(ByVal startRow As Integer, _
			  ByVal maxRows As Integer)
			Dim currentRecord As Integer = 0

			' LoadRow for record 0...n with n < maxRows. Exit if no more records
			' or maxRows reached.
			While RcdFound31 <> 0 AndAlso startRow > 0
				startRow -= 1
				SkipNextDboptions()
			End While

			currentRecord = 0

			' If scan was succesful then load the fields.
			If RcdFound31 <> 0 Then
				' Load the data for the current record.
				ScanLoadDboptions()
				' Loop "maxRows" times.
				While RcdFound31 <> 0 AndAlso currentRecord <> maxRows
					currentRecord += 1

					' The filled row is added to the table, then a fresh row is created for the
					' next read. The last fresh row, created when the reader runs out, is never
					' added.
					LoadRowDboptions()

					' Now create a new row in the data set and loop again...
					CreateNewRowDboptions()
					' Scan next record.
					ScanNextDboptions()
				End While
			End If
			' The loop always ends with RcdFound31 at 0. It is set back to 1 when at least one row
			' was loaded, so FillByDBOptionID can report whether it found anything.
			If currentRecord > 0 Then
				RcdFound31 = 1
			End If

			' We're done, close the cursor now.
			ScanEndDboptions()
		End Sub

		'*****************************************************************************
		' Common function for all select methods
		'*****************************************************************************
		' This method selects 1..N children given a key. The number of
		' selected children is dependent upon the current page which,
		' in turn, determines where to start the select and how many
		' to retrieve.
		''' <summary>
		''' Get child DBOptions records.  
		''' </summary>
		''' <param name="startRow">Starting row</param>
		''' <param name="maxRows">Max rows per page</param>
		Private Sub LoadByDBOptionID(ByVal startRow As Integer, _
			  ByVal maxRows As Integer)

			Dim originalConstraints As Boolean
			originalConstraints = DBOptionsSet.EnforceConstraints
			DBOptionsSet.DBOptions.BeginLoadData()

			' Open the data view on which the scans will be performed
			ScanByDBOptionID(startRow, maxRows)

			LoadDataDboptions(startRow, maxRows)

			DBOptionsSet.DBOptions.EndLoadData()
			DBOptionsSet.EnforceConstraints = originalConstraints
		End Sub

		' This method selects 1..N children given a key. The number of
		' selected children is dependent upon the current page which,
		' in turn, determines where to start the select and how many
		' to retrieve.
		''' <summary>
		''' Get child DBOptions records.  
		''' </summary>
		''' <param name="startRow">Starting row</param>
		''' <param name="maxRows">Max rows per page</param>
		Private Sub LoadByDBOption(ByVal startRow As Integer, _
			  ByVal maxRows As Integer)

			Dim originalConstraints As Boolean
			originalConstraints = DBOptionsSet.EnforceConstraints
			DBOptionsSet.DBOptions.BeginLoadData()

			' Open the data view on which the scans will be performed
			ScanByDBOption(startRow, maxRows)

			LoadDataDboptions(startRow, maxRows)

			DBOptionsSet.DBOptions.EndLoadData()
			DBOptionsSet.EnforceConstraints = originalConstraints
		End Sub

		''' <summary>
		''' Add rowDBOptions to dataset
		''' </summary>
		Private Sub AddRowDboptions()
			DBOptionsSet.DBOptions.AddDBOptionsRow(rowDBOptions)
		End Sub

		'*************************************************************************
		' Events for table DBOptions
		' Update Events
		'*************************************************************************

		Public Event DBOptionsUpdated As DBOptionsUpdateEventHandler
		Private Sub OnDBOptionsUpdated(ByVal e As DBOptionsDataAdapter.DBOptionsEventArgs)
			RaiseEvent DBOptionsUpdated(Me, e)
		End Sub

		Public Event DBOptionsUpdating As DBOptionsUpdateEventHandler
		Private Sub OnDBOptionsUpdating(ByVal e As DBOptionsDataAdapter.DBOptionsEventArgs)
			RaiseEvent DBOptionsUpdating(Me, e)
		End Sub

		'*************************************************************************
		' CustomEvent Argument Classes
		'*************************************************************************
		''' <summary>
		''' Class used to send information with an event.
		''' </summary>
		Public Class DBOptionsEventArgs
			Inherits EventArgs
			Private m_statementType As StatementType
			Private m_dataRow As DBOptionsDataSet.DBOptionsRow

			Public Sub New(ByVal row As DBOptionsDataSet.DBOptionsRow, ByVal statementType As StatementType)
				MyBase.New()
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property

			''' <summary>
			''' Row is the same object the adapter works on. Assigning a different row here does not
			''' change what the adapter writes.
			''' </summary>
			Public Property Row() As DBOptionsDataSet.DBOptionsRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal Value As DBOptionsDataSet.DBOptionsRow)
					m_dataRow = Value
				End Set
			End Property
		End Class

		'*************************************************************************
		' Custom Exception classes
		'*************************************************************************

		''' <summary>
		''' Raised whenever a search did not return any rows.
		''' </summary>
		<Serializable()> _
		Public Class DBOptionsNotFoundException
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

			''' <summary>
			''' This constructor lets the exception be rebuilt when it is deserialized.
			''' </summary>
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		'*************************************************************************
		' Delegates for DBOptions DB
		'*************************************************************************
		' Delegate for DBOptions update events
		''' <summary>
		''' Signature of update events for the DBOptions table.
		''' </summary>
		Public Delegate Sub DBOptionsUpdateEventHandler(ByVal sender As Object, ByVal e As DBOptionsDataAdapter.DBOptionsEventArgs)

		Protected Sub Cleanup()
			' Disposes the store created for this call. Every public entry point reaches this
			' through a Finally block.
			dsDefault.Dispose()
		End Sub

		Private Sub Initialize()
			m_resourceManager = Deklarit.Utils.ResourceManager.Instance
			' Table names shown in messages come from the "Tables" resources of this assembly.
			resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly)
			RcdFound31 = 0

			scmdbuf = ""
			recordCount = 0

			' Data Members Initialization
			'
			_Gxremove = False
			' Original Members Initialization
			'
			m__DBOptionOriginal = New System.Object
			m__DBOptionValueOriginal = New System.Object
			IsModified = 0
			m_WhereString = ""

			' When no transaction has been set, the one stored in the thread's named data slot is
			' used. This lets adapters on the same thread join the same transaction, and once set
			' it is kept for later calls.
			If Transaction Is Nothing Then
				Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
			End If
		End Sub

	End Class
End Namespace
