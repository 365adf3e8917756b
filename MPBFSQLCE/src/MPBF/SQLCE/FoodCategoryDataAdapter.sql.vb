' Reads and writes rows of the FoodCategory table in SQL Server Compact for a typed
' FoodCategoryDataSet. Fill, count and update operations each call InitializeMembers to build a
' fresh DataStore, open a connection bound to the current Transaction, and dispose the store
' through Cleanup in a Finally block. Fills run one ordered SELECT through a scan method, then
' LoadDataFoodcategory skips startRow rows and copies up to maxRows rows into the shared
' rowFoodCategory, adding each to the table. Update walks the changed rows inside one connection
' transaction and routes each to insert, update or delete, raising the Updating and Updated events
' around each statement.
Imports Deklarit.Data.Utils
Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Security
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Globalization

Namespace MPBF.SQLCE
	Partial Public Class FoodCategoryDataAdapter
		
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' Passed to GetReadWriteConnection by each operation; when left Nothing, Initialize takes
		''' it from the thread's transaction slot.
		''' </summary>
		Public Property [Transaction]() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property
		
		''' <summary>
		''' CALL InitializeMembers FIRST!
		''' </summary>
		Private Sub InitializeMembers ()
			FoodCategorySet = New FoodCategoryDataSet
			Initialize()
			' The store must exist before any GetReadWriteConnection call, and Cleanup disposes
			' it, so each operation builds its own.
			dsDefault = new Deklarit.Data.DataStore(new Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName) 
		End Sub 
		
		''' <summary>
		''' The setter discards values; rows are loaded by column name into the typed set, so table
		''' mappings play no part.
		''' </summary>
		Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
			Get
				Return MissingMappingAction.Passthrough
			End Get
			Set
			End Set
		End Property
		
		Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
			Get
				Return MissingSchemaAction.Ignore
			End Get
			Set
			End Set
		End Property
		
		''' <summary>
		''' A new empty collection is returned on each call, so mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
			Get
				Dim col As ITableMappingCollection
				Dim mapping As DataTableMappingCollection = new DataTableMappingCollection()
				col = mapping
				Return col
			End Get
		End Property
		
		''' <summary>
		''' Returns the tables already in the data set; schemaType is not consulted and no schema is
		''' added.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
			Dim returnedTables(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(returnedTables, 0)
			Return returnedTables
		End Function 
		
		''' <summary>
		''' Takes the FoodCategoryID column of the record as the key and delegates to the key
		''' overload, so it throws when no row matches.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As FoodCategoryDataSet, ByVal dataRecord As IDataRecord) As Integer
			return Fill(dataSet, CStr(dataRecord("FoodCategoryID")))
			
		End Function 
		
		Public Overridable Overloads Function Fill(ByVal dataSet As FoodCategoryDataSet, ByVal dataRecord As DataRow) As Integer
			return Fill(dataSet, CStr(dataRecord("FoodCategoryID")))
			
		End Function 
		
		''' <summary>
		''' A missing key raises FoodCategoryNotFoundException with a message built from the "inex"
		''' resource and the localized table name; success returns 0, not a row count.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As FoodCategoryDataSet, ByVal foodCategoryID As String) As Integer Implements IFoodCategoryDataAdapter.Fill
			if not FillByFoodCategoryID(dataSet, foodCategoryID)
				throw new FoodCategoryNotFoundException(String.Format(CultureInfo.InvariantCulture,      _
					resourceManager.GetString("inex"), resourceManagerTables.GetString("FoodCategory")))
			End if
			Return 0
		End Function
		
		Public Overridable Overloads Function Fill(ByVal dataSet As FoodCategoryDataSet) As Integer Implements IFoodCategoryDataAdapter.Fill
			' When a caller got the array from GetFillParameters and set a value on its first
			' parameter, only that key is loaded and a missing key throws. Otherwise the whole
			' table is read: with maxRows -1 the loaded count can never equal the limit, so every
			' row is taken.
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				Fill(dataSet, fillDataParameters(0).Value.ToString)
            Else
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    FoodCategorySet = dataSet
                    LoadChildFoodcategory(0, -1)
                    dataSet.AcceptChanges
                Finally
                    Cleanup()
                End Try
            End If 
            Return 0
		End Function
		
		''' <summary>
		''' The detached row only carries the key for ScanByFoodCategoryID's parameter;
		''' ScanLoadFoodcategory overwrites it with the stored values before it is added. Returns
		''' False when no row matched.
		''' </summary>
		Public Overridable Function FillByFoodCategoryID(ByVal dataSet As FoodCategoryDataSet, ByVal foodCategoryID As String) As Boolean Implements IFoodCategoryDataAdapter.FillByFoodCategoryID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				FoodCategorySet = dataSet
				rowFoodCategory = FoodCategorySet.FoodCategory.NewFoodCategoryRow()
				rowFoodCategory.FoodCategoryID = foodCategoryID
			
				LoadByFoodCategoryID (0, -1)
				dataSet.AcceptChanges
			Finally
				Cleanup()
			End Try
			
			If RcdFound38 = 0
				Return false
			else
				Return true
			End if
		End Function
		
		''' <summary>
		''' Loads every category of one food group; the paging variant below differs only in passing
		''' startRow and maxRows.
		''' </summary>
		Public Overridable Function FillByFoodGroupID(ByVal dataSet As FoodCategoryDataSet, ByVal foodGroupID As String) As Integer Implements IFoodCategoryDataAdapter.FillByFoodGroupID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				FoodCategorySet = dataSet
				rowFoodCategory = FoodCategorySet.FoodCategory.NewFoodCategoryRow()
				rowFoodCategory.FoodGroupID = foodGroupID
			
				LoadByFoodGroupID (0, -1)
				dataSet.AcceptChanges
			Finally
				Cleanup()
			End Try
			
			Return 0
		End Function
		
		''' <summary>
		''' Example: startRow 10 and maxRows 5 skip the first ten matching rows in FoodCategoryID
		''' order and add the next five, or fewer when the group runs out.
		''' </summary>
		Public Overridable Function FillPageByFoodGroupID(ByVal dataSet As FoodCategoryDataSet, ByVal foodGroupID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodCategoryDataAdapter.FillPageByFoodGroupID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				FoodCategorySet = dataSet
				rowFoodCategory = FoodCategorySet.FoodCategory.NewFoodCategoryRow()
				rowFoodCategory.FoodGroupID = foodGroupID
			
				LoadByFoodGroupID (startRow, maxRows)
				dataSet.AcceptChanges
			Finally
				Cleanup()
			End Try
			
			Return 0
		End Function
		
		Public Overridable Function GetRecordCountByFoodGroupID(ByVal foodGroupID As String) As Integer Implements IFoodCategoryDataAdapter.GetRecordCountByFoodGroupID
			Try
				InitializeMembers()
				return GetInternalRecordCountByFoodGroupID(foodGroupID)
			Finally
				Cleanup()
			End Try
			
		End Function
		
		Private Function GetInternalRecordCountByFoodGroupID(ByVal foodGroupID As String) As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' COUNT(*) yields a single value; the DBNull test below maps a null result to 0.
			cmFoodCategorySelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [FoodCategory] WHERE [FoodGroupID] = ? ", False)
            ' Parameters are added only when the command has none, so a command that already
            ' carries them is reused with just its value replaced; the same pattern recurs in
            ' every query below.
            If cmFoodCategorySelect1.IDbCommand.Parameters.Count = 0
                cmFoodCategorySelect1.IDbCommand.Parameters.Add(new SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
			End If
			cmFoodCategorySelect1.SetParameter(0, foodGroupID) 
            FoodCategorySelect1 = cmFoodCategorySelect1.FetchData()
				If FoodCategorySelect1.IsDBNull(0)
					recordCount = 0 
				Else
					recordCount = FoodCategorySelect1.GetInt32(0)
				End If
			FoodCategorySelect1.Close()
			Return recordCount
		End Function
		
		Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IFoodCategoryDataAdapter.Fill
			' A data set that is not a FoodCategoryDataSet is filled indirectly: a fresh typed set
			' is loaded and then merged into the caller's set.
			FoodCategorySet = TryCast(dataSet, FoodCategoryDataSet)
			if not FoodCategorySet Is Nothing Then
				Return Fill(FoodCategorySet)
			Else
				FoodCategorySet = New FoodCategoryDataSet
				Fill(FoodCategorySet)
				dataSet.Merge(FoodCategorySet)
				Return 0
			End If
		End Function
		
		Public Overridable Function FillPage(ByVal dataSet As FoodCategoryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodCategoryDataAdapter.FillPage
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				FoodCategorySet = dataSet
			
				LoadChildFoodcategory(startRow, maxRows)
				dataSet.AcceptChanges
			Finally
				Cleanup()
			End Try
			
			Return 0
		End Function
		
		Public Overridable Function GetRecordCount() As Integer Implements IFoodCategoryDataAdapter.GetRecordCount
			Try
				InitializeMembers()
				return GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
			
		End Function
		
		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmFoodCategorySelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [FoodCategory] ", False)
			FoodCategorySelect2 = cmFoodCategorySelect2.FetchData()
				If FoodCategorySelect2.IsDBNull(0)
					recordCount = 0 
				Else
					recordCount = FoodCategorySelect2.GetInt32(0)
				End If
			FoodCategorySelect2.Close()
			Return recordCount
		End Function
		
		''' <summary>
		''' Creates the single FoodCategoryID parameter once and returns the same array afterwards;
		''' a value set on it redirects Fill(dataSet) to a key lookup.
		''' </summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
			if fillDataParameters Is Nothing Then
				Dim param0 as SqlCeParameter = new SqlCeParameter ("FoodCategoryID", SqlDbType.NChar)
				fillDataParameters = new SqlCeParameter () {param0}
				
			End If
			Return fillDataParameters
		End Function
		
		''' <summary>
		''' All changed rows are written in one transaction. The first exception rolls back every
		''' statement already run in this call and is rethrown, and AcceptChanges runs only after
		''' Commit. A data set that is not a FoodCategoryDataSet raises ArgumentException after the
		''' store is disposed.
		''' </summary>
		Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IFoodCategoryDataAdapter.Update
		InitializeMembers()
		FoodCategorySet = TryCast(dataSet, FoodCategoryDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		if Not FoodCategorySet Is Nothing Then
			Try
				connDefault.BeginTransaction()
				' rowFoodCategory is the loop variable, so the shared field that the write helpers
				' read holds the row being processed. ReadRowFoodcategory must run before the
				' branch to set the mode, the originals and _Gxremove.
				For Each rowFoodCategory In FoodCategorySet.FoodCategory
					If Deklarit.Data.Helpers.IsRowChanged(rowFoodCategory) Then
						ReadRowFoodcategory
						if rowFoodCategory.RowState = DataRowState.Added then
							InsertFoodcategory
						Else
							' Deleted rows are recognised through _Gxremove, because
							' ReadRowFoodcategory has already swapped in a clone whose RowState no
							' longer says Deleted.
							If _Gxremove
								Delete
							Else
								UpdateFoodcategory
							End if 
						End If
					End If
				Next
				connDefault.Commit()
				dataSet.AcceptChanges
				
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
		
		Private Sub LoadRowFoodcategory()
			AddRowFoodcategory
		End Sub
		
		Private Sub ReadRowFoodcategory()
			' Gx_mode becomes the statement type reported to the Updating event.
			Gx_mode = Mode.FromRowState(rowFoodCategory.RowState)
			If rowFoodCategory.RowState <> DataRowState.Added Then
				' Rows that came from the database keep their stored values in the Original
				' version; an added row has none, so its current values are taken instead.
				m__FoodCategoryOriginal = rowFoodCategory("FoodCategory", DataRowVersion.Original)
				m__FoodGroupIDOriginal = rowFoodCategory("FoodGroupID", DataRowVersion.Original)
			Else
				m__FoodCategoryOriginal = rowFoodCategory("FoodCategory")
				m__FoodGroupIDOriginal = rowFoodCategory("FoodGroupID")
			End If
			_Gxremove = rowFoodCategory.RowState = DataRowState.Deleted
			If _Gxremove
				' A deleted row's current values cannot be read, so the helpers work on a copy
				' carrying the original values, which supplies the key for the DELETE.
				rowFoodCategory = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowFoodCategory), FoodCategoryDataSet.FoodCategoryRow)
			End if
		End Sub
		
		''' <summary>
		''' Runs after a foreign key error. If the row's FoodGroupID has no FoodGroups row,
		''' FoodGroupsForeignKeyNotFoundException names that table. Otherwise the
		''' ForeignKeyNotFoundException nested in this adapter is thrown with the "refinterror"
		''' message.
		''' </summary>
		Private Sub CheckIntegrityErrorsFoodcategory()
			Dim cmCheckIntegrity As ReadWriteCommand = connDefault.GetNewCommand("SELECT [FoodGroupID] FROM [FoodGroups] WHERE [FoodGroupID] = ? ", False)
			If cmCheckIntegrity.IDbCommand.Parameters.Count = 0 Then
				cmCheckIntegrity.IDbCommand.Parameters.Add(new SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
				End If
			cmCheckIntegrity.SetParameter(0, rowFoodCategory("FoodGroupID"))
			Dim checkIntegrity As IDataReader = cmCheckIntegrity.FetchData()
			If Not cmCheckIntegrity.HasMoreRows Then
				checkIntegrity.Close ()
				throw new FoodGroupsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("FoodGroups")))
			End If
			checkIntegrity.Close ()
				throw new ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End Sub
		
		''' <summary>
		''' Looks the row up by its key and, when found, overwrites all three columns and sets
		''' RcdFound38 to 1; Gx_mode ends as it began.
		''' </summary>
		Private Sub GetByPrimaryKey()
			Dim cmGetByPrimaryKey As ReadWriteCommand = connDefault.GetNewCommand("SELECT [FoodCategoryID], [FoodCategory], [FoodGroupID] FROM [FoodCategory] WHERE [FoodCategoryID] = ? ", False)
			If cmGetByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
				cmGetByPrimaryKey.IDbCommand.Parameters.Add(new SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
				End If
			cmGetByPrimaryKey.SetParameter(0, rowFoodCategory("FoodCategoryID"))
			Dim getByPrimaryKey As IDataReader = cmGetByPrimaryKey.FetchData()
			If cmGetByPrimaryKey.HasMoreRows Then
				RcdFound38 = 1
				rowFoodCategory("FoodCategoryID") = dsDefault.Db.GetString(getByPrimaryKey, 0)
				rowFoodCategory("FoodCategory") = dsDefault.Db.GetString(getByPrimaryKey, 1)
				rowFoodCategory("FoodGroupID") = dsDefault.Db.GetString(getByPrimaryKey, 2)
				sMode38 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode38
			Else
				RcdFound38 = 0
			End if
			getByPrimaryKey.Close ()
		End Sub
		
		Private Sub InsertFoodcategory()
			AfterConfirmFoodcategory
			Dim cmInsert As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [FoodCategory] ([FoodCategoryID], [FoodCategory], [FoodGroupID]) VALUES (?, ?, ?)", False)
			If cmInsert.IDbCommand.Parameters.Count = 0 Then
				cmInsert.IDbCommand.Parameters.Add(new SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
				cmInsert.IDbCommand.Parameters.Add(new SqlCeParameter("FoodCategory", SqlDbType.NVarChar, 50))
				cmInsert.IDbCommand.Parameters.Add(new SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
				End If
			' The widened mask goes with the DupKey and ForeignKeyError tests after ExecuteStmt,
			' which turn those outcomes into this adapter's exceptions.
			cmInsert.ErrorMask = cmInsert.ErrorMask Or (ErrorMask.NotFound) Or (ErrorMask.DuplicateKey)
			cmInsert.SetParameter(0, rowFoodCategory("FoodCategoryID"))
			cmInsert.SetParameter(1, rowFoodCategory("FoodCategory"))
			cmInsert.SetParameter(2, rowFoodCategory("FoodGroupID"))
			cmInsert.ExecuteStmt()
			If cmInsert.DupKey Then
				Throw New FoodCategoryDuplicateKeyException(resourceManager.GetString("noupdate"))
				End If
			If cmInsert.ForeignKeyError Then
				CheckIntegrityErrorsFoodcategory
				End If
			OnFoodCategoryUpdated (New FoodCategoryEventArgs(rowFoodCategory, StatementType.Insert))
			EndLevelFoodcategory
		End Sub
		
		Private Sub UpdateFoodcategory()
			AfterConfirmFoodcategory
			' The key is the last parameter because it sits in the WHERE clause; placeholders are
			' positional, so the order of the parameters must follow them.
			Dim cmUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [FoodCategory] SET [FoodCategory]=?, [FoodGroupID]=?  WHERE [FoodCategoryID] = ?", False)
			If cmUpdate.IDbCommand.Parameters.Count = 0 Then
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("FoodCategory", SqlDbType.NVarChar, 50))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
			End If
			cmUpdate.ErrorMask = cmUpdate.ErrorMask Or (ErrorMask.NotFound) Or (ErrorMask.ForeignKey)
			cmUpdate.SetParameter(0, rowFoodCategory("FoodCategory"))
			cmUpdate.SetParameter(1, rowFoodCategory("FoodGroupID"))
			cmUpdate.SetParameter(2, rowFoodCategory("FoodCategoryID"))
			cmUpdate.ExecuteStmt()
			If cmUpdate.ForeignKeyError Then
				CheckIntegrityErrorsFoodcategory
				End If
			OnFoodCategoryUpdated (New FoodCategoryEventArgs(rowFoodCategory, StatementType.Update))
			EndLevelFoodcategory
		End Sub
		
		Private Sub Delete()
			' Set before the Updating event so that handlers see Delete rather than the mode
			' derived from the row state.
			Gx_mode = StatementType.Delete
			AfterConfirmFoodcategory
			Dim cmDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [FoodCategory]  WHERE [FoodCategoryID] = ?", False)
			If cmDelete.IDbCommand.Parameters.Count = 0 Then
				cmDelete.IDbCommand.Parameters.Add(new SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
				End If
			cmDelete.ErrorMask = cmDelete.ErrorMask Or (ErrorMask.NotFound) Or (ErrorMask.ForeignKey)
			cmDelete.SetParameter(0, rowFoodCategory("FoodCategoryID"))
			cmDelete.ExecuteStmt()
			' CheckDeleteErrorsFoodcategory looks for Food rows that still reference the category
			' and throws FoodInvalidDeleteException when one exists.
			If cmDelete.ForeignKeyError Then
				CheckDeleteErrorsFoodcategory
				End If
			OnFoodCategoryUpdated (New FoodCategoryEventArgs(rowFoodCategory, StatementType.Delete))
			rowFoodCategory.Delete()
			sMode38 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelFoodcategory
			Gx_mode = sMode38
		End Sub
		
		Private Sub CheckDeleteErrorsFoodcategory()
			Dim cmCheckIntegrity As ReadWriteCommand = connDefault.GetNewCommand("SELECT [FoodID] FROM [Food] WHERE [FoodCategoryID] = ? ", False)
			If cmCheckIntegrity.IDbCommand.Parameters.Count = 0 Then
				cmCheckIntegrity.IDbCommand.Parameters.Add(new SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
				End If
			cmCheckIntegrity.SetParameter(0, rowFoodCategory("FoodCategoryID"))
			Dim checkIntegrity As IDataReader = cmCheckIntegrity.FetchData()
			If cmCheckIntegrity.HasMoreRows Then
				checkIntegrity.Close ()
				throw new FoodInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Food"))
			End If
			checkIntegrity.Close ()
			
		End Sub
		
		''' <summary>
		''' IsModified is reset after every insert, update and delete.
		''' </summary>
		Private Sub EndLevelFoodcategory()
			IsModified = 0
		End Sub
		
		''' <summary>
		''' startRow and maxRows are not applied in SQL; paging happens in LoadDataFoodcategory by
		''' skipping reader rows.
		''' </summary>
		Private Sub ScanByFoodCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[FoodCategoryID] = ?"
			Dim scmdbuf = "SELECT " + m_SelectString38 + "  FROM [FoodCategory] TM1" + m_WhereString + "  ORDER BY TM1.[FoodCategoryID] "
			cmFoodCategorySelect4 = connDefault.GetNewCommand(scmdbuf, False)
            If cmFoodCategorySelect4.IDbCommand.Parameters.Count = 0
                cmFoodCategorySelect4.IDbCommand.Parameters.Add(new SqlCeParameter ("FoodCategoryID", SqlDbType.NChar, 4))
				End If
			cmFoodCategorySelect4.SetParameter(0, rowFoodCategory("FoodCategoryID"))
            FoodCategorySelect4 = cmFoodCategorySelect4.FetchData()
            ' Cleared so that only ScanLoadFoodcategory can report a row for the freshly opened
            ' reader.
            RcdFound38 = 0
			ScanLoadFoodcategory
		End Sub
		
		Private Sub ScanByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[FoodGroupID] = ?"
			Dim scmdbuf = "SELECT " + m_SelectString38 + "  FROM [FoodCategory] TM1" + m_WhereString + "  ORDER BY TM1.[FoodCategoryID] "
			cmFoodCategorySelect4 = connDefault.GetNewCommand(scmdbuf, False)
            If cmFoodCategorySelect4.IDbCommand.Parameters.Count = 0
                cmFoodCategorySelect4.IDbCommand.Parameters.Add(new SqlCeParameter ("FoodGroupID", SqlDbType.NChar, 2))
				End If
			cmFoodCategorySelect4.SetParameter(0, rowFoodCategory("FoodGroupID"))
            FoodCategorySelect4 = cmFoodCategorySelect4.FetchData()
            RcdFound38 = 0
			ScanLoadFoodcategory
		End Sub
		
		Private Sub ScanStartFoodcategory(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""
			Dim scmdbuf = "SELECT " + m_SelectString38 + "  FROM [FoodCategory] TM1" + m_WhereString + "  ORDER BY TM1.[FoodCategoryID] "
			cmFoodCategorySelect4 = connDefault.GetNewCommand(scmdbuf, False)
            FoodCategorySelect4 = cmFoodCategorySelect4.FetchData()
            RcdFound38 = 0
			ScanLoadFoodcategory
		End Sub
		
		''' <summary>
		''' Advances the reader, then copies the new current row into rowFoodCategory when there is
		''' one.
		''' </summary>
		Private Sub ScanNextFoodcategory()
			cmFoodCategorySelect4.HasMoreRows = FoodCategorySelect4.Read
            RcdFound38 = 0
            ScanLoadFoodcategory
		End Sub
		
		''' <summary>
		''' Advances without copying any values; used to pass over the rows before the requested
		''' page.
		''' </summary>
		Private Sub SkipNextFoodcategory()
			cmFoodCategorySelect4.HasMoreRows = FoodCategorySelect4.Read
            RcdFound38 = 0
            If cmFoodCategorySelect4.HasMoreRows
                RcdFound38 = 1
			End If
		End Sub
		
		Private Sub ScanLoadFoodcategory()
			Gx_mode = StatementType.Select
			' Values are read from the reader's current position; the scan methods move it, so
			' this method never calls Read itself.
			If cmFoodCategorySelect4.HasMoreRows Then
            	RcdFound38 = 1
				rowFoodCategory("FoodCategoryID") = dsDefault.Db.GetString(FoodCategorySelect4, 0)
				rowFoodCategory("FoodCategory") = dsDefault.Db.GetString(FoodCategorySelect4, 1)
				rowFoodCategory("FoodGroupID") = dsDefault.Db.GetString(FoodCategorySelect4, 2)
			End if
		End Sub
		
		Private Sub ScanEndFoodcategory()
			FoodCategorySelect4.Close ()
		End Sub
		
		''' <summary>
		''' Gx_mode must be set before this call, since it is the statement type that handlers
		''' receive.
		''' </summary>
		Private Sub AfterConfirmFoodcategory()
			OnFoodCategoryUpdating (New FoodCategoryEventArgs(rowFoodCategory, Gx_mode))
		End Sub
		
		Private Sub CreateNewRowFoodcategory()
			rowFoodCategory = FoodCategorySet.FoodCategory.NewFoodCategoryRow()
		End Sub
		
		''' <summary>
		''' Loads the whole table or one page of it. BeginLoadData suspends notifications and
		''' constraint checks while rows are added, and the saved EnforceConstraints value is
		''' restored afterwards.
		''' </summary>
		Private Sub LoadChildFoodcategory(ByVal startRow As Integer, ByVal maxRows As Integer)
			CreateNewRowFoodcategory
			Dim oldEnforceConstraints As Boolean = FoodCategorySet.EnforceConstraints
			FoodCategorySet.FoodCategory.BeginLoadData
			ScanStartFoodcategory(startRow, maxRows)
			LoadDataFoodcategory(startRow, maxRows)
			FoodCategorySet.FoodCategory.EndLoadData
			FoodCategorySet.EnforceConstraints = oldEnforceConstraints
		End Sub
		
		''' <summary>
		''' Example: startRow 2 and maxRows 3 over rows A to F. Two SkipNext calls move past A and
		''' B, and ScanLoad copies C. The loop then adds C, D and E and stops when count reaches 3.
		''' With maxRows -1 the count never matches, so loading runs until the reader is exhausted.
		''' </summary>
		Private Sub LoadDataFoodcategory(ByVal startRow As Integer, ByVal maxRows As Integer)
			Do While RcdFound38 <> 0 AndAlso startRow > 0
				SkipNextFoodcategory
				startRow = startRow - 1
			Loop
			Dim count As Integer = 0
			If RcdFound38 <> 0 Then
				ScanLoadFoodcategory 
				Do While RcdFound38 <> 0 AndAlso count <> maxRows
					count = count + 1
					LoadRowFoodcategory 
					' The added row now belongs to the table, so each record needs a fresh row;
					' the row prepared after the last record is never added.
					CreateNewRowFoodcategory
                    ScanNextFoodCategory()
				Loop 
			End if
			' The loop may leave RcdFound38 at 0 because the reader ran out; it is set back to 1
			' so callers see that at least one row was loaded.
			If count > 0
				RcdFound38 = 1
			End if
			' The reader is closed on every load path, including an empty result.
			ScanEndFoodcategory
		End Sub
		
		''' <summary>
		''' Same load sequence as LoadChildFoodcategory, but rowFoodCategory must already hold the
		''' key, since the scan reads its parameter from that row.
		''' </summary>
		Private Sub LoadByFoodCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim oldEnforceConstraints As Boolean = FoodCategorySet.EnforceConstraints
			FoodCategorySet.FoodCategory.BeginLoadData
			ScanByFoodCategoryID(startRow, maxRows)
			LoadDataFoodcategory(startRow, maxRows)
			FoodCategorySet.FoodCategory.EndLoadData
			FoodCategorySet.EnforceConstraints = oldEnforceConstraints
		End Sub
		
		Private Sub LoadByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim oldEnforceConstraints As Boolean = FoodCategorySet.EnforceConstraints
			FoodCategorySet.FoodCategory.BeginLoadData
			ScanByFoodGroupID(startRow, maxRows)
			LoadDataFoodcategory(startRow, maxRows)
			FoodCategorySet.FoodCategory.EndLoadData
			FoodCategorySet.EnforceConstraints = oldEnforceConstraints
		End Sub
		
		''' <summary>
		''' The row must come from this table's NewFoodCategoryRow, as CreateNewRowFoodcategory and
		''' the key fills provide.
		''' </summary>
		Private Sub AddRowFoodcategory()
			FoodCategorySet.FoodCategory.AddFoodCategoryRow(rowFoodCategory)
		End Sub
		
	End Class
End Namespace
