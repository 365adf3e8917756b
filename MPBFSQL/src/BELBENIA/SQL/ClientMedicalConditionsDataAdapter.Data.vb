' Loads rows of the ClientMedicalConditions table from SQL Server into a typed DataSet and writes
' changes back; each row links a client GUID and a medical condition GUID under its own primary
' key GUID. Every public entry point first calls InitializeMembers, which makes a fresh DataStore,
' then gets a connection for the current transaction and calls Cleanup in a Finally block to
' dispose that store. Reads go through a Load method that wraps a Scan method in
' BeginLoadData/EndLoadData. The scan builds the SQL and fetches a reader, and
' LoadDataClientmedicalconditions copies each record into a new row through the shared row field.
' Update walks the changed rows inside one transaction and sends each one to insert, update or
' delete, and these raise ClientMedicalConditionsUpdating before their statement and
' ClientMedicalConditionsUpdated after it.
Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Data.Sql
Imports Deklarit.Security

Namespace MPBF.SQL
Partial Public Class ClientMedicalConditionsDataAdapter

	''' <summary>
	''' Connection taken from dsDefault for the current call; each entry point fetches it again
	''' because InitializeMembers replaces dsDefault.
	''' </summary>
	Private connDefault As ReadWriteConnection
	''' <summary>
	''' Command and reader pair for the count by MedicalConditionGUID. Pairs 2 and 3 count by
	''' ClientGUID and over the whole table, and pair 6 is shared by every Scan method and by
	''' ScanNext and ScanEnd.
	''' </summary>
	Private cmClientMedicalConditionsSelect1 As ReadWriteCommand
	Private ClientMedicalConditionsSelect1 As System.Data.IDataReader
	Private cmClientMedicalConditionsSelect2 As ReadWriteCommand
	Private ClientMedicalConditionsSelect2 As System.Data.IDataReader
	Private cmClientMedicalConditionsSelect3 As ReadWriteCommand
	Private ClientMedicalConditionsSelect3 As System.Data.IDataReader
	Private cmClientMedicalConditionsSelect6 As ReadWriteCommand
	Private ClientMedicalConditionsSelect6 As System.Data.IDataReader
	''' <summary>
	''' Statement type of the row being processed. ReadRowClientmedicalconditions sets it from
	''' RowState, Delete forces it to Delete and scanning sets it to Select; it is passed to the
	''' Updating event.
	''' </summary>
	Private Gx_mode as StatementType

	''' <summary>
	''' Save slot that lets Delete and GetByPrimaryKey put Gx_mode back after changing it for a
	''' moment.
	''' </summary>
	Private sMode22 As StatementType

	''' <summary>
	''' Takes the key column from the record and hands off to the GUID overload, so a missing row
	''' throws ClientMedicalConditionsNotFoundException; the column must hold a Guid or the CType
	''' fails.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal dataRecord As IDataRecord) As Integer
		Return Fill(dataSet, CType(dataRecord("ClientMedicalConditionGUID"), System.Guid))
	End Function

	''' <summary>
	''' Same as the IDataRecord overload, with the key taken from a DataRow.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("ClientMedicalConditionGUID"), System.Guid))
	End Function

	''' <summary>
	''' Loads the single row with this key and returns 0. It throws
	''' ClientMedicalConditionsNotFoundException when FillByClientMedicalConditionGUID finds no row,
	''' with a message built from the inex resource and the table-name resource.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientMedicalConditionGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.Fill
		If Not FillByClientMedicalConditionGUID(dataSet, clientMedicalConditionGUID) Then
			Throw New ClientMedicalConditionsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientMedicalConditions")))
		End If
		Return 0
	End Function

	''' <summary>
	''' With no fill parameters, or with a parameter whose Value is Nothing, loads every row
	''' (maxRows -1 means no limit). When a value is set, it is turned into a Guid through ToString
	''' and only that row is loaded, so the value must be a Guid or its text form.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet) As Integer Implements IClientMedicalConditionsDataAdapter.Fill
		If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
			Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
		Else
			Try
				' InitializeMembers must run before the dataset is assigned, since it replaces
				' ClientMedicalConditionsSet with a new empty set and creates the dsDefault used
				' on the next line.
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientMedicalConditionsSet = dataSet
				LoadChildClientmedicalconditions(0, -1)
				' AcceptChanges marks the loaded rows Unchanged, so a later Update does not treat
				' them as inserts.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return 0
	End Function

	''' <summary>
	''' Loads the row with this primary key into dataSet and returns True if one was found. The key
	''' goes on a detached new row because the Scan methods read their parameter from
	''' rowClientMedicalConditions.
	''' </summary>
	Public Overridable Function FillByClientMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientMedicalConditionGUID As System.Guid) As Boolean Implements IClientMedicalConditionsDataAdapter.FillByClientMedicalConditionGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			ClientMedicalConditionsSet = dataSet
			rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
			rowClientMedicalConditions.ClientMedicalConditionGUID = clientMedicalConditionGUID
			LoadByClientMedicalConditionGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' RcdFound22 survives Cleanup, which only disposes dsDefault;
		' LoadDataClientmedicalconditions leaves it at 1 when at least one row was added.
		If RcdFound22 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	''' <summary>
	''' Loads every row for the condition and returns 0 rather than a count; callers that need the
	''' count use GetRecordCountByMedicalConditionGUID.
	''' </summary>
	Public Overridable Function FillByMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal medicalConditionGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.FillByMedicalConditionGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			ClientMedicalConditionsSet = dataSet
			rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
			rowClientMedicalConditions.MedicalConditionGUID = medicalConditionGUID
			LoadByMedicalConditionGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Same as FillByMedicalConditionGUID but loads one page. startRow is the number of rows to
	''' skip in ClientMedicalConditionGUID order and maxRows is the page size, so startRow 20 with
	''' maxRows 10 returns rows 21 to 30.
	''' </summary>
	Public Overridable Function FillPageByMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal medicalConditionGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicalConditionsDataAdapter.FillPageByMedicalConditionGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			ClientMedicalConditionsSet = dataSet
			rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
			rowClientMedicalConditions.MedicalConditionGUID = medicalConditionGUID
			LoadByMedicalConditionGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

 	''' <summary>
 	''' Runs the count between InitializeMembers and Cleanup. These reset the adapter's shared
 	''' fields, so the count must not overlap another call on the same instance.
 	''' </summary>
 	Public Overridable Overloads Function GetRecordCountByMedicalConditionGUID(ByVal medicalConditionGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.GetRecordCountByMedicalConditionGUID
		Dim retVal As Integer
		Try
			InitializeMembers()
			retVal = GetInternalRecordCountByMedicalConditionGUID(medicalConditionGUID)
		Finally
			Cleanup()
		End Try
		Return retVal
	End Function ' GetRecordCountByMedicalConditionGUID

    ''' <summary>
    ''' Counts rows with a NOLOCK read, so rows other transactions have not yet committed may be
    ''' counted. A NULL result is treated as 0, and the count is also left in recordCount.
    ''' </summary>
    Private Overloads Function GetInternalRecordCountByMedicalConditionGUID(ByVal medicalConditionGUID As System.Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmClientMedicalConditionsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientMedicalConditions] WITH (NOLOCK) WHERE [MedicalConditionGUID] = @MedicalConditionGUID ", false)
		' Adds the parameter only when the command comes back without one, so a command returned
		' again with its parameters does not get a second copy; SetParameter then fills it by
		' position.
		If cmClientMedicalConditionsSelect1.IDbCommand.Parameters.Count = 0 Then
			cmClientMedicalConditionsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
		End If
		cmClientMedicalConditionsSelect1.SetParameter(0, medicalConditionGUID)
		ClientMedicalConditionsSelect1 = cmClientMedicalConditionsSelect1.FetchData()
		If ClientMedicalConditionsSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientMedicalConditionsSelect1.GetInt32(0)
		End If
		ClientMedicalConditionsSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Loads every row for the client into dataSet and returns 0.
	''' </summary>
	Public Overridable Function FillByClientGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.FillByClientGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			ClientMedicalConditionsSet = dataSet
			rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
			rowClientMedicalConditions.ClientGUID = clientGUID
			LoadByClientGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByClientGUID, using the same startRow and maxRows rules as
	''' FillPageByMedicalConditionGUID.
	''' </summary>
	Public Overridable Function FillPageByClientGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicalConditionsDataAdapter.FillPageByClientGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			ClientMedicalConditionsSet = dataSet
			rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
			rowClientMedicalConditions.ClientGUID = clientGUID
			LoadByClientGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

 	''' <summary>
 	''' Counts the client's rows between InitializeMembers and Cleanup.
 	''' </summary>
 	Public Overridable Overloads Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.GetRecordCountByClientGUID
		Dim retVal As Integer
		Try
			InitializeMembers()
			retVal = GetInternalRecordCountByClientGUID(clientGUID)
		Finally
			Cleanup()
		End Try
		Return retVal
	End Function ' GetRecordCountByClientGUID

    ''' <summary>
    ''' Same as GetInternalRecordCountByMedicalConditionGUID, but filtered on ClientGUID and filled
    ''' through SetParameterGuid.
    ''' </summary>
    Private Overloads Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmClientMedicalConditionsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientMedicalConditions] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", false)
		If cmClientMedicalConditionsSelect2.IDbCommand.Parameters.Count = 0 Then
			cmClientMedicalConditionsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		End If
		cmClientMedicalConditionsSelect2.SetParameterGuid(0, clientGUID)
		ClientMedicalConditionsSelect2 = cmClientMedicalConditionsSelect2.FetchData()
		If ClientMedicalConditionsSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientMedicalConditionsSelect2.GetInt32(0)
		End If
		ClientMedicalConditionsSelect2.Close()
		Return recordCount
	End Function

	''' <summary>
	''' IDataAdapter entry point. A typed set is filled directly; any other DataSet gets a temporary
	''' typed set that is filled and then merged in, so the target receives the table as the typed
	''' set names it.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IClientMedicalConditionsDataAdapter.Fill
		ClientMedicalConditionsSet = TryCast(dataSet, ClientMedicalConditionsDataSet)
		If Not ClientMedicalConditionsSet Is Nothing Then
			Return Fill(ClientMedicalConditionsSet)
		Else
			' fall back to use default table name
			ClientMedicalConditionsSet = New ClientMedicalConditionsDataSet()
			Fill(ClientMedicalConditionsSet)
			dataSet.Merge(ClientMedicalConditionsSet)
			Return 0
		End If
	End Function ' Fill

	''' <summary>
	''' Loads one page of the whole table. A startRow of 0 uses TOP maxRows, any other start uses
	''' ROW_NUMBER, and a negative maxRows loads everything.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicalConditionsDataAdapter.FillPage
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			ClientMedicalConditionsSet = dataSet
			LoadChildClientmedicalconditions(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
 	End Function

 	''' <summary>
 	''' Counts every row in the table between InitializeMembers and Cleanup.
 	''' </summary>
 	Public Overridable Overloads Function GetRecordCount() As Integer Implements IClientMedicalConditionsDataAdapter.GetRecordCount
		Dim retVal As Integer
		Try
			InitializeMembers()
			retVal = GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
		Return retVal
	End Function ' GetRecordCount

    Private Overloads Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmClientMedicalConditionsSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientMedicalConditions] WITH (NOLOCK) ", false)
		ClientMedicalConditionsSelect3 = cmClientMedicalConditionsSelect3.FetchData()
		If ClientMedicalConditionsSelect3.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientMedicalConditionsSelect3.GetInt32(0)
		End If
		ClientMedicalConditionsSelect3.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Builds a single SqlClient Guid parameter named ClientMedicalConditionGUID on first use and
	''' keeps it. Callers set its Value to make Fill(dataSet) load one row instead of the whole
	''' table.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim factory as DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim parameterClientMedicalConditionGUID as DbParameter = factory.CreateParameter()
			parameterClientMedicalConditionGUID.ParameterName = "ClientMedicalConditionGUID"
			parameterClientMedicalConditionGUID.DbType = DbType.Guid
			fillDataParameters = new DbParameter() {parameterClientMedicalConditionGUID}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' Writes every changed row of the typed set in one transaction on connDefault. Any exception
	''' rolls back the rows already written and is rethrown, and AcceptChanges runs only after
	''' Commit. Returns 0, not the number of rows affected.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) as Integer Implements System.Data.IDataAdapter.Update, IClientMedicalConditionsDataAdapter.Update
		InitializeMembers()
		' InitializeMembers runs first because it overwrites ClientMedicalConditionsSet. A DataSet
		' of another type leaves the field Nothing and goes to the ArgumentException branch.
		ClientMedicalConditionsSet = TryCast(dataSet, ClientMedicalConditionsDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		If Not ClientMedicalConditionsSet Is Nothing Then
			Try
				connDefault.BeginTransaction()
				' The shared row field is the loop variable, so the insert, update and delete
				' helpers all work on it; ReadRow may swap it for a clone when the row is deleted.
				For each rowClientMedicalConditions In ClientMedicalConditionsSet.ClientMedicalConditions
					If Deklarit.Data.Helpers.IsRowChanged(rowClientMedicalConditions) Then
						ReadRowClientmedicalconditions()
						' Added rows are inserted, rows that ReadRow marked as Deleted go to
						' Delete, and any other changed row is updated.
						If rowClientMedicalConditions.RowState = DataRowState.Added Then
							InsertClientmedicalconditions()
						ElseIf _Gxremove Then
							Delete()
						Else
							UpdateClientmedicalconditions()
						End If
					End If
				Next rowClientMedicalConditions

				connDefault.Commit()
				dataSet.AcceptChanges()
			Catch e as Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try
		Else
			' Cannot update -- no dataset passed in.
			Cleanup()
			' Cleanup still runs on this path because InitializeMembers has already created
			' dsDefault.
			Throw(New ArgumentException(resourceManager.GetString("nulldset")))
		End if
		Return 0
	End Function ' Update

	''' <summary>
	''' Called once for each fetched record by LoadDataClientmedicalconditions to put the current
	''' row into the table.
	''' </summary>
	Private Sub LoadRowClientmedicalconditions()
		AddRowClientmedicalconditions()
	End Sub

	''' <summary>
	''' Collects what the write steps need from the current row: the mode from its RowState, whether
	''' it is a delete, and the original ClientGUID and MedicalConditionGUID that the concurrency
	''' check compares with the database.
	''' </summary>
	Private Sub ReadRowClientmedicalconditions()
		Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClientMedicalConditions.RowState)

		' Added rows have no Original version, so their current values serve as the originals.
		If rowClientMedicalConditions.RowState <> DataRowState.Added Then

			m__ClientGUIDOriginal = rowClientMedicalConditions("ClientGUID", DataRowVersion.Original)
			m__MedicalConditionGUIDOriginal = rowClientMedicalConditions("MedicalConditionGUID", DataRowVersion.Original)
		Else

			m__ClientGUIDOriginal = rowClientMedicalConditions("ClientGUID")
			m__MedicalConditionGUIDOriginal = rowClientMedicalConditions("MedicalConditionGUID")
		End If
		' A deleted DataRow's current values cannot be read, so the row is replaced by a clone
		' built from its original version, and the delete path reads the key from that clone.
		_Gxremove = rowClientMedicalConditions.RowState = DataRowState.Deleted
		If _Gxremove Then
			rowClientMedicalConditions = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowClientMedicalConditions), ClientMedicalConditionsDataSet.ClientMedicalConditionsRow)
		End If ' remove
	End Sub

	''' <summary>
	''' Rejects an empty ClientMedicalConditionGUID or ClientGUID with EmptyNotAllowedException
	''' before any insert or update; MedicalConditionGUID is not checked here.
	''' </summary>
	Private Sub CheckExtendedTableClientmedicalconditions()
		Dim vEMPTY_GUID as Guid = System.Guid.Empty
		If vEMPTY_GUID.Equals(rowClientMedicalConditions.ClientMedicalConditionGUID) Then
			Throw new EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client Medical Condition GUID"))
		End If
		vEMPTY_GUID = System.Guid.Empty
		If vEMPTY_GUID.Equals(rowClientMedicalConditions.ClientGUID) Then
			Throw new EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
		End If
	End Sub

	''' <summary>
	''' Runs after a statement reports a foreign key error, to name the missing parent. It throws
	''' ClientForeignKeyNotFoundException when no Client row has the ClientGUID, otherwise
	''' MedicalConditionsForeignKeyNotFoundException when no MedicalConditions row has the
	''' MedicalConditionGUID. If both parents exist it throws the generic
	''' ForeignKeyNotFoundException, so it never returns normally.
	''' </summary>
	Private Sub CheckIntegrityErrorsClientmedicalconditions()
	    Dim reader As IDataReader
		Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", false)
		If cmd.IDbCommand.Parameters.Count = 0 Then
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		End If
		cmd.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
		reader = cmd.FetchData()
		If Not cmd.HasMoreRows Then
			reader.Close()
			Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
		End If
		reader.Close()
		Dim cmd1 As ReadWriteCommand = connDefault.GetCommand("SELECT [MedicalConditionGUID] FROM [MedicalConditions] WITH (NOLOCK) WHERE [MedicalConditionGUID] = @MedicalConditionGUID ", false)
		If cmd1.IDbCommand.Parameters.Count = 0 Then
			cmd1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
		End If
		cmd1.SetParameter(0, rowClientMedicalConditions("MedicalConditionGUID"))
		Dim reader1 As IDataReader = cmd1.FetchData()
		If Not cmd1.HasMoreRows Then
			reader1.Close()
			Throw New MedicalConditionsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MedicalConditions")))
		End If
		reader1.Close()
		Throw new ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub

	''' <summary>
	''' Reads the stored row with the current row's primary key back into that row and sets
	''' RcdFound22 to 1, or to 0 when no such row exists.
	''' </summary>
	Private Sub GetByPrimaryKey()
	    Dim reader As IDataReader
		Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [ClientMedicalConditionGUID], [ClientGUID], [MedicalConditionGUID] FROM [ClientMedicalConditions] WITH (NOLOCK) WHERE [ClientMedicalConditionGUID] = @ClientMedicalConditionGUID ", false)
		If cmd.IDbCommand.Parameters.Count = 0 Then
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
		End If
		cmd.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
		reader = cmd.FetchData()
		If cmd.HasMoreRows Then
			RcdFound22 = 1
			rowClientMedicalConditions("ClientMedicalConditionGUID") = dsDefault.Db.GetGuidNE(reader, 0)
			rowClientMedicalConditions("ClientGUID") = dsDefault.Db.GetGuidNE(reader, 1)
			rowClientMedicalConditions("MedicalConditionGUID") = dsDefault.Db.GetGuid(reader, 2)
			sMode22 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode22
		Else
			RcdFound22 = 0
		End If
		reader.Close()
	End Sub

	''' <summary>
	''' For updates and deletes, reads the stored row WITH (UPDLOCK) inside the update transaction
	''' so it stays locked until commit. It throws DataLocked if the lock could not be taken, and
	''' DataChanged if the row is gone or its ClientGUID or MedicalConditionGUID differ from the
	''' originals. It does nothing when Gx_mode is Insert.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyClientmedicalconditions()
		If Not gx_mode = StatementType.Insert Then
			Dim reader As IDataReader
			Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [ClientMedicalConditionGUID], [ClientGUID], [MedicalConditionGUID] FROM [ClientMedicalConditions] WITH (UPDLOCK) WHERE [ClientMedicalConditionGUID] = @ClientMedicalConditionGUID ", false)
			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
			End If
			cmd.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
			reader = cmd.FetchData()
			If cmd.Locked Then
				reader.Close()
				Throw New ClientMedicalConditionsDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("ClientMedicalConditions")))
			End If
			' For example, if the stored link was moved to another client after this set was
			' loaded, the stored ClientGUID no longer equals m__ClientGUIDOriginal and the write
			' is refused.
			If Not cmd.HasMoreRows OrElse _
				Not m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(reader, 1)) OrElse _
				Not m__MedicalConditionGUIDOriginal.Equals(dsDefault.Db.GetGuid(reader, 2)) Then
				reader.Close()
				Throw New ClientMedicalConditionsDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("ClientMedicalConditions")))
			End If
			reader.Close()
		End If
	End Sub

	''' <summary>
	''' Inserts the current row in this order: concurrency check, empty check, Updating event,
	''' INSERT, error checks, Updated event. Because the event comes first, an Updating handler can
	''' still change the values written or throw to stop the whole Update and its transaction.
	''' </summary>
	Private Sub InsertClientmedicalconditions()
		' Lock row being updated and check for update concurrency.
		CheckOptimisticConcurrencyClientmedicalconditions()
	
		CheckExtendedTableClientmedicalconditions()
		AfterConfirmClientmedicalconditions()
		' Insert record
		Dim cmd As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [ClientMedicalConditions] ([ClientMedicalConditionGUID], [ClientGUID], [MedicalConditionGUID]) VALUES (@ClientMedicalConditionGUID, @ClientGUID, @MedicalConditionGUID)", false)
		If cmd.IDbCommand.Parameters.Count = 0 Then
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
		End If
		' Masking foreign key and duplicate key errors lets ExecuteStmt report them through
		' ForeignKeyError and DupKey, which the next lines turn into the adapter's own exceptions.
		cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
		cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.DuplicateKey
		' Values are set by position, so indices 0 to 2 must follow the order in which the
		' parameters were added above.
		cmd.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
		cmd.SetParameterGuid(1, rowClientMedicalConditions("ClientGUID"))
		cmd.SetParameter(2, rowClientMedicalConditions("MedicalConditionGUID"))
		cmd.ExecuteStmt()
		If cmd.DupKey Then
			Throw New ClientMedicalConditionsDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		If cmd.ForeignKeyError Then
			CheckIntegrityErrorsClientmedicalconditions()
		End If
		OnClientMedicalConditionsUpdated(new ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Insert))
		EndLevelClientmedicalconditions()
	End Sub

	''' <summary>
	''' Rewrites ClientGUID and MedicalConditionGUID for the row's primary key. It follows the same
	''' order of checks, events and error handling as the insert, but has no duplicate-key check.
	''' </summary>
	Private Sub UpdateClientmedicalconditions()
		CheckOptimisticConcurrencyClientmedicalconditions()
	
		CheckExtendedTableClientmedicalconditions()
		AfterConfirmClientmedicalconditions()
		Dim cmd As ReadWriteCommand = connDefault.GetCommand("UPDATE [ClientMedicalConditions] SET [ClientGUID]=@ClientGUID, [MedicalConditionGUID]=@MedicalConditionGUID  WHERE [ClientMedicalConditionGUID] = @ClientMedicalConditionGUID", false)
		If cmd.IDbCommand.Parameters.Count = 0 Then
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
		End If
		cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
		cmd.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
		cmd.SetParameter(1, rowClientMedicalConditions("MedicalConditionGUID"))
		cmd.SetParameterGuid(2, rowClientMedicalConditions("ClientMedicalConditionGUID"))
		cmd.ExecuteStmt()
		If cmd.ForeignKeyError Then
			CheckIntegrityErrorsClientmedicalconditions()
		End If
		OnClientMedicalConditionsUpdated(new ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Update))
		EndLevelClientmedicalconditions()
	End Sub

	''' <summary>
	''' Deletes the stored row by primary key. Gx_mode is forced to Delete so that the concurrency
	''' check runs and the Updating event reports a delete; the Updated event is raised before the
	''' DataRow itself is deleted.
	''' </summary>
	Private Sub Delete()
		Gx_mode = StatementType.Delete
		CheckOptimisticConcurrencyClientmedicalconditions()
		AfterConfirmClientmedicalconditions()
		Dim cmd As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [ClientMedicalConditions]  WHERE [ClientMedicalConditionGUID] = @ClientMedicalConditionGUID", false)
		If cmd.IDbCommand.Parameters.Count = 0 Then
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
		End If
		cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
		cmd.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
		cmd.ExecuteStmt()
		OnClientMedicalConditionsUpdated(new ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Delete))
		rowClientMedicalConditions.Delete()
		sMode22 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelClientmedicalconditions()
		Gx_mode = sMode22
	End Sub

	''' <summary>
	''' Resets IsModified to 0 after each written row.
	''' </summary>
	Private Sub EndLevelClientmedicalconditions()
		IsModified = 0
	End Sub

	''' <summary>
	''' Builds the SELECT for one primary key into scmdbuf in one of three shapes chosen by startRow
	''' and maxRows. It runs the query on the shared select-6 command and loads the results through
	''' LoadDataClientmedicalconditions.
	''' </summary>
	Private Sub ScanByClientMedicalConditionGUID (ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ClientMedicalConditionGUID] = @ClientMedicalConditionGUID"
		' A maxRows of 0 or more means a page. With startRow 0 a TOP query is enough; otherwise
		' ROW_NUMBER over ClientMedicalConditionGUID numbers the filtered rows and BETWEEN
		' startRow+1 AND startRow+maxRows picks the page, so startRow 5 with maxRows 5 gives rows
		' 6 to 10.
		If maxRows >= 0 Then
			If startRow = 0
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString22 + "  FROM [ClientMedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicalConditionGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString22 + ", ROW_NUMBER() OVER  (  "& _
				"ORDER BY TM1.[ClientMedicalConditionGUID] ) AS DK_PAGENUM  "& _
				" FROM [ClientMedicalConditions] TM1 WITH (NOLOCK) " + m_WhereString & _
				" ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + (maxRows)).ToString()
			End If
		Else
			' A negative maxRows, such as the -1 the Fill methods pass, selects every matching
			' row.
			scmdbuf = "SELECT "+ m_SelectString22 +" FROM [ClientMedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicalConditionGUID] "
		End If
		cmClientMedicalConditionsSelect6 = connDefault.GetCommand(scmdbuf, false)
		If cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Count = 0 Then
			cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
		End If
		cmClientMedicalConditionsSelect6.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
		ClientMedicalConditionsSelect6 = cmClientMedicalConditionsSelect6.FetchData()
		' RcdFound22 is cleared before ScanLoad sets it to 1 when the reader has a row, so a value
		' left from an earlier call does not count as a find.
		RcdFound22 = 0
		ScanLoadClientmedicalconditions()
		LoadDataClientmedicalconditions(maxRows)
		Return
	End Sub

	''' <summary>
	''' Same query shapes as ScanByClientMedicalConditionGUID, filtered on MedicalConditionGUID;
	''' rows are still ordered by primary key, so pages come out in a fixed order.
	''' </summary>
	Private Sub ScanByMedicalConditionGUID (ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[MedicalConditionGUID] = @MedicalConditionGUID"
		If maxRows >= 0 Then
			If startRow = 0
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString22 + "  FROM [ClientMedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicalConditionGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString22 + ", ROW_NUMBER() OVER  (  "& _
				"ORDER BY TM1.[ClientMedicalConditionGUID] ) AS DK_PAGENUM  "& _
				" FROM [ClientMedicalConditions] TM1 WITH (NOLOCK) " + m_WhereString & _
				" ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + (maxRows)).ToString()
			End If
		Else
			scmdbuf = "SELECT "+ m_SelectString22 +" FROM [ClientMedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicalConditionGUID] "
		End If
		cmClientMedicalConditionsSelect6 = connDefault.GetCommand(scmdbuf, false)
		If cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Count = 0 Then
			cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
		End If
		cmClientMedicalConditionsSelect6.SetParameter(0, rowClientMedicalConditions("MedicalConditionGUID"))
		ClientMedicalConditionsSelect6 = cmClientMedicalConditionsSelect6.FetchData()
		RcdFound22 = 0
		ScanLoadClientmedicalconditions()
		LoadDataClientmedicalconditions(maxRows)
		Return
	End Sub

	''' <summary>
	''' Same as the other Scan methods, filtered on ClientGUID.
	''' </summary>
	Private Sub ScanByClientGUID (ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"
		If maxRows >= 0 Then
			If startRow = 0
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString22 + "  FROM [ClientMedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicalConditionGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString22 + ", ROW_NUMBER() OVER  (  "& _
				"ORDER BY TM1.[ClientMedicalConditionGUID] ) AS DK_PAGENUM  "& _
				" FROM [ClientMedicalConditions] TM1 WITH (NOLOCK) " + m_WhereString & _
				" ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + (maxRows)).ToString()
			End If
		Else
			scmdbuf = "SELECT "+ m_SelectString22 +" FROM [ClientMedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicalConditionGUID] "
		End If
		cmClientMedicalConditionsSelect6 = connDefault.GetCommand(scmdbuf, false)
		If cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Count = 0 Then
			cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		End If
		cmClientMedicalConditionsSelect6.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
		ClientMedicalConditionsSelect6 = cmClientMedicalConditionsSelect6.FetchData()
		RcdFound22 = 0
		ScanLoadClientmedicalconditions()
		LoadDataClientmedicalconditions(maxRows)
		Return
	End Sub

	''' <summary>
	''' Unfiltered scan of the whole table. m_WhereString is emptied so the shared query shapes
	''' produce no WHERE clause, and no parameter is added.
	''' </summary>
	Private Sub ScanStartClientmedicalconditions (ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""
		If maxRows >= 0 Then
			If startRow = 0
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString22 + "  FROM [ClientMedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicalConditionGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString22 + ", ROW_NUMBER() OVER  (  "& _
				"ORDER BY TM1.[ClientMedicalConditionGUID] ) AS DK_PAGENUM  "& _
				" FROM [ClientMedicalConditions] TM1 WITH (NOLOCK) " + m_WhereString & _
				" ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + (maxRows)).ToString()
			End If
		Else
			scmdbuf = "SELECT "+ m_SelectString22 +" FROM [ClientMedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicalConditionGUID] "
		End If
		cmClientMedicalConditionsSelect6 = connDefault.GetCommand(scmdbuf, false)
		ClientMedicalConditionsSelect6 = cmClientMedicalConditionsSelect6.FetchData()
		RcdFound22 = 0
		ScanLoadClientmedicalconditions()
		LoadDataClientmedicalconditions(maxRows)
		Return
	End Sub

	''' <summary>
	''' Advances the shared reader and stores whether a record was read in the command's
	''' HasMoreRows, which ScanLoad tests. RcdFound22 stays 0 once the data runs out.
	''' </summary>
	Private Sub ScanNextClientmedicalconditions()
		cmClientMedicalConditionsSelect6.HasMoreRows = ClientMedicalConditionsSelect6.Read()
		RcdFound22 = 0
		ScanLoadClientmedicalconditions()
	End Sub

	''' <summary>
	''' Copies the reader's current record into rowClientMedicalConditions using the column order of
	''' m_SelectString22 (0 primary key, 1 client, 2 condition) and sets RcdFound22 to 1. At the end
	''' of the data the row is left as it was.
	''' </summary>
	Private Sub ScanLoadClientmedicalconditions()
		gx_mode = StatementType.Select
		If cmClientMedicalConditionsSelect6.HasMoreRows Then
			RcdFound22 = 1
			rowClientMedicalConditions("ClientMedicalConditionGUID") = dsDefault.Db.GetGuidNE(ClientMedicalConditionsSelect6, 0)
			rowClientMedicalConditions("ClientGUID") = dsDefault.Db.GetGuidNE(ClientMedicalConditionsSelect6, 1)
			rowClientMedicalConditions("MedicalConditionGUID") = dsDefault.Db.GetGuid(ClientMedicalConditionsSelect6, 2)
		End If ' end if
	End Sub

	''' <summary>
	''' Closes the select-6 reader once LoadData has finished with it.
	''' </summary>
	Private Sub ScanEndClientmedicalconditions()
		ClientMedicalConditionsSelect6.Close()
	End Sub

	''' <summary>
	''' Raises ClientMedicalConditionsUpdating with the current row and mode just before each write
	''' statement.
	''' </summary>
	Private Sub AfterConfirmClientmedicalconditions()
		OnClientMedicalConditionsUpdating(new ClientMedicalConditionsEventArgs(rowClientMedicalConditions, Gx_mode))
	End Sub

	''' <summary>
	''' Starts a detached row for the next record; it joins the table only in LoadRow.
	''' </summary>
	Private Sub CreateNewRowClientmedicalconditions()
		rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
	End Sub

	''' <summary>
	''' Loads the whole table or a page of it. Unlike the keyed Load methods it creates the first
	''' empty row itself, because the keyed fills have already made one to hold the filter value.
	''' </summary>
	Private Sub LoadChildClientmedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowClientmedicalconditions()
		' BeginLoadData suspends notifications, index upkeep and constraints while rows are added.
		' EnforceConstraints is saved first and restored afterwards so the dataset keeps its own
		' setting.
		Dim enforce As Boolean = ClientMedicalConditionsSet.EnforceConstraints
		ClientMedicalConditionsSet.ClientMedicalConditions.BeginLoadData()
		ScanStartClientmedicalconditions(startRow, maxRows)
		ClientMedicalConditionsSet.ClientMedicalConditions.EndLoadData()
		ClientMedicalConditionsSet.EnforceConstraints = enforce
	End Sub

	''' <summary>
	''' Adds fetched records to the table until the reader runs out or maxRows rows have been added.
	''' With maxRows -1 the count never matches, so every record is read; with 0 none is. Afterwards
	''' the reader is closed and the shared row points at the last table row.
	''' </summary>
	Private Sub LoadDataClientmedicalconditions(ByVal maxRows As Integer)
		Dim rows As Integer = 0 
		If RcdFound22 <> 0 Then
			' Copies the first record into the current row once more before the loop adds it.
			ScanLoadClientmedicalconditions()
			Do While ((RcdFound22 <> 0) AndAlso (rows <> maxRows))
				rows = rows + 1
				LoadRowClientmedicalconditions()
				' A new row is created before reading the next record, so ScanLoad does not
				' overwrite the row just added.
				CreateNewRowClientmedicalconditions()
				ScanNextClientmedicalconditions()
		Loop
		End If
		' When the loop stops at the end of the data, RcdFound22 is 0, so it is set back to 1
		' whenever any row was added; FillByClientMedicalConditionGUID relies on this.
		If rows > 0 Then
		    RcdFound22 = 1
		End If
		ScanEndClientmedicalconditions()
		' Leaves rowClientMedicalConditions on the last row of the table, which may be a row that
		' was there before this load.
		If ClientMedicalConditionsSet.ClientMedicalConditions.Count > 0 Then
	    	rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.Item(ClientMedicalConditionsSet.ClientMedicalConditions.Count - 1)
		End if
	End Sub

	''' <summary>
	''' Keyed load around ScanByClientMedicalConditionGUID, with the same load-data and constraint
	''' handling as LoadChildClientmedicalconditions. The caller must already have set the key on
	''' rowClientMedicalConditions.
	''' </summary>
	Private Sub LoadByClientMedicalConditionGUID (ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforce As Boolean = ClientMedicalConditionsSet.EnforceConstraints
		ClientMedicalConditionsSet.ClientMedicalConditions.BeginLoadData()
		ScanByClientMedicalConditionGUID(startRow, maxRows)
		ClientMedicalConditionsSet.ClientMedicalConditions.EndLoadData()
		ClientMedicalConditionsSet.EnforceConstraints = enforce
		If ClientMedicalConditionsSet.ClientMedicalConditions.Count > 0 Then
	    	rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.Item(ClientMedicalConditionsSet.ClientMedicalConditions.Count - 1)
		End if
	End Sub

	''' <summary>
	''' Same as LoadByClientMedicalConditionGUID, reading ClientGUID from the current row.
	''' </summary>
	Private Sub LoadByClientGUID (ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforce As Boolean = ClientMedicalConditionsSet.EnforceConstraints
		ClientMedicalConditionsSet.ClientMedicalConditions.BeginLoadData()
		ScanByClientGUID(startRow, maxRows)
		ClientMedicalConditionsSet.ClientMedicalConditions.EndLoadData()
		ClientMedicalConditionsSet.EnforceConstraints = enforce
		If ClientMedicalConditionsSet.ClientMedicalConditions.Count > 0 Then
	    	rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.Item(ClientMedicalConditionsSet.ClientMedicalConditions.Count - 1)
		End if
	End Sub

	''' <summary>
	''' Same as LoadByClientMedicalConditionGUID, reading MedicalConditionGUID from the current row.
	''' </summary>
	Private Sub LoadByMedicalConditionGUID (ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforce As Boolean = ClientMedicalConditionsSet.EnforceConstraints
		ClientMedicalConditionsSet.ClientMedicalConditions.BeginLoadData()
		ScanByMedicalConditionGUID(startRow, maxRows)
		ClientMedicalConditionsSet.ClientMedicalConditions.EndLoadData()
		ClientMedicalConditionsSet.EnforceConstraints = enforce
		If ClientMedicalConditionsSet.ClientMedicalConditions.Count > 0 Then
	    	rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.Item(ClientMedicalConditionsSet.ClientMedicalConditions.Count - 1)
		End if
	End Sub

	''' <summary>
	''' Adds the current detached row to the table; a row that already belongs to a table cannot be
	''' added again.
	''' </summary>
	Private Sub AddRowClientmedicalconditions()
		ClientMedicalConditionsSet.ClientMedicalConditions.AddClientMedicalConditionsRow(rowClientMedicalConditions)
	End Sub

End Class
End Namespace
