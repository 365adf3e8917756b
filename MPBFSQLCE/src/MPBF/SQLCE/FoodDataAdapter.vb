' Reads and writes rows of the Food table in a SQL Server CE database through a typed FoodDataSet.
' It offers the standard IDataAdapter members plus keyed, category and paged fills, record counts
' and a transactional Update. Every public operation first calls InitializeMembers to reset the
' shared state and open a DataStore, gets a connection bound to the current transaction, and calls
' Cleanup in a Finally block to dispose that store. Reads open a reader through one of three Scan
' methods, and LoadDataFood then skips and copies records one by one into the field rowFood and
' adds them to the dataset. Update walks the changed rows and routes each to InsertFood,
' UpdateFood or Delete, raising FoodUpdating before and FoodUpdated after each statement, then
' commits or rolls back the batch as a whole.
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils

Namespace MPBF.SQLCE
''' <summary>
''' Implements IDataAdapter so the class can be used wherever ADO.NET expects an adapter, while
''' IFoodDataAdapter adds the Food-specific fill, page and count calls. Because every operation
''' passes its state through instance fields, only one call at a time may use an instance.
''' </summary>
Public Class FoodDataAdapter
	Implements System.Data.IDataAdapter, IFoodDataAdapter

	''' <summary>
	''' The dataset the current operation loads into or saves from. InitializeMembers replaces it
	''' with a fresh FoodDataSet, so each public method points it at the caller's dataset only after
	''' that call.
	''' </summary>
	Private FoodSet As FoodDataSet
	''' <summary>
	''' The transaction handed to GetReadWriteConnection. When nobody sets it, Initialize fills it
	''' from the thread's named data slot, and once set it stays for later calls on this instance.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	''' <summary>
	''' The single working row shared by every load and save step. Scan methods read their key
	''' parameter from it, ScanLoadFood writes the reader's columns into it, and Update's loop
	''' assigns it so that InsertFood, UpdateFood and Delete see the row being saved.
	''' </summary>
	Private rowFood As FoodDataSet.FoodRow
	''' <summary>
	''' Created lazily by GetFillParameters with one FoodID parameter. A non-null Value on that
	''' parameter narrows Fill(FoodDataSet) to that single food.
	''' </summary>
	Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter

	''' <summary>
	''' Resets per-call state: a fresh FoodSet, counters and original-value holders cleared by
	''' Initialize, and a new DataStore. The store is built on the SqlCe handler and the configured
	''' connection string, with the same thread slot name Initialize reads the transaction from.
	''' Every public entry point calls this before touching the database, and Cleanup disposes the
	''' store it creates.
	''' </summary>
	Private Sub InitializeMembers()
		FoodSet = New FoodDataSet()
		Initialize()
		dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	''' <summary>
	''' Setting this before a call binds the connections of later operations to that transaction
	''' through GetReadWriteConnection.
	''' </summary>
	Public Property Transaction() As System.Data.IDbTransaction Implements IFoodDataAdapter.Transaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' Always reports Passthrough and discards assignments, so callers cannot change how unmapped
	''' columns are handled.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' Always reports Ignore and discards assignments, in the same way as MissingMappingAction.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' Returns a new empty collection on every read, so mappings added through it are not kept and
	''' have no effect on Fill.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Does not query the database. schemaType is ignored, and the result is just the tables
	''' already in dataSet, copied into a new array. A dataSet with no tables yields a zero-length
	''' array, because the upper bound is Count - 1 = -1.
	''' </summary>
	Public Overloads Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim tmpTable(dataSet.Tables.Count - 1) As System.Data.DataTable
		dataSet.Tables.CopyTo(tmpTable, 0)
		Return tmpTable
	End Function

	''' <summary>
	''' Takes the key from the record's FoodID column via CStr and defers to the keyed Fill, so a
	''' food that is not found raises FoodNotFoundException.
	''' </summary>
	Public Overloads Overridable Function Fill(ByVal dataSet As FoodDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
		Return Fill(dataSet, CStr(dataRecord.Item("FoodID")))
	End Function

	''' <summary>
	''' Same as the IDataRecord overload but for a DataRow, reading the row's current FoodID value.
	''' </summary>
	Public Overloads Overridable Function Fill(ByVal dataSet As FoodDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		Return Fill(dataSet, CStr(dataRecord.Item("FoodID")))
	End Function

	''' <summary>
	''' Loads one food by key and turns a miss into FoodNotFoundException, whose message formats the
	''' inex resource with the table name from the Tables resources. The return value is 0 whether
	''' or not a row was loaded; success is signalled only by not throwing.
	''' </summary>
	Public Overloads Overridable Function Fill(ByVal dataSet As FoodDataSet, ByVal foodID As String) As Integer Implements IFoodDataAdapter.Fill
		If (FillByFoodID(dataSet, foodID)) = False Then
			Throw New FoodNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Food")))
		End If
		Return 0
	End Function

	''' <summary>
	''' Loads either one food or the whole table. If GetFillParameters has been called and its
	''' FoodID parameter has a Value, that value is used as the key and a miss throws. Otherwise
	''' every row is read with startRow 0 and maxRows -1, which LoadDataFood treats as no limit.
	''' </summary>
	Public Overloads Overridable Function Fill(ByVal dataSet As FoodDataSet) As Integer Implements IFoodDataAdapter.Fill
		If fillDataParameters Is Nothing = False AndAlso fillDataParameters(0).Value Is Nothing = False Then
			Me.Fill(dataSet, fillDataParameters(0).Value.ToString())
		Else
			Try
				' InitializeMembers resets FoodSet, so the caller's dataset is assigned after it.
				' The order matters because LoadChildFood creates its rows from FoodSet.Food.
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				FoodSet = dataSet
				LoadChildFood(0, -1)
				' Marks the freshly added rows Unchanged, so a later Update on the same dataset
				' does not try to insert them again.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return 0
	End Function

	''' <summary>
	''' Loads the row with the given key into dataSet and reports whether one was found. A new
	''' FoodRow carrying only the key is created first, because ScanByFoodID reads its query
	''' parameter from rowFood. LoadDataFood then fills that same row from the reader and adds it to
	''' the table.
	''' </summary>
	Public Overloads Overridable Function FillByFoodID(ByVal dataSet As FoodDataSet, ByVal foodID As String) As Boolean Implements IFoodDataAdapter.FillByFoodID
		'	Init level objects 
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			FoodSet = dataSet
			rowFood = FoodSet.Food.NewFoodRow()

			rowFood.FoodID = foodID

			LoadByFoodID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' LoadDataFood leaves RcdFound33 at 1 when at least one row was loaded and at 0 when the
		' reader returned nothing, so a key with no match returns False here.
		If RcdFound33 = 0 Then
			Return False
		End If
		Return True
	End Function

	''' <summary>
	''' Loads every food in the given category. The result is always 0, not a row count, and an
	''' empty category simply adds nothing.
	''' </summary>
	Public Overloads Overridable Function FillByFoodCategoryID(ByVal dataSet As FoodDataSet, ByVal foodCategoryID As String) As Integer Implements IFoodDataAdapter.FillByFoodCategoryID
		'	Init level objects 
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			FoodSet = dataSet
			rowFood = FoodSet.Food.NewFoodRow()

			' The category is placed on a new row only so ScanByFoodCategoryID can read it as the
			' query parameter. ScanLoadFood then overwrites every column of this row, including
			' the category, from the first result.
			rowFood.FoodCategoryID = foodCategoryID

			LoadByFoodCategoryID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	'	Fills the dataset with the values from the row in the database, 
	'	so that the values can be used from the dataset
	Public Overloads Overridable Function FillPageByFoodCategoryID(ByVal dataSet As FoodDataSet, ByVal foodCategoryID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodDataAdapter.FillPageByFoodCategoryID
		'	Init level objects 
		InitializeMembers()
		' Paging is done on the client: the query returns the whole category ordered by FoodID,
		' and LoadDataFood skips startRow records before taking up to maxRows.
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			FoodSet = dataSet
			rowFood = FoodSet.Food.NewFoodRow()

			rowFood.FoodCategoryID = foodCategoryID

			LoadByFoodCategoryID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts the foods in one category without touching any dataset. InitializeMembers and Cleanup
	''' bracket the query as they do in the fill methods.
	''' </summary>
	Public Overloads Overridable Function GetRecordCountByFoodCategoryID(ByVal foodCategoryID As String) As Integer Implements IFoodDataAdapter.GetRecordCountByFoodCategoryID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByFoodCategoryID(foodCategoryID)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Runs SELECT COUNT(*) with one NChar(4) parameter. The parameter is added only when the
	''' command has none, so a command that already carries one is reused as it is.
	''' </summary>
	Private Function GetInternalRecordCountByFoodCategoryID(ByVal foodCategoryID As String) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmFoodSelect1 = connDefault.GetNewCommand( _
			"SELECT COUNT(*) FROM [Food] WHERE [FoodCategoryID] = ? ", _
			False)
		If cmFoodSelect1.IDbCommand.Parameters.Count = 0 Then
			cmFoodSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodCategoryID", System.Data.SqlDbType.NChar, 4))
		End If
		cmFoodSelect1.SetParameter(0, foodCategoryID)
		FoodSelect1 = cmFoodSelect1.FetchData()
		' A NULL count is read as 0 instead of being passed to GetInt32.
		If FoodSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = FoodSelect1.GetInt32(0)
		End If
		FoodSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Entry point for plain DataSets. A FoodDataSet goes straight to the typed overload. Any other
	''' DataSet gets the rows loaded into a temporary FoodDataSet, which is then merged into it.
	''' Both branches return 0, because the typed overload also returns 0.
	''' </summary>
	Public Overloads Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IFoodDataAdapter.Fill
		FoodSet = TryCast(dataSet, FoodDataSet)
		If FoodSet Is Nothing = False Then
			Return Fill(FoodSet)
		Else
			FoodSet = New FoodDataSet()
			Fill(FoodSet)
			' Merge copies the Food table and its rows into the caller's DataSet, adding the table
			' when the caller has no table of that name.
			dataSet.Merge(FoodSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Loads one page of the whole table ordered by FoodID. For example, startRow 20 with maxRows
	''' 10 returns records 21 to 30, and maxRows -1 returns everything after the skipped records.
	''' </summary>
	Public Overloads Overridable Function FillPage(ByVal dataSet As FoodDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodDataAdapter.FillPage
		'	Init level objects 
		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			FoodSet = dataSet

			LoadChildFood(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Follows the same pattern as the category count, but over the whole table.
	''' </summary>
	Public Overloads Overridable Function GetRecordCount() As Integer Implements IFoodDataAdapter.GetRecordCount
		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Unlike the category count this command has no parameters, so no parameter check is needed
	''' before FetchData.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmFoodSelect2 = connDefault.GetNewCommand( _
			"SELECT COUNT(*) FROM [Food] ", _
			False)
		FoodSelect2 = cmFoodSelect2.FetchData()
		If FoodSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = FoodSelect2.GetInt32(0)
		End If
		FoodSelect2.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Creates the FoodID parameter once and returns the same array afterwards. A caller can set
	''' its Value and have the next Fill(FoodDataSet) load only that food. No size is given here,
	''' unlike the NChar(8) parameter the key queries use.
	''' </summary>
	Public Overloads Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim tmpParam0 As New System.Data.SqlServerCe.SqlCeParameter("FoodID", System.Data.SqlDbType.NChar)
			Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {tmpParam0}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' Saves every changed Food row in one connection transaction, taking rows in table order. The
	''' first failure from any statement, validation check or event handler rolls back the whole
	''' batch and rethrows. AcceptChanges runs only after Commit, so on failure the dataset keeps
	''' its pending changes and can be saved again.
	''' </summary>
	Public Overloads Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IFoodDataAdapter.Update
		InitializeMembers()
		FoodSet = TryCast(dataSet, FoodDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' A null dataSet ends here with ArgumentException, and so does a DataSet that is not a
		' FoodDataSet, which the TryCast above turns into Nothing.
		If FoodSet Is Nothing = False Then
			Try
				connDefault.BeginTransaction()
				' The loop writes straight into the rowFood field, which is how InsertFood,
				' UpdateFood and Delete find the row they save.
				For Each rowFood In FoodSet.Food
					' Helpers.IsRowChanged decides which rows are saved. Rows it passes over are
					' not sent to the database but still go through AcceptChanges after the
					' commit.
					If Helpers.IsRowChanged(rowFood) Then
						ReadRowFood()
						' ReadRowFood has already set _Gxremove for deleted rows. Added rows go to
						' INSERT, deleted rows to DELETE, and the remaining changed rows to
						' UPDATE.
						If rowFood.RowState = System.Data.DataRowState.Added Then
							InsertFood()
						Else
							If _Gxremove = True Then
								Delete()
							Else
								UpdateFood()
							End If
						End If
					End If
				Next
				connDefault.Commit()
				' Runs on the caller's DataSet after the commit, so Added and Modified rows become
				' Unchanged and Deleted rows are removed from their tables.
				dataSet.AcceptChanges()
			Catch ex As System.Exception
				' Rolls back on the same connection and rethrows, so callers see the original
				' exception type, for example FoodDuplicateKeyException or
				' EmptyNotAllowedException.
				connDefault.Rollback()
				Throw ex
			Finally
				Cleanup()
			End Try
		Else
			Cleanup()
			Throw New System.ArgumentException( _
				resourceManager.GetString("nulldset") _
			)
		End If
		Return 0
	End Function

	''' <summary>
	''' Adds the current rowFood to FoodSet.Food. LoadDataFood calls CreateNewRowFood right
	''' afterwards, so each loaded record gets its own row object.
	''' </summary>
	Private Sub LoadRowFood()

		AddRowFood()
	End Sub

	''' <summary>
	''' Prepares rowFood for saving. It sets Gx_mode from the row state for the FoodUpdating event
	''' and captures each non-key column into the m__...Original fields. Rows that are not Added
	''' have their Original version read; Added rows have no original version, so their current
	''' values are taken instead.
	''' </summary>
	Private Sub ReadRowFood()

		Gx_mode = Mode.FromRowState(rowFood.RowState)

		If rowFood.RowState <> System.Data.DataRowState.Added Then
			m__FoodNameOriginal = rowFood.Item("FoodName", System.Data.DataRowVersion.Original)
			m__MOISOriginal = rowFood.Item("MOIS", System.Data.DataRowVersion.Original)
			m__ENERGYOriginal = rowFood.Item("ENERGY", System.Data.DataRowVersion.Original)
			m__ENERGYDFOriginal = rowFood.Item("ENERGYDF", System.Data.DataRowVersion.Original)
			m__PROTOriginal = rowFood.Item("PROT", System.Data.DataRowVersion.Original)
			m__FATOriginal = rowFood.Item("FAT", System.Data.DataRowVersion.Original)
			m__CHOOriginal = rowFood.Item("CHO", System.Data.DataRowVersion.Original)
			m__TOTSUGOriginal = rowFood.Item("TOTSUG", System.Data.DataRowVersion.Original)
			m__STARCHOriginal = rowFood.Item("STARCH", System.Data.DataRowVersion.Original)
			m__DFUNOriginal = rowFood.Item("DFUN", System.Data.DataRowVersion.Original)
			m__CHOLOriginal = rowFood.Item("CHOL", System.Data.DataRowVersion.Original)
			m__KOriginal = rowFood.Item("K", System.Data.DataRowVersion.Original)
			m__CAOriginal = rowFood.Item("CA", System.Data.DataRowVersion.Original)
			m__POriginal = rowFood.Item("P", System.Data.DataRowVersion.Original)
			m__MGOriginal = rowFood.Item("MG", System.Data.DataRowVersion.Original)
			m__FEOriginal = rowFood.Item("FE", System.Data.DataRowVersion.Original)
			m__ZNOriginal = rowFood.Item("ZN", System.Data.DataRowVersion.Original)
			m__RETEQOriginal = rowFood.Item("RETEQ", System.Data.DataRowVersion.Original)
			m__RETOriginal = rowFood.Item("RET", System.Data.DataRowVersion.Original)
			m__BCAREQOriginal = rowFood.Item("BCAREQ", System.Data.DataRowVersion.Original)
			m__B1Original = rowFood.Item("B1", System.Data.DataRowVersion.Original)
			m__B2Original = rowFood.Item("B2", System.Data.DataRowVersion.Original)
			m__NIACEQOriginal = rowFood.Item("NIACEQ", System.Data.DataRowVersion.Original)
			m__B3Original = rowFood.Item("B3", System.Data.DataRowVersion.Original)
			m__NIACDEROriginal = rowFood.Item("NIACDER", System.Data.DataRowVersion.Original)
			m__FOLTOTOriginal = rowFood.Item("FOLTOT", System.Data.DataRowVersion.Original)
			m__VITCOriginal = rowFood.Item("VITC", System.Data.DataRowVersion.Original)
			m__ETOHMOriginal = rowFood.Item("ETOHM", System.Data.DataRowVersion.Original)
			m__TOTSATFDOriginal = rowFood.Item("TOTSATFD", System.Data.DataRowVersion.Original)
			m__TOTMONOFDOriginal = rowFood.Item("TOTMONOFD", System.Data.DataRowVersion.Original)
			m__TOTPOLYFDOriginal = rowFood.Item("TOTPOLYFD", System.Data.DataRowVersion.Original)
			m__SODIUMOriginal = rowFood.Item("SODIUM", System.Data.DataRowVersion.Original)
			m__FoodCategoryIDOriginal = rowFood.Item("FoodCategoryID", System.Data.DataRowVersion.Original)
		Else
			m__FoodNameOriginal = rowFood.Item("FoodName")
			m__MOISOriginal = rowFood.Item("MOIS")
			m__ENERGYOriginal = rowFood.Item("ENERGY")
			m__ENERGYDFOriginal = rowFood.Item("ENERGYDF")
			m__PROTOriginal = rowFood.Item("PROT")
			m__FATOriginal = rowFood.Item("FAT")
			m__CHOOriginal = rowFood.Item("CHO")
			m__TOTSUGOriginal = rowFood.Item("TOTSUG")
			m__STARCHOriginal = rowFood.Item("STARCH")
			m__DFUNOriginal = rowFood.Item("DFUN")
			m__CHOLOriginal = rowFood.Item("CHOL")
			m__KOriginal = rowFood.Item("K")
			m__CAOriginal = rowFood.Item("CA")
			m__POriginal = rowFood.Item("P")
			m__MGOriginal = rowFood.Item("MG")
			m__FEOriginal = rowFood.Item("FE")
			m__ZNOriginal = rowFood.Item("ZN")
			m__RETEQOriginal = rowFood.Item("RETEQ")
			m__RETOriginal = rowFood.Item("RET")
			m__BCAREQOriginal = rowFood.Item("BCAREQ")
			m__B1Original = rowFood.Item("B1")
			m__B2Original = rowFood.Item("B2")
			m__NIACEQOriginal = rowFood.Item("NIACEQ")
			m__B3Original = rowFood.Item("B3")
			m__NIACDEROriginal = rowFood.Item("NIACDER")
			m__FOLTOTOriginal = rowFood.Item("FOLTOT")
			m__VITCOriginal = rowFood.Item("VITC")
			m__ETOHMOriginal = rowFood.Item("ETOHM")
			m__TOTSATFDOriginal = rowFood.Item("TOTSATFD")
			m__TOTMONOFDOriginal = rowFood.Item("TOTMONOFD")
			m__TOTPOLYFDOriginal = rowFood.Item("TOTPOLYFD")
			m__SODIUMOriginal = rowFood.Item("SODIUM")
			m__FoodCategoryIDOriginal = rowFood.Item("FoodCategoryID")
		End If
		' The current values of a Deleted DataRow cannot be read in ADO.NET. For deletes, rowFood
		' is therefore replaced by the row DataSetUtil.CloneOriginalDataRow returns, and Delete
		' and the events read FoodID from that row.
		_Gxremove = (rowFood.RowState = System.Data.DataRowState.Deleted)
		If _Gxremove = True Then
			rowFood = CType(DataSetUtil.CloneOriginalDataRow(rowFood), FoodDataSet.FoodRow)
		End If

	End Sub

	''' <summary>
	''' Rejects a row before any SQL runs when a numeric column equals zero, throwing
	''' EmptyNotAllowedException with that column's label in the notnullempty message. Checks run in
	''' column order and stop at the first failure: a row with MOIS 5 and ENERGY 0 fails on Energy,
	''' and the later columns are not checked. Only InsertFood and UpdateFood call this method, so
	''' deletes are not validated.
	''' </summary>
	Private Sub CheckExtendedTableFood()


		' CDec turns each typed value into a Decimal, so 0, 0.0 and 0.00 all count as empty.
		If CDec(rowFood.MOIS) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "MOIS") _
			)
		End If

		' Some labels differ from the column names, such as Energy, Fat and Sodium, and the
		' message shows those labels.
		If CDec(rowFood.ENERGY) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "Energy") _
			)
		End If

		If CDec(rowFood.ENERGYDF) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "ENERGYDF") _
			)
		End If

		If CDec(rowFood.PROT) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "PROT") _
			)
		End If

		If CDec(rowFood.FAT) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "Fat") _
			)
		End If

		If CDec(rowFood.CHO) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "CHO") _
			)
		End If

		If CDec(rowFood.TOTSUG) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "TOTSUG") _
			)
		End If

		If CDec(rowFood.STARCH) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "STARCH") _
			)
		End If

		If CDec(rowFood.DFUN) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "DFUN") _
			)
		End If

		If CDec(rowFood.CHOL) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "CHOL") _
			)
		End If

		If CDec(rowFood.K) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "K") _
			)
		End If

		If CDec(rowFood.CA) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "CA") _
			)
		End If

		If CDec(rowFood.P) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "P") _
			)
		End If

		If CDec(rowFood.MG) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "MG") _
			)
		End If

		If CDec(rowFood.FE) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "FE") _
			)
		End If

		If CDec(rowFood.ZN) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "ZN") _
			)
		End If

		If CDec(rowFood.RETEQ) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "RETEQ") _
			)
		End If

		If CDec(rowFood.RET) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "RET") _
			)
		End If

		If CDec(rowFood.BCAREQ) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "BCAREQ") _
			)
		End If

		If CDec(rowFood.B1) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "B1") _
			)
		End If

		If CDec(rowFood.B2) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "B2") _
			)
		End If

		If CDec(rowFood.NIACEQ) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "NIACEQ") _
			)
		End If

		If CDec(rowFood.B3) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "B3") _
			)
		End If

		If CDec(rowFood.NIACDER) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "NIACDER") _
			)
		End If

		If CDec(rowFood.FOLTOT) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "FOLTOT") _
			)
		End If

		If CDec(rowFood.VITC) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "VITC") _
			)
		End If

		If CDec(rowFood.ETOHM) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "ETOHM") _
			)
		End If

		If CDec(rowFood.TOTSATFD) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "TOTSATFD") _
			)
		End If

		If CDec(rowFood.TOTMONOFD) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "TOTMONOFD") _
			)
		End If

		If CDec(rowFood.TOTPOLYFD) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "TOTPOLYFD") _
			)
		End If

		If CDec(rowFood.SODIUM) = 0 Then
			Throw New EmptyNotAllowedException( _
				String.Format(resourceManager.GetString("notnullempty"), "Sodium") _
			)
		End If

	End Sub

	''' <summary>
	''' Runs after an INSERT or UPDATE reported a foreign key error, to name the cause. If the row's
	''' FoodCategoryID is absent from FoodCategory it throws
	''' FoodCategoryForeignKeyNotFoundException. If the category exists it throws the general
	''' ForeignKeyNotFoundException with the refinterror message, so this method never returns
	''' normally.
	''' </summary>
	Private Sub CheckIntegrityErrorsFood()
		Dim cmTemp33 As ReadWriteCommand
		Dim drTemp33 As System.Data.IDataReader

		cmTemp33 = connDefault.GetNewCommand( _
			"SELECT [FoodCategoryID] FROM [FoodCategory] WHERE [FoodCategoryID] = ? ", _
			False)

		If cmTemp33.IDbCommand.Parameters.Count = 0 Then
			cmTemp33.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodCategoryID", System.Data.SqlDbType.NChar, 4))
		End If
		cmTemp33.SetParameter(0, rowFood.Item("FoodCategoryID"))
		drTemp33 = cmTemp33.FetchData()

		' Both branches close the reader before leaving, the first one before throwing.
		If cmTemp33.HasMoreRows = False Then
			drTemp33.Close()
			Throw New FoodCategoryForeignKeyNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("FoodCategory")))
		Else
			drTemp33.Close()
		End If
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub

	''' <summary>
	''' Loads one row by FoodID into rowFood with a direct query, setting RcdFound33 to 1 when the
	''' row is found and to 0 otherwise. The column ordinals 0 to 33 follow the order of the SELECT
	''' list.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim cmLevel As ReadWriteCommand
		Dim drLevel As System.Data.IDataReader

		cmLevel = connDefault.GetNewCommand( _
			"SELECT [FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [CHOL], [K], [CA], [P], [MG], [FE], [ZN], [RETEQ], [RET], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WHERE [FoodID] = ? ", _
			False)
		If cmLevel.IDbCommand.Parameters.Count = 0 Then
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodID", System.Data.SqlDbType.NChar, 8))
		End If
		cmLevel.SetParameter(0, rowFood.Item("FoodID"))
		drLevel = cmLevel.FetchData()

		' The code treats HasMoreRows right after FetchData as telling whether a first record is
		' current.
		If cmLevel.HasMoreRows = True Then


			RcdFound33 = 1
			rowFood.Item("FoodID") = dsDefault.Db.GetString(drLevel, 0)
			rowFood.Item("FoodName") = dsDefault.Db.GetString(drLevel, 1)
			rowFood.Item("MOIS") = dsDefault.Db.GetDecimalNE(drLevel, 2)
			rowFood.Item("ENERGY") = dsDefault.Db.GetDecimalNE(drLevel, 3)
			rowFood.Item("ENERGYDF") = dsDefault.Db.GetDecimalNE(drLevel, 4)
			rowFood.Item("PROT") = dsDefault.Db.GetDecimalNE(drLevel, 5)
			rowFood.Item("FAT") = dsDefault.Db.GetDecimalNE(drLevel, 6)
			rowFood.Item("CHO") = dsDefault.Db.GetDecimalNE(drLevel, 7)
			rowFood.Item("TOTSUG") = dsDefault.Db.GetDecimalNE(drLevel, 8)
			rowFood.Item("STARCH") = dsDefault.Db.GetDecimalNE(drLevel, 9)
			rowFood.Item("DFUN") = dsDefault.Db.GetDecimalNE(drLevel, 10)
			rowFood.Item("CHOL") = dsDefault.Db.GetDecimalNE(drLevel, 11)
			rowFood.Item("K") = dsDefault.Db.GetDecimalNE(drLevel, 12)
			rowFood.Item("CA") = dsDefault.Db.GetDecimalNE(drLevel, 13)
			rowFood.Item("P") = dsDefault.Db.GetDecimalNE(drLevel, 14)
			rowFood.Item("MG") = dsDefault.Db.GetDecimalNE(drLevel, 15)
			rowFood.Item("FE") = dsDefault.Db.GetDecimalNE(drLevel, 16)
			rowFood.Item("ZN") = dsDefault.Db.GetDecimalNE(drLevel, 17)
			rowFood.Item("RETEQ") = dsDefault.Db.GetDecimalNE(drLevel, 18)
			rowFood.Item("RET") = dsDefault.Db.GetDecimalNE(drLevel, 19)
			rowFood.Item("BCAREQ") = dsDefault.Db.GetDecimalNE(drLevel, 20)
			rowFood.Item("B1") = dsDefault.Db.GetDecimalNE(drLevel, 21)
			rowFood.Item("B2") = dsDefault.Db.GetDecimalNE(drLevel, 22)
			rowFood.Item("NIACEQ") = dsDefault.Db.GetDecimalNE(drLevel, 23)
			rowFood.Item("B3") = dsDefault.Db.GetDecimalNE(drLevel, 24)
			rowFood.Item("NIACDER") = dsDefault.Db.GetDecimalNE(drLevel, 25)
			rowFood.Item("FOLTOT") = dsDefault.Db.GetDecimalNE(drLevel, 26)
			rowFood.Item("VITC") = dsDefault.Db.GetDecimalNE(drLevel, 27)
			rowFood.Item("ETOHM") = dsDefault.Db.GetDecimalNE(drLevel, 28)
			rowFood.Item("TOTSATFD") = dsDefault.Db.GetDecimalNE(drLevel, 29)
			rowFood.Item("TOTMONOFD") = dsDefault.Db.GetDecimalNE(drLevel, 30)
			rowFood.Item("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(drLevel, 31)
			rowFood.Item("SODIUM") = dsDefault.Db.GetDecimalNE(drLevel, 32)
			rowFood.Item("FoodCategoryID") = dsDefault.Db.GetString(drLevel, 33)
			sMode33 = Gx_mode
			Gx_mode = System.Data.StatementType.Select
			Gx_mode = sMode33
		Else
			RcdFound33 = 0
		End If
		drLevel.Close()
	End Sub

	''' <summary>
	''' Runs validation, then the FoodUpdating event, then the INSERT. The parameters are read from
	''' rowFood after the event, so a handler's changes to the row are what gets saved, and a
	''' handler that throws stops the insert and rolls back Update.
	''' </summary>
	Private Sub InsertFood()
		Dim cmLevel As ReadWriteCommand


		CheckExtendedTableFood()
		AfterConfirmFood()
		cmLevel = connDefault.GetNewCommand( _
			"INSERT INTO [Food] ([FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [CHOL], [K], [CA], [P], [MG], [FE], [ZN], [RETEQ], [RET], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", _
			False)
		' The 34 placeholders are positional, so parameters must be added and set in exactly the
		' column order of the INSERT list.
		If cmLevel.IDbCommand.Parameters.Count = 0 Then
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodID", System.Data.SqlDbType.NChar, 8))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodName", System.Data.SqlDbType.NVarChar, 350))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MOIS", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ENERGY", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ENERGYDF", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PROT", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FAT", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CHO", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TOTSUG", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("STARCH", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("DFUN", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CHOL", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("K", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CA", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("P", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MG", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FE", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ZN", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("RETEQ", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("RET", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("BCAREQ", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("B1", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("B2", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("NIACEQ", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("B3", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("NIACDER", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FOLTOT", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("VITC", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ETOHM", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TOTSATFD", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TOTMONOFD", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TOTPOLYFD", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SODIUM", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodCategoryID", System.Data.SqlDbType.NChar, 4))
		End If
		' Both bits are set before ExecuteStmt, and the DupKey and ForeignKeyError flags read
		' afterwards are how this method learns of those failures.
		cmLevel.ErrorMask = cmLevel.ErrorMask Or ErrorMask.RAISE_FK_ERROR
		cmLevel.ErrorMask = cmLevel.ErrorMask Or ErrorMask.RAISE_DUPLICATE_KEY
		cmLevel.SetParameter(0, rowFood.Item("FoodID"))
		cmLevel.SetParameter(1, rowFood.Item("FoodName"))
		cmLevel.SetParameterNumeric(2, rowFood.Item("MOIS"))
		cmLevel.SetParameterNumeric(3, rowFood.Item("ENERGY"))
		cmLevel.SetParameterNumeric(4, rowFood.Item("ENERGYDF"))
		cmLevel.SetParameterNumeric(5, rowFood.Item("PROT"))
		cmLevel.SetParameterNumeric(6, rowFood.Item("FAT"))
		cmLevel.SetParameterNumeric(7, rowFood.Item("CHO"))
		cmLevel.SetParameterNumeric(8, rowFood.Item("TOTSUG"))
		cmLevel.SetParameterNumeric(9, rowFood.Item("STARCH"))
		cmLevel.SetParameterNumeric(10, rowFood.Item("DFUN"))
		cmLevel.SetParameterNumeric(11, rowFood.Item("CHOL"))
		cmLevel.SetParameterNumeric(12, rowFood.Item("K"))
		cmLevel.SetParameterNumeric(13, rowFood.Item("CA"))
		cmLevel.SetParameterNumeric(14, rowFood.Item("P"))
		cmLevel.SetParameterNumeric(15, rowFood.Item("MG"))
		cmLevel.SetParameterNumeric(16, rowFood.Item("FE"))
		cmLevel.SetParameterNumeric(17, rowFood.Item("ZN"))
		cmLevel.SetParameterNumeric(18, rowFood.Item("RETEQ"))
		cmLevel.SetParameterNumeric(19, rowFood.Item("RET"))
		cmLevel.SetParameterNumeric(20, rowFood.Item("BCAREQ"))
		cmLevel.SetParameterNumeric(21, rowFood.Item("B1"))
		cmLevel.SetParameterNumeric(22, rowFood.Item("B2"))
		cmLevel.SetParameterNumeric(23, rowFood.Item("NIACEQ"))
		cmLevel.SetParameterNumeric(24, rowFood.Item("B3"))
		cmLevel.SetParameterNumeric(25, rowFood.Item("NIACDER"))
		cmLevel.SetParameterNumeric(26, rowFood.Item("FOLTOT"))
		cmLevel.SetParameterNumeric(27, rowFood.Item("VITC"))
		cmLevel.SetParameterNumeric(28, rowFood.Item("ETOHM"))
		cmLevel.SetParameterNumeric(29, rowFood.Item("TOTSATFD"))
		cmLevel.SetParameterNumeric(30, rowFood.Item("TOTMONOFD"))
		cmLevel.SetParameterNumeric(31, rowFood.Item("TOTPOLYFD"))
		cmLevel.SetParameterNumeric(32, rowFood.Item("SODIUM"))
		cmLevel.SetParameter(33, rowFood.Item("FoodCategoryID"))
		cmLevel.ExecuteStmt()
		' A duplicate FoodID becomes FoodDuplicateKeyException with the noupdate message. It is
		' checked before the foreign key flag, so a row with both problems reports the duplicate.
		If cmLevel.DupKey = True Then
			Throw New FoodDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		If cmLevel.ForeignKeyError = True Then
			Call CheckIntegrityErrorsFood()
		End If
		' FoodUpdated is raised only after the statement has run and both checks have passed.
		OnFoodUpdated(New FoodEventArgs(rowFood, System.Data.StatementType.Insert))

		EndLevelFood()
	End Sub

	''' <summary>
	''' Follows the same flow as InsertFood for a Modified row. FoodID is not among the SET columns,
	''' so the key cannot change here. It is bound last because its placeholder is the last one, in
	''' the WHERE clause. Only the foreign key bit is set.
	''' </summary>
	Private Sub UpdateFood()
		Dim cmLevel As ReadWriteCommand


		CheckExtendedTableFood()
		AfterConfirmFood()
		cmLevel = connDefault.GetNewCommand( _
			"UPDATE [Food] SET [FoodName]=?, [MOIS]=?, [ENERGY]=?, [ENERGYDF]=?, [PROT]=?, [FAT]=?, [CHO]=?, [TOTSUG]=?, [STARCH]=?, [DFUN]=?, [CHOL]=?, [K]=?, [CA]=?, [P]=?, [MG]=?, [FE]=?, [ZN]=?, [RETEQ]=?, [RET]=?, [BCAREQ]=?, [B1]=?, [B2]=?, [NIACEQ]=?, [B3]=?, [NIACDER]=?, [FOLTOT]=?, [VITC]=?, [ETOHM]=?, [TOTSATFD]=?, [TOTMONOFD]=?, [TOTPOLYFD]=?, [SODIUM]=?, [FoodCategoryID]=?  WHERE [FoodID] = ?", _
			False)
		If cmLevel.IDbCommand.Parameters.Count = 0 Then
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodName", System.Data.SqlDbType.NVarChar, 350))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MOIS", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ENERGY", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ENERGYDF", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PROT", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FAT", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CHO", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TOTSUG", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("STARCH", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("DFUN", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CHOL", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("K", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CA", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("P", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MG", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FE", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ZN", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("RETEQ", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("RET", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("BCAREQ", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("B1", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("B2", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("NIACEQ", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("B3", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("NIACDER", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FOLTOT", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("VITC", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ETOHM", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TOTSATFD", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TOTMONOFD", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TOTPOLYFD", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SODIUM", System.Data.SqlDbType.Money))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodCategoryID", System.Data.SqlDbType.NChar, 4))
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodID", System.Data.SqlDbType.NChar, 8))
		End If
		cmLevel.ErrorMask = cmLevel.ErrorMask Or ErrorMask.RAISE_FK_ERROR
		cmLevel.SetParameter(0, rowFood.Item("FoodName"))
		cmLevel.SetParameterNumeric(1, rowFood.Item("MOIS"))
		cmLevel.SetParameterNumeric(2, rowFood.Item("ENERGY"))
		cmLevel.SetParameterNumeric(3, rowFood.Item("ENERGYDF"))
		cmLevel.SetParameterNumeric(4, rowFood.Item("PROT"))
		cmLevel.SetParameterNumeric(5, rowFood.Item("FAT"))
		cmLevel.SetParameterNumeric(6, rowFood.Item("CHO"))
		cmLevel.SetParameterNumeric(7, rowFood.Item("TOTSUG"))
		cmLevel.SetParameterNumeric(8, rowFood.Item("STARCH"))
		cmLevel.SetParameterNumeric(9, rowFood.Item("DFUN"))
		cmLevel.SetParameterNumeric(10, rowFood.Item("CHOL"))
		cmLevel.SetParameterNumeric(11, rowFood.Item("K"))
		cmLevel.SetParameterNumeric(12, rowFood.Item("CA"))
		cmLevel.SetParameterNumeric(13, rowFood.Item("P"))
		cmLevel.SetParameterNumeric(14, rowFood.Item("MG"))
		cmLevel.SetParameterNumeric(15, rowFood.Item("FE"))
		cmLevel.SetParameterNumeric(16, rowFood.Item("ZN"))
		cmLevel.SetParameterNumeric(17, rowFood.Item("RETEQ"))
		cmLevel.SetParameterNumeric(18, rowFood.Item("RET"))
		cmLevel.SetParameterNumeric(19, rowFood.Item("BCAREQ"))
		cmLevel.SetParameterNumeric(20, rowFood.Item("B1"))
		cmLevel.SetParameterNumeric(21, rowFood.Item("B2"))
		cmLevel.SetParameterNumeric(22, rowFood.Item("NIACEQ"))
		cmLevel.SetParameterNumeric(23, rowFood.Item("B3"))
		cmLevel.SetParameterNumeric(24, rowFood.Item("NIACDER"))
		cmLevel.SetParameterNumeric(25, rowFood.Item("FOLTOT"))
		cmLevel.SetParameterNumeric(26, rowFood.Item("VITC"))
		cmLevel.SetParameterNumeric(27, rowFood.Item("ETOHM"))
		cmLevel.SetParameterNumeric(28, rowFood.Item("TOTSATFD"))
		cmLevel.SetParameterNumeric(29, rowFood.Item("TOTMONOFD"))
		cmLevel.SetParameterNumeric(30, rowFood.Item("TOTPOLYFD"))
		cmLevel.SetParameterNumeric(31, rowFood.Item("SODIUM"))
		cmLevel.SetParameter(32, rowFood.Item("FoodCategoryID"))
		cmLevel.SetParameter(33, rowFood.Item("FoodID"))
		cmLevel.ExecuteStmt()
		' Category problems are diagnosed by the same method the insert uses, and that method
		' always throws.
		If cmLevel.ForeignKeyError = True Then
			Call CheckIntegrityErrorsFood()
		End If
		OnFoodUpdated(New FoodEventArgs(rowFood, System.Data.StatementType.Update))

		EndLevelFood()
	End Sub

	''' <summary>
	''' Deletes the row by FoodID. Gx_mode is set to Delete first, so the FoodUpdating event raised
	''' by AfterConfirmFood reports a delete. Unlike inserts and updates, no column validation runs.
	''' </summary>
	Private Sub Delete()
		Gx_mode = System.Data.StatementType.Delete
		AfterConfirmFood()

		Dim cmLevel As ReadWriteCommand
		cmLevel = connDefault.GetNewCommand( _
			"DELETE FROM [Food]  WHERE [FoodID] = ?", _
			False)
		If cmLevel.IDbCommand.Parameters.Count = 0 Then
			cmLevel.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodID", System.Data.SqlDbType.NChar, 8))
		End If
		cmLevel.ErrorMask = cmLevel.ErrorMask Or ErrorMask.RAISE_FK_ERROR
		cmLevel.SetParameter(0, rowFood.Item("FoodID"))
		cmLevel.ExecuteStmt()

		' A foreign key failure here means other rows still point at this food.
		' CheckDeleteErrorsFood looks for ServeSize rows and throws if any exist.
		If cmLevel.ForeignKeyError = True Then
			Call CheckDeleteErrorsFood()
		End If

		OnFoodUpdated(New FoodEventArgs(rowFood, System.Data.StatementType.Delete))

		' Marks the working row deleted, after both the database delete and the FoodUpdated event.
		' rowFood here is whatever ReadRowFood assigned from CloneOriginalDataRow.
		rowFood.Delete()

		sMode33 = Gx_mode
		Gx_mode = System.Data.StatementType.Delete
		EndLevelFood()
		Gx_mode = sMode33

	End Sub

	''' <summary>
	''' Throws ServeSizeInvalidDeleteException, with the del message naming ServeSize, when at least
	''' one ServeSize row has this FoodID. If none is found it returns normally, and Delete goes on
	''' to raise FoodUpdated.
	''' </summary>
	Private Sub CheckDeleteErrorsFood()
		Dim cmTemp As ReadWriteCommand
		Dim drTemp As System.Data.IDataReader
		cmTemp = connDefault.GetNewCommand( _
			"SELECT [ServeSizeID] FROM [ServeSize] WHERE [FoodID] = ? ", _
			False)
		If cmTemp.IDbCommand.Parameters.Count = 0 Then
			cmTemp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodID", System.Data.SqlDbType.NChar, 8))
		End If

		cmTemp.SetParameter(0, rowFood.Item("FoodID"))
		drTemp = cmTemp.FetchData()

		If cmTemp.HasMoreRows = True Then
			drTemp.Close()
			Throw New ServeSizeInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ServeSize"))
		Else
			drTemp.Close()
		End If
	End Sub

	''' <summary>
	''' Clears the IsModified flag after each saved row.
	''' </summary>
	Private Sub EndLevelFood()
		IsModified = 0
	End Sub

	''' <summary>
	''' Opens the reader ordered by FoodID for one key, taking the parameter from rowFood. It then
	''' loads the first result into rowFood through ScanLoadFood. Paging is left to LoadDataFood,
	''' which receives the same startRow and maxRows.
	''' </summary>
	Private Sub ScanByFoodID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[FoodID] = ?"
		Dim cmdBuffer As String
		cmdBuffer = "SELECT " _
			& m_SelectString33 _
			& "  FROM [Food] TM1" _
			& m_WhereString _
			& "  ORDER BY TM1.[FoodID] "

		cmFoodSelect4 = connDefault.GetNewCommand(cmdBuffer, False)
		' The parameter is added only to a command that has none yet, so a reused command does not
		' get a second one.
		If cmFoodSelect4.IDbCommand.Parameters.Count = 0 Then
			cmFoodSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodID", System.Data.SqlDbType.NChar, 8))
		End If
		cmFoodSelect4.SetParameter(0, rowFood.Item("FoodID"))
		FoodSelect4 = cmFoodSelect4.FetchData()
		RcdFound33 = 0
		ScanLoadFood()
	End Sub

	''' <summary>
	''' Same as ScanByFoodID, but filters on the four-character FoodCategoryID.
	''' </summary>
	Private Sub ScanByFoodCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[FoodCategoryID] = ?"
		Dim cmdBuffer As String
		cmdBuffer = "SELECT " _
			& m_SelectString33 _
			& "  FROM [Food] TM1" _
			& m_WhereString _
			& "  ORDER BY TM1.[FoodID] "

		cmFoodSelect4 = connDefault.GetNewCommand(cmdBuffer, False)
		If cmFoodSelect4.IDbCommand.Parameters.Count = 0 Then
			cmFoodSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodCategoryID", System.Data.SqlDbType.NChar, 4))
		End If
		cmFoodSelect4.SetParameter(0, rowFood.Item("FoodCategoryID"))
		FoodSelect4 = cmFoodSelect4.FetchData()
		RcdFound33 = 0
		ScanLoadFood()
	End Sub

	''' <summary>
	''' Scans the whole table without a filter, ordered by FoodID, so that paged loads follow one
	''' fixed order.
	''' </summary>
	Private Sub ScanStartFood(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""
		Dim cmdBuffer As String
		cmdBuffer = "SELECT " _
			& m_SelectString33 _
			& "  FROM [Food] TM1" _
			& m_WhereString _
			& "  ORDER BY TM1.[FoodID] "

		cmFoodSelect4 = connDefault.GetNewCommand(cmdBuffer, False)
		' No parameter is bound here, because m_WhereString is empty.
		FoodSelect4 = cmFoodSelect4.FetchData()
		RcdFound33 = 0
		ScanLoadFood()
	End Sub

	''' <summary>
	''' Advances the reader and copies the new current record into rowFood. RcdFound33 becomes 1
	''' only if a record was read.
	''' </summary>
	Private Sub ScanNextFood()
		cmFoodSelect4.HasMoreRows = FoodSelect4.Read()
		RcdFound33 = 0
		ScanLoadFood()
	End Sub

	''' <summary>
	''' Advances past one record without copying anything; LoadDataFood uses this to skip the first
	''' startRow records.
	''' </summary>
	Private Sub SkipNextFood()
		cmFoodSelect4.HasMoreRows = FoodSelect4.Read()
		RcdFound33 = 0
		If cmFoodSelect4.HasMoreRows Then
			RcdFound33 = 1
		End If
	End Sub

	''' <summary>
	''' Copies the reader's current record into rowFood when HasMoreRows is true. Ordinals 0 to 33
	''' depend on m_SelectString33 listing the columns in this order; numeric columns go through
	''' GetDecimalNE and text columns through GetString. With no current record nothing is copied,
	''' and the callers have already set RcdFound33 to 0.
	''' </summary>
	Private Sub ScanLoadFood()
		Gx_mode = System.Data.StatementType.Select
		If cmFoodSelect4.HasMoreRows = True Then
			RcdFound33 = 1
			rowFood.Item("FoodID") = dsDefault.Db.GetString(FoodSelect4, 0)
			rowFood.Item("FoodName") = dsDefault.Db.GetString(FoodSelect4, 1)
			rowFood.Item("MOIS") = dsDefault.Db.GetDecimalNE(FoodSelect4, 2)
			rowFood.Item("ENERGY") = dsDefault.Db.GetDecimalNE(FoodSelect4, 3)
			rowFood.Item("ENERGYDF") = dsDefault.Db.GetDecimalNE(FoodSelect4, 4)
			rowFood.Item("PROT") = dsDefault.Db.GetDecimalNE(FoodSelect4, 5)
			rowFood.Item("FAT") = dsDefault.Db.GetDecimalNE(FoodSelect4, 6)
			rowFood.Item("CHO") = dsDefault.Db.GetDecimalNE(FoodSelect4, 7)
			rowFood.Item("TOTSUG") = dsDefault.Db.GetDecimalNE(FoodSelect4, 8)
			rowFood.Item("STARCH") = dsDefault.Db.GetDecimalNE(FoodSelect4, 9)
			rowFood.Item("DFUN") = dsDefault.Db.GetDecimalNE(FoodSelect4, 10)
			rowFood.Item("CHOL") = dsDefault.Db.GetDecimalNE(FoodSelect4, 11)
			rowFood.Item("K") = dsDefault.Db.GetDecimalNE(FoodSelect4, 12)
			rowFood.Item("CA") = dsDefault.Db.GetDecimalNE(FoodSelect4, 13)
			rowFood.Item("P") = dsDefault.Db.GetDecimalNE(FoodSelect4, 14)
			rowFood.Item("MG") = dsDefault.Db.GetDecimalNE(FoodSelect4, 15)
			rowFood.Item("FE") = dsDefault.Db.GetDecimalNE(FoodSelect4, 16)
			rowFood.Item("ZN") = dsDefault.Db.GetDecimalNE(FoodSelect4, 17)
			rowFood.Item("RETEQ") = dsDefault.Db.GetDecimalNE(FoodSelect4, 18)
			rowFood.Item("RET") = dsDefault.Db.GetDecimalNE(FoodSelect4, 19)
			rowFood.Item("BCAREQ") = dsDefault.Db.GetDecimalNE(FoodSelect4, 20)
			rowFood.Item("B1") = dsDefault.Db.GetDecimalNE(FoodSelect4, 21)
			rowFood.Item("B2") = dsDefault.Db.GetDecimalNE(FoodSelect4, 22)
			rowFood.Item("NIACEQ") = dsDefault.Db.GetDecimalNE(FoodSelect4, 23)
			rowFood.Item("B3") = dsDefault.Db.GetDecimalNE(FoodSelect4, 24)
			rowFood.Item("NIACDER") = dsDefault.Db.GetDecimalNE(FoodSelect4, 25)
			rowFood.Item("FOLTOT") = dsDefault.Db.GetDecimalNE(FoodSelect4, 26)
			rowFood.Item("VITC") = dsDefault.Db.GetDecimalNE(FoodSelect4, 27)
			rowFood.Item("ETOHM") = dsDefault.Db.GetDecimalNE(FoodSelect4, 28)
			rowFood.Item("TOTSATFD") = dsDefault.Db.GetDecimalNE(FoodSelect4, 29)
			rowFood.Item("TOTMONOFD") = dsDefault.Db.GetDecimalNE(FoodSelect4, 30)
			rowFood.Item("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(FoodSelect4, 31)
			rowFood.Item("SODIUM") = dsDefault.Db.GetDecimalNE(FoodSelect4, 32)
			rowFood.Item("FoodCategoryID") = dsDefault.Db.GetString(FoodSelect4, 33)
		End If
	End Sub

	''' <summary>
	''' Closes the scan reader; LoadDataFood calls this once the last wanted record is handled.
	''' </summary>
	Private Sub ScanEndFood()

		FoodSelect4.Close()
	End Sub

	''' <summary>
	''' Raises FoodUpdating for rowFood with the current Gx_mode, before each statement runs.
	''' </summary>
	Private Sub AfterConfirmFood()
		OnFoodUpdating(New FoodEventArgs(rowFood, Gx_mode))
	End Sub

	''' <summary>
	''' Creates a detached FoodRow with FoodSet.Food's schema; the row joins the table only when
	''' AddRowFood adds it.
	''' </summary>
	Private Sub CreateNewRowFood()
		rowFood = FoodSet.Food.NewFoodRow()

	End Sub

	''' <summary>
	''' Loads all rows, or one page, of the whole table into FoodSet. Loading runs between
	''' BeginLoadData and EndLoadData, so notifications and index upkeep are suspended while rows
	''' are added. EnforceConstraints is captured first and written back last, leaving it as the
	''' caller had set it.
	''' </summary>
	Private Sub LoadChildFood(ByVal startRow As Integer, ByVal maxRows As Integer)

		CreateNewRowFood()
		Dim enforceConstraints As Boolean = FoodSet.EnforceConstraints
		FoodSet.Food.BeginLoadData()

		ScanStartFood(startRow, maxRows)
		LoadDataFood(startRow, maxRows)

		FoodSet.Food.EndLoadData()
		FoodSet.EnforceConstraints = enforceConstraints
	End Sub

	''' <summary>
	''' Applies paging to an open scan whose first record is already in rowFood. Example with
	''' startRow 2 and maxRows 3 over five records: two SkipNextFood calls move to the third record
	''' and ScanLoadFood copies it. The main loop then adds records three, four and five, stopping
	''' when intRowCount reaches 3. maxRows -1 loads all remaining records, and maxRows 0 loads
	''' none.
	''' </summary>
	Private Sub LoadDataFood(ByVal startRow As Integer, ByVal maxRows As Integer)
		' The skip loop also stops early if the reader runs out, which leaves RcdFound33 at 0 and
		' nothing to load.
		While (RcdFound33 <> 0) AndAlso startRow > 0
			SkipNextFood()
			startRow = startRow - 1
		End While

		Dim intRowCount As Integer
		intRowCount = 0

		If RcdFound33 <> 0 Then
			' Needed because SkipNextFood only moves the reader; this copies the record it stopped
			' on into rowFood. When nothing was skipped it copies the first record a second time,
			' which leaves the row the same.
			ScanLoadFood()

			' Comparing with <> rather than < is what makes -1 mean no limit, since the count
			' never equals -1.
			While (RcdFound33 <> 0) AndAlso (intRowCount <> maxRows)
				intRowCount += 1
				LoadRowFood()
				CreateNewRowFood()
				ScanNextFood()
			End While
		End If

		' When the main loop ends because the reader ran out, RcdFound33 is 0 even though rows
		' were loaded. Setting it back to 1 is what lets FillByFoodID report a match.
		If intRowCount > 0 Then
			RcdFound33 = 1
		End If
		ScanEndFood()

	End Sub

	''' <summary>
	''' Keyed load used by FillByFoodID. It brackets the load and restores EnforceConstraints as
	''' LoadChildFood does, but reuses the rowFood the caller prepared instead of creating a new
	''' one.
	''' </summary>
	Private Sub LoadByFoodID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraints As Boolean = FoodSet.EnforceConstraints
		FoodSet.Food.BeginLoadData()
		Call ScanByFoodID(startRow, maxRows)
		Call LoadDataFood(startRow, maxRows)
		FoodSet.Food.EndLoadData()
		FoodSet.EnforceConstraints = enforceConstraints
	End Sub

	''' <summary>
	''' Category load used by both category fill methods. As with the key load, rowFood must already
	''' hold the FoodCategoryID before this is called.
	''' </summary>
	Private Sub LoadByFoodCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraints As Boolean = FoodSet.EnforceConstraints
		FoodSet.Food.BeginLoadData()
		Call ScanByFoodCategoryID(startRow, maxRows)
		Call LoadDataFood(startRow, maxRows)
		FoodSet.Food.EndLoadData()
		FoodSet.EnforceConstraints = enforceConstraints
	End Sub

	''' <summary>
	''' Adds the row to the typed table, which gives it the Added state; the fill methods call
	''' AcceptChanges afterwards.
	''' </summary>
	Private Sub AddRowFood()
		FoodSet.Food.AddFoodRow(rowFood)
	End Sub

	''' <summary>
	''' Raised inside Update after each INSERT, UPDATE or DELETE has run, before the transaction
	''' commits.
	''' </summary>
	Public Event FoodUpdated As FoodUpdateEventHandler
	''' <summary>
	''' Checks the backing delegate field that Visual Basic creates for the event before raising it.
	''' </summary>
	Private Sub OnFoodUpdated(ByVal e As FoodEventArgs)
		If Not (FoodUpdatedEvent Is Nothing) Then
			RaiseEvent FoodUpdated(Me, e)
		End If
	End Sub

	''' <summary>
	''' Raised inside Update before each statement, with the statement type taken from Gx_mode. A
	''' handler that throws makes Update roll back.
	''' </summary>
	Public Event FoodUpdating As FoodUpdateEventHandler
	Private Sub OnFoodUpdating(ByVal e As FoodEventArgs)
		If Not (FoodUpdatingEvent Is Nothing) Then
			RaiseEvent FoodUpdating(Me, e)
		End If
	End Sub

	''' <summary>
	''' Carries the row being saved and the statement type to FoodUpdating and FoodUpdated handlers.
	''' A handler can replace Row, but the adapter keeps using its own rowFood field, so a
	''' replacement does not change what is saved.
	''' </summary>
	Public Class FoodEventArgs
		Inherits System.EventArgs

		Public Sub New(ByVal row As FoodDataSet.FoodRow, ByVal statementType As System.Data.StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Private m_statementType As System.Data.StatementType
		Public ReadOnly Property StatementType() As System.Data.StatementType
			Get
				Return m_statementType
			End Get
		End Property

		Private m_dataRow As FoodDataSet.FoodRow
		Public Property Row() As FoodDataSet.FoodRow
			Get
				Return m_dataRow
			End Get
			Set(ByVal Value As FoodDataSet.FoodRow)
				m_dataRow = Value
			End Set
		End Property
	End Class

	''' <summary>
	''' Signature shared by FoodUpdated and FoodUpdating.
	''' </summary>
	Public Delegate Sub FoodUpdateEventHandler(ByVal sender As Object, ByVal e As FoodEventArgs)
	''' <summary>
	''' Disposes the DataStore created by InitializeMembers. The public methods call it in a Finally
	''' block, and Update also calls it before throwing for a dataset that is not a FoodDataSet.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Holds 1 while a scan has a current record, or after LoadDataFood when any row was loaded,
	''' and 0 otherwise; FillByFoodID reads it as its result.
	''' </summary>
	Private RcdFound33 As Short
	''' <summary>
	''' Column list shared by the three Scan methods. Its order fixes the ordinals ScanLoadFood
	''' reads, so a column added here must be added there at the same position.
	''' </summary>
	Private ReadOnly m_SelectString33 As String = "TM1.[FoodID], TM1.[FoodName], TM1.[MOIS], TM1.[ENERGY], TM1.[ENERGYDF], TM1.[PROT], TM1.[FAT], TM1.[CHO], TM1.[TOTSUG], TM1.[STARCH], TM1.[DFUN], TM1.[CHOL], TM1.[K], TM1.[CA], TM1.[P], TM1.[MG], TM1.[FE], TM1.[ZN], TM1.[RETEQ], TM1.[RET], TM1.[BCAREQ], TM1.[B1], TM1.[B2], TM1.[NIACEQ], TM1.[B3], TM1.[NIACDER], TM1.[FOLTOT], TM1.[VITC], TM1.[ETOHM], TM1.[TOTSATFD], TM1.[TOTMONOFD], TM1.[TOTPOLYFD], TM1.[SODIUM], TM1.[FoodCategoryID]"
	Private IsModified As Short
	Private scmdbuf As String
	''' <summary>
	''' Holds the latest COUNT result, which both internal count methods return.
	''' </summary>
	Private recordCount As Integer
	''' <summary>
	''' WHERE clause of the latest scan, empty for the unfiltered scan; it is joined between the
	''' FROM and ORDER BY parts.
	''' </summary>
	Private m_WhereString As String

	''' <summary>
	''' Created in InitializeMembers and disposed in Cleanup, so it is valid only during a single
	''' public call.
	''' </summary>
	Private dsDefault As DataStore

	''' <summary>
	''' Source of message texts such as inex, notnullempty, noupdate, refinterror, del and nulldset.
	''' </summary>
	Private resourceManager As System.Resources.ResourceManager
	''' <summary>
	''' Looks up display names of tables such as Food and FoodCategory, from the Tables resources in
	''' this assembly, for use in messages.
	''' </summary>
	Private resourceManagerTables As System.Resources.ResourceManager
	''' <summary>
	''' Resets the per-call fields so nothing from a previous call carries into the next, and gives
	''' each original-value holder a fresh object.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Utils.ResourceManager.Instance
		' A new ResourceManager is created on each call, since Initialize runs once per public
		' operation.
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		RcdFound33 = 0
		scmdbuf = ""
		recordCount = 0

		_Gxremove = False

		'  Original values of the key and unique columns 
		m__FoodNameOriginal = New Object()
		m__MOISOriginal = New Object()
		m__ENERGYOriginal = New Object()
		m__ENERGYDFOriginal = New Object()
		m__PROTOriginal = New Object()
		m__FATOriginal = New Object()
		m__CHOOriginal = New Object()
		m__TOTSUGOriginal = New Object()
		m__STARCHOriginal = New Object()
		m__DFUNOriginal = New Object()
		m__CHOLOriginal = New Object()
		m__KOriginal = New Object()
		m__CAOriginal = New Object()
		m__POriginal = New Object()
		m__MGOriginal = New Object()
		m__FEOriginal = New Object()
		m__ZNOriginal = New Object()
		m__RETEQOriginal = New Object()
		m__RETOriginal = New Object()
		m__BCAREQOriginal = New Object()
		m__B1Original = New Object()
		m__B2Original = New Object()
		m__NIACEQOriginal = New Object()
		m__B3Original = New Object()
		m__NIACDEROriginal = New Object()
		m__FOLTOTOriginal = New Object()
		m__VITCOriginal = New Object()
		m__ETOHMOriginal = New Object()
		m__TOTSATFDOriginal = New Object()
		m__TOTMONOFDOriginal = New Object()
		m__TOTPOLYFDOriginal = New Object()
		m__SODIUMOriginal = New Object()
		m__FoodCategoryIDOriginal = New Object()

		IsModified = 0

		m_WhereString = ""
		' An explicitly set Transaction wins. Otherwise the one stored in the thread's named data
		' slot is used, which is Nothing when nothing was stored there for this thread.
		If Me.Transaction Is Nothing Then
			Me.Transaction = CType(System.Threading.Thread.GetData( _
				System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
	End Sub

	''' <summary>
	''' Connection for the current call, obtained from dsDefault with the current transaction.
	''' </summary>
	Private connDefault As ReadWriteConnection
	Private cmFoodSelect1 As ReadWriteCommand
	Private FoodSelect1 As System.Data.IDataReader
	Private cmFoodSelect2 As ReadWriteCommand
	Private FoodSelect2 As System.Data.IDataReader
	''' <summary>
	''' Command and reader of the open scan. The ScanStart and ScanBy methods open them,
	''' ScanNextFood and SkipNextFood advance them, and ScanEndFood closes the reader.
	''' </summary>
	Private cmFoodSelect4 As ReadWriteCommand
	Private FoodSelect4 As System.Data.IDataReader
	''' <summary>
	''' Statement type passed to FoodUpdating. ReadRowFood derives it from the row state, Delete
	''' forces it to Delete, and ScanLoadFood sets it to Select.
	''' </summary>
	Private Gx_mode As System.Data.StatementType
	Private sMode33 As System.Data.StatementType

	''' <summary>
	''' True when the row ReadRowFood last prepared was Deleted; Update branches on it to call
	''' Delete.
	''' </summary>
	Private _Gxremove As Boolean

	''' <summary>
	''' Values captured by ReadRowFood for each non-key column: the Original row version for
	''' existing rows and the current value for added rows.
	''' </summary>
	Private m__FoodNameOriginal As Object
	Private m__MOISOriginal As Object
	Private m__ENERGYOriginal As Object
	Private m__ENERGYDFOriginal As Object
	Private m__PROTOriginal As Object
	Private m__FATOriginal As Object
	Private m__CHOOriginal As Object
	Private m__TOTSUGOriginal As Object
	Private m__STARCHOriginal As Object
	Private m__DFUNOriginal As Object
	Private m__CHOLOriginal As Object
	Private m__KOriginal As Object
	Private m__CAOriginal As Object
	Private m__POriginal As Object
	Private m__MGOriginal As Object
	Private m__FEOriginal As Object
	Private m__ZNOriginal As Object
	Private m__RETEQOriginal As Object
	Private m__RETOriginal As Object
	Private m__BCAREQOriginal As Object
	Private m__B1Original As Object
	Private m__B2Original As Object
	Private m__NIACEQOriginal As Object
	Private m__B3Original As Object
	Private m__NIACDEROriginal As Object
	Private m__FOLTOTOriginal As Object
	Private m__VITCOriginal As Object
	Private m__ETOHMOriginal As Object
	Private m__TOTSATFDOriginal As Object
	Private m__TOTMONOFDOriginal As Object
	Private m__TOTPOLYFDOriginal As Object
	Private m__SODIUMOriginal As Object
	Private m__FoodCategoryIDOriginal As Object

	''' <summary>
	''' Thrown by the keyed Fill when no Food row has the requested FoodID. The protected
	''' constructor restores the exception from serialized data, as a type marked Serializable
	''' needs.
	''' </summary>
	<Serializable()> _
	Public Class FoodNotFoundException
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
	''' Thrown after a failed INSERT or UPDATE when the row's FoodCategoryID has no match in
	''' FoodCategory.
	''' </summary>
	<Serializable()> _
	Public Class FoodCategoryForeignKeyNotFoundException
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
	''' General foreign key failure, thrown when the category does exist, so the key that was
	''' violated is not identified.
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

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class
	''' <summary>
	''' Thrown by InsertFood when the FoodID already exists in the table.
	''' </summary>
	<Serializable()> _
	Public Class FoodDuplicateKeyException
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

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class
	''' <summary>
	''' Thrown by Delete when ServeSize rows still refer to the food being deleted.
	''' </summary>
	<Serializable()> _
	Public Class ServeSizeInvalidDeleteException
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

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class
End Class
End Namespace
