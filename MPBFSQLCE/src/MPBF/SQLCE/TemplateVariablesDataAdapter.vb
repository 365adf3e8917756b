' Loads rows of the TemplateVariables table of a SQL Server Compact database into a typed
' TemplateVariablesDataSet and writes the dataset's changes back. Each fill opens a connection
' through a DataStore and reads query results forward into one working row, rowTemplateVariables.
' That row is added to the table and replaced by a fresh one for the next record. Update walks the
' changed rows inside one transaction and chooses insert, update or delete from each row's state,
' raising the Updating and Updated events around each statement. Per-call state lives in instance
' fields shared by every method, so each public call runs InitializeMembers first and Cleanup
' last.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.Common
Imports System.Globalization
Imports System.Threading
Imports System.Resources
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.Utils
Imports Deklarit.Utils
Imports DeKalritLib = Deklarit.Data

Namespace MPBF.SQLCE
	''' <summary>
	''' Implements both the general IDataAdapter and the table-specific interface, so several
	''' members below implement a method of each at once.
	''' </summary>
	Public Class TemplateVariablesDataAdapter
		Implements IDataAdapter, ITemplateVariablesDataAdapter
#Region " Members "
		''' <summary>
		''' The dataset the current call reads into or writes from; InitializeMembers replaces it
		''' with an empty one, and the caller's dataset is assigned afterwards.
		''' </summary>
		Private TemplateVariablesSet as TemplateVariablesDataSet
		''' <summary>
		''' Passed to GetReadWriteConnection on every call; when it is Nothing, Initialize fills it
		''' from the thread's named data slot, and it then stays set for later calls.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' The working row: during a fill a detached new row that the scan fills before it is
		''' added; during Update each changed row in turn, or a clone of its original values when it
		''' is deleted.
		''' </summary>
		Private rowTemplateVariables As TemplateVariablesDataSet.TemplateVariablesRow
		''' <summary>
		''' Created on demand by GetFillParameters; once the caller sets the first parameter's
		''' value, Fill(dataSet) loads only that key.
		''' </summary>
		Private fillDataParameters() As SqlCeParameter
		''' <summary>
		''' Column list shared by both scan queries; TM1 is the table alias used in their FROM
		''' clause.
		''' </summary>
		Private ReadOnly m_SelectString71 As String
#End Region

