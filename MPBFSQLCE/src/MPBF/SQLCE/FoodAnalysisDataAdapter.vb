' Loads and saves a four-level hierarchy of SQL Server Compact tables, FoodGroups, FoodCategory,
' Food and ServeSize, into and out of a typed FoodAnalysisDataSet behind the ADO.NET IDataAdapter
' interface. Each public call builds a fresh DataStore and connection through InitializeMembers,
' does its work, and disposes the store again in Cleanup. Loading walks the hierarchy depth first:
' every group row opens a reader for its categories, each category one for its foods, each food
' one for its serve sizes. Each level has its own current-row, reader and found-flag fields, and
' the private methods communicate through these fields. Saving runs in one connection transaction
' driven from changed FoodGroups rows, inserting parents before children and deleting children
' before parents, with Updating and Updated events raised around every statement.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe
Imports System.Data
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils
Namespace MPBF.SQLCE

	''' <summary>
	''' The private methods pass state through instance fields rather than parameters: the current
	''' row, open reader and found flag of each level, the statement mode and the deleted-row flags.
	''' Two overlapping calls on one instance would therefore overwrite each other's state.
	''' </summary>
	Public Class FoodAnalysisDataAdapter
Implements IDataAdapter, IFoodAnalysisDataAdapter

		''' <summary>
		''' Resets per-call state in a fixed order. It first creates a placeholder data set, which
		''' every public method then replaces with the caller's set. Next, Initialize may take the
		''' thread's ambient transaction. Only after that is the DataStore built, using the
		''' configured connection string and the same transaction slot name.
		''' </summary>
		Private Sub InitializeMembers()
			FoodAnalysisSet = New FoodAnalysisDataSet
            Me.Initialize()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub 'InitializeMembers

		''' <summary>
		''' The transaction passed to GetReadWriteConnection by every loading, counting and saving
		''' path. When it is Nothing at the start of a call, Initialize fills it from the thread's
		''' named data slot, so a transaction stored there by other code is joined without being
		''' passed in.
		''' </summary>
		Public Shadows Property Transaction() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		''' <summary>
		''' Always reports Passthrough. Assignments are discarded, so callers cannot change how
		''' missing mappings are handled.
		''' </summary>
		Public Overloads Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
			Get
                Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As MissingMappingAction)
			End Set
		End Property

		''' <summary>
		''' Always reports Ignore, and the setter keeps nothing.
		''' </summary>
		Public Overloads Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
			Get
                Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As MissingSchemaAction)
			End Set
		End Property

		''' <summary>
		''' Each read builds a new, empty collection, so mappings added through this property are
		''' not kept from one read to the next.
		''' </summary>
		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
			Get
                Return New System.Data.Common.DataTableMappingCollection
			End Get
		End Property

		''' <summary>
		''' Returns the tables the data set already holds. It ignores schemaType and reads nothing
		''' from the database, so a set holding four tables yields a four-element array.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            ' An upper bound of Count - 1 gives exactly Count slots, so an empty set produces an
            ' empty array and CopyTo has room for every table.
            Dim dt(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dt, 0)
            Return dt
		End Function

		''' <summary>
		''' Takes the group key from the record's FoodGroupID column and defers to the string
		''' overload, so a group missing from the database raises FoodGroupsNotFoundException.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As FoodAnalysisDataSet, ByVal dataRecord As IDataRecord) As Integer
			Return Fill(dataSet, CType(dataRecord("FoodGroupID"), String))
		End Function

		''' <summary>
		''' DataRow counterpart of the IDataRecord overload. The column value goes through CType to
		''' String, so a DBNull key fails that conversion before any connection is opened.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As FoodAnalysisDataSet, ByVal dataRecord As DataRow) As Integer
			Return Fill(dataSet, CType(dataRecord("FoodGroupID"), String))
		End Function

		''' <summary>
		''' Loads one group together with its categories, foods and serve sizes. A False result from
		''' FillByFoodGroupID becomes FoodGroupsNotFoundException, whose message combines the 'inex'
		''' resource with the localized FoodGroups table name from the 'Tables' resources. The
		''' return value is 0 whether or not rows were added.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As FoodAnalysisDataSet, ByVal foodGroupID As String) As Integer Implements IFoodAnalysisDataAdapter.Fill
			If Not (Me.FillByFoodGroupID(dataSet, foodGroupID)) Then
				Throw New FoodGroupsNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("FoodGroups")))
			End If
			Return 0
		End Function

		''' <summary>
		''' Without a preset filter value this loads every group and all its descendants. If a
		''' caller first sets GetFillParameters()(0).Value, for example to a group key, only that
		''' group is loaded, and an exception is thrown when it does not exist.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As FoodAnalysisDataSet) As Integer Implements IFoodAnalysisDataAdapter.Fill
			' Both checks are needed: the parameter array exists only after GetFillParameters has
			' been called, and its Value stays Nothing until a caller assigns one.
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				Me.Fill(dataSet, fillDataParameters(0).Value.ToString())
			Else
				Try
					' Each call gets a fresh store and connection. The Finally block disposes the
					' store even when the depth-first load throws halfway.
					InitializeMembers()
                    Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

					' Rows are added straight into the caller's set, and the placeholder created
					' by InitializeMembers is dropped.
					FoodAnalysisSet = dataSet
					' A start row of 0 and a maximum of -1 mean no skipping and no limit, because
					' loadedRows counts up from 0 and never equals -1.
					Me.LoadChildFoodgroups(0, -1)
					' AcceptChanges marks every loaded row Unchanged, so a later Update on the
					' same set does not send them back as inserts.
					CType(dataSet, DataSet).AcceptChanges()
				Finally
					Me.Cleanup()
				End Try
			End If

			Return 0
		End Function

		''' <summary>
		''' Loads the single group whose key is foodGroupID, plus its descendants, and reports
		''' whether it exists. The key is written into a new FoodGroups row, and ScanByFoodGroupID
		''' reads its filter value from that row. When the group is found, ScanLoadFoodgroups fills
		''' the same row from the reader and LoadRowFoodgroups adds it to the table.
		''' </summary>
		Public Overridable Overloads Function FillByFoodGroupID(ByVal dataSet As FoodAnalysisDataSet, ByVal foodGroupID As String) As Boolean Implements IFoodAnalysisDataAdapter.FillByFoodGroupID
			' Unlike the unfiltered Fill, this runs before the Try, so the Finally block only
			' covers work done after the store exists.
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

				FoodAnalysisSet = dataSet
				rowFoodGroups = FoodAnalysisSet.FoodGroups.NewFoodGroupsRow
				rowFoodGroups.FoodGroupID = foodGroupID
				LoadByFoodGroupID(0, -1)
				CType(dataSet, DataSet).AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			' RcdFound34 is a field, so it keeps its value after Cleanup. LoadDataFoodgroups sets
			' it to 1 whenever at least one group row was loaded, even though its read loop ends
			' with the flag at 0.
			If RcdFound34 = 0 Then
				Return False
			Else
				Return True
			End If
		End Function

		''' <summary>
		''' A FoodAnalysisDataSet is loaded directly; any other data set receives the loaded rows
		''' through Merge.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IFoodAnalysisDataAdapter.Fill
			' TryCast gives Nothing for any other data set type instead of throwing, which selects
			' the merge path below.
			FoodAnalysisSet = TryCast(dataSet, FoodAnalysisDataSet)
			If Not FoodAnalysisSet Is Nothing Then
				' With the argument typed as FoodAnalysisDataSet, this call binds to the typed
				' overload, so the fill-parameter filter applies here too.
				Return Me.Fill(FoodAnalysisSet)
			Else
				' Other data set types are loaded through a temporary typed set and then merged.
				' Merge with its default options adds any tables and columns the caller's set
				' lacks; the caller's existing rows are not cleared first.
				FoodAnalysisSet = New FoodAnalysisDataSet
				Me.Fill(FoodAnalysisSet)
				dataSet.Merge(CType(FoodAnalysisSet, DataSet))
				Return 0
			End If
		End Function

		''' <summary>
		''' Paged load by group. The query itself is not limited: LoadDataFoodgroups skips startRow
		''' group rows on the client and then loads at most maxRows groups, each with all its
		''' descendants. For startRow 10 and maxRows 5, the groups at positions 11 to 15 in
		''' FoodGroupID order are loaded, and a negative maxRows loads everything after the skipped
		''' rows.
		''' </summary>
		Public Overridable Overloads Function FillPage(ByVal dataSet As FoodAnalysisDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodAnalysisDataAdapter.FillPage
			InitializeMembers()
			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

				FoodAnalysisSet = dataSet
				LoadChildFoodgroups(startRow, maxRows)
                CType(dataSet, DataSet).AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
		End Function

		''' <summary>
		''' Counts FoodGroups rows only; categories, foods and serve sizes are not included, which
		''' matches FillPage paging by group. The store is disposed in Finally even if the query
		''' fails.
		''' </summary>
		Public Overridable Function GetRecordCount() As Integer Implements IFoodAnalysisDataAdapter.GetRecordCount
			Try
				InitializeMembers()
				Return Me.GetInternalRecordCount()
			Finally
				Me.Cleanup()
			End Try
		End Function

		''' <summary>
		''' Relies on InitializeMembers having run, since it uses dsDefault and daCurrentTransaction
		''' directly.
		''' </summary>
		Private Function GetInternalRecordCount() As Integer
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

			' Column 0 is read right after FetchData with no Read call here, so the code relies on
			' FetchData leaving the reader on the single result row.
			Me.cmFoodGroupsSelect1 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [FoodGroups] ", False)
            Me.FoodGroupsSelect1 = Me.cmFoodGroupsSelect1.FetchData()

            ' A null COUNT result is treated as 0 rows.
            If Me.FoodGroupsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = Me.FoodGroupsSelect1.GetInt32(0)
            End If

            Me.FoodGroupsSelect1.Close()

			Return recordCount
		End Function

		''' <summary>
		''' Creates one NChar FoodGroupID parameter on first use and returns the same array on every
		''' later call. Setting its Value makes the parameterless typed Fill load only that group.
		''' </summary>
		Public Overridable Overloads Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				Dim parameterFoodGroupID As New SqlCeParameter("FoodGroupID", SqlDbType.NChar)
				fillDataParameters = New SqlCeParameter() {parameterFoodGroupID}
			End If

			Return fillDataParameters
		End Function

		''' <summary>
		''' Writes the pending changes of a FoodAnalysisDataSet in one transaction. Each changed
		''' FoodGroups row is classified by its RowState: Added rows are inserted, Deleted rows are
		''' deleted with their changed categories, foods and serve sizes handled first, and all
		''' other changed rows are updated. Child tables are reached only through their group's
		''' processing. On any exception the transaction is rolled back and the exception rethrown;
		''' on success AcceptChanges clears the pending state. Returns 0.
		''' </summary>
		Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IFoodAnalysisDataAdapter.Update
			InitializeMembers()
			' Sets of any other type give Nothing here and are rejected below, after the store has
			' been disposed.
			Me.FoodAnalysisSet = TryCast(dataSet, FoodAnalysisDataSet)
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

			If Not Me.FoodAnalysisSet Is Nothing Then
				Try
					Me.connDefault.BeginTransaction()
					' The loop variable is the rowFoodGroups field itself, so the nested category
					' processing sees the current group as its parent through that field.
					For Each Me.rowFoodGroups In Me.FoodAnalysisSet.FoodGroups
						If Helpers.IsRowChanged(Me.rowFoodGroups) Then
							' Sets Gx_mode and _Gxremove for this group. For a deleted row it also
							' swaps rowFoodGroups for a clone that holds the original values,
							' because a deleted row's current values cannot be read.
							ReadRowFoodgroups()

                            If Me.rowFoodGroups.RowState = DataRowState.Added Then
                                Me.InsertFoodgroups()
							ElseIf Me._Gxremove Then
                                Me.Delete()
							Else
                                Me.UpdateFoodgroups()
							End If
						End If
                    Next

                    ' Commit runs only after every changed group and its descendants have been
                    ' written. AcceptChanges follows the commit, so a failure before this point
                    ' leaves the row states untouched.
                    Me.connDefault.Commit()
                    CType(dataSet, DataSet).AcceptChanges()
                Catch e As Exception
                    ' Rollback undoes every statement of this call, including those for groups
                    ' processed before the one that failed.
                    Me.connDefault.Rollback()
                    Throw e
				Finally
                    Me.Cleanup()
				End Try
			Else
				Cleanup()
				Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0
		End Function

		''' <summary>
		''' Leaf level: a ServeSize row has no children, so loading it only adds it to the table.
		''' </summary>
		Private Sub LoadRowServesize()
			AddRowServesize()
		End Sub

		''' <summary>
		''' Records the row's statement mode and its original column values. An Added row has no
		''' Original version, so its current values are taken instead; reading the Original version
		''' of such a row would throw.
		''' </summary>
		Private Sub ReadRowServesize()
			Gx_mode = Mode.FromRowState(rowServeSize.RowState)
			If rowServeSize.RowState <> DataRowState.Added Then
				m__FoodIDOriginal = rowServeSize("FoodID", DataRowVersion.Original)
				m__MeasureOriginal = rowServeSize("Measure", DataRowVersion.Original)
				m__GramWeightOriginal = rowServeSize("GramWeight", DataRowVersion.Original)
			Else
				m__FoodIDOriginal = rowServeSize("FoodID")
				m__MeasureOriginal = rowServeSize("Measure")
				m__GramWeightOriginal = rowServeSize("GramWeight")
			End If
			' A deleted DataRow throws when its current values are read. A clone carrying the
			' original values therefore replaces it for the DELETE and the events that follow.
			_Gxremove85 = (rowServeSize.RowState = DataRowState.Deleted)
			If _Gxremove85 Then
				rowServeSize = CType(DataSetUtil.CloneOriginalDataRow(rowServeSize), FoodAnalysisDataSet.ServeSizeRow)
			End If
		End Sub

		''' <summary>
		''' Assigns ServeSizeID as the table's current maximum plus one, or 1 when the table is
		''' empty and MAX returns NULL: with a maximum of 41, the new row gets 42. The generated key
		''' is written into the data set row before the INSERT, so the Updated event and the
		''' accepted row carry it.
		''' </summary>
		Private Sub InsertServesize()
			' The Updating event fires before the key is computed, so handlers see the row's
			' ServeSizeID as it was before this assignment.
			AfterConfirmServesize()
			Dim cmServeSizeInsert As ReadWriteCommand
			Dim cmServeSizeMax As ReadWriteCommand = connDefault.GetNewCommand("SELECT  MAX(ServeSizeID) FROM [ServeSize] ", True)
			Dim ServeSizeMax As IDataReader = cmServeSizeMax.FetchData()
			If ServeSizeMax.IsDBNull(0) Then
				rowServeSize.ServeSizeID = 1
			Else
				' The maximum is read as Int64 and narrowed with CInt, which throws
				' OverflowException once the result exceeds Int32.MaxValue.
				rowServeSize.ServeSizeID = CInt(ServeSizeMax.GetInt64(0) + 1L)
			End If
			ServeSizeMax.Close()
			cmServeSizeInsert = connDefault.GetNewCommand("INSERT INTO [ServeSize] ([ServeSizeID], [FoodID], [Measure], [GramWeight]) VALUES (?, ?, ?, ?)", False)
			' The statement uses positional ? markers, so the order of the added parameters and
			' the SetParameter indexes must follow the column list. Parameters are only added when
			' the command has none yet.
			If cmServeSizeInsert.IDbCommand.Parameters.Count = 0 Then
				cmServeSizeInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
				cmServeSizeInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
				cmServeSizeInsert.IDbCommand.Parameters.Add(New SqlCeParameter("Measure", SqlDbType.NVarChar, 255))
				cmServeSizeInsert.IDbCommand.Parameters.Add(New SqlCeParameter("GramWeight", SqlDbType.Money))
			End If
			' ErrorMask is widened before execution, and DupKey is checked right after
			' ExecuteStmt. That outcome becomes a Deklarit.DuplicateKeyException carrying the
			' 'noupdate' message.
			cmServeSizeInsert.ErrorMask = cmServeSizeInsert.ErrorMask Or CType(16, ErrorMask)
			cmServeSizeInsert.SetParameter(0, rowServeSize("ServeSizeID"))
			cmServeSizeInsert.SetParameter(1, rowServeSize("FoodID"))
			cmServeSizeInsert.SetParameter(2, rowServeSize("Measure"))
			cmServeSizeInsert.SetParameter(3, rowServeSize("GramWeight"))
			cmServeSizeInsert.ExecuteStmt()
			If cmServeSizeInsert.DupKey Then
				Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
			End If
			OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Insert))
		End Sub

		''' <summary>
		''' Rewrites every non-key column, locating the row by ServeSizeID. No duplicate-key or
		''' foreign-key check follows this statement.
		''' </summary>
		Private Sub UpdateServesize()
			AfterConfirmServesize()
			Dim cmServeSizeUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [ServeSize] SET [FoodID]=?, [Measure]=?, [GramWeight]=?  WHERE [ServeSizeID] = ?", False)
			' The key parameter is added last because it fills the WHERE marker at the end of the
			' statement.
			If cmServeSizeUpdate.IDbCommand.Parameters.Count = 0 Then
				cmServeSizeUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
				cmServeSizeUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("Measure", SqlDbType.NVarChar, 255))
				cmServeSizeUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("GramWeight", SqlDbType.Money))
				cmServeSizeUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
			End If
			cmServeSizeUpdate.SetParameter(0, rowServeSize("FoodID"))
			cmServeSizeUpdate.SetParameter(1, rowServeSize("Measure"))
			cmServeSizeUpdate.SetParameter(2, rowServeSize("GramWeight"))
			cmServeSizeUpdate.SetParameter(3, rowServeSize("ServeSizeID"))
			cmServeSizeUpdate.ExecuteStmt()
			OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Update))
		End Sub

		''' <summary>
		''' Deletes by key. When the command reports a foreign-key error, CheckDeleteErrorsServesize
		''' looks for referencing ClientFoodAnalysis rows and throws if it finds any; otherwise the
		''' method carries on and raises ServeSizeUpdated.
		''' </summary>
		Private Sub DeleteServesize()
			Gx_mode = StatementType.Delete
			AfterConfirmServesize()
			Dim cmServeSizeDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [ServeSize]  WHERE [ServeSizeID] = ?", False)
			If cmServeSizeDelete.IDbCommand.Parameters.Count = 0 Then
				cmServeSizeDelete.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
			End If
			cmServeSizeDelete.ErrorMask = cmServeSizeDelete.ErrorMask Or CType(2, ErrorMask)
			cmServeSizeDelete.SetParameter(0, rowServeSize("ServeSizeID"))
			cmServeSizeDelete.ExecuteStmt()
			If cmServeSizeDelete.ForeignKeyError Then
				CheckDeleteErrorsServesize()
			End If
			OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Delete))
			rowServeSize.Delete()
			' Saving Gx_mode, assigning Delete and restoring it in sequence leaves Gx_mode as it
			' was on entry.
			sMode65 = Gx_mode
			Gx_mode = StatementType.Delete
			Gx_mode = sMode65
		End Sub

		''' <summary>
		''' Both paths close the reader before leaving. The exception message fills the 'del'
		''' resource with the table name ClientFoodAnalysis.
		''' </summary>
		Private Sub CheckDeleteErrorsServesize()
			Dim ClientFoodAnalysisSelect As IDataReader
			Dim cmClientFoodAnalysisSelect As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientFoodAnalysisGUID] FROM [ClientFoodAnalysis] WHERE [ServeSizeID] = ? ", False)
			If cmClientFoodAnalysisSelect.IDbCommand.Parameters.Count = 0 Then
				cmClientFoodAnalysisSelect.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
			End If
			cmClientFoodAnalysisSelect.SetParameter(0, rowServeSize("ServeSizeID"))
			ClientFoodAnalysisSelect = cmClientFoodAnalysisSelect.FetchData()
			If cmClientFoodAnalysisSelect.HasMoreRows Then
				ClientFoodAnalysisSelect.Close()
				Throw New ClientFoodAnalysisInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientFoodAnalysis"))
			End If
			ClientFoodAnalysisSelect.Close()
		End Sub

		''' <summary>
		''' Opens a reader of serve sizes for the FoodID that CreateNewRowServesize copied from the
		''' current food, ordered by ServeSizeID. It then loads the first row into rowServeSize when
		''' one exists, setting RcdFound65 for the LoadDataServesize loop.
		''' </summary>
		Private Sub ScanStartServesize()
			cmServeSizeSelect2 = connDefault.GetNewCommand("SELECT [FoodID], [ServeSizeID], [Measure], [GramWeight] FROM [ServeSize] WHERE [FoodID] = ? ORDER BY [ServeSizeID] ", False)
			If cmServeSizeSelect2.IDbCommand.Parameters.Count = 0 Then
				cmServeSizeSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
			End If
			cmServeSizeSelect2.SetParameter(0, rowServeSize("FoodID"))
			ServeSizeSelect2 = cmServeSizeSelect2.FetchData()
			RcdFound65 = 0
			ScanLoadServesize()
		End Sub

		''' <summary>
		''' Advances the reader and copies the new row's columns. RcdFound65 returns to 1 only if
		''' another row was read, which ends the loop in LoadDataServesize otherwise.
		''' </summary>
		Private Sub ScanNextServesize()
			cmServeSizeSelect2.HasMoreRows = ServeSizeSelect2.Read()
			RcdFound65 = 0
			ScanLoadServesize()
		End Sub

		''' <summary>
		''' Advances the reader and sets RcdFound65 without copying any column into rowServeSize.
		''' </summary>
		Private Sub SkipNextServesize()
			cmServeSizeSelect2.HasMoreRows = ServeSizeSelect2.Read()
			RcdFound65 = 0
			If cmServeSizeSelect2.HasMoreRows Then
				RcdFound65 = 1
			End If
		End Sub

		''' <summary>
		''' FoodID in column 0 is not read because the new row already carries its parent's FoodID.
		''' Columns 1 to 3 follow the SELECT order.
		''' </summary>
		Private Sub ScanLoadServesize()
			Gx_mode = StatementType.Select
			If cmServeSizeSelect2.HasMoreRows Then
				RcdFound65 = 1
				rowServeSize("ServeSizeID") = dsDefault.Db.GetInt32(ServeSizeSelect2, 1)
				rowServeSize("Measure") = dsDefault.Db.GetString(ServeSizeSelect2, 2)
				rowServeSize("GramWeight") = dsDefault.Db.GetDecimal(ServeSizeSelect2, 3)
			End If
		End Sub

		Private Sub ScanEndServesize()
			ServeSizeSelect2.Close()
		End Sub

		''' <summary>
		''' Raises ServeSizeUpdating with the current Gx_mode just before each statement is
		''' prepared. An exception from a handler aborts Update, which then rolls back.
		''' </summary>
		Private Sub AfterConfirmServesize()
			OnServeSizeUpdating(New ServeSizeEventArgs(rowServeSize, Gx_mode))
		End Sub

		Private Sub AddRowServesize()
			FoodAnalysisSet.ServeSize.AddServeSizeRow(rowServeSize)
		End Sub

		''' <summary>
		''' Adds the food row to the table before loading its serve sizes, whose new rows take
		''' FoodID from rowFood.
		''' </summary>
		Private Sub LoadRowFood()
			AddRowFood()
			LoadChildServesize()
		End Sub

		''' <summary>
		''' Works like ReadRowServesize for the 33 Food columns other than FoodID. It sets
		''' _Gxremove, a flag shared with the FoodCategory and FoodGroups levels, so callers must
		''' test it right after this call.
		''' </summary>
		Private Sub ReadRowFood()
			Gx_mode = Mode.FromRowState(rowFood.RowState)
			If rowFood.RowState <> DataRowState.Added Then
				m__FoodCategoryIDOriginal = rowFood("FoodCategoryID", DataRowVersion.Original)
				m__FoodNameOriginal = rowFood("FoodName", DataRowVersion.Original)
				m__MOISOriginal = rowFood("MOIS", DataRowVersion.Original)
				m__ENERGYOriginal = rowFood("ENERGY", DataRowVersion.Original)
				m__ENERGYDFOriginal = rowFood("ENERGYDF", DataRowVersion.Original)
				m__PROTOriginal = rowFood("PROT", DataRowVersion.Original)
				m__FATOriginal = rowFood("FAT", DataRowVersion.Original)
				m__CHOOriginal = rowFood("CHO", DataRowVersion.Original)
				m__TOTSUGOriginal = rowFood("TOTSUG", DataRowVersion.Original)
				m__STARCHOriginal = rowFood("STARCH", DataRowVersion.Original)
				m__DFUNOriginal = rowFood("DFUN", DataRowVersion.Original)
				m__POriginal = rowFood("P", DataRowVersion.Original)
				m__RETOriginal = rowFood("RET", DataRowVersion.Original)
				m__CHOLOriginal = rowFood("CHOL", DataRowVersion.Original)
				m__KOriginal = rowFood("K", DataRowVersion.Original)
				m__CAOriginal = rowFood("CA", DataRowVersion.Original)
				m__MGOriginal = rowFood("MG", DataRowVersion.Original)
				m__FEOriginal = rowFood("FE", DataRowVersion.Original)
				m__ZNOriginal = rowFood("ZN", DataRowVersion.Original)
				m__RETEQOriginal = rowFood("RETEQ", DataRowVersion.Original)
				m__BCAREQOriginal = rowFood("BCAREQ", DataRowVersion.Original)
				m__B1Original = rowFood("B1", DataRowVersion.Original)
				m__B2Original = rowFood("B2", DataRowVersion.Original)
				m__NIACEQOriginal = rowFood("NIACEQ", DataRowVersion.Original)
				m__B3Original = rowFood("B3", DataRowVersion.Original)
				m__NIACDEROriginal = rowFood("NIACDER", DataRowVersion.Original)
				m__FOLTOTOriginal = rowFood("FOLTOT", DataRowVersion.Original)
				m__VITCOriginal = rowFood("VITC", DataRowVersion.Original)
				m__ETOHMOriginal = rowFood("ETOHM", DataRowVersion.Original)
				m__TOTSATFDOriginal = rowFood("TOTSATFD", DataRowVersion.Original)
				m__TOTMONOFDOriginal = rowFood("TOTMONOFD", DataRowVersion.Original)
				m__TOTPOLYFDOriginal = rowFood("TOTPOLYFD", DataRowVersion.Original)
				m__SODIUMOriginal = rowFood("SODIUM", DataRowVersion.Original)
			Else
				m__FoodCategoryIDOriginal = rowFood("FoodCategoryID")
				m__FoodNameOriginal = rowFood("FoodName")
				m__MOISOriginal = rowFood("MOIS")
				m__ENERGYOriginal = rowFood("ENERGY")
				m__ENERGYDFOriginal = rowFood("ENERGYDF")
				m__PROTOriginal = rowFood("PROT")
				m__FATOriginal = rowFood("FAT")
				m__CHOOriginal = rowFood("CHO")
				m__TOTSUGOriginal = rowFood("TOTSUG")
				m__STARCHOriginal = rowFood("STARCH")
				m__DFUNOriginal = rowFood("DFUN")
				m__POriginal = rowFood("P")
				m__RETOriginal = rowFood("RET")
				m__CHOLOriginal = rowFood("CHOL")
				m__KOriginal = rowFood("K")
				m__CAOriginal = rowFood("CA")
				m__MGOriginal = rowFood("MG")
				m__FEOriginal = rowFood("FE")
				m__ZNOriginal = rowFood("ZN")
				m__RETEQOriginal = rowFood("RETEQ")
				m__BCAREQOriginal = rowFood("BCAREQ")
				m__B1Original = rowFood("B1")
				m__B2Original = rowFood("B2")
				m__NIACEQOriginal = rowFood("NIACEQ")
				m__B3Original = rowFood("B3")
				m__NIACDEROriginal = rowFood("NIACDER")
				m__FOLTOTOriginal = rowFood("FOLTOT")
				m__VITCOriginal = rowFood("VITC")
				m__ETOHMOriginal = rowFood("ETOHM")
				m__TOTSATFDOriginal = rowFood("TOTSATFD")
				m__TOTMONOFDOriginal = rowFood("TOTMONOFD")
				m__TOTPOLYFDOriginal = rowFood("TOTPOLYFD")
				m__SODIUMOriginal = rowFood("SODIUM")
			End If
			' Deleted rows are replaced by a clone holding their original values, because reading
			' current values of a deleted row throws.
			_Gxremove = (rowFood.RowState = DataRowState.Deleted)
			If _Gxremove Then
				rowFood = CType(DataSetUtil.CloneOriginalDataRow(rowFood), FoodAnalysisDataSet.FoodRow)
			End If
		End Sub

		''' <summary>
		''' Rejects a food whose value in any of the 31 nutrient columns equals zero, checking in
		''' column order. The first zero found raises EmptyNotAllowedException naming that column;
		''' for example PROT = 0 gives the 'notnullempty' message filled with PROT. This runs before
		''' the Updating event, so handlers never see a rejected row.
		''' </summary>
		Private Sub CheckExtendedTableFood()
			If Decimal.Compare(Convert.ToDecimal(rowFood.MOIS), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "MOIS"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.ENERGY), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Energy"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.ENERGYDF), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "ENERGYDF"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.PROT), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "PROT"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.FAT), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Fat"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.CHO), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "CHO"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.TOTSUG), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "TOTSUG"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.STARCH), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "STARCH"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.DFUN), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "DFUN"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.P), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "P"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.RET), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "RET"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.CHOL), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "CHOL"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.K), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "K"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.CA), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "CA"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.MG), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "MG"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.FE), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "FE"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.ZN), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "ZN"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.RETEQ), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "RETEQ"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.BCAREQ), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "BCAREQ"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.B1), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "B1"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.B2), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "B2"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.NIACEQ), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "NIACEQ"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.B3), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "B3"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.NIACDER), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "NIACDER"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.FOLTOT), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "FOLTOT"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.VITC), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "VITC"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.ETOHM), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "ETOHM"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.TOTSATFD), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "TOTSATFD"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.TOTMONOFD), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "TOTMONOFD"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.TOTPOLYFD), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "TOTPOLYFD"))
			End If
			If Decimal.Compare(Convert.ToDecimal(rowFood.SODIUM), Decimal.Zero) = 0 Then
				Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Sodium"))
			End If
		End Sub

		''' <summary>
		''' Steps in order: validation, Updating event, an INSERT of all 34 columns, the
		''' duplicate-key check, the Updated event, then the food's changed serve sizes through
		''' ProcessLevelFood. Children are therefore written only after their parent row exists in
		''' the table.
		''' </summary>
		Private Sub InsertFood()
			CheckExtendedTableFood()
			AfterConfirmFood()
			Dim cmFoodInsert As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [Food] ([FoodCategoryID], [FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [P], [RET], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
			If cmFoodInsert.IDbCommand.Parameters.Count = 0 Then
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodName", SqlDbType.NVarChar, 350))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("MOIS", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ENERGY", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ENERGYDF", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("PROT", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FAT", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("CHO", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("TOTSUG", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("STARCH", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DFUN", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("P", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("RET", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("CHOL", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("K", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("CA", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("MG", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FE", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ZN", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("RETEQ", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("BCAREQ", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("B1", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("B2", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("NIACEQ", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("B3", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("NIACDER", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FOLTOT", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("VITC", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ETOHM", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("TOTSATFD", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("TOTMONOFD", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("TOTPOLYFD", SqlDbType.Money))
				cmFoodInsert.IDbCommand.Parameters.Add(New SqlCeParameter("SODIUM", SqlDbType.Money))
			End If
			cmFoodInsert.ErrorMask = cmFoodInsert.ErrorMask Or CType(16, ErrorMask)
			cmFoodInsert.SetParameter(0, rowFood("FoodCategoryID"))
			cmFoodInsert.SetParameter(1, rowFood("FoodID"))
			cmFoodInsert.SetParameter(2, rowFood("FoodName"))
			' The 31 Money columns go through SetParameterNumeric and the key and text columns
			' through SetParameter. Indexes 3 to 33 follow the INSERT column list exactly.
			cmFoodInsert.SetParameterNumeric(3, rowFood("MOIS"))
			cmFoodInsert.SetParameterNumeric(4, rowFood("ENERGY"))
			cmFoodInsert.SetParameterNumeric(5, rowFood("ENERGYDF"))
			cmFoodInsert.SetParameterNumeric(6, rowFood("PROT"))
			cmFoodInsert.SetParameterNumeric(7, rowFood("FAT"))
			cmFoodInsert.SetParameterNumeric(8, rowFood("CHO"))
			cmFoodInsert.SetParameterNumeric(9, rowFood("TOTSUG"))
			cmFoodInsert.SetParameterNumeric(10, rowFood("STARCH"))
			cmFoodInsert.SetParameterNumeric(11, rowFood("DFUN"))
			cmFoodInsert.SetParameterNumeric(12, rowFood("P"))
			cmFoodInsert.SetParameterNumeric(13, rowFood("RET"))
			cmFoodInsert.SetParameterNumeric(14, rowFood("CHOL"))
			cmFoodInsert.SetParameterNumeric(15, rowFood("K"))
			cmFoodInsert.SetParameterNumeric(16, rowFood("CA"))
			cmFoodInsert.SetParameterNumeric(17, rowFood("MG"))
			cmFoodInsert.SetParameterNumeric(18, rowFood("FE"))
			cmFoodInsert.SetParameterNumeric(19, rowFood("ZN"))
			cmFoodInsert.SetParameterNumeric(20, rowFood("RETEQ"))
			cmFoodInsert.SetParameterNumeric(21, rowFood("BCAREQ"))
			cmFoodInsert.SetParameterNumeric(22, rowFood("B1"))
			cmFoodInsert.SetParameterNumeric(23, rowFood("B2"))
			cmFoodInsert.SetParameterNumeric(24, rowFood("NIACEQ"))
			cmFoodInsert.SetParameterNumeric(25, rowFood("B3"))
			cmFoodInsert.SetParameterNumeric(26, rowFood("NIACDER"))
			cmFoodInsert.SetParameterNumeric(27, rowFood("FOLTOT"))
			cmFoodInsert.SetParameterNumeric(28, rowFood("VITC"))
			cmFoodInsert.SetParameterNumeric(29, rowFood("ETOHM"))
			cmFoodInsert.SetParameterNumeric(30, rowFood("TOTSATFD"))
			cmFoodInsert.SetParameterNumeric(31, rowFood("TOTMONOFD"))
			cmFoodInsert.SetParameterNumeric(32, rowFood("TOTPOLYFD"))
			cmFoodInsert.SetParameterNumeric(33, rowFood("SODIUM"))
			cmFoodInsert.ExecuteStmt()
			If cmFoodInsert.DupKey Then
				Throw New FoodDuplicateKeyException(resourceManager.GetString("noupdate"))
			End If
			OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Insert))
			ProcessLevelFood()
		End Sub

		''' <summary>
		''' Updates every column except FoodID, which locates the row as parameter 33. The same
		''' nonzero validation as inserts applies, and the food's changed serve sizes are processed
		''' afterwards.
		''' </summary>
		Private Sub UpdateFood()
			CheckExtendedTableFood()
			AfterConfirmFood()
			Dim cmFoodUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [Food] SET [FoodCategoryID]=?, [FoodName]=?, [MOIS]=?, [ENERGY]=?, [ENERGYDF]=?, [PROT]=?, [FAT]=?, [CHO]=?, [TOTSUG]=?, [STARCH]=?, [DFUN]=?, [P]=?, [RET]=?, [CHOL]=?, [K]=?, [CA]=?, [MG]=?, [FE]=?, [ZN]=?, [RETEQ]=?, [BCAREQ]=?, [B1]=?, [B2]=?, [NIACEQ]=?, [B3]=?, [NIACDER]=?, [FOLTOT]=?, [VITC]=?, [ETOHM]=?, [TOTSATFD]=?, [TOTMONOFD]=?, [TOTPOLYFD]=?, [SODIUM]=?  WHERE [FoodID] = ?", False)
			If cmFoodUpdate.IDbCommand.Parameters.Count = 0 Then
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodName", SqlDbType.NVarChar, 350))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("MOIS", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ENERGY", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ENERGYDF", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PROT", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FAT", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("CHO", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("TOTSUG", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("STARCH", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DFUN", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("P", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("RET", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("CHOL", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("K", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("CA", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("MG", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FE", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ZN", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("RETEQ", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("BCAREQ", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("B1", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("B2", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("NIACEQ", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("B3", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("NIACDER", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FOLTOT", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("VITC", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ETOHM", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("TOTSATFD", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("TOTMONOFD", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("TOTPOLYFD", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("SODIUM", SqlDbType.Money))
				cmFoodUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
			End If
			cmFoodUpdate.SetParameter(0, rowFood("FoodCategoryID"))
			cmFoodUpdate.SetParameter(1, rowFood("FoodName"))
			cmFoodUpdate.SetParameterNumeric(2, rowFood("MOIS"))
			cmFoodUpdate.SetParameterNumeric(3, rowFood("ENERGY"))
			cmFoodUpdate.SetParameterNumeric(4, rowFood("ENERGYDF"))
			cmFoodUpdate.SetParameterNumeric(5, rowFood("PROT"))
			cmFoodUpdate.SetParameterNumeric(6, rowFood("FAT"))
			cmFoodUpdate.SetParameterNumeric(7, rowFood("CHO"))
			cmFoodUpdate.SetParameterNumeric(8, rowFood("TOTSUG"))
			cmFoodUpdate.SetParameterNumeric(9, rowFood("STARCH"))
			cmFoodUpdate.SetParameterNumeric(10, rowFood("DFUN"))
			cmFoodUpdate.SetParameterNumeric(11, rowFood("P"))
			cmFoodUpdate.SetParameterNumeric(12, rowFood("RET"))
			cmFoodUpdate.SetParameterNumeric(13, rowFood("CHOL"))
			cmFoodUpdate.SetParameterNumeric(14, rowFood("K"))
			cmFoodUpdate.SetParameterNumeric(15, rowFood("CA"))
			cmFoodUpdate.SetParameterNumeric(16, rowFood("MG"))
			cmFoodUpdate.SetParameterNumeric(17, rowFood("FE"))
			cmFoodUpdate.SetParameterNumeric(18, rowFood("ZN"))
			cmFoodUpdate.SetParameterNumeric(19, rowFood("RETEQ"))
			cmFoodUpdate.SetParameterNumeric(20, rowFood("BCAREQ"))
			cmFoodUpdate.SetParameterNumeric(21, rowFood("B1"))
			cmFoodUpdate.SetParameterNumeric(22, rowFood("B2"))
			cmFoodUpdate.SetParameterNumeric(23, rowFood("NIACEQ"))
			cmFoodUpdate.SetParameterNumeric(24, rowFood("B3"))
			cmFoodUpdate.SetParameterNumeric(25, rowFood("NIACDER"))
			cmFoodUpdate.SetParameterNumeric(26, rowFood("FOLTOT"))
			cmFoodUpdate.SetParameterNumeric(27, rowFood("VITC"))
			cmFoodUpdate.SetParameterNumeric(28, rowFood("ETOHM"))
			cmFoodUpdate.SetParameterNumeric(29, rowFood("TOTSATFD"))
			cmFoodUpdate.SetParameterNumeric(30, rowFood("TOTMONOFD"))
			cmFoodUpdate.SetParameterNumeric(31, rowFood("TOTPOLYFD"))
			cmFoodUpdate.SetParameterNumeric(32, rowFood("SODIUM"))
			cmFoodUpdate.SetParameter(33, rowFood("FoodID"))
			cmFoodUpdate.ExecuteStmt()
			OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Update))
			ProcessLevelFood()
		End Sub

		''' <summary>
		''' Processes the food's changed serve sizes before its own DELETE, so deleted children
		''' leave the table before their parent. No foreign-key follow-up is made after this
		''' statement.
		''' </summary>
		Private Sub DeleteFood()
			Gx_mode = StatementType.Delete
			' Gx_mode is Delete while the children run, but each child's own statement type comes
			' from its RowState in ProcessNestedLevelServesize.
			ProcessNestedLevelServesize()
			AfterConfirmFood()
			Dim cmFoodDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [Food]  WHERE [FoodID] = ?", False)
			If cmFoodDelete.IDbCommand.Parameters.Count = 0 Then
				cmFoodDelete.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
			End If
			cmFoodDelete.ErrorMask = cmFoodDelete.ErrorMask Or CType(2, ErrorMask)
			cmFoodDelete.SetParameter(0, rowFood("FoodID"))
			cmFoodDelete.ExecuteStmt()
			OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Delete))
			rowFood.Delete()
			sMode33 = Gx_mode
			Gx_mode = StatementType.Delete
			Gx_mode = sMode33
		End Sub

		''' <summary>
		''' Scans the whole ServeSize table and writes each changed row whose FoodID matches the
		''' current food. Live rows compare current values case-sensitively after trimming trailing
		''' spaces, so a padded NChar key such as 'A1      ' matches 'A1'. Deleted rows have no
		''' current version, so their original FoodID is compared with Equals, without trimming.
		''' </summary>
		Private Sub ProcessNestedLevelServesize()
			Dim row As DataRow
			Dim belongsToParent As Boolean
			For Each row In FoodAnalysisSet.ServeSize
				rowServeSize = CType(row, FoodAnalysisDataSet.ServeSizeRow)
				If Helpers.IsRowChanged(rowServeSize) Then
					If rowServeSize.RowState <> DataRowState.Deleted Then
						belongsToParent = (String.Compare(rowServeSize.FoodID.TrimEnd(" "c), rowFood.FoodID.TrimEnd(" "c), False, Globalization.CultureInfo.CurrentCulture) = 0)
					Else
						belongsToParent = rowServeSize("FoodID", DataRowVersion.Original).Equals(rowFood.FoodID)
					End If
					If belongsToParent Then
						ReadRowServesize()
						' An Added row is inserted, a row flagged as deleted by ReadRowServesize
						' is removed, and any other changed row is updated. Gx_mode is set first
						' so the Updating event carries the right type.
						If rowServeSize.RowState = DataRowState.Added Then
							Gx_mode = StatementType.Insert
							InsertServesize()
						ElseIf _Gxremove85 Then
							Gx_mode = StatementType.Delete
							DeleteServesize()
						Else
							Gx_mode = StatementType.Update
							UpdateServesize()
						End If
					End If
				End If
			Next
		End Sub

		''' <summary>
		''' Saves Gx_mode around the serve-size pass, because each child sets Gx_mode for its own
		''' statement and the food's mode must be restored for the caller.
		''' </summary>
		Private Sub ProcessLevelFood()
			sMode33 = Gx_mode
			ProcessNestedLevelServesize()
			Gx_mode = sMode33
		End Sub

		''' <summary>
		''' Foods of the current category, filtered by the FoodCategoryID that CreateNewRowFood
		''' copied from the parent, in FoodID order. The first row is loaded at once and sets
		''' RcdFound33.
		''' </summary>
		Private Sub ScanStartFood()
			cmFoodSelect1 = connDefault.GetNewCommand("SELECT [FoodCategoryID], [FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [P], [RET], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM] FROM [Food] WHERE [FoodCategoryID] = ? ORDER BY [FoodID] ", False)
			If cmFoodSelect1.IDbCommand.Parameters.Count = 0 Then
				cmFoodSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
			End If
			cmFoodSelect1.SetParameter(0, rowFood("FoodCategoryID"))
			FoodSelect1 = cmFoodSelect1.FetchData()
			RcdFound33 = 0
			ScanLoadFood()
		End Sub

		Private Sub ScanNextFood()
			cmFoodSelect1.HasMoreRows = FoodSelect1.Read()
			RcdFound33 = 0
			ScanLoadFood()
		End Sub

		Private Sub SkipNextFood()
			cmFoodSelect1.HasMoreRows = FoodSelect1.Read()
			RcdFound33 = 0
			If cmFoodSelect1.HasMoreRows Then
				RcdFound33 = 1
			End If
		End Sub

		''' <summary>
		''' FoodCategoryID in column 0 is skipped because the new row already holds it. The nutrient
		''' columns are read through GetDecimalNE at indexes 3 to 33.
		''' </summary>
		Private Sub ScanLoadFood()
			Gx_mode = StatementType.Select
			If cmFoodSelect1.HasMoreRows Then
				RcdFound33 = 1
				rowFood("FoodID") = dsDefault.Db.GetString(FoodSelect1, 1)
				rowFood("FoodName") = dsDefault.Db.GetString(FoodSelect1, 2)
				rowFood("MOIS") = dsDefault.Db.GetDecimalNE(FoodSelect1, 3)
				rowFood("ENERGY") = dsDefault.Db.GetDecimalNE(FoodSelect1, 4)
				rowFood("ENERGYDF") = dsDefault.Db.GetDecimalNE(FoodSelect1, 5)
				rowFood("PROT") = dsDefault.Db.GetDecimalNE(FoodSelect1, 6)
				rowFood("FAT") = dsDefault.Db.GetDecimalNE(FoodSelect1, 7)
				rowFood("CHO") = dsDefault.Db.GetDecimalNE(FoodSelect1, 8)
				rowFood("TOTSUG") = dsDefault.Db.GetDecimalNE(FoodSelect1, 9)
				rowFood("STARCH") = dsDefault.Db.GetDecimalNE(FoodSelect1, 10)
				rowFood("DFUN") = dsDefault.Db.GetDecimalNE(FoodSelect1, 11)
				rowFood("P") = dsDefault.Db.GetDecimalNE(FoodSelect1, 12)
				rowFood("RET") = dsDefault.Db.GetDecimalNE(FoodSelect1, 13)
				rowFood("CHOL") = dsDefault.Db.GetDecimalNE(FoodSelect1, 14)
				rowFood("K") = dsDefault.Db.GetDecimalNE(FoodSelect1, 15)
				rowFood("CA") = dsDefault.Db.GetDecimalNE(FoodSelect1, 16)
				rowFood("MG") = dsDefault.Db.GetDecimalNE(FoodSelect1, 17)
				rowFood("FE") = dsDefault.Db.GetDecimalNE(FoodSelect1, 18)
				rowFood("ZN") = dsDefault.Db.GetDecimalNE(FoodSelect1, 19)
				rowFood("RETEQ") = dsDefault.Db.GetDecimalNE(FoodSelect1, 20)
				rowFood("BCAREQ") = dsDefault.Db.GetDecimalNE(FoodSelect1, 21)
				rowFood("B1") = dsDefault.Db.GetDecimalNE(FoodSelect1, 22)
				rowFood("B2") = dsDefault.Db.GetDecimalNE(FoodSelect1, 23)
				rowFood("NIACEQ") = dsDefault.Db.GetDecimalNE(FoodSelect1, 24)
				rowFood("B3") = dsDefault.Db.GetDecimalNE(FoodSelect1, 25)
				rowFood("NIACDER") = dsDefault.Db.GetDecimalNE(FoodSelect1, 26)
				rowFood("FOLTOT") = dsDefault.Db.GetDecimalNE(FoodSelect1, 27)
				rowFood("VITC") = dsDefault.Db.GetDecimalNE(FoodSelect1, 28)
				rowFood("ETOHM") = dsDefault.Db.GetDecimalNE(FoodSelect1, 29)
				rowFood("TOTSATFD") = dsDefault.Db.GetDecimalNE(FoodSelect1, 30)
				rowFood("TOTMONOFD") = dsDefault.Db.GetDecimalNE(FoodSelect1, 31)
				rowFood("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(FoodSelect1, 32)
				rowFood("SODIUM") = dsDefault.Db.GetDecimalNE(FoodSelect1, 33)
			End If
		End Sub

		Private Sub ScanEndFood()
			FoodSelect1.Close()
		End Sub

		Private Sub AfterConfirmFood()
			OnFoodUpdating(New FoodEventArgs(rowFood, Gx_mode))
		End Sub

		''' <summary>
		''' Creates a detached row preset with the current food's FoodID. ScanStartServesize reads
		''' that key as its filter, and loaded rows keep it as their foreign key.
		''' </summary>
		Private Sub CreateNewRowServesize()
			rowServeSize = FoodAnalysisSet.ServeSize.NewServeSizeRow()
			rowServeSize.FoodID = rowFood.FoodID
		End Sub

		Private Sub LoadChildServesize()
			CreateNewRowServesize()
			ScanStartServesize()
			LoadDataServesize()
		End Sub

		''' <summary>
		''' Each pass adds the loaded row, then creates a fresh one before advancing, because
		''' ScanLoadServesize writes into rowServeSize and a row already added must not be
		''' overwritten. The reader is closed after the last row; when there are no serve sizes, the
		''' spare row is simply never added.
		''' </summary>
		Private Sub LoadDataServesize()
			While RcdFound65 <> 0
				LoadRowServesize()
				CreateNewRowServesize()
				ScanNextServesize()
			End While
			ScanEndServesize()
		End Sub

		Private Sub AddRowFood()
			FoodAnalysisSet.Food.AddFoodRow(rowFood)
		End Sub

		''' <summary>
		''' Adds the category first, then loads its foods, which take FoodCategoryID from
		''' rowFoodCategory.
		''' </summary>
		Private Sub LoadRowFoodcategory()
			AddRowFoodcategory()
			LoadChildFood()
		End Sub

		''' <summary>
		''' Same pattern as ReadRowFood for the FoodGroupID and FoodCategory columns. It also writes
		''' the shared _Gxremove flag, which ProcessNestedLevelFoodcategory tests immediately
		''' afterwards.
		''' </summary>
		Private Sub ReadRowFoodcategory()
			Gx_mode = Mode.FromRowState(rowFoodCategory.RowState)
			If rowFoodCategory.RowState <> DataRowState.Added Then
				m__FoodGroupIDOriginal = rowFoodCategory("FoodGroupID", DataRowVersion.Original)
				m__FoodCategoryOriginal = rowFoodCategory("FoodCategory", DataRowVersion.Original)
			Else
				m__FoodGroupIDOriginal = rowFoodCategory("FoodGroupID")
				m__FoodCategoryOriginal = rowFoodCategory("FoodCategory")
			End If
			_Gxremove = (rowFoodCategory.RowState = DataRowState.Deleted)
			If _Gxremove Then
				rowFoodCategory = CType(DataSetUtil.CloneOriginalDataRow(rowFoodCategory), FoodAnalysisDataSet.FoodCategoryRow)
			End If
		End Sub

		''' <summary>
		''' Inserts the category, maps a duplicate key to FoodCategoryDuplicateKeyException, then
		''' writes the category's changed foods and, through them, their serve sizes.
		''' </summary>
		Private Sub InsertFoodcategory()
			AfterConfirmFoodcategory()
			Dim cmFoodCategoryInsert As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [FoodCategory] ([FoodGroupID], [FoodCategoryID], [FoodCategory]) VALUES (?, ?, ?)", False)
			If cmFoodCategoryInsert.IDbCommand.Parameters.Count = 0 Then
				cmFoodCategoryInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
				cmFoodCategoryInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
				cmFoodCategoryInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategory", SqlDbType.NVarChar, 50))
			End If
			cmFoodCategoryInsert.ErrorMask = cmFoodCategoryInsert.ErrorMask Or CType(16, ErrorMask)
			cmFoodCategoryInsert.SetParameter(0, rowFoodCategory("FoodGroupID"))
			cmFoodCategoryInsert.SetParameter(1, rowFoodCategory("FoodCategoryID"))
			cmFoodCategoryInsert.SetParameter(2, rowFoodCategory("FoodCategory"))
			cmFoodCategoryInsert.ExecuteStmt()
			If cmFoodCategoryInsert.DupKey Then
				Throw New FoodCategoryDuplicateKeyException(resourceManager.GetString("noupdate"))
			End If
			OnFoodCategoryUpdated(New FoodCategoryEventArgs(rowFoodCategory, StatementType.Insert))
			ProcessLevelFoodcategory()
		End Sub

		''' <summary>
		''' Updates the group and name columns, locating the row by FoodCategoryID, then processes
		''' the category's changed foods.
		''' </summary>
		Private Sub UpdateFoodcategory()
			AfterConfirmFoodcategory()
			Dim cmFoodCategoryUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [FoodCategory] SET [FoodGroupID]=?, [FoodCategory]=?  WHERE [FoodCategoryID] = ?", False)
			If cmFoodCategoryUpdate.IDbCommand.Parameters.Count = 0 Then
				cmFoodCategoryUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
				cmFoodCategoryUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategory", SqlDbType.NVarChar, 50))
				cmFoodCategoryUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
			End If
			cmFoodCategoryUpdate.SetParameter(0, rowFoodCategory("FoodGroupID"))
			cmFoodCategoryUpdate.SetParameter(1, rowFoodCategory("FoodCategory"))
			cmFoodCategoryUpdate.SetParameter(2, rowFoodCategory("FoodCategoryID"))
			cmFoodCategoryUpdate.ExecuteStmt()
			OnFoodCategoryUpdated(New FoodCategoryEventArgs(rowFoodCategory, StatementType.Update))
			ProcessLevelFoodcategory()
		End Sub

		''' <summary>
		''' Foods, and through them serve sizes, are processed before the category's own DELETE, so
		''' children leave the table first.
		''' </summary>
		Private Sub DeleteFoodcategory()
			Gx_mode = StatementType.Delete
			ProcessNestedLevelFood()
			AfterConfirmFoodcategory()
			Dim cmFoodCategoryDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [FoodCategory]  WHERE [FoodCategoryID] = ?", False)
			If cmFoodCategoryDelete.IDbCommand.Parameters.Count = 0 Then
				cmFoodCategoryDelete.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
			End If
			cmFoodCategoryDelete.ErrorMask = cmFoodCategoryDelete.ErrorMask Or CType(2, ErrorMask)
			cmFoodCategoryDelete.SetParameter(0, rowFoodCategory("FoodCategoryID"))
			cmFoodCategoryDelete.ExecuteStmt()
			OnFoodCategoryUpdated(New FoodCategoryEventArgs(rowFoodCategory, StatementType.Delete))
			rowFoodCategory.Delete()
			sMode38 = Gx_mode
			Gx_mode = StatementType.Delete
			Gx_mode = sMode38
		End Sub

		''' <summary>
		''' Same scan-and-match as ProcessNestedLevelServesize, one level up: changed Food rows are
		''' matched on FoodCategoryID against the current category. Live rows compare trimmed
		''' current values, deleted rows their original value.
		''' </summary>
		Private Sub ProcessNestedLevelFood()
			Dim row As DataRow
			Dim belongsToParent As Boolean
			For Each row In FoodAnalysisSet.Food
				rowFood = CType(row, FoodAnalysisDataSet.FoodRow)
				If Helpers.IsRowChanged(rowFood) Then
					If rowFood.RowState <> DataRowState.Deleted Then
						belongsToParent = (String.Compare(rowFood.FoodCategoryID.TrimEnd(" "c), rowFoodCategory.FoodCategoryID.TrimEnd(" "c), False, Globalization.CultureInfo.CurrentCulture) = 0)
					Else
						belongsToParent = rowFood("FoodCategoryID", DataRowVersion.Original).Equals(rowFoodCategory.FoodCategoryID)
					End If
					If belongsToParent Then
						ReadRowFood()
						If rowFood.RowState = DataRowState.Added Then
							Gx_mode = StatementType.Insert
							InsertFood()
						ElseIf _Gxremove Then
							Gx_mode = StatementType.Delete
							DeleteFood()
						Else
							Gx_mode = StatementType.Update
							UpdateFood()
						End If
					End If
				End If
			Next
		End Sub

		''' <summary>
		''' Saves and restores Gx_mode around the food pass, for the same reason as
		''' ProcessLevelFood.
		''' </summary>
		Private Sub ProcessLevelFoodcategory()
			sMode38 = Gx_mode
			ProcessNestedLevelFood()
			Gx_mode = sMode38
		End Sub

		''' <summary>
		''' Categories of the current group, filtered by the FoodGroupID that
		''' CreateNewRowFoodcategory copied from the parent, ordered by FoodCategoryID.
		''' </summary>
		Private Sub ScanStartFoodcategory()
			cmFoodCategorySelect1 = connDefault.GetNewCommand("SELECT [FoodGroupID], [FoodCategoryID], [FoodCategory] FROM [FoodCategory] WHERE [FoodGroupID] = ? ORDER BY [FoodCategoryID] ", False)
			If cmFoodCategorySelect1.IDbCommand.Parameters.Count = 0 Then
				cmFoodCategorySelect1.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
			End If
			cmFoodCategorySelect1.SetParameter(0, rowFoodCategory("FoodGroupID"))
			FoodCategorySelect1 = cmFoodCategorySelect1.FetchData()
			RcdFound38 = 0
			ScanLoadFoodcategory()
		End Sub

		Private Sub ScanNextFoodcategory()
			cmFoodCategorySelect1.HasMoreRows = FoodCategorySelect1.Read()
			RcdFound38 = 0
			ScanLoadFoodcategory()
		End Sub

		Private Sub SkipNextFoodcategory()
			cmFoodCategorySelect1.HasMoreRows = FoodCategorySelect1.Read()
			RcdFound38 = 0
			If cmFoodCategorySelect1.HasMoreRows Then
				RcdFound38 = 1
			End If
		End Sub

		''' <summary>
		''' Only the category key and name are copied; FoodGroupID was set from the parent when the
		''' row was created.
		''' </summary>
		Private Sub ScanLoadFoodcategory()
			Gx_mode = StatementType.Select
			If cmFoodCategorySelect1.HasMoreRows Then
				RcdFound38 = 1
				rowFoodCategory("FoodCategoryID") = dsDefault.Db.GetString(FoodCategorySelect1, 1)
				rowFoodCategory("FoodCategory") = dsDefault.Db.GetString(FoodCategorySelect1, 2)
			End If
		End Sub

		Private Sub ScanEndFoodcategory()
			FoodCategorySelect1.Close()
		End Sub

		Private Sub AfterConfirmFoodcategory()
			OnFoodCategoryUpdating(New FoodCategoryEventArgs(rowFoodCategory, Gx_mode))
		End Sub

		''' <summary>
		''' Creates a detached Food row preset with the current category's key, which serves as the
		''' scan filter and as the loaded row's foreign key.
		''' </summary>
		Private Sub CreateNewRowFood()
			rowFood = FoodAnalysisSet.Food.NewFoodRow()
			rowFood.FoodCategoryID = rowFoodCategory.FoodCategoryID
		End Sub

		Private Sub LoadChildFood()
			CreateNewRowFood()
			ScanStartFood()
			LoadDataFood()
		End Sub

		''' <summary>
		''' Same add, recreate and advance loop as LoadDataServesize, one level up. Each added food
		''' loads its serve sizes before the reader moves on.
		''' </summary>
		Private Sub LoadDataFood()
			While RcdFound33 <> 0
				LoadRowFood()
				CreateNewRowFood()
				ScanNextFood()
			End While
			ScanEndFood()
		End Sub

		Private Sub AddRowFoodcategory()
			FoodAnalysisSet.FoodCategory.AddFoodCategoryRow(rowFoodCategory)
		End Sub

		''' <summary>
		''' Adds the group before loading its categories, whose new rows copy FoodGroupID from
		''' rowFoodGroups.
		''' </summary>
		Private Sub LoadRowFoodgroups()
			AddRowFoodgroups()
			LoadChildFoodcategory()
		End Sub

		''' <summary>
		''' Records the statement mode and the original FoodGroup value. It sets _Gxremove and
		''' clones deleted rows, like the lower levels.
		''' </summary>
		Private Sub ReadRowFoodgroups()
			Gx_mode = Mode.FromRowState(rowFoodGroups.RowState)
			If rowFoodGroups.RowState <> DataRowState.Added Then
				m__FoodGroupOriginal = rowFoodGroups("FoodGroup", DataRowVersion.Original)
			Else
				m__FoodGroupOriginal = rowFoodGroups("FoodGroup")
			End If
			_Gxremove = (rowFoodGroups.RowState = DataRowState.Deleted)
			If _Gxremove Then
				rowFoodGroups = CType(DataSetUtil.CloneOriginalDataRow(rowFoodGroups), FoodAnalysisDataSet.FoodGroupsRow)
			End If
		End Sub

		''' <summary>
		''' Looks up one group by key. It sets RcdFound34 to 1 and copies the row's values into
		''' rowFoodGroups when found, or sets it to 0 when the group is absent. The Gx_mode save and
		''' restore leaves Gx_mode unchanged.
		''' </summary>
		Private Sub GetByPrimaryKey()
			Dim cmFoodGroupsSelect2 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [FoodGroupID], [FoodGroup] FROM [FoodGroups] WHERE [FoodGroupID] = ? ", False)
			If cmFoodGroupsSelect2.IDbCommand.Parameters.Count = 0 Then
				cmFoodGroupsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
			End If
			cmFoodGroupsSelect2.SetParameter(0, rowFoodGroups("FoodGroupID"))
			Dim FoodGroupsSelect2 As IDataReader = cmFoodGroupsSelect2.FetchData()
			If cmFoodGroupsSelect2.HasMoreRows Then
				RcdFound34 = 1
				rowFoodGroups("FoodGroupID") = dsDefault.Db.GetString(FoodGroupsSelect2, 0)
				rowFoodGroups("FoodGroup") = dsDefault.Db.GetString(FoodGroupsSelect2, 1)
				sMode34 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode34
			Else
				RcdFound34 = 0
			End If
			FoodGroupsSelect2.Close()
		End Sub

		''' <summary>
		''' After the INSERT and the Updated event, the group's changed categories are written, and
		''' EndLevelFoodgroups resets IsModified.
		''' </summary>
		Private Sub InsertFoodgroups()
			AfterConfirmFoodgroups()
			Dim cmFoodGroupsInsert As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [FoodGroups] ([FoodGroupID], [FoodGroup]) VALUES (?, ?)", False)
			If cmFoodGroupsInsert.IDbCommand.Parameters.Count = 0 Then
				cmFoodGroupsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
				cmFoodGroupsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroup", SqlDbType.NVarChar, 350))
			End If
			cmFoodGroupsInsert.ErrorMask = cmFoodGroupsInsert.ErrorMask Or CType(16, ErrorMask)
			cmFoodGroupsInsert.SetParameter(0, rowFoodGroups("FoodGroupID"))
			cmFoodGroupsInsert.SetParameter(1, rowFoodGroups("FoodGroup"))
			cmFoodGroupsInsert.ExecuteStmt()
			If cmFoodGroupsInsert.DupKey Then
				Throw New FoodGroupsDuplicateKeyException(resourceManager.GetString("noupdate"))
			End If
			OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Insert))
			ProcessLevelFoodgroups()
			EndLevelFoodgroups()
		End Sub

		''' <summary>
		''' Only the FoodGroup name can change; the key locates the row. Changed categories follow
		''' the statement.
		''' </summary>
		Private Sub UpdateFoodgroups()
			AfterConfirmFoodgroups()
			Dim cmFoodGroupsUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [FoodGroups] SET [FoodGroup]=?  WHERE [FoodGroupID] = ?", False)
			If cmFoodGroupsUpdate.IDbCommand.Parameters.Count = 0 Then
				cmFoodGroupsUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroup", SqlDbType.NVarChar, 350))
				cmFoodGroupsUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
			End If
			cmFoodGroupsUpdate.SetParameter(0, rowFoodGroups("FoodGroup"))
			cmFoodGroupsUpdate.SetParameter(1, rowFoodGroups("FoodGroupID"))
			cmFoodGroupsUpdate.ExecuteStmt()
			OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Update))
			ProcessLevelFoodgroups()
			EndLevelFoodgroups()
		End Sub

		''' <summary>
		''' Deletes a group after its changed categories, and through them their foods and serve
		''' sizes, have been processed. EndLevelFoodgroups runs while Gx_mode is Delete, and the
		''' saved mode is restored afterwards.
		''' </summary>
		Private Sub Delete()
			Gx_mode = StatementType.Delete
			ProcessNestedLevelFoodcategory()
			AfterConfirmFoodgroups()
			Dim cmFoodGroupsDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [FoodGroups]  WHERE [FoodGroupID] = ?", False)
			If cmFoodGroupsDelete.IDbCommand.Parameters.Count = 0 Then
				cmFoodGroupsDelete.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
			End If
			cmFoodGroupsDelete.ErrorMask = cmFoodGroupsDelete.ErrorMask Or CType(2, ErrorMask)
			cmFoodGroupsDelete.SetParameter(0, rowFoodGroups("FoodGroupID"))
			cmFoodGroupsDelete.ExecuteStmt()
			OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Delete))
			rowFoodGroups.Delete()
			sMode34 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelFoodgroups()
			Gx_mode = sMode34
		End Sub

		''' <summary>
		''' Matches changed FoodCategory rows to the current group through FoodGroupID, comparing
		''' trimmed current values for live rows and original values for deleted ones. Each match is
		''' dispatched by its row state.
		''' </summary>
		Private Sub ProcessNestedLevelFoodcategory()
			Dim row As DataRow
			Dim belongsToParent As Boolean
			For Each row In FoodAnalysisSet.FoodCategory
				rowFoodCategory = CType(row, FoodAnalysisDataSet.FoodCategoryRow)
				If Helpers.IsRowChanged(rowFoodCategory) Then
					If rowFoodCategory.RowState <> DataRowState.Deleted Then
						belongsToParent = (String.Compare(rowFoodCategory.FoodGroupID.TrimEnd(" "c), rowFoodGroups.FoodGroupID.TrimEnd(" "c), False, Globalization.CultureInfo.CurrentCulture) = 0)
					Else
						belongsToParent = rowFoodCategory("FoodGroupID", DataRowVersion.Original).Equals(rowFoodGroups.FoodGroupID)
					End If
					If belongsToParent Then
						ReadRowFoodcategory()
						If rowFoodCategory.RowState = DataRowState.Added Then
							Gx_mode = StatementType.Insert
							InsertFoodcategory()
						ElseIf _Gxremove Then
							Gx_mode = StatementType.Delete
							DeleteFoodcategory()
						Else
							Gx_mode = StatementType.Update
							UpdateFoodcategory()
						End If
					End If
				End If
			Next
		End Sub

		''' <summary>
		''' Keeps the group's Gx_mode intact across the category pass, which sets Gx_mode for every
		''' category it writes.
		''' </summary>
		Private Sub ProcessLevelFoodgroups()
			sMode34 = Gx_mode
			ProcessNestedLevelFoodcategory()
			Gx_mode = sMode34
		End Sub

		Private Sub EndLevelFoodgroups()
			IsModified = 0
		End Sub

		''' <summary>
		''' Filtered form of ScanStartFoodgroups. Paging is applied later in LoadDataFoodgroups, not
		''' in this query.
		''' </summary>
		Private Sub ScanByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[FoodGroupID] = ?"
			Dim selectText As String
			' Only the fixed column list and the WHERE text are concatenated; the key value
			' travels as a parameter.
			selectText = "SELECT " & m_SelectString34 & "  FROM [FoodGroups] TM1" & m_WhereString & "  ORDER BY TM1.[FoodGroupID] "
			cmFoodGroupsSelect3 = connDefault.GetNewCommand(selectText, False)
			If cmFoodGroupsSelect3.IDbCommand.Parameters.Count = 0 Then
				cmFoodGroupsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
			End If
			cmFoodGroupsSelect3.SetParameter(0, rowFoodGroups("FoodGroupID"))
			FoodGroupsSelect3 = cmFoodGroupsSelect3.FetchData()
			RcdFound34 = 0
			ScanLoadFoodgroups()
		End Sub

		''' <summary>
		''' Adds and fills the same FoodGroupID parameter that ScanByFoodGroupID sets, for any
		''' command passed in.
		''' </summary>
		Private Sub SetParametersFoodGroupIDFoodgroups(ByVal m_Command As ReadWriteCommand)
			If m_Command.IDbCommand.Parameters.Count = 0 Then
				m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
			End If
			m_Command.SetParameter(0, rowFoodGroups("FoodGroupID"))
		End Sub

		''' <summary>
		''' Reads every group in FoodGroupID order. That ordering gives the startRow offsets in
		''' LoadDataFoodgroups a defined meaning.
		''' </summary>
		Private Sub ScanStartFoodgroups(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""
			Dim selectText As String
			selectText = "SELECT " & m_SelectString34 & "  FROM [FoodGroups] TM1" & m_WhereString & "  ORDER BY TM1.[FoodGroupID] "
			cmFoodGroupsSelect3 = connDefault.GetNewCommand(selectText, False)
			FoodGroupsSelect3 = cmFoodGroupsSelect3.FetchData()
			RcdFound34 = 0
			ScanLoadFoodgroups()
		End Sub

		''' <summary>
		''' Has nothing to set, because the unfiltered group query takes no parameters.
		''' </summary>
		Private Sub SetParametersFoodgroupsFoodgroups(ByVal m_Command As ReadWriteCommand)
		End Sub

		Private Sub ScanNextFoodgroups()
			cmFoodGroupsSelect3.HasMoreRows = FoodGroupsSelect3.Read()
			RcdFound34 = 0
			ScanLoadFoodgroups()
		End Sub

		Private Sub SkipNextFoodgroups()
			cmFoodGroupsSelect3.HasMoreRows = FoodGroupsSelect3.Read()
			RcdFound34 = 0
			If cmFoodGroupsSelect3.HasMoreRows Then
				RcdFound34 = 1
			End If
		End Sub

		''' <summary>
		''' Copies columns 0 and 1, in the order given by m_SelectString34.
		''' </summary>
		Private Sub ScanLoadFoodgroups()
			Gx_mode = StatementType.Select
			If cmFoodGroupsSelect3.HasMoreRows Then
				RcdFound34 = 1
				rowFoodGroups("FoodGroupID") = dsDefault.Db.GetString(FoodGroupsSelect3, 0)
				rowFoodGroups("FoodGroup") = dsDefault.Db.GetString(FoodGroupsSelect3, 1)
			End If
		End Sub

		Private Sub ScanEndFoodgroups()
			FoodGroupsSelect3.Close()
		End Sub

		Private Sub AfterConfirmFoodgroups()
			OnFoodGroupsUpdating(New FoodGroupsEventArgs(rowFoodGroups, Gx_mode))
		End Sub

		Private Sub CreateNewRowFoodgroups()
			rowFoodGroups = FoodAnalysisSet.FoodGroups.NewFoodGroupsRow()
		End Sub

		''' <summary>
		''' Top-level load. BeginLoadData on the four tables suspends notifications, index
		''' maintenance and constraint checks while the depth-first scan adds rows. EndLoadData then
		''' resumes them and checks constraints, and EnforceConstraints is set back to its value
		''' from before the load.
		''' </summary>
		Private Sub LoadChildFoodgroups(ByVal startRow As Integer, ByVal maxRows As Integer)
			CreateNewRowFoodgroups()
			Dim enforcedConstraints As Boolean = FoodAnalysisSet.EnforceConstraints
			FoodAnalysisSet.ServeSize.BeginLoadData()
			FoodAnalysisSet.Food.BeginLoadData()
			FoodAnalysisSet.FoodCategory.BeginLoadData()
			FoodAnalysisSet.FoodGroups.BeginLoadData()
			ScanStartFoodgroups(startRow, maxRows)
			LoadDataFoodgroups(startRow, maxRows)
			FoodAnalysisSet.ServeSize.EndLoadData()
			FoodAnalysisSet.Food.EndLoadData()
			FoodAnalysisSet.FoodCategory.EndLoadData()
			FoodAnalysisSet.FoodGroups.EndLoadData()
			FoodAnalysisSet.EnforceConstraints = enforcedConstraints
		End Sub

		''' <summary>
		''' Skips startRow groups, then loads up to maxRows. With startRow 2 and maxRows 3, two
		''' skips move the reader to the third group, which is reloaded and added, followed by the
		''' fourth and fifth, unless the rows run out sooner.
		''' </summary>
		Private Sub LoadDataFoodgroups(ByVal startRow As Integer, ByVal maxRows As Integer)
			' Skipping only moves the reader. If rows run out during the skip, RcdFound34 stays 0
			' and nothing is loaded.
			While RcdFound34 <> 0 AndAlso startRow > 0
				SkipNextFoodgroups()
				startRow = startRow - 1
			End While
			Dim loadedRows As Integer = 0
			If RcdFound34 <> 0 Then
				' Reloads the row the reader now stands on. After skipping, rowFoodGroups still
				' holds the first row's values, which would otherwise be added.
				ScanLoadFoodgroups()
				' A negative maxRows never equals loadedRows, so the loop continues until the
				' reader is exhausted.
				While RcdFound34 <> 0 AndAlso loadedRows <> maxRows
					loadedRows = loadedRows + 1
					LoadRowFoodgroups()
					CreateNewRowFoodgroups()
					ScanNextFoodgroups()
				End While
			End If
			' The read loop ends with RcdFound34 at 0 when rows ran out, or at 1 when the limit
			' was reached. Forcing it to 1 whenever something was loaded is what FillByFoodGroupID
			' reads as "found".
			If loadedRows > 0 Then
				RcdFound34 = 1
			End If
			ScanEndFoodgroups()
		End Sub

		''' <summary>
		''' Same bracket of BeginLoadData and EndLoadData as LoadChildFoodgroups, but the scan is
		''' filtered to the key already placed in rowFoodGroups.
		''' </summary>
		Private Sub LoadByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim enforcedConstraints As Boolean = FoodAnalysisSet.EnforceConstraints
			FoodAnalysisSet.ServeSize.BeginLoadData()
			FoodAnalysisSet.Food.BeginLoadData()
			FoodAnalysisSet.FoodCategory.BeginLoadData()
			FoodAnalysisSet.FoodGroups.BeginLoadData()
			ScanByFoodGroupID(startRow, maxRows)
			LoadDataFoodgroups(startRow, maxRows)
			FoodAnalysisSet.ServeSize.EndLoadData()
			FoodAnalysisSet.Food.EndLoadData()
			FoodAnalysisSet.FoodCategory.EndLoadData()
			FoodAnalysisSet.FoodGroups.EndLoadData()
			FoodAnalysisSet.EnforceConstraints = enforcedConstraints
		End Sub

		''' <summary>
		''' Creates a detached category row preset with the current group's key, used as the
		''' category scan filter and as the loaded rows' foreign key.
		''' </summary>
		Private Sub CreateNewRowFoodcategory()
			rowFoodCategory = FoodAnalysisSet.FoodCategory.NewFoodCategoryRow()
			rowFoodCategory.FoodGroupID = rowFoodGroups.FoodGroupID
		End Sub

		Private Sub LoadChildFoodcategory()
			CreateNewRowFoodcategory()
			ScanStartFoodcategory()
			LoadDataFoodcategory()
		End Sub

		''' <summary>
		''' Same add, recreate and advance loop as the lower levels. Each category added loads all
		''' its foods and their serve sizes before the reader advances.
		''' </summary>
		Private Sub LoadDataFoodcategory()
			While RcdFound38 <> 0
				LoadRowFoodcategory()
				CreateNewRowFoodcategory()
				ScanNextFoodcategory()
			End While
			ScanEndFoodcategory()
		End Sub

		Private Sub AddRowFoodgroups()
			FoodAnalysisSet.FoodGroups.AddFoodGroupsRow(rowFoodGroups)
		End Sub

		''' <summary>
		''' Disposes the store that InitializeMembers created. The public loading, counting and
		''' saving methods call it in a Finally block or before throwing, so the next call starts
		''' with a new store.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub

		''' <summary>
		''' Resets the found flags, the deleted flags and the captured original values so that
		''' nothing carries over from a previous call. It also loads the two resource managers:
		''' Deklarit's shared instance for messages and this assembly's 'Tables' resources for table
		''' names.
		''' </summary>
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound34 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__FoodIDOriginal = New Object
			m__MeasureOriginal = New Object
			m__GramWeightOriginal = New Object
			_Gxremove85 = False
			RcdFound65 = 0
			m__FoodCategoryIDOriginal = New Object
			m__FoodNameOriginal = New Object
			m__MOISOriginal = New Object
			m__ENERGYOriginal = New Object
			m__ENERGYDFOriginal = New Object
			m__PROTOriginal = New Object
			m__FATOriginal = New Object
			m__CHOOriginal = New Object
			m__TOTSUGOriginal = New Object
			m__STARCHOriginal = New Object
			m__DFUNOriginal = New Object
			m__POriginal = New Object
			m__RETOriginal = New Object
			m__CHOLOriginal = New Object
			m__KOriginal = New Object
			m__CAOriginal = New Object
			m__MGOriginal = New Object
			m__FEOriginal = New Object
			m__ZNOriginal = New Object
			m__RETEQOriginal = New Object
			m__BCAREQOriginal = New Object
			m__B1Original = New Object
			m__B2Original = New Object
			m__NIACEQOriginal = New Object
			m__B3Original = New Object
			m__NIACDEROriginal = New Object
			m__FOLTOTOriginal = New Object
			m__VITCOriginal = New Object
			m__ETOHMOriginal = New Object
			m__TOTSATFDOriginal = New Object
			m__TOTMONOFDOriginal = New Object
			m__TOTPOLYFDOriginal = New Object
			m__SODIUMOriginal = New Object
			RcdFound33 = 0
			m__FoodGroupIDOriginal = New Object
			m__FoodCategoryOriginal = New Object
			RcdFound38 = 0
			m__FoodGroupOriginal = New Object
			IsModified = 0
			m_WhereString = ""
			' Fills Transaction only when none was assigned, so an explicitly assigned transaction
			' takes precedence over the thread slot.
			If Transaction Is Nothing Then
				Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
		End Sub

        ''' <summary>
        ''' Found flags, one per level: 34 for FoodGroups, 65 for ServeSize, 33 for Food and 38 for
        ''' FoodCategory. Each is 1 while its reader stands on a row that has been copied into that
        ''' level's current row.
        ''' </summary>
        Dim RcdFound34 As Short
        Dim RcdFound65 As Short
        Dim RcdFound33 As Short
        Dim RcdFound38 As Short
        Dim IsModified As Short
		Dim recordCount As Integer
        Dim scmdbuf As String
        Dim m_WhereString As String

		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' The set every private method reads and writes. Public methods point it at the caller's
		''' typed set before any loading or saving begins.
		''' </summary>
		Private FoodAnalysisSet As FoodAnalysisDataSet
        ''' <summary>
        ''' One current row per level. Creating child rows and matching changed children both read
        ''' the parent's key from these fields.
        ''' </summary>
        Private rowServeSize As FoodAnalysisDataSet.ServeSizeRow
        Private rowFood As FoodAnalysisDataSet.FoodRow
        Private rowFoodCategory As FoodAnalysisDataSet.FoodCategoryRow
        Private rowFoodGroups As FoodAnalysisDataSet.FoodGroupsRow
		''' <summary>
		''' Created on the first GetFillParameters call; only element 0 is read by the parameterless
		''' typed Fill.
		''' </summary>
		Private fillDataParameters() As SqlCeParameter
        ''' <summary>
        ''' Column list shared by both group scans; ScanLoadFoodgroups reads these two columns at
        ''' indexes 0 and 1.
        ''' </summary>
        Private ReadOnly m_SelectString34 As String = "TM1.[FoodGroupID], TM1.[FoodGroup]"

		Private dsDefault As DataStore
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		Private connDefault As ReadWriteConnection
		''' <summary>
		''' Command and reader fields exist per level, so a parent's reader stays open while its
		''' children's readers are opened and closed.
		''' </summary>
		Private cmFoodGroupsSelect1 As ReadWriteCommand
		Private FoodGroupsSelect1 As IDataReader
		Private cmServeSizeSelect2 As ReadWriteCommand
		Private ServeSizeSelect2 As IDataReader
		Private cmFoodSelect1 As ReadWriteCommand
		Private FoodSelect1 As IDataReader
		Private cmFoodCategorySelect1 As ReadWriteCommand
		Private FoodCategorySelect1 As IDataReader
		Private cmFoodGroupsSelect3 As ReadWriteCommand
		Private FoodGroupsSelect3 As IDataReader
		''' <summary>
		''' Statement type of the row currently being written, passed to the Updating events. The
		''' four sMode fields hold saved copies per level around nested processing.
		''' </summary>
		Private Gx_mode As StatementType
		Private sMode65 As StatementType
		Private sMode33 As StatementType
		Private sMode38 As StatementType
		Private sMode34 As StatementType
		Private m_Command As ReadWriteCommand

#Region "ServeSize Event Handling"
		''' <summary>
		''' ServeSizeUpdating fires before each statement with its intended type, and
		''' ServeSizeUpdated fires after the statement succeeds. A handler that throws aborts
		''' Update, which then rolls back.
		''' </summary>
		Public Delegate Sub ServeSizeUpdateEventHandler(ByVal sender As Object, ByVal e As ServeSizeEventArgs)

		Public Event ServeSizeUpdated As ServeSizeUpdateEventHandler
        Public Event ServeSizeUpdating As ServeSizeUpdateEventHandler
        ''' <summary>
        ''' Deleted-row flag shared by the Food, FoodCategory and FoodGroups levels; each level
        ''' reads it right after its own ReadRow call. _Gxremove85 serves only the ServeSize level.
        ''' </summary>
        Dim _Gxremove As Boolean
        Dim m__FoodIDOriginal As Object
        Dim m__MeasureOriginal As Object
        Dim m__GramWeightOriginal As Object
        Dim _Gxremove85 As Boolean

		Private Sub OnServeSizeUpdated(ByVal e As ServeSizeEventArgs)
			RaiseEvent ServeSizeUpdated(Me, e)
		End Sub

		Private Sub OnServeSizeUpdating(ByVal e As ServeSizeEventArgs)
			RaiseEvent ServeSizeUpdating(Me, e)
		End Sub

		''' <summary>
		''' Carries the serve-size row being written and the statement type. For deletes the row is
		''' the clone holding the original values.
		''' </summary>
		Public Class ServeSizeEventArgs
			Inherits EventArgs

            Public Sub New(ByVal row As FoodAnalysisDataSet.ServeSizeRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return Me.m_statementType
                End Get
            End Property

			''' <summary>
			''' Settable, so a handler may swap in a different row object on the event arguments it
			''' receives.
			''' </summary>
			Public Property Row() As FoodAnalysisDataSet.ServeSizeRow
				Get
					Return Me.m_dataRow
				End Get
				Set(ByVal Value As FoodAnalysisDataSet.ServeSizeRow)
					m_dataRow = Value
				End Set
			End Property


			Private m_statementType As StatementType
			Private m_dataRow As FoodAnalysisDataSet.ServeSizeRow
		End Class

#End Region

#Region "Food Event Handling"
		''' <summary>
		''' Events around each Food statement. The Updating event fires after the nonzero-nutrient
		''' validation, so handlers see only rows that passed it.
		''' </summary>
		Public Delegate Sub FoodUpdateEventHandler(ByVal sender As Object, ByVal e As FoodEventArgs)

		Public Event FoodUpdated As FoodUpdateEventHandler
        Public Event FoodUpdating As FoodUpdateEventHandler
        Dim m__FoodCategoryIDOriginal As Object
        Dim m__FoodNameOriginal As Object
        Dim m__MOISOriginal As Object
        Dim m__ENERGYOriginal As Object
        Dim m__ENERGYDFOriginal As Object
        Dim m__PROTOriginal As Object
        Dim m__FATOriginal As Object
        Dim m__CHOOriginal As Object
        Dim m__TOTSUGOriginal As Object
        Dim m__STARCHOriginal As Object
        Dim m__DFUNOriginal As Object
        Dim m__POriginal As Object
        Dim m__RETOriginal As Object
        Dim m__CHOLOriginal As Object
        Dim m__KOriginal As Object
        Dim m__CAOriginal As Object
        Dim m__MGOriginal As Object
        Dim m__FEOriginal As Object
        Dim m__ZNOriginal As Object
        Dim m__RETEQOriginal As Object
        Dim m__BCAREQOriginal As Object
        Dim m__B1Original As Object
        Dim m__B2Original As Object
        Dim m__NIACEQOriginal As Object
        Dim m__B3Original As Object
        Dim m__NIACDEROriginal As Object
        Dim m__FOLTOTOriginal As Object
        Dim m__VITCOriginal As Object
        Dim m__ETOHMOriginal As Object
        Dim m__TOTSATFDOriginal As Object
        Dim m__TOTMONOFDOriginal As Object
        Dim m__TOTPOLYFDOriginal As Object
        Dim m__SODIUMOriginal As Object

		Private Sub OnFoodUpdated(ByVal e As FoodEventArgs)
			RaiseEvent FoodUpdated(Me, e)
		End Sub

		Private Sub OnFoodUpdating(ByVal e As FoodEventArgs)
			RaiseEvent FoodUpdating(Me, e)
		End Sub

		''' <summary>
		''' Carries the food row and statement type for the Food events; the row is a clone of
		''' original values for deletes.
		''' </summary>
		Public Class FoodEventArgs
			Inherits EventArgs

            Public Sub New(ByVal row As FoodAnalysisDataSet.FoodRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return Me.m_statementType
                End Get
            End Property

			Public Property Row() As FoodAnalysisDataSet.FoodRow
				Get
					Return Me.m_dataRow
				End Get
				Set(ByVal Value As FoodAnalysisDataSet.FoodRow)
					m_dataRow = Value
				End Set
			End Property


			Private m_statementType As StatementType
			Private m_dataRow As FoodAnalysisDataSet.FoodRow
		End Class

#End Region

#Region "FoodCategory Event Handling"
		''' <summary>
		''' Events around each FoodCategory statement, raised in the same order as the other levels.
		''' </summary>
		Public Delegate Sub FoodCategoryUpdateEventHandler(ByVal sender As Object, ByVal e As FoodCategoryEventArgs)

		Public Event FoodCategoryUpdated As FoodCategoryUpdateEventHandler
        Public Event FoodCategoryUpdating As FoodCategoryUpdateEventHandler
        Dim m__FoodGroupIDOriginal As Object
        Dim m__FoodCategoryOriginal As Object

		Private Sub OnFoodCategoryUpdated(ByVal e As FoodCategoryEventArgs)
			RaiseEvent FoodCategoryUpdated(Me, e)
		End Sub

		Private Sub OnFoodCategoryUpdating(ByVal e As FoodCategoryEventArgs)
			RaiseEvent FoodCategoryUpdating(Me, e)
		End Sub

		''' <summary>
		''' Carries the category row and statement type for the FoodCategory events.
		''' </summary>
		Public Class FoodCategoryEventArgs
			Inherits EventArgs

            Public Sub New(ByVal row As FoodAnalysisDataSet.FoodCategoryRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return Me.m_statementType
                End Get
            End Property

			Public Property Row() As FoodAnalysisDataSet.FoodCategoryRow
				Get
					Return Me.m_dataRow
				End Get
				Set(ByVal Value As FoodAnalysisDataSet.FoodCategoryRow)
					m_dataRow = Value
				End Set
			End Property


			Private m_statementType As StatementType
			Private m_dataRow As FoodAnalysisDataSet.FoodCategoryRow
		End Class

#End Region

#Region "FoodGroups Event Handling"
		''' <summary>
		''' Events around each FoodGroups statement. In Update these fire for the group before any
		''' of its categories' events during inserts and updates, and after them during deletes.
		''' </summary>
		Public Delegate Sub FoodGroupsUpdateEventHandler(ByVal sender As Object, ByVal e As FoodGroupsEventArgs)

		Public Event FoodGroupsUpdated As FoodGroupsUpdateEventHandler
        Public Event FoodGroupsUpdating As FoodGroupsUpdateEventHandler
        Dim m__FoodGroupOriginal As Object

		Private Sub OnFoodGroupsUpdated(ByVal e As FoodGroupsEventArgs)
			RaiseEvent FoodGroupsUpdated(Me, e)
		End Sub

		Private Sub OnFoodGroupsUpdating(ByVal e As FoodGroupsEventArgs)
			RaiseEvent FoodGroupsUpdating(Me, e)
		End Sub

		''' <summary>
		''' Carries the group row and statement type for the FoodGroups events.
		''' </summary>
		Public Class FoodGroupsEventArgs
			Inherits EventArgs

            Public Sub New(ByVal row As FoodAnalysisDataSet.FoodGroupsRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return Me.m_statementType
                End Get
            End Property

			Public Property Row() As FoodAnalysisDataSet.FoodGroupsRow
				Get
					Return Me.m_dataRow
				End Get
				Set(ByVal Value As FoodAnalysisDataSet.FoodGroupsRow)
					m_dataRow = Value
				End Set
			End Property


			Private m_statementType As StatementType
			Private m_dataRow As FoodAnalysisDataSet.FoodGroupsRow
		End Class

#End Region

#Region "Exceptions"
        ''' <summary>
        ''' Thrown by the single-group Fill when no row has the requested key. It offers the usual
        ''' four constructors, including the serialization constructor that a Serializable exception
        ''' needs.
        ''' </summary>
        <Serializable()> Public Class FoodGroupsNotFoundException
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

			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			  ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

        ''' <summary>
        ''' Thrown by CheckDeleteErrorsServesize when ClientFoodAnalysis rows still reference the
        ''' serve size being deleted.
        ''' </summary>
        <Serializable()> Public Class ClientFoodAnalysisInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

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

        ''' <summary>
        ''' Thrown by InsertFood when the command reports a duplicate FoodID.
        ''' </summary>
        <Serializable()> Public Class FoodDuplicateKeyException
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

			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			  ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

        ''' <summary>
        ''' Thrown by InsertFoodcategory when the command reports a duplicate FoodCategoryID.
        ''' </summary>
        <Serializable()> Public Class FoodCategoryDuplicateKeyException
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

			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			  ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

        ''' <summary>
        ''' Thrown by InsertFoodgroups when the command reports a duplicate FoodGroupID.
        ''' </summary>
        <Serializable()> Public Class FoodGroupsDuplicateKeyException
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

			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			  ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
#End Region

        ''' <summary>
        ''' Sets up nothing itself; each public method builds its own state through
        ''' InitializeMembers.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class
End Namespace
