' Loads rows of the Occupations table from a SQL Server Compact database into a typed
' OccupationsDataSet, and writes the dataset's pending changes back. Every public entry point
' follows the same path: InitializeMembers resets the state, a connection is opened under the
' current transaction, a scan opens a reader, LoadDataOccupations copies rows into the table, and
' Cleanup disposes the data store. The private steps pass data through fields rather than
' parameters: rowOccupations, the scan reader, RcdFound115 and Gx_mode. They therefore depend on
' the call order the public methods use. Update writes each changed row inside one transaction and
' raises OccupationsUpdating before each statement and OccupationsUpdated after it.
Option Strict Off
Option Explicit On 

#Region "Imports"
Imports System
Imports Deklarit
Imports Deklarit.Data
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.Threading
Imports Deklarit.Utils.Mode
Imports System.Guid
Imports Deklarit.Utils
#End Region

Namespace MPBF.SQLCE
Public Class OccupationsDataAdapter
	Implements IDataAdapter
	Implements IOccupationsDataAdapter

	''' <summary>
	''' Target dataset. InitializeMembers replaces it with an empty set, and each public method then
	''' points it at the caller's dataset.
	''' </summary>
	Private OccupationsSet As OccupationsDataSet
#Region "Members"

	''' <summary>
	''' Passed to GetReadWriteConnection. If it is Nothing when Initialize runs, it is taken from
	''' the thread's named transaction slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction

	''' <summary>
	''' Current row. Scans write the column values into it, and the insert, update and delete
	''' statements read their parameter values from it.
	''' </summary>
	Private rowOccupations As OccupationsDataSet.OccupationsRow

	''' <summary>
	''' Created on first request by GetFillParameters. Once its first Value is set, Fill(dataSet)
	''' loads only that GUID instead of the whole table.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter
	 ''' <summary>
	 ''' Column order matters: ScanLoadOccupations reads ordinal 0 as the GUID and ordinal 1 as the
	 ''' occupation text.
	 ''' </summary>
	 Private ReadOnly m_SelectString115 As String _
          = "TM1.[OccupationGUID], TM1.[Occupation]"


	''' <summary>
	''' Raised after each insert, update or delete statement has run, with the row and its statement
	''' type.
	''' </summary>
	Public Event OccupationsUpdated As OccupationsUpdateEventHandler
	''' <summary>
	''' Raised through AfterConfirmOccupations before each statement runs, carrying Gx_mode as the
	''' statement type.
	''' </summary>
	Public Event OccupationsUpdating As OccupationsUpdateEventHandler
	''' <summary>
	''' 1 when the reader is on a row, 0 otherwise. FillByOccupationGUID turns it into its Boolean
	''' result.
	''' </summary>
	Private RcdFound115 As Short
	Private IsModified As Short
	Private recordCount As Integer
	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' True when ReadRowOccupations finds the row Deleted. This makes Update take the Delete path.
	''' </summary>
	Dim _Gxremove  As Boolean
	Dim m__OccupationOriginal As Object
	''' <summary>
	''' Created anew by each InitializeMembers call and disposed by Cleanup.
	''' </summary>
	Private dsDefault As DataStore

	Private resourceManager As Resources.ResourceManager
	Private resourceManagerTables As Resources.ResourceManager

	Private connDefault As ReadWriteConnection
	''' <summary>
	''' Count command and reader. They are used only by GetInternalRecordCount.
	''' </summary>
	Private cmOccupationsSelect1 As ReadWriteCommand
	Private OccupationsSelect1 As IDataReader
	''' <summary>
	''' Shared scan command and reader. ScanStart or ScanBy opens them, ScanNext and SkipNext
	''' advance them, and ScanEnd closes the reader.
	''' </summary>
	Private cmOccupationsSelect3 As ReadWriteCommand
	Private OccupationsSelect3 As IDataReader




	''' <summary>
	''' Statement type handed to the OccupationsUpdating event. It is derived from the row state, or
	''' forced to Select or Delete.
	''' </summary>
	Private Gx_mode As StatementType
	Private sMode115 As StatementType

#End Region
	''' <summary>
	''' Initialize runs first because it fills in Transaction from the thread slot before the data
	''' store and connection are used.
	''' </summary>
	Private Sub InitializeMembers()
		OccupationsSet = New OccupationsDataSet
		Initialize()
		dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' The setter discards its value, so the getter always reports Passthrough.
	''' </summary>
	Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)
		End Set
	End Property
	Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)
		End Set
	End Property
	''' <summary>
	''' A new empty collection is returned on each call, so any mapping added to it is lost.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection
		End Get
	End Property
	''' <summary>
	''' Copies the dataset's existing tables into an array without reading the database; schemaType
	''' is not used.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim arrDataTable(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(arrDataTable, 0)
		Return arrDataTable
	End Function

	''' <summary>
	''' Fill with the data currently loaded in IDataRecord
	''' </summary>
	''' <param name="dataSet">The DataSet to fill</param>
	''' <param name="dataRecord">The data source</param>
	''' <returns>Always 0</returns>
	Public Overridable Overloads Function Fill(ByVal dataSet As OccupationsDataSet, ByVal dataRecord As IDataRecord) As Integer
		' The record's OccupationGUID value is cast to Guid, so a DBNull or non-Guid value throws
		' before any query runs.
		Return Fill(dataSet, CType(dataRecord("OccupationGUID"), Guid))

	End Function
	''' <summary>
	''' Fill with the data currently loaded in the DataRow
	''' </summary>
	''' <param name="dataSet">The DataSet to fill</param>
	''' <param name="dataRecord">The data source</param>
	''' <returns>Always 0</returns>
	Public Overridable Overloads Function Fill(ByVal dataSet As OccupationsDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("OccupationGUID"), Guid))
	End Function
	''' <summary>
	''' Fill a dataset from the database
	''' </summary>
	''' <param name="dataSet">The DataSet to be filled</param>
	''' <param name="occupationGUID">The GUID of the occupation</param>
	''' <returns>Always 0</returns>
	''' <exception cref="DataNotFoundException">The requested data row does not exist</exception>
	Public Overridable Overloads Function Fill(ByVal dataSet As OccupationsDataSet, ByVal occupationGUID As Guid) As Integer Implements IOccupationsDataAdapter.Fill
		' A False result from the lookup becomes OccupationsNotFoundException. Its message is the
		' "inex" resource formatted with the localized table name.
		If (Not (FillByOccupationGUID(dataSet, occupationGUID))) Then
			Throw New OccupationsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture,
							resourceManager.GetString("inex"), resourceManagerTables.GetString("Occupations")))
		End If
		Return 0

	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As OccupationsDataSet) As Integer Implements IOccupationsDataAdapter.Fill
		' When a GUID fill parameter has been set, only that row is loaded, and the call throws if
		' the row is absent. The value is parsed from its string form.
		If (Not (fillDataParameters) Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
			Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Return 0
		End If
		Try
			InitializeMembers()
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			OccupationsSet = dataSet
			' startRow 0 skips nothing. maxRows -1 can never equal the load counter, which starts
			' at 0 and counts upward, so every row is loaded.
			LoadChildOccupations(0, -1)
			' Accepting changes marks the loaded rows Unchanged, so a later Update does not send
			' them back.
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
        Return 0
	End Function

	Public Overridable Overloads function FillByOccupationGUID(ByVal dataSet As OccupationsDataSet, ByVal occupationGUID As System.Guid ) As Boolean Implements IOccupationsDataAdapter.FillByOccupationGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			OccupationsSet = dataSet
			' A detached row holds the key that the scan binds as its parameter. It then receives
			' the loaded columns and is added to the table.
			rowOccupations = OccupationsSet.Occupations.NewOccupationsRow
			rowOccupations.OccupationGUID = occupationGUID
			LoadByOccupationGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' True when at least one row with that GUID was loaded.
		Return If(RcdFound115 =0, False, True)
	End function

	'this method loads all the data in the *DataSet
	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IOccupationsDataAdapter.Fill
		' A typed dataset is filled directly. Any other dataset gets a temporary typed set that is
		' filled and then merged into it.
		OccupationsSet = TryCast(dataSet, OccupationsDataSet)
		If (Not (OccupationsSet) Is Nothing) Then
			Return Fill(OccupationsSet)
		End If
		OccupationsSet = New OccupationsDataSet
		Fill(OccupationsSet)
		dataSet.Merge(OccupationsSet)
		Return 0
	End Function
	Public Overridable Overloads Function FillPage(ByVal dataSet As OccupationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IOccupationsDataAdapter.FillPage
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			OccupationsSet = dataSet
			' Example: startRow 20 and maxRows 10 skip the first 20 rows in GUID order and load at
			' most 10. maxRows 0 loads none, because the counter already equals 0.
			LoadChildOccupations(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' Returns 0 however many rows were loaded.
		Return 0
	End Function
	Public Overridable Function GetRecordCount() As Integer Implements IOccupationsDataAdapter.GetRecordCount
		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function
	''' <summary>
	''' Counts every row of the table with COUNT(*). A DBNull result is reported as 0, and the
	''' reader is closed before returning.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmOccupationsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Occupations] ", False)
		OccupationsSelect1 = cmOccupationsSelect1.FetchData()
		If OccupationsSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = OccupationsSelect1.GetInt32(0)
		End If
		OccupationsSelect1.Close()
		Return recordCount
	End Function
	''' <summary>
	''' Returns the fill parameters currently set
	''' </summary>
	''' <returns>An array of fill parameters</returns>
	Public Overridable Overloads Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		' Builds a single UniqueIdentifier parameter on first use. Callers set its Value to
		' restrict Fill(dataSet) to one GUID.
		If fillDataParameters Is Nothing Then
			Dim parameter1 As New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier)
			fillDataParameters = New SqlCeParameter() {parameter1}
		End If
		Return fillDataParameters
	End Function

	Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IOccupationsDataAdapter.Update
		InitializeMembers()
		' TryCast gives Nothing for a null argument and for a DataSet of another type, which
		' leads to the ArgumentException below.
		OccupationsSet = TryCast(dataSet, OccupationsDataSet)
		' The connection is opened before the type check, so the invalid-dataset branch calls
		' Cleanup before throwing ArgumentException.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If (Not (OccupationsSet) Is Nothing) Then

			Try
				' All row writes share this one connection transaction. Any exception in the loop
				' rolls every one of them back.
				connDefault.BeginTransaction()

				For Each chldRowOccupations As OccupationsDataSet.OccupationsRow In OccupationsSet.Occupations
					rowOccupations = chldRowOccupations
					If Not IsNothing(rowOccupations) AndAlso Helpers.IsRowChanged(rowOccupations) Then
						' Must run before the branch: it sets Gx_mode and _Gxremove, and for a
						' deleted row it swaps rowOccupations for a readable copy.
						ReadRowOccupations()
						If rowOccupations.RowState = DataRowState.Added Then
							' logic to add
							InsertOccupations()
						ElseIf _Gxremove Then
							' logic to delete
							Delete()
						Else
							' logic to update
							UpdateOccupations()
						End If
					End If
				Next chldRowOccupations
				connDefault.Commit()
				' Runs only after the commit succeeds. On failure the rows keep their states, so
				' the same dataset can be submitted again.
				dataSet.AcceptChanges()
			Catch e As System.Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try
		Else
			Cleanup()
			Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

	'Load a row into the DataRow
	Private Sub LoadRowOccupations()
		AddRowOccupations()
	End Sub
	Private Sub ReadRowOccupations()
		' The statement type reported to OccupationsUpdating follows the row state.
		Gx_mode = Mode.FromRowState(rowOccupations.RowState)
		If rowOccupations.RowState <> DataRowState.Added Then
			' A row that is not Added has an Original version. An Added row has none, so its
			' current value is read instead.
			m__OccupationOriginal = rowOccupations("Occupation", DataRowVersion.Original)
		Else
			m__OccupationOriginal = rowOccupations("Occupation")
		End If
		_Gxremove = rowOccupations.RowState = DataRowState.Deleted
		If _Gxremove Then
			' when deleting let's work on a copy of the original datarow
			rowOccupations = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowOccupations), OccupationsDataSet.OccupationsRow)
		End If
	End Sub

	'checks for null and empty key values
	Private Sub CheckExtendedTableOccupations()
		' Guid.Empty is rejected before an insert or an update; Delete does not make this check.
		If (Guid.Empty.Equals(rowOccupations.OccupationGUID)) Then
			Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Occupation GUID"))
		End If

	End Sub

	''' <summary>
	''' Looks up one row by key, copies its columns into rowOccupations and sets RcdFound115 to 1,
	''' or to 0 when no row matches.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim Cmd As ReadWriteCommand
		Dim dr As IDataReader

		Cmd = connDefault.GetNewCommand("SELECT [OccupationGUID], [Occupation] FROM [Occupations] " & _
		"WHERE [OccupationGUID] = ? " ,False)
		' Parameters are added only when the command has none, so a command that already carries
		' them is used as it is.
		If Cmd.IDbCommand.Parameters.Count = 0 Then
			Cmd.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
		End If

		cmd.SetParameterGuid(0, rowOccupations("OccupationGUID"))


		dr = cmd.FetchData()

		If (cmd.HasMoreRows()) Then
			RcdFound115 = 1
			rowOccupations("OccupationGUID") = dsDefault.Db.GetGuidNE(dr, 0)
			rowOccupations("Occupation") = dsDefault.Db.GetString(dr, 1)

			sMode115 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode115

		Else
			RcdFound115 = 0
		End If
		dr.Close()
	End Sub

	Private Sub InsertOccupations()
		Dim cmdToExec As ReadWriteCommand

		CheckExtendedTableOccupations()

		AfterConfirmOccupations()
		cmdToExec = connDefault.GetNewCommand("INSERT INTO [Occupations] " & _
		"([OccupationGUID], [Occupation]) " & _
		"VALUES (?, ?)",False)
		If cmdToExec.IDbCommand.Parameters.Count = 0 Then
			cmdToExec.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
			' The occupation text is bound as NVarChar with length 50.
			cmdToExec.IDbCommand.Parameters.Add(New SqlCeParameter("Occupation", SqlDbType.NVarChar, 50))
		End If

		' With DupKey in the error mask, a duplicate key is detected afterwards through
		' cmdToExec.DupKey and raised as OccupationsDuplicateKeyException.
		cmdToExec.ErrorMask = cmdToExec.ErrorMask Or ErrorMask.DupKey
		cmdToExec.SetParameterGuid(0, rowOccupations("OccupationGUID"))
		cmdToExec.SetParameter(1, rowOccupations("Occupation"))

		cmdToExec.ExecuteStmt()

		If (cmdToExec.DupKey) Then
			Throw New OccupationsDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If

		OnOccupationsUpdated(New OccupationsDataAdapter.OccupationsEventArgs(rowOccupations, StatementType.Insert))

		EndLevelOccupations()
	End Sub

	Private Sub UpdateOccupations()
		Dim cmdToExec As ReadWriteCommand
		CheckExtendedTableOccupations()

		AfterConfirmOccupations()
		' Parameter order follows the placeholders: the occupation text first, then the key in the
		' WHERE clause.
		cmdToExec = connDefault.GetNewCommand("UPDATE [Occupations] SET [Occupation]=? " & _
		" WHERE [OccupationGUID] = ?",False)
		If cmdToExec.IDbCommand.Parameters.Count = 0 Then
			cmdToExec.IDbCommand.Parameters.Add(New SqlCeParameter("Occupation", SqlDbType.NVarChar, 50))
			cmdToExec.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
		End If

		cmdToExec.SetParameter(0, rowOccupations("Occupation"))
		cmdToExec.SetParameterGuid(1, rowOccupations("OccupationGUID"))

		cmdToExec.ExecuteStmt()

		OnOccupationsUpdated(New OccupationsDataAdapter.OccupationsEventArgs(rowOccupations, StatementType.Update))

		EndLevelOccupations()
	End Sub

	Private Sub Delete()
		Dim cmdToExec As ReadWriteCommand
		' Forces the Delete statement type so that the OccupationsUpdating event raised next
		' reports a delete.
		Gx_mode = StatementType.Delete

		AfterConfirmOccupations()

		cmdToExec = connDefault.GetNewCommand("DELETE FROM [Occupations] " & _
		" WHERE [OccupationGUID] = ?",False)
		If cmdToExec.IDbCommand.Parameters.Count = 0 Then
			cmdToExec.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
		End If

		' With FkNoKey in the error mask, a foreign-key failure is checked through ForeignKeyError
		' and then explained by CheckDeleteErrorsOccupations.
		cmdToExec.ErrorMask = cmdToExec.ErrorMask Or ErrorMask.FkNoKey
		cmdToExec.SetParameterGuid(0, rowOccupations("OccupationGUID"))

		cmdToExec.ExecuteStmt()

		If cmdToExec.ForeignKeyError() Then
			CheckDeleteErrorsOccupations()
		End If

		OnOccupationsUpdated(New OccupationsDataAdapter.OccupationsEventArgs(rowOccupations, StatementType.Delete))
		rowOccupations.Delete()
		sMode115 = Gx_mode

		Gx_mode = StatementType.Delete
		EndLevelOccupations()
		Gx_mode = sMode115
	End Sub
	''' <summary>
	''' Searches Client for rows that reference this occupation and throws
	''' ClientInvalidDeleteException if any exist. When none are found it returns, and Delete goes
	''' on to raise OccupationsUpdated.
	''' </summary>
	Private Sub CheckDeleteErrorsOccupations()
		Dim cmdToExec As ReadWriteCommand
		Dim dr As IDataReader
		cmdToExec = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] " & _
		"WHERE [OccupationGUID] = ? ", False)
		If cmdToExec.IDbCommand.Parameters.Count = 0 Then
			cmdToExec.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
		End If

		cmdToExec.SetParameterGuid(0, rowOccupations("OccupationGUID"))

		dr = cmdToExec.FetchData()

		If (cmdToExec.HasMoreRows()) Then
			' The reader is closed before throwing so the connection is not left with an open
			' reader.
			dr.Close()
			Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
		End If
		dr.Close()
	End Sub

	Private Sub EndLevelOccupations()
		IsModified = 0
	End Sub

#Region "Scan Occupations"
	Private Sub ScanByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		
		' Filters on the key, so rowOccupations must already hold the GUID; FillByOccupationGUID
		' sets it before the scan.
		m_WhereString = " WHERE TM1.[OccupationGUID] = ?"

		Dim strSelect As String = "SELECT " & m_SelectString115 & _
		"  FROM [Occupations] TM1" & _
		m_WhereString & _
		"  ORDER BY TM1.[OccupationGUID] " 

		cmOccupationsSelect3 = connDefault.GetNewCommand (strSelect, False)
		If cmOccupationsSelect3.IDbCommand.Parameters.Count = 0 Then
			cmOccupationsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter ("OccupationGUID", SqlDbType.UniqueIdentifier))

		End If


		cmOccupationsSelect3.SetParameterGuid(0, rowOccupations("OccupationGUID"))
		OccupationsSelect3 = cmOccupationsSelect3.FetchData()
		 ' No Read happens here, so the HasMoreRows value left by FetchData decides whether a
		 ' first row exists.
		 RcdFound115 = 0
			ScanLoadOccupations()
	End Sub
	Private Sub ScanStartOccupations(ByVal startRow As Integer, ByVal maxRows As Integer)
		
		' No filter, so every row is returned in GUID order. startRow and maxRows are applied
		' later by LoadDataOccupations, not in the SQL.
		m_WhereString = ""

		Dim strSelect As String = "SELECT " & m_SelectString115 & _
		"  FROM [Occupations] TM1" & _
		m_WhereString & _
		"  ORDER BY TM1.[OccupationGUID] " 

		cmOccupationsSelect3 = connDefault.GetNewCommand(strSelect, False)
		OccupationsSelect3 = cmOccupationsSelect3.FetchData()


		 RcdFound115 = 0
		ScanLoadOccupations()

	End Sub
	Private Sub ScanNextOccupations()
		cmOccupationsSelect3.HasMoreRows = OccupationsSelect3.Read()
		RcdFound115 = 0
		ScanLoadOccupations()
	End Sub
	''' <summary>
	''' Advances past a row without copying its columns, which is how the paging offset is skipped.
	''' </summary>
	Private Sub SkipNextOccupations()
		cmOccupationsSelect3.HasMoreRows = OccupationsSelect3.Read()
		RcdFound115 = 0
		If cmOccupationsSelect3.HasMoreRows Then 
		RcdFound115 = 1
	End If
	End Sub

	''' <summary>
	''' When no row is current, RcdFound115 keeps its previous value, so each caller resets it to 0
	''' first.
	''' </summary>
	Private Sub ScanLoadOccupations()

		Gx_mode = StatementType.Select
		If cmOccupationsSelect3.HasMoreRows Then 
			RcdFound115 = 1
			rowOccupations("OccupationGUID") = dsDefault.Db.GetGuidNE(OccupationsSelect3,0)
			rowOccupations("Occupation") = dsDefault.Db.GetString(OccupationsSelect3,1)

		End If
	End Sub

	Private Sub ScanEndOccupations()
		OccupationsSelect3.Close()
	End Sub

#End Region

	Private Sub AfterConfirmOccupations()
		OnOccupationsUpdating(New OccupationsDataAdapter.OccupationsEventArgs(rowOccupations, Gx_mode))
	End Sub

	Private Sub CreateNewRowOccupations()
		rowOccupations = OccupationsSet.Occupations.NewOccupationsRow
	End Sub
	Private Sub LoadChildOccupations(ByVal startRow As Integer, ByVal maxRows As Integer)
		' A row object must exist before the scan starts, because ScanLoadOccupations writes the
		' first row into it.
		CreateNewRowOccupations()
		' EnforceConstraints is saved before the load and restored afterwards, around
		' BeginLoadData and EndLoadData.
		Dim OldEnforceConstraints As Boolean = OccupationsSet.EnforceConstraints
		OccupationsSet.Occupations.BeginLoadData()
		ScanStartOccupations(startRow, maxRows)
		LoadDataOccupations(startRow, maxRows)
		OccupationsSet.Occupations.EndLoadData()
		OccupationsSet.EnforceConstraints = OldEnforceConstraints
	End Sub
	''' <summary>
	''' Trace with 3 rows, startRow 1 and maxRows 1: one skip leaves row 2 current, ScanLoad copies
	''' it, the loop adds it, ScanNext moves to row 3, and the count of 1 stops the loop. With
	''' startRow 5, the skips run past the end and nothing is loaded.
	''' </summary>
	Private Sub LoadDataOccupations(ByVal startRow As Integer, ByVal maxRows As Integer)
		' skip first rows if startRow is != 0
		While (RcdFound115 <> 0 AndAlso startRow > 0)
			SkipNextOccupations()
			startRow = startRow - 1
		End While
		Dim count As Integer = 0
		If RcdFound115 <> 0 Then
		' Reloads the current row because SkipNextOccupations moves the reader without copying any
		' columns.
		ScanLoadOccupations()
		While (RcdFound115 <> 0 AndAlso count <> maxRows)
			count = count + 1
			LoadRowOccupations()
			' A new row is needed after each add, because the added row now belongs to the table.
			CreateNewRowOccupations()
			ScanNextOccupations()
		End While
	End If
	' set RcdFound 115 to 1 if any rows were read
	If (count > 0) Then
		RcdFound115 = 1
	End If
		ScanEndOccupations()


	End Sub
	''' <summary>
	''' No new row is created here: FillByOccupationGUID has already made the row that carries the
	''' key for the scan parameter.
	''' </summary>
	Private Sub LoadByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim OldEnforceConstraints As Boolean = OccupationsSet.EnforceConstraints
		OccupationsSet.Occupations.BeginLoadData()
		ScanByOccupationGUID(startRow, maxRows)
		LoadDataOccupations(startRow, maxRows)
		OccupationsSet.Occupations.EndLoadData()
		OccupationsSet.EnforceConstraints = OldEnforceConstraints
	End Sub

	Public Delegate Sub OccupationsUpdateEventHandler(ByVal sender As Object, ByVal e As OccupationsEventArgs)
	''' <summary>
	''' Event data for both update events. Row has a setter, so a handler can replace the row object
	''' that the event arguments carry.
	''' </summary>
	Public Class OccupationsEventArgs
		Inherits EventArgs
		Private m_statementType As StatementType
		Private m_dataRow As OccupationsDataSet.OccupationsRow
		Public Sub New(ByVal row As OccupationsDataSet.OccupationsRow, ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As StatementType
			Get
				Return m_statementType
			End Get
		End Property

		Public Property Row() As OccupationsDataSet.OccupationsRow
			Get
				Return m_dataRow
			End Get
			Set(ByVal Value As OccupationsDataSet.OccupationsRow)
				m_dataRow = Value

			End Set
		End Property

	End Class

	Private Sub AddRowOccupations()
		OccupationsSet.Occupations.AddOccupationsRow(rowOccupations)
	End Sub

	Private Sub OnOccupationsUpdated(ByVal e As OccupationsEventArgs)
		RaiseEvent OccupationsUpdated(Me, e)
	End Sub

	Private Sub OnOccupationsUpdating(ByVal e As OccupationsEventArgs)
		RaiseEvent OccupationsUpdating(Me, e)
	End Sub

	''' <summary>
	''' Each Fill, FillPage, FillByOccupationGUID, GetRecordCount and Update call reaches this,
	''' mostly from a Finally block, so the data store is disposed after each call.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance

		resourceManagerTables = New System.Resources.ResourceManager("Tables", [Assembly].GetExecutingAssembly)

		RcdFound115 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__OccupationOriginal = New Object()
		IsModified = 0
		m_WhereString = ""
		' The slot value is an Object; with Option Strict Off it is cast implicitly to
		' IDbTransaction.
		If (Transaction Is Nothing) Then
			Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub


	''' <summary>
	''' Thrown by Fill(dataSet, occupationGUID) when no row has the requested GUID. The protected
	''' constructor supports deserialization of the serializable exception.
	''' </summary>
	<Serializable()> _
	Public Class OccupationsNotFoundException
		Inherits DataNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.new(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.new(message, inner)
		End Sub

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			   ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)

		End Sub
	End Class
	''' <summary>
	''' Thrown by InsertOccupations when the command reports a duplicate key.
	''' </summary>
	<Serializable>
	Public Class OccupationsDuplicateKeyException
		Inherits DuplicateKeyException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.new(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.new(message, inner)
		End Sub

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			   ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)

		End Sub
	End Class

	''' <summary>
	''' Thrown by CheckDeleteErrorsOccupations when Client rows still reference the occupation being
	''' deleted.
	''' </summary>
	<Serializable()> _
	Public Class ClientInvalidDeleteException
		Inherits InvalidDeleteException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.new(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.new(message, inner)
		End Sub

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			   ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)

		End Sub
	End Class

End Class
End Namespace