#Region " Constructor/Initialization "
		Public Sub New()
			m_SelectString71 = "TM1.[TemplateVariableID], TM1.[TemplateVariable], TM1.[DatabaseField]"
		End Sub

		''' <summary>
		''' Must run before any database access: it resets the counters and the resource managers
		''' and builds a new DataStore on the configured connection string and transaction slot,
		''' which Cleanup later disposes.
		''' </summary>
		Private Sub InitializeMembers()
			TemplateVariablesSet = New TemplateVariablesDataSet()
			Initialize()
			dsDefault = New DeKalritLib.DataStore( _
				new DeKalritLib.SqlCeHandler(), vellaLix.MPBF.SQLCE.Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
		End Sub
#End Region

#Region " IDataAdapter / IAdapter Implementation "
		''' <summary>
		''' Setting this before a call makes the connection join that transaction.
		''' </summary>
		Public Property Transaction() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(Value As IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		''' <summary>
		''' The getter returns Passthrough whatever value is assigned, since the setter stores
		''' nothing.
		''' </summary>
		Public Property MissingMappingAction() as MissingMappingAction Implements ITemplateVariablesDataAdapter.MissingMappingAction 
			Get
                MissingMappingAction = System.Data.MissingMappingAction.Passthrough
            End Get
            Set(Value As MissingMappingAction )
			End Set
		End Property

		''' <summary>
		''' The getter returns Ignore whatever value is assigned, since the setter stores nothing.
		''' </summary>
		Public Property MissingSchemaAction() as MissingSchemaAction Implements ITemplateVariablesDataAdapter.MissingSchemaAction 
			Get
                MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
            End Get
            Set(Value As MissingSchemaAction )
			End Set
		End Property

		''' <summary>
		''' Returns a new, empty collection on each read, so mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Property TableMappings() as ITableMappingCollection Implements ITemplateVariablesDataAdapter.TableMappings 
			Get
				Dim TableMappings_Ref As DataTableMappingCollection = new DataTableMappingCollection()
				TableMappings = TableMappings_Ref
			End Get
		End Property


		''' <summary>
		''' Reads no schema from the database: it copies the dataset's existing tables into an array
		''' and ignores SchemaType; a dataset with no tables gives a zero-length array, because the
		''' upper bound is -1.
		''' </summary>
		Public Overridable Function FillSchema(DataSet As DataSet, SchemaType As SchemaType ) As DataTable() Implements ITemplateVariablesDataAdapter.FillSchema 
			Dim t(DataSet.Tables.Count - 1) as DataTable
			DataSet.Tables.CopyTo( t, 0 )
			FillSchema = t
		End Function

#End Region

#Region " DataSet...Adapter Implementation "


		''' <summary>
		''' Converts the record's TemplateVariableID with CInt and delegates to the key overload, so
		''' a missing row raises TemplateVariablesNotFoundException.
		''' </summary>
		Public Overridable Function Fill( _
			dataSet As TemplateVariablesDataSet, _
			dataRecord as IDataRecord _
		) As Integer

			Fill = Fill(dataSet, CInt(dataRecord("TemplateVariableID")))
        End Function


		''' <summary>
		''' Same as the IDataRecord overload, but it reads the key from a DataRow.
		''' </summary>
		Public Overridable Function Fill( _
			dataSet As TemplateVariablesDataSet, _
			dataRecord as DataRow _
		) As Integer

			Fill = Fill(dataSet, CInt(dataRecord("TemplateVariableID")))
        End Function


        ''' <summary>
        ''' Turns a False from FillByTemplateVariableID into TemplateVariablesNotFoundException,
        ''' whose message names the table through the "Tables" resources; it returns 0, not a row
        ''' count.
        ''' </summary>
        Public Overridable Function Fill( _
            dataSet As TemplateVariablesDataSet, _
            templateVariableID As Integer _
        ) As Integer Implements ITemplateVariablesDataAdapter.Fill

            If Not FillByTemplateVariableID(dataSet, templateVariableID) Then
                Throw New TemplateVariablesNotFoundException( _
                    String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                       resourceManagerTables.GetString("TemplateVariables")))
			End If

            Fill = 0
        End Function


		Public Overridable Function Fill( _
			dataSet as TemplateVariablesDataSet _
		) As Integer Implements ITemplateVariablesDataAdapter.Fill
            ' A key set through GetFillParameters restricts the load to one row; for example, the
            ' value 5 becomes "5" through ToString and is parsed back to 5.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Me.Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
            Else
    			Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    Me.TemplateVariablesSet = dataSet
                    ' startRow 0 skips nothing, and maxRows -1 never equals recCount, which starts
                    ' counting at 1, so every row is read.
                    LoadChildTemplatevariables(0, -1)
                    ' Marks the loaded rows Unchanged, so a later Update does not insert them
                    ' again.
                    dataSet.AcceptChanges()
                Finally
			        Cleanup()
                End Try
            End If

            Fill = 0
        End Function

        ''' <summary>
        ''' Puts the key into a detached new row only to supply the scan's parameter; success is
        ''' read from RcdFound71, which LoadDataTemplatevariables leaves at 1 when at least one row
        ''' was loaded.
        ''' </summary>
        Public Overridable Function FillByTemplateVariableID( _
            ByVal dataSet as TemplateVariablesDataSet, _
            ByVal templateVariableID as integer _
        ) as boolean Implements ITemplateVariablesDataAdapter.FillByTemplateVariableID

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.TemplateVariablesSet = dataSet
                rowTemplateVariables = Me.TemplateVariablesSet.TemplateVariables.NewTemplateVariablesRow()
                rowTemplateVariables.TemplateVariableID = templateVariableID
                LoadByTemplateVariableID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' RcdFound71 is a field, so its value survives Cleanup.
            If RcdFound71 = 0 Then
                FillByTemplateVariableID = False

            Else
                FillByTemplateVariableID = True
            End If

        End Function

		Public Overridable Function Fill( _
			dataSet As DataSet _
		) As Integer Implements IDataAdapter.Fill , ITemplateVariablesDataAdapter.Fill 

			' TryCast gives Nothing for a dataset that is not a TemplateVariablesDataSet, which
			' selects the merge branch.
			Me.TemplateVariablesSet = TryCast(dataSet, TemplateVariablesDataSet)

			If Not Me.TemplateVariablesSet Is Nothing Then
				Fill = Fill(Me.TemplateVariablesSet)
			Else
				Me.TemplateVariablesSet = New TemplateVariablesDataSet()
				Fill(Me.TemplateVariablesSet)
				' Merge copies the loaded TemplateVariables table into the caller's untyped
				' dataset and adds the table if it is absent.
				dataSet.Merge(Me.TemplateVariablesSet)
				Fill = 0
			End If
        End Function

		''' <summary>
		''' Skips startRow rows of the key-ordered scan, then loads up to maxRows; for example,
		''' startRow 20 with maxRows 10 loads the 21st to 30th rows, maxRows 0 loads none, and a
		''' negative maxRows loads all remaining rows.
		''' </summary>
		Public Overridable Function FillPage( _
			dataSet as TemplateVariablesDataSet, _
			startRow as Integer, _
			maxRows as Integer _
		) As Integer Implements ITemplateVariablesDataAdapter.FillPage

			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				Me.TemplateVariablesSet = dataSet
				LoadChildTemplatevariables(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			FillPage = 0
		End Function

		''' <summary>
		''' Counts every row with COUNT(*); Cleanup runs even when the query fails.
		''' </summary>
		Public Overridable Function GetRecordCount () as integer Implements ITemplateVariablesDataAdapter.GetRecordCount
			try
				InitializeMembers()
				GetRecordCount = GetInternalRecordCount()
			Finally
				Cleanup()
			end try
		End Function

		'Internal method that doesn't set up members
		Private Function GetInternalRecordCount () as Integer
			' Relies on the caller having run InitializeMembers, because dsDefault must already
			' exist.
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmTemplateVariablesSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [TemplateVariables] ", False)
			TemplateVariablesSelect1 = cmTemplateVariablesSelect1.FetchData()

			' A NULL count is treated as 0.
			If TemplateVariablesSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = TemplateVariablesSelect1.GetInt32(0)
			End If
			' Only the reader is closed here; the connection stays open until Cleanup.
			TemplateVariablesSelect1.Close()

			GetInternalRecordCount = recordCount
		End Function

		''' <summary>
		''' Builds a single Int parameter on the first call and returns the same array afterwards,
		''' so a value the caller sets is the one Fill(dataSet) sees.
		''' </summary>
		Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			If Me.fillDataParameters Is Nothing Then
				Me.fillDataParameters = New SqlCeParameter() { _
					New SqlCeParameter("TemplateVariableID", SqlDbType.Int) _
				}
			End If

			GetFillParameters = Me.fillDataParameters
		End Function

		Public Overridable Function Update(dataSet as DataSet) as Integer Implements IDataAdapter.Update , ITemplateVariablesDataAdapter.Update 
			InitializeMembers()

			' An untyped dataset leaves TemplateVariablesSet Nothing and leads to the
			' ArgumentException below.
			TemplateVariablesSet = TryCast(dataSet, TemplateVariablesDataSet)
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			If Not Me.TemplateVariablesSet Is Nothing Then
				Try
					' All statements share one transaction, and AcceptChanges runs only after the
					' commit, so on failure both the database and the dataset keep their state
					' from before the call.
					connDefault.BeginTransaction()
					
					For Each tmpRow As TemplateVariablesDataset.TemplateVariablesRow In TemplateVariablesSet.TemplateVariables
						rowTemplateVariables = tmpRow

						' ReadRowTemplatevariables must run first, because it sets Gx_mode, the
						' original values and _Gxremove, which the branch below reads.
						If (Helpers.IsRowChanged(rowTemplateVariables)) Then
						ReadRowTemplatevariables()
						' Added rows are inserted; of the remaining changed rows, Deleted ones are
						' deleted and all others are updated.
						If (rowTemplateVariables.RowState = DataRowState.Added) Then
							InsertTemplatevariables()
								Else
							If _Gxremove then
								Delete()
							Else
								UpdateTemplatevariables()
							End If
						End If
						End If
					Next

					connDefault.Commit()
					dataSet.AcceptChanges()

				Catch e As Exception
					' Undoes every statement of this call, then rethrows; Finally still disposes
					' the store.
					connDefault.Rollback()
                	Throw e
				Finally
					Cleanup()
				End Try

				Else
                    ' This branch lies outside the Try, so the store is disposed here before
                    ' throwing.
                    Cleanup()
                    Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If


			Update = 0

		End Function

#End Region 'End of Interface Implementation

#Region " Current row (rowTemplateVariables) related routines "
        ''' <summary>
        ''' A row can be added to the table only once, so callers create a new working row after
        ''' this.
        ''' </summary>
        Private Sub LoadRowTemplatevariables()   

           ' UPDATE working record variables
			Me.AddRowTemplatevariables()
		End Sub

		''' <summary>
		''' Derives Gx_mode from the row state and captures the original column values for the row
		''' about to be written.
		''' </summary>
		Private Sub ReadRowTemplatevariables()
			' UPDATE Mode
			Gx_mode = Mode.FromRowState(rowTemplateVariables.RowState)

			' Store original values
		    If rowTemplateVariables.RowState <> DataRowState.Added Then
                    ' Rows that are not Added have an Original version to read from.
                    m__TemplateVariableOriginal = Me.rowTemplateVariables("TemplateVariable", DataRowVersion.Original)
                    m__DatabaseFieldOriginal = Me.rowTemplateVariables("DatabaseField", DataRowVersion.Original)
			Else
                    ' Added rows have no Original version, so the current values stand in as
                    ' originals.
                    m__TemplateVariableOriginal = Me.rowTemplateVariables("TemplateVariable")
                    m__DatabaseFieldOriginal = Me.rowTemplateVariables("DatabaseField")
			End If

			' Decision to Insert or Update
			_Gxremove = (rowTemplateVariables.RowState = DataRowState.Deleted)

			If _Gxremove Then
				' A Deleted row's current values cannot be read, so later steps work on a clone
				' that holds its original values.
				rowTemplateVariables = DataSetUtil.CloneOriginalDataRow(rowTemplateVariables)
			End If
		End Sub

		' Primary Key Reads
		Private Sub GetByPrimaryKey()
			' Reads the row whose key is in the working row, copies its columns into it, and sets
			' RcdFound71 to 1 when found or 0 when not.
			Dim cmGetbyprimarykey as ReadWriteCommand
			cmGetbyprimarykey = connDefault.GetNewCommand("SELECT [TemplateVariableID], [TemplateVariable], [DatabaseField] FROM [TemplateVariables] WHERE [TemplateVariableID] = ? ", False)
            
			' Create Parameters for command
			' Encapsulated command creation
			If cmGetbyprimarykey.IDbCommand.Parameters.Count = 0 Then
				' Adds the positional parameter only when the command has none yet, so it is never
				' added twice.
				cmGetbyprimarykey.IDbCommand.Parameters.Add( _
					new SqlCeParameter("TemplateVariableID", SqlDbType.Int))
			End if
			cmGetbyprimarykey.SetParameter(0, rowTemplateVariables("TemplateVariableID"))

			Dim drGetbyprimarykey as IDataReader
			drGetbyprimarykey = cmGetbyprimarykey.FetchData()

			' Load data from data reader to row
			If cmGetbyprimarykey.HasMoreRows Then
				RcdFound71 = 1
				rowTemplateVariables("TemplateVariableID") = dsDefault.Db.GetInt32(drGetbyprimarykey, 0)
				rowTemplateVariables("TemplateVariable") = dsDefault.Db.GetString(drGetbyprimarykey, 1)
				rowTemplateVariables("DatabaseField") = dsDefault.Db.GetString(drGetbyprimarykey, 2)
				
				sMode71 = Gx_mode
				Gx_mode = StatementType.Select

				' Gx_mode is restored, so it is unchanged after the read.
				Gx_mode = sMode71

			Else
				' No row found
				RcdFound71 = 0
			End If
			drGetbyprimarykey.Close()
		End Sub

		''' <summary>
		''' Raises Updating, assigns the next key, inserts the row and raises Updated.
		''' </summary>
		Private Sub InsertTemplatevariables()

			AfterConfirmTemplatevariables()

			'Before Insert, compute the next AutoNumber value
			Dim cmGetMaxIntKey As ReadWriteCommand
			cmGetMaxIntKey = connDefault.GetNewCommand("SELECT  MAX(TemplateVariableID) FROM [TemplateVariables] ", True)

            Dim drGetMaxIntKey As IDataReader = cmGetMaxIntKey.FetchData

            If drGetMaxIntKey.IsDBNull(0) Then
                ' MAX over an empty table returns NULL, so the first key is 1.
                rowTemplateVariables.TemplateVariableID = 1
                Else
                ' The new key is the largest one plus 1; for example, MAX 7 gives 8, and it is
                ' written into the dataset row, so the caller sees it after the update.
                rowTemplateVariables.TemplateVariableID = CInt(drGetMaxIntKey.GetInt64(0) + 1)
            End If
			drGetMaxIntKey.Close()

			' INSERT record
			Dim cmTemplateVariablesInsert as ReadWriteCommand
			' The parameters are positional, so they must be added in the same order as the ?
			' placeholders.
			cmTemplateVariablesInsert = connDefault.GetNewCommand( _
				"INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (?, ?, ?)", False)

			' Create Parameters for command
			' Encapsulated command creation
			If cmTemplateVariablesInsert.IDbCommand.Parameters.Count = 0 Then
				cmTemplateVariablesInsert.IDbCommand.Parameters.Add( _
					new SqlCeParameter("TemplateVariableID", SqlDbType.Int))
				cmTemplateVariablesInsert.IDbCommand.Parameters.Add( _
					new SqlCeParameter("TemplateVariable", SqlDbType.NVarChar, 50))
				cmTemplateVariablesInsert.IDbCommand.Parameters.Add( _
					new SqlCeParameter("DatabaseField", SqlDbType.NVarChar, 50))
			End if
			' With PrimaryKey added to ErrorMask, a key clash is read from DupKey after execution
			' and raised as DuplicateKeyException.
			cmTemplateVariablesInsert.ErrorMask = cmTemplateVariablesInsert.ErrorMask Or ErrorMask.PrimaryKey
			cmTemplateVariablesInsert.SetParameter(0, rowTemplateVariables("TemplateVariableID"))
			cmTemplateVariablesInsert.SetParameter(1, rowTemplateVariables("TemplateVariable"))
			cmTemplateVariablesInsert.SetParameter(2, rowTemplateVariables("DatabaseField"))

			cmTemplateVariablesInsert.ExecuteStmt()
			If cmTemplateVariablesInsert.DupKey Then
				Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
			End If

			OnTemplateVariablesUpdated(New TemplateVariablesEventArgs(rowTemplateVariables, StatementType.Insert))

			EndLevelTemplatevariables()


		End Sub

		''' <summary>
		''' Raises Updating, writes both value columns and raises Updated.
		''' </summary>
		Private Sub UpdateTemplatevariables()

			AfterConfirmTemplatevariables()

			' UPDATE record
			Dim cmTemplateVariablesUpdate As ReadWriteCommand
			' Matches on the key alone; the original values captured by ReadRowTemplatevariables
			' take no part in the statement.
			cmTemplateVariablesUpdate = connDefault.GetNewCommand("UPDATE [TemplateVariables] SET [TemplateVariable]=?, [DatabaseField]=?  WHERE [TemplateVariableID] = ?", False)

			' Create Parameters for command
			' Encapsulated command creation
			If cmTemplateVariablesUpdate.IDbCommand.Parameters.Count = 0 Then
				cmTemplateVariablesUpdate.IDbCommand.Parameters.Add( _
					new SqlCeParameter("TemplateVariable", SqlDbType.NVarChar, 50))
				cmTemplateVariablesUpdate.IDbCommand.Parameters.Add( _
					new SqlCeParameter("DatabaseField", SqlDbType.NVarChar, 50))
				cmTemplateVariablesUpdate.IDbCommand.Parameters.Add( _
					new SqlCeParameter("TemplateVariableID", SqlDbType.Int))
			End if
			cmTemplateVariablesUpdate.SetParameter(0, rowTemplateVariables("TemplateVariable"))
			cmTemplateVariablesUpdate.SetParameter(1, rowTemplateVariables("DatabaseField"))
			' The key is the third placeholder, after the two SET values, so it takes index 2.
			cmTemplateVariablesUpdate.SetParameter(2, rowTemplateVariables("TemplateVariableID"))


			cmTemplateVariablesUpdate.ExecuteStmt()

			OnTemplateVariablesUpdated(New TemplateVariablesEventArgs(rowTemplateVariables, StatementType.Update))

			EndLevelTemplatevariables()

		End Sub

		''' <summary>
		''' Gx_mode is set to Delete before the Updating event, so handlers see the delete rather
		''' than the mode derived from the row state.
		''' </summary>
		Private Sub Delete()

			Gx_mode = StatementType.Delete
			AfterConfirmTemplatevariables()

			' DELETE record
			Dim cmTemplateVariablesDelete As ReadWriteCommand
			cmTemplateVariablesDelete = connDefault.GetNewCommand("DELETE FROM [TemplateVariables]  WHERE [TemplateVariableID] = ?", False)

			' Create Parameters for command
			' Encapsulated command creation
			If cmTemplateVariablesDelete.IDbCommand.Parameters.Count = 0 Then
				cmTemplateVariablesDelete.IDbCommand.Parameters.Add( _
					new SqlCeParameter("TemplateVariableID", SqlDbType.Int))
			End if
			cmTemplateVariablesDelete.ErrorMask = cmTemplateVariablesDelete.ErrorMask Or ErrorMask.DBConcurrency

			cmTemplateVariablesDelete.SetParameter(0, rowTemplateVariables("TemplateVariableID"))


			cmTemplateVariablesDelete.ExecuteStmt()
			OnTemplateVariablesUpdated(New TemplateVariablesEventArgs(rowTemplateVariables, StatementType.Delete))

			' Here rowTemplateVariables is the clone made in ReadRowTemplatevariables, not the row
			' inside the dataset being iterated.
			rowTemplateVariables.Delete()

			sMode71 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelTemplatevariables()
			' Gx_mode is saved and restored around EndLevelTemplatevariables, so it is Delete
			' again afterwards.
			Gx_mode = sMode71

		End Sub

		Private Sub EndLevelTemplatevariables()
			IsModified = 0
		End Sub

#End Region

#Region " SCAN Routines "
		''' <summary>
		''' startRow and maxRows are not used here; LoadDataTemplatevariables applies them. The key
		''' comes from the working row, which must already hold it.
		''' </summary>
		Private Sub ScanByTemplateVariableID(startRow as Integer, maxRows as Integer)
		    m_WhereString = " WHERE TM1.[TemplateVariableID] = ?"
			scmdbuf = "SELECT " & m_SelectString71 & "  FROM [TemplateVariables] TM1" & m_WhereString & "  ORDER BY TM1.[TemplateVariableID] "
			cmTemplateVariablesSelect4 = connDefault.GetNewCommand(scmdbuf, False)
			' Create Parameters for command
			' Encapsulated command creation
			If cmTemplateVariablesSelect4.IDbCommand.Parameters.Count = 0 Then
				cmTemplateVariablesSelect4.IDbCommand.Parameters.Add( _
					new SqlCeParameter("TemplateVariableID", SqlDbType.Int))
			End if
			cmTemplateVariablesSelect4.SetParameter(0, rowTemplateVariables("TemplateVariableID"))
			TemplateVariablesSelect4 = cmTemplateVariablesSelect4.FetchData()
			' Cleared before ScanLoadTemplatevariables, so it stays 0 when the query returns
			' nothing.
			RcdFound71 = 0
			ScanLoadTemplatevariables()
		End Sub

		''' <summary>
		''' With no WHERE clause, every row is returned in key order, which keeps the pages of
		''' FillPage consistent between calls.
		''' </summary>
		Private Sub ScanStartTemplatevariables(startRow as Integer, maxRows as Integer)
		    m_WhereString = ""
			scmdbuf = "SELECT " & m_SelectString71 & "  FROM [TemplateVariables] TM1" & m_WhereString & "  ORDER BY TM1.[TemplateVariableID] "
			cmTemplateVariablesSelect4 = connDefault.GetNewCommand(scmdbuf, False)
			TemplateVariablesSelect4 = cmTemplateVariablesSelect4.FetchData()
			RcdFound71 = 0
			ScanLoadTemplatevariables()
		End Sub


		''' <summary>
		''' Advances the reader, stores whether a row exists, and copies that row into the working
		''' row.
		''' </summary>
		Private Sub ScanNextTemplatevariables() 
			' ISNEXT AND ISPREVIOUS (Improve error processing to include errProcess)
			cmTemplateVariablesSelect4.HasMoreRows = TemplateVariablesSelect4.Read()
			RcdFound71 = 0
			ScanLoadTemplatevariables()
		End Sub


		''' <summary>
		''' Advances the reader without copying the row; LoadDataTemplatevariables uses this to skip
		''' the first startRow rows.
		''' </summary>
		Private Sub SkipNextTemplatevariables()
			' ISNEXT AND ISPREVIOUS (Improve error processing to include errProcess)
			cmTemplateVariablesSelect4.HasMoreRows = TemplateVariablesSelect4.Read()
			RcdFound71 = 0
			If cmTemplateVariablesSelect4.HasMoreRows Then
				RcdFound71 = 1
			End If
		End Sub

		''' <summary>
		''' Copies the reader's current row into the working row only when HasMoreRows is set;
		''' otherwise RcdFound71 keeps the 0 its callers assign.
		''' </summary>
		Private Sub ScanLoadTemplatevariables()
			' GXMODE
			Gx_mode = StatementType.Select
			If (cmTemplateVariablesSelect4.HasMoreRows) Then
				RcdFound71 = 1
				rowTemplateVariables("TemplateVariableID") = dsDefault.Db.GetInt32(TemplateVariablesSelect4, 0)
				rowTemplateVariables("TemplateVariable") = dsDefault.Db.GetString(TemplateVariablesSelect4, 1)
				rowTemplateVariables("DatabaseField") = dsDefault.Db.GetString(TemplateVariablesSelect4, 2)
			End if
		End Sub

		''' <summary>
		''' Closes the scan reader; LoadDataTemplatevariables calls it once the load ends.
		''' </summary>
		Private Sub ScanEndTemplatevariables()
			TemplateVariablesSelect4.Close()
		End Sub
#End Region

#Region " AfterTrn Routines "

		''' <summary>
		''' Handlers receive the row about to be written and the current Gx_mode.
		''' </summary>
		Private Sub AfterConfirmTemplatevariables()
			' AfterTrn Trigger is in afterconfirm.  Trigger code is executed, and only if true, corresponding 
			'  level is updated. Afterconfirm is also executed for inserts and deletes
			OnTemplateVariablesUpdating(New TemplateVariablesEventArgs(rowTemplateVariables, Gx_mode))
		End Sub
#End Region

#Region " Load/Add Row Routines "

		''' <summary>
		''' Creates a detached row holding the table's default values.
		''' </summary>
		Private Sub CreateNewRowTemplatevariables()
			rowTemplateVariables = TemplateVariablesSet.TemplateVariables.NewTemplateVariablesRow()
		End Sub

		Private Sub LoadChildTemplatevariables(startRow as Integer, maxRows as Integer)


			' Assign default values for newly inserted rowTemplateVariables
			CreateNewRowTemplatevariables()

			' Disable Constraint enforcement while merging records
			Dim enforceConstraints As [Boolean] = Me.TemplateVariablesSet.EnforceConstraints
			' BeginLoadData suspends constraint checks during the load; the EnforceConstraints
			' setting is saved and restored, so the load leaves it as it found it.
			Me.TemplateVariablesSet.TemplateVariables.BeginLoadData
			Me.ScanStartTemplatevariables(startRow, maxRows)
			LoadDataTemplatevariables(startRow, maxRows)

			' Re-enable constraint enforcement after merging records
			Me.TemplateVariablesSet.TemplateVariables.EndLoadData()
			Me.TemplateVariablesSet.EnforceConstraints() = enforceConstraints
		End Sub

		''' <summary>
		''' With rows 1, 2, 3, 4 and startRow 2, the scan starts on row 1; two skips reach row 3,
		''' which is copied and loaded first, and with maxRows 1 only row 3 is added.
		''' </summary>
		Private Sub LoadDataTemplatevariables(startRow as Integer, maxRows as Integer)
			' Skip records as directed by start row
			While (RcdFound71 <> 0 AndAlso startRow > 0)
                SkipNextTemplatevariables()
				startRow -= 1
			End While

			' Read up to maxRows or end of group
			Dim recCount as Integer = 0
			If (RcdFound71 <> 0) Then
				Me.ScanLoadTemplatevariables()
				While (RcdFound71 <> 0 AndAlso recCount <> maxRows)
					recCount += 1
					LoadRowTemplatevariables()
					' An added row cannot be reused, so a fresh one receives the next record; the
					' last one created is left detached.
					CreateNewRowTemplatevariables()
					Me.ScanNextTemplatevariables()
				End While
			End If
			' The loop ends with RcdFound71 at 0 whenever the reader runs out, so it is set back
			' to 1 here; without this, FillByTemplateVariableID would report an existing row as
			' missing.
			If recCount > 0 Then
				RcdFound71 = 1
			End If
			Me.ScanEndTemplatevariables()
		End Sub

		''' <summary>
		''' Uses the same load pattern as LoadChildTemplatevariables, but with the key-filtered
		''' scan.
		''' </summary>
		Private Sub LoadByTemplateVariableID(startRow as Integer, maxRows as Integer)

			' Disable Constraint enforcement while merging records
			Dim enforceConstraints As [Boolean] = Me.TemplateVariablesSet.EnforceConstraints
			Me.TemplateVariablesSet.TemplateVariables.BeginLoadData
			Me.ScanByTemplateVariableID(startRow, maxRows)

			LoadDataTemplatevariables(startRow, maxRows)

			' Re-enable constraint enforcement after merging records
			Me.TemplateVariablesSet.TemplateVariables.EndLoadData()
			Me.TemplateVariablesSet.EnforceConstraints() = enforceConstraints
		End Sub

		Private Sub AddRowTemplatevariables()
			' Adds the working row, which holds the values ScanLoadTemplatevariables copied into
			' it.
			Me.TemplateVariablesSet.TemplateVariables.AddTemplateVariablesRow( rowTemplateVariables )
		End Sub
#End Region


#Region " Events "
		''' <summary>
		''' The TemplateVariablesUpdated event is raised after the dataadapter inserts, 
		''' updates, or deletes a row. 
		''' </summary>
		Public Event TemplateVariablesUpdated as TemplateVariablesUpdateEventHandler

		Private Sub OnTemplateVariablesUpdated(e as TemplateVariablesEventArgs)
			' Handlers run synchronously; an exception thrown by one during Update reaches the
			' Catch there and rolls the transaction back.
			RaiseEvent TemplateVariablesUpdated(Me, e)
		End Sub

		''' <summary>
		''' The TemplateVariablesUpdating event is raised before the dataadapter 
		''' inserts, updates, or deletes a row.
		''' </summary>
		Public Event TemplateVariablesUpdating as TemplateVariablesUpdateEventHandler

		Private Sub OnTemplateVariablesUpdating(e as TemplateVariablesEventArgs)
			RaiseEvent TemplateVariablesUpdating(Me, e)
		End Sub

#End Region 'End of Event Processing Code

#Region " Protected Methods "
		' This class closes connections to the database at cleanup time
		Protected Sub Cleanup()
			' A disposed store is not reused; InitializeMembers builds a new one for the next
			' call.
			dsDefault.Dispose()
		End Sub
#End Region

#Region " Initialization "
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			' The "Tables" resources of this assembly supply the table name used in the not-found
			' message.
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound71 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__TemplateVariableOriginal = New Object()
			m__DatabaseFieldOriginal = New Object()
			IsModified = 0
			m_WhereString = ""
			' A transaction set explicitly takes priority over the one stored in the thread slot.
			If Transaction Is Nothing Then
				Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
		End Sub
#End Region

#Region "Внутренние переменные"
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager

		''' <summary>
		''' 1 when the last read or load produced a row, 0 otherwise; FillByTemplateVariableID
		''' derives its result from it.
		''' </summary>
		Dim RcdFound71 as Int16
		Dim IsModified as Int16
		Dim recordCount as Integer
		Dim scmdbuf as String
		Dim m_WhereString as String
		''' <summary>
		''' True while Update processes a row in the Deleted state.
		''' </summary>
		Dim _Gxremove as Boolean
		''' <summary>
		''' Values captured by ReadRowTemplatevariables for the row being written.
		''' </summary>
		Dim m__TemplateVariableOriginal as Object
		Dim m__DatabaseFieldOriginal as Object
		Dim dsDefault As DeKalritLib.DataStore

		''' <summary>
		''' Connection for the current call, taken from dsDefault.
		''' </summary>
		Dim connDefault As ReadWriteConnection
			Dim cmTemplateVariablesSelect1 As ReadWriteCommand
			Dim TemplateVariablesSelect1 As IDataReader
			''' <summary>
			''' Command and reader shared by every scan routine, so only one scan can be open at a
			''' time.
			''' </summary>
			Dim cmTemplateVariablesSelect4 As ReadWriteCommand
			Dim TemplateVariablesSelect4 As IDataReader

		''' <summary>
		''' Statement type of the current operation, passed to the Updating event.
		''' </summary>
		Dim Gx_mode as StatementType

		''' <summary>
		''' Temporary copy used to restore Gx_mode.
		''' </summary>
		Dim sMode71 as StatementType
#End Region

#Region " InnerRow Class "
		''' <summary>
		''' Carries the row and the statement type to handlers of both events.
		''' </summary>
		Public class TemplateVariablesEventArgs 
			Inherits System.EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As TemplateVariablesDataSet.TemplateVariablesRow

            Public Sub New(row As TemplateVariablesDataSet.TemplateVariablesRow, statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

			''' <summary>
			''' The StatementType that trigged this event
			''' </summary>
            Public ReadOnly Property StatementType() As StatementType
                Get
                    StatementType = m_statementType
                End Get
            End Property


			''' <summary>
			''' The current row
			''' </summary>
            Public Property Row() As TemplateVariablesDataSet.TemplateVariablesRow
                Get
                    Row = m_dataRow
                End Get
                Set(Value As TemplateVariablesDataSet.TemplateVariablesRow)
                    ' Replaces only the reference held by these arguments; the adapter keeps
                    ' writing its own working row.
                    m_dataRow = Value
                End Set
            End Property

        End Class
#End Region

#Region " Exceptions "
		''' <summary>
		''' The protected serialization constructor lets instances be rebuilt when the exception is
		''' deserialized.
		''' </summary>
		<Serializable()> _
		Public Class TemplateVariablesNotFoundException
			inherits DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region

#Region " Delegates "
		''' <summary>
		''' Signature shared by the Updating and Updated events.
		''' </summary>
		Public Delegate Sub TemplateVariablesUpdateEventHandler(sender As Object, e As TemplateVariablesEventArgs)
#End Region
    End Class
End Namespace
