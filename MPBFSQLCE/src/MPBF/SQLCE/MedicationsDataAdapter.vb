' Loads and saves rows of the Medications table in a SQL Server Compact database through a typed
' MedicationsDataSet, behind the standard data adapter interface. Each public entry point calls
' InitializeMembers to reset state and build a fresh data store, opens a connection tied to the
' current transaction, and disposes the store in Cleanup. Reads run a select, skip startRow
' records, then copy each reader row into a new typed row until maxRows rows are loaded. Update
' walks the changed rows inside one transaction, choosing insert, update or delete, and raises
' MedicationsUpdating before and MedicationsUpdated after each statement; any exception rolls the
' whole batch back. All private steps share the working row, reader and mode through instance
' fields, so calls on one instance share that state.
Option Strict Off
Option Explicit On

Imports vellaLix.MPBF.Shared
Imports System.Data.SqlServerCe
Imports System.Runtime.Serialization
Imports MPBF.Entlib.Logger
Imports MPBF

Namespace MPBF.SQLCE

	Public Class MedicationsDataAdapter

		Implements IDataAdapter
        Implements IMedicationsDataAdapter

		''' <summary>
		''' Dataset being filled or updated by the current call; every public method replaces it.
		''' </summary>
		Private MedicationsSet As MedicationsDataSet

		''' <summary>
		''' Passed to GetReadWriteConnection; when it is Nothing, Initialize fills it from the
		''' thread's named data slot.
		''' </summary>
		Private daCurrentTransaction As System.Data.IDbTransaction
		''' <summary>
		''' Working row shared by every private step: scans write reader values into it, and insert,
		''' update and delete take their parameter values from it.
		''' </summary>
		Private rowMedications As MedicationsDataSet.MedicationsRow

		' Parameters for strongly typed method Fill(MedicationsDataSet dataSet)
		Private fillDataParameters() As SqlCeParameter

		''' <summary>
		''' Column list for both scan selects; ScanLoadMedications reads ordinal 0 as the GUID and
		''' ordinal 1 as the name, so the order must not change.
		''' </summary>
		Private ReadOnly m_SelectString110 As String = "TM1.[MedicationGUID], TM1.[Medication]"

		''' <summary>
		''' Handlers receive the working row itself, so field changes made in MedicationsUpdating
		''' are picked up when the write parameters are set afterwards.
		''' </summary>
		Public Event MedicationsUpdated As MedicationsUpdateEventHandler
		Public Event MedicationsUpdating As MedicationsUpdateEventHandler

		''' <summary>
		''' Set to 1 when the last read left the reader on a record and 0 otherwise;
		''' LoadDataMedications loops on it and FillByMedicationGUID turns it into its Boolean
		''' result.
		''' </summary>
		Private RcdFound110 As Short
		Private IsModified As Short
		Private recordCount As Integer
		Private scmdbuf As String

		Private m_WhereString As String
		Private _Gxremove As Boolean

		''' <summary>
		''' Statement type of the current row, taken from its RowState in ReadRowMedications and
		''' passed to MedicationsUpdating handlers; Delete and the scans overwrite it.
		''' </summary>
		Private Gx_mode As StatementType
		Private sMode110 As StatementType

		''' <summary>
		''' Medication value before edits, captured in ReadRowMedications and reset by Initialize.
		''' </summary>
		Private m__MedicationOriginal As Object

		Public Property Transaction() As System.Data.IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As System.Data.IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		''' <summary>
		''' The getter always reports Passthrough and the setter discards its value;
		''' MissingSchemaAction below follows the same pattern with Ignore.
		''' </summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
			End Set
		End Property

		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
			End Set
		End Property

		''' <summary>
		''' A new empty collection is returned on each get, so mappings added through it are not
		''' kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				Return New System.Data.Common.DataTableMappingCollection
			End Get
		End Property

		''' <summary>
		''' Reads nothing from the database and ignores schemaType; it returns the tables already in
		''' the dataset. For an empty dataset the bound is -1, giving a zero-length array.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet,
                                               ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
			Dim arr(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(arr, 0)
			Return (arr)
		End Function

		''' <summary>
		''' The key comes from the record's MedicationGUID column; the cast throws if that value is
		''' not a Guid, for example DBNull.
		''' </summary>
		Public Overloads Overridable Function Fill(ByVal dataSet As MedicationsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
			Return Fill(dataSet, CType(dataRecord.Item("MedicationGUID"), System.Guid))
		End Function

		Public Overloads Overridable Function Fill(ByVal dataSet As MedicationsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
			Return Fill(dataSet, CType(dataRecord.Item("MedicationGUID"), System.Guid))
		End Function

		''' <summary>
		''' Turns a false result from FillByMedicationGUID into MedicationsNotFoundException, whose
		''' message uses the "inex" resource with the table name from the "Tables" resources. On
		''' success it returns 0, not a row count.
		''' </summary>
		Public Overloads Overridable Function Fill(ByVal dataSet As MedicationsDataSet, ByVal medicationGUID As System.Guid) As Integer Implements IMedicationsDataAdapter.Fill
			If Not FillByMedicationGUID(dataSet, medicationGUID) Then
				Throw New MedicationsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture,
                    resourceManager.GetString("inex"),
                    resourceManagerTables.GetString("Medications")))
			Else
				Return 0
			End If
		End Function

		Public Overloads Overridable Function Fill(ByVal dataSet As MedicationsDataSet) As Integer Implements IMedicationsDataAdapter.Fill
			' When GetFillParameters has been called and a value set on its single parameter, only
			' that key is loaded; the value goes through ToString into a Guid, which throws if it
			' is not in Guid format.
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
			Else
				Try
					' Must come before the connection is requested, because it creates dsDefault.
					InitializeMembers()
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

					MedicationsSet = dataSet

					' With maxRows -1 the row counter starts at 0 and only grows, so it never
					' equals -1 and every row is loaded.
					LoadChildMedications(0, -1)

					' Marks the loaded rows unchanged so a later Update does not insert them
					' again.
					dataSet.AcceptChanges()
				Finally
					Cleanup()
				End Try
			End If

			Return 0
		End Function

		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager

		''' <summary>
		''' Creates a throwaway dataset that callers then overwrite with their own, resets per-call
		''' state, and builds a new data store from the configured connection string.
		''' </summary>
		Private Sub InitializeMembers()
			MedicationsSet = New MedicationsDataSet()
			Initialize()

			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub

		Private Sub LoadRowMedications()
			AddRowMedications()
		End Sub

		''' <summary>
		''' Prepares the working row for a write by deriving its mode, keeping the original
		''' Medication value and flagging deletion; Update calls it before choosing a statement.
		''' </summary>
		Private Sub ReadRowMedications()

			Gx_mode = Deklarit.Utils.Mode.FromRowState(rowMedications.RowState)
			' Rows in the Added state have no Original version, so the current value is used for
			' them.
			If rowMedications.RowState <> DataRowState.Added Then
				m__MedicationOriginal = rowMedications("Medication", DataRowVersion.Original)
			Else
				m__MedicationOriginal = rowMedications("Medication")
			End If
			_Gxremove = rowMedications.RowState = DataRowState.Deleted
			If _Gxremove Then
				' If the row has been deleted, the query fill retrieves the original
				' values of the row not the current values. This ensures that the row is
				' retrieved with the current values and that the original values
				' are overwritten by the current values
				rowMedications = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowMedications), MedicationsDataSet.MedicationsRow)
			End If
		End Sub

		''' <summary>
		''' Rejects a row whose key equals Guid.Empty, the value of an unassigned Guid; it runs
		''' before both insert and update.
		''' </summary>
		Private Sub CheckExtendedTableMedications()
			Dim defaultGuid As System.Guid

			If defaultGuid.Equals(rowMedications.MedicationGUID) Then
				Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Medication GUID"))
			End If
		End Sub

		Private connDefault As Deklarit.Data.ReadWriteConnection
		Private dsDefault As Deklarit.Data.DataStore

		''' <summary>
		''' Looks up the stored row for the working row's key, copies its columns into
		''' rowMedications and sets RcdFound110 to 1, or sets it to 0 when no row exists.
		''' </summary>
		Private Sub GetByPrimaryKey()

			Dim cmd As Deklarit.Data.ReadWriteCommand
			cmd = connDefault.GetNewCommand("SELECT [MedicationGUID], [Medication] FROM [Medications] WHERE [MedicationGUID] = ? ", False)
			With cmd
				' Parameters are created only while the command has none, so a command that
				' already carries them only gets new values.
				If .IDbCommand.Parameters.Count = 0 Then
					.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicationGUID", System.Data.SqlDbType.UniqueIdentifier))
				End If
				.SetParameterGuid(0, rowMedications("MedicationGUID"))

			End With

			Dim dr As IDataReader
			dr = cmd.FetchData()
			If cmd.HasMoreRows Then
				RcdFound110 = CShort(1)
				rowMedications("MedicationGUID") = dsDefault.Db.GetGuidNE(dr, 0)
				rowMedications("Medication") = dsDefault.Db.GetString(dr, 1)

				sMode110 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode110
			Else
				RcdFound110 = CShort(0)
			End If
			dr.Close()
		End Sub

		''' <summary>
		''' Order matters: the key check, then MedicationsUpdating, so handlers can still change the
		''' row, then the INSERT built from the row's values at that point. A duplicate key reported
		''' by the command becomes MedicationsDuplicateKeyException before MedicationsUpdated is
		''' raised.
		''' </summary>
		Private Sub InsertMedications()
			CheckExtendedTableMedications()
			AfterConfirmMedications()

			Dim cmd As Deklarit.Data.ReadWriteCommand
			cmd = connDefault.GetNewCommand("INSERT INTO [Medications] ([MedicationGUID], [Medication]) VALUES (?, ?)", False)
			With cmd
				If .IDbCommand.Parameters.Count = 0 Then
					.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicationGUID", System.Data.SqlDbType.UniqueIdentifier))
					' Medication is sent as NVarChar with size 100.
					.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("Medication", System.Data.SqlDbType.NVarChar, 100))
				End If
				.ErrorMask = .ErrorMask Or Deklarit.Data.ErrorMask.INSERT
				.SetParameterGuid(0, rowMedications("MedicationGUID"))
				.SetParameter(1, rowMedications("Medication"))

			End With
			cmd.ExecuteStmt()
			If cmd.DupKey Then
				Throw New MedicationsDuplicateKeyException(resourceManager.GetString("noupdate"))
			End If

			OnMedicationsUpdated(New MedicationsEventArgs(rowMedications, StatementType.Insert))
			EndLevelMedications()
		End Sub

		''' <summary>
		''' Runs the same key check and MedicationsUpdating step as insert; parameter order follows
		''' the SQL placeholders, name first and key second.
		''' </summary>
		Private Sub UpdateMedications()

			CheckExtendedTableMedications()
			AfterConfirmMedications()

			Dim cmd As Deklarit.Data.ReadWriteCommand
			cmd = connDefault.GetNewCommand("UPDATE [Medications] SET [Medication]=?  WHERE [MedicationGUID] = ?", False)
			With cmd
				If .IDbCommand.Parameters.Count = 0 Then
					.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("Medication", System.Data.SqlDbType.NVarChar, 100))
					.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicationGUID", System.Data.SqlDbType.UniqueIdentifier))
				End If
				.SetParameter(0, rowMedications("Medication"))
				.SetParameterGuid(1, rowMedications("MedicationGUID"))

			End With
			cmd.ExecuteStmt()
			OnMedicationsUpdated(New MedicationsEventArgs(rowMedications, StatementType.Update))
			EndLevelMedications()
		End Sub

		Private Sub Delete()

			' Set before MedicationsUpdating so handlers see Delete as the statement type.
			Gx_mode = StatementType.Delete

			AfterConfirmMedications()

			Dim cmd As Deklarit.Data.ReadWriteCommand
			cmd = connDefault.GetNewCommand("DELETE FROM [Medications]  WHERE [MedicationGUID] = ?", False)
			With cmd
				If .IDbCommand.Parameters.Count = 0 Then
					.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicationGUID", System.Data.SqlDbType.UniqueIdentifier))
				End If
				.ErrorMask = .ErrorMask Or Deklarit.Data.ErrorMask.DELETE Or Deklarit.Data.ErrorMask.ForeignKey
				.SetParameterGuid(0, rowMedications("MedicationGUID"))

			End With
			cmd.ExecuteStmt()
			' On a foreign key failure, CheckDeleteErrorsMedications throws if ClientMedications
			' rows still point at this key; when none are found, execution continues and
			' MedicationsUpdated is raised.
			If cmd.ForeignKeyError Then
				CheckDeleteErrorsMedications()
			End If
			OnMedicationsUpdated(New MedicationsEventArgs(rowMedications, StatementType.Delete))
			rowMedications.Delete()

			' Saving and restoring around EndLevelMedications leaves Gx_mode unchanged after the
			' call.
			sMode110 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelMedications()
			Gx_mode = sMode110
		End Sub

		Private cmMedicationsSelect1 As Deklarit.Data.ReadWriteCommand
		Private MedicationsSelect1 As IDataReader

		''' <summary>
		''' Only the existence of a referencing row matters. The reader is closed on both paths,
		''' including before the throw.
		''' </summary>
		Private Sub CheckDeleteErrorsMedications()
			Dim cmMedicationsSelect2 As Deklarit.Data.ReadWriteCommand
			Dim MedicationsSelect2 As IDataReader

			cmMedicationsSelect2 = connDefault.GetNewCommand("SELECT [ClientMedicationGUID] FROM [ClientMedications] WHERE [MedicationGUID] = ? ", False)
			With cmMedicationsSelect2
				If .IDbCommand.Parameters.Count = 0 Then
					.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicationGUID", System.Data.SqlDbType.UniqueIdentifier))
				End If
				.SetParameterGuid(0, rowMedications("MedicationGUID"))

			End With

			MedicationsSelect2 = cmMedicationsSelect2.FetchData()

			If cmMedicationsSelect2.HasMoreRows Then
				MedicationsSelect2.Close()
				Throw New ClientMedicationsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientMedications"))
			End If
			MedicationsSelect2.Close()

		End Sub

		''' <summary>
		''' Clears the modified flag after each completed write.
		''' </summary>
		Private Sub EndLevelMedications()
			IsModified = 0
		End Sub

		Private cmMedicationsSelect3 As Deklarit.Data.ReadWriteCommand
		Private MedicationsSelect3 As IDataReader

		''' <summary>
		''' Selects at most the one row matching the working row's key. startRow and maxRows are not
		''' used here; LoadDataMedications applies them. ScanLoadMedications reads the current row
		''' right after FetchData, so this path relies on HasMoreRows telling whether FetchData left
		''' the reader on a first row.
		''' </summary>
		Private Sub ScanByMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			m_WhereString = " WHERE TM1.[MedicationGUID] = ?"

			Dim selectStmt As String = "SELECT " & m_SelectString110 & "  FROM [Medications] TM1" & m_WhereString & "  ORDER BY TM1.[MedicationGUID] "
			cmMedicationsSelect3 = connDefault.GetNewCommand(selectStmt, False)
			With cmMedicationsSelect3
				If .IDbCommand.Parameters.Count = 0 Then
					.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicationGUID", System.Data.SqlDbType.UniqueIdentifier))
				End If
				.SetParameterGuid(0, rowMedications("MedicationGUID"))

			End With

			MedicationsSelect3 = cmMedicationsSelect3.FetchData()

			RcdFound110 = CShort(0)

			ScanLoadMedications()
		End Sub

		''' <summary>
		''' Same select without a filter; ordering by GUID gives paging through startRow a fixed row
		''' order.
		''' </summary>
		Private Sub ScanStartMedications(ByVal startRow As Integer, ByVal maxRows As Integer)

			m_WhereString = ""

			Dim selectStmt As String = "SELECT " & m_SelectString110 & "  FROM [Medications] TM1" & m_WhereString & "  ORDER BY TM1.[MedicationGUID] "
			cmMedicationsSelect3 = connDefault.GetNewCommand(selectStmt, False)

			MedicationsSelect3 = cmMedicationsSelect3.FetchData()

			RcdFound110 = CShort(0)

			ScanLoadMedications()
		End Sub

		''' <summary>
		''' Advances the reader, records whether a row exists and copies it into the working row.
		''' </summary>
		Private Sub ScanNextMedications()
			cmMedicationsSelect3.HasMoreRows = MedicationsSelect3.Read
			RcdFound110 = CShort(0)
			ScanLoadMedications()
		End Sub

		''' <summary>
		''' Advances without copying; LoadDataMedications uses it to skip the first startRow
		''' records.
		''' </summary>
		Private Sub SkipNextMedications()
			cmMedicationsSelect3.HasMoreRows = MedicationsSelect3.Read
			RcdFound110 = CShort(0)
			If cmMedicationsSelect3.HasMoreRows Then
				RcdFound110 = CShort(1)
			End If
		End Sub

		''' <summary>
		''' Copies columns only when positioned; callers reset RcdFound110 to 0 first, so it stays 0
		''' when the reader is exhausted.
		''' </summary>
		Private Sub ScanLoadMedications()
			Gx_mode = StatementType.Select
			If (cmMedicationsSelect3.HasMoreRows) Then
				RcdFound110 = CShort(1)
				rowMedications("MedicationGUID") = dsDefault.Db.GetGuidNE(MedicationsSelect3, 0)
				rowMedications("Medication") = dsDefault.Db.GetString(MedicationsSelect3, 1)
			End If
		End Sub

		Private Sub ScanEndMedications()
			MedicationsSelect3.Close()
		End Sub

		Private Sub AfterConfirmMedications()
			' Trn Confirm rules
			OnMedicationsUpdating(New MedicationsEventArgs(rowMedications, Gx_mode))
		End Sub

		Private Sub CreateNewRowMedications()
			rowMedications = MedicationsSet.Medications.NewMedicationsRow()
		End Sub

		''' <summary>
		''' The first working row must exist before scanning because ScanLoadMedications writes into
		''' rowMedications. BeginLoadData suspends notifications, index upkeep and constraints
		''' during the load, and EnforceConstraints is put back afterwards.
		''' </summary>
		Private Sub LoadChildMedications(ByVal startRow As Integer, ByVal maxRows As Integer)
			CreateNewRowMedications()

			Dim currentSetEnforceConstraints As Boolean = MedicationsSet.EnforceConstraints
			MedicationsSet.Medications.BeginLoadData()

			ScanStartMedications(startRow, maxRows)

			LoadDataMedications(startRow, maxRows)

			MedicationsSet.Medications.EndLoadData()
			MedicationsSet.EnforceConstraints = currentSetEnforceConstraints
		End Sub

		''' <summary>
		''' Example with 10 rows, startRow 2 and maxRows 3: the reader starts on row 1, two skips
		''' move it to row 3, ScanLoadMedications copies row 3, and the loop adds rows 3, 4 and 5
		''' before rowCount reaches 3.
		''' </summary>
		Private Sub LoadDataMedications(ByVal startRow As Integer, ByVal maxRows As Integer)

			While RcdFound110 <> 0 AndAlso startRow > 0
				SkipNextMedications()
				startRow = startRow - 1
			End While
			Dim rowCount As Integer
			rowCount = 0

			If RcdFound110 <> 0 Then
				' Needed because the skips moved the reader without copying, so the working row
				' still holds the first record.
				ScanLoadMedications()
				While RcdFound110 <> 0 AndAlso rowCount <> maxRows
					rowCount = rowCount + 1
					LoadRowMedications()

					' A fresh row is made before each read so the row just added is not
					' overwritten; after the last read, the spare row is never added.
					CreateNewRowMedications()
					ScanNextMedications()

				End While
			End If

			' When the reader runs out, RcdFound110 is 0, so it is set back to 1 if any row was
			' loaded; FillByMedicationGUID reports this value.
			If rowCount > 0 Then
				RcdFound110 = CShort(1)
			End If

			ScanEndMedications()

		End Sub

		''' <summary>
		''' The working row carries only the requested key, because ScanByMedicationGUID takes its
		''' parameter from rowMedications. Returns True when the row was found and loaded.
		''' </summary>
		Public Overloads Overridable Function FillByMedicationGUID(ByVal dataSet As MedicationsDataSet, ByVal medicationGUID As System.Guid) As Boolean Implements IMedicationsDataAdapter.FillByMedicationGUID

			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				MedicationsSet = dataSet

				rowMedications = MedicationsSet.Medications.NewMedicationsRow()
				rowMedications.MedicationGUID = medicationGUID


				LoadByMedicationGUID(0, -1)

				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			If RcdFound110 = 0 Then
				Return False
			Else
				Return True
			End If
		End Function

		''' <summary>
		''' Same load sequence as LoadChildMedications, but reuses the key row created by the caller
		''' instead of making a new one.
		''' </summary>
		Private Sub LoadByMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			Dim currentSetEnforceConstraints As Boolean = MedicationsSet.EnforceConstraints
			MedicationsSet.Medications.BeginLoadData()

			ScanByMedicationGUID(startRow, maxRows)

			LoadDataMedications(startRow, maxRows)

			MedicationsSet.Medications.EndLoadData()
			MedicationsSet.EnforceConstraints = currentSetEnforceConstraints
		End Sub

		''' <summary>
		''' After this call the row belongs to the table, so a new working row must be created
		''' before the next read.
		''' </summary>
		Private Sub AddRowMedications()
			MedicationsSet.Medications.AddMedicationsRow(rowMedications)
		End Sub

		''' <summary>
		''' A typed dataset is filled directly. Any other dataset gets a new typed set filled and
		''' merged into it, which adds the Medications table to the caller's dataset.
		''' </summary>
		Public Overloads Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IMedicationsDataAdapter.Fill
			MedicationsSet = TryCast(dataSet, MedicationsDataSet)
			If Not MedicationsSet Is Nothing Then
				Return Fill(MedicationsSet)
			Else
				MedicationsSet = New MedicationsDataSet()
				Fill(MedicationsSet)
				dataSet.Merge(MedicationsSet)
				Return 0
			End If
		End Function

		''' <summary>
		''' Skips startRow rows and loads up to maxRows, with -1 meaning no limit; returns 0 rather
		''' than the number of rows loaded.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As MedicationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IMedicationsDataAdapter.FillPage

			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				MedicationsSet = dataSet


				LoadChildMedications(startRow, maxRows)

				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		Public Overridable Function GetRecordCount() As Integer Implements IMedicationsDataAdapter.GetRecordCount
			Dim result As Integer
			Try
				InitializeMembers()
				result = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
			Return result
		End Function

		''' <summary>
		''' COUNT(*) returns a single row, which is read without calling Read; a DBNull result
		''' counts as 0. The value is also kept in recordCount.
		''' </summary>
		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			cmMedicationsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Medications] ", False)
			MedicationsSelect1 = cmMedicationsSelect1.FetchData()
			If MedicationsSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = MedicationsSelect1.GetInt32(0)
			End If
			MedicationsSelect1.Close()
			Return recordCount
		End Function

		''' <summary>
		''' Creates the single key parameter lazily and returns the same array each time, so a value
		''' set on it is seen by Fill(MedicationsDataSet).
		''' </summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

			If fillDataParameters Is Nothing Then
				Dim param0 As New SqlCeParameter("MedicationGUID", System.Data.SqlDbType.UniqueIdentifier)

				ReDim fillDataParameters(0)
				fillDataParameters(0) = param0
			End If
			Return fillDataParameters
		End Function


		''' <summary>
		''' A dataset that is not a MedicationsDataSet is rejected with ArgumentException using the
		''' "nulldset" resource. Changed rows are written in table order within one transaction, and
		''' the method returns 0.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IMedicationsDataAdapter.Update
			InitializeMembers()

			MedicationsSet = TryCast(dataSet, MedicationsDataSet)
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			If Not MedicationsSet Is Nothing Then

				Try
					connDefault.BeginTransaction()
					Dim r As MedicationsDataSet.MedicationsRow
					For Each r In MedicationsSet.Medications
						rowMedications = r

						If Deklarit.Data.Helpers.IsRowChanged(rowMedications) Then

							' Must run before the dispatch because it sets _Gxremove and replaces
							' a deleted row with a clone whose values can be read.
							ReadRowMedications()
							If rowMedications.RowState = DataRowState.Added Then
								InsertMedications()
							Else
								If _Gxremove Then
									Delete()
								Else
									UpdateMedications()
								End If
							End If
						End If
					Next
					connDefault.Commit()
					' AcceptChanges runs only after Commit, so after a rollback the rows keep
					' their pending states and the same dataset can be submitted again.
					dataSet.AcceptChanges()
				Catch E As Exception
					connDefault.Rollback()
					Throw E
				Finally
					Cleanup()
				End Try
			Else
				Cleanup()
				Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
			End If
			Return 0
		End Function

		''' <summary>
		''' MedicationsUpdatedEvent is the event's backing delegate and is Nothing while no handler
		''' is attached.
		''' </summary>
		Private Sub OnMedicationsUpdated(ByVal e As MedicationsEventArgs)

			If Not MedicationsUpdatedEvent Is Nothing Then
				RaiseEvent MedicationsUpdated(Me, e)
			End If
		End Sub

		Private Sub OnMedicationsUpdating(ByVal e As MedicationsEventArgs)
			If Not MedicationsUpdatingEvent Is Nothing Then
				RaiseEvent MedicationsUpdating(Me, e)
			End If
		End Sub
		''' <summary>
		''' Disposes the data store created by InitializeMembers; the next public call builds a new
		''' one.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub

		''' <summary>
		''' Resets per-call state. The transaction is read from the thread's slot named by
		''' TransactionSlotName only when none was set, so a transaction stored there by an
		''' enclosing scope is used by this adapter.
		''' </summary>
		Private Sub Initialize()

			' inicia resource manage
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

			RcdFound110 = CShort(0)
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False

			m__MedicationOriginal = New Object

			IsModified = 0
			m_WhereString = ""

			If (Transaction Is Nothing) Then
				Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
			End If
		End Sub

		''' <summary>
		''' Exception signalling that the requested Medications was not found.
		''' </summary>
		''' <remarks>MedicationsNodFoundException</remarks>
		<System.Serializable()> _
		Public Class MedicationsNotFoundException
			Inherits Deklarit.DataNotFoundException

			''' <overloads>Creates a new instance of MedicationsNotFoundException class.</overloads>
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
			''' Serialization constructor that lets the exception be rebuilt from serialized data.
			''' </summary>
			Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Exception signalling that a Medications with the specified primary 
		''' key already exists.
		''' </summary>
		''' <remarks>MedicationsDupKeyException</remarks>
		<System.Serializable()> _
		Public Class MedicationsDuplicateKeyException
			Inherits Deklarit.DuplicateKeyException

			''' <overloads>Creates a new instance of MedicationsDuplicateKeyException class.</overloads>
			Public Sub New()
				MyBase.New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Exception signalling that a Medications could not be deleted because one or more ClientMedications rows were dependent on it.
		''' </summary>
		''' <remarks>CliMedRestrictMedIBE</remarks>
		<System.Serializable()> _
		Public Class ClientMedicationsInvalidDeleteException
			Inherits Deklarit.InvalidDeleteException

			''' <overloads>Creates a new instance of ClientMedicationsInvalidDeleteException class.</overloads>
			Public Sub New()
				MyBase.New()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.New(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Signature shared by MedicationsUpdated and MedicationsUpdating.
		''' </summary>
		Public Delegate Sub MedicationsUpdateEventHandler(ByVal sender As Object, ByVal e As MedicationsEventArgs)

		''' <summary>
		''' Row can be reassigned, but the adapter keeps using its own rowMedications, so a
		''' handler's edits to the row's fields take effect while replacing Row has no effect on the
		''' write.
		''' </summary>
		Public Class MedicationsEventArgs
			Inherits EventArgs

			Private m_statementType As StatementType
			Private m_dataRow As MedicationsDataSet.MedicationsRow

			Public Sub New(ByVal row As MedicationsDataSet.MedicationsRow, ByVal statementType As StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property

			Public Property Row() As MedicationsDataSet.MedicationsRow
				Get
					Return m_dataRow
				End Get
				Set(value As MedicationsDataSet.MedicationsRow)
					m_dataRow = value
				End Set
			End Property

		End Class

	End Class

End Namespace
