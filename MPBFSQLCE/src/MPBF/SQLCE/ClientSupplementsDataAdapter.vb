' Reads and writes rows of the ClientSupplements table in a SQL Server Compact database, moving
' them between the database and a typed ClientSupplementsDataSet through the IDataAdapter
' contract. Each public operation first calls InitializeMembers to build a fresh data store, then
' takes a connection bound to the current transaction, and finally calls Cleanup, which disposes
' that store. Fill methods pick a WHERE clause in a Scan method to open one shared reader.
' LoadDataClientsupplements then pages through that reader and copies each row into the data set.
' Update walks the changed rows inside one transaction, sending each to insert, update or delete,
' and raises Updating before and Updated after each statement. The fields carry state between the
' steps of one call, so calls on one instance run one after another.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils


Namespace MPBF.SQLCE
	Public Class ClientSupplementsDataAdapter
		Implements System.Data.IDataAdapter,  IClientSupplementsDataAdapter

		'Datasets
		Private ClientSupplementsSet As ClientSupplementsDataSet
		''' <summary>
		''' Every fill, count and update passes this to GetReadWriteConnection. When it is Nothing,
		''' Initialize fills it from the thread's named transaction slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		'Data rows
		Private rowClientSupplements As ClientSupplementsDataSet.ClientSupplementsRow
		'Parameters for Fill method
		Private fillDataParameters() As SqlCeParameter

		'Select string
		Private ReadOnly m_SelectString24 As String = "TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID]"

		'Event types
		Public Event ClientSupplementsUpdated As ClientSupplementsUpdateEventHandler
		''' <summary>
		''' Updating is raised before each insert, update or delete statement runs, and Updated
		''' after it succeeds. Both carry the row and the statement kind.
		''' </summary>
		Public Event ClientSupplementsUpdating As ClientSupplementsUpdateEventHandler

        'Level Variables
        Dim RcdFound24 As Short
        ''' <summary>
        ''' Set to 0 by Initialize and EndLevelClientsupplements; no other code here reads or
        ''' changes it.
        ''' </summary>
        Dim IsModified As Short
        ''' <summary>
        ''' Holds the last COUNT(*) result; a NULL scalar is stored as 0.
        ''' </summary>
        Dim recordCount As Integer
        Dim scmdbuf As String

        ''' <summary>
        ''' Set by each Scan method to the filter it uses; the whole-table scan sets it to an empty
        ''' string.
        ''' </summary>
        Dim m_WhereString As String  'Where string

        ''' <summary>
        ''' Set by ReadRowClientsupplements when the current row is Deleted. Update reads it to
        ''' choose the delete branch.
        ''' </summary>
        Private _Gxremove As Boolean

		'Data store
		Dim dsDefault As Deklarit.Data.DataStore
		'Resource manager
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		'Connection
		Dim connDefault As Deklarit.Data.ReadWriteConnection

		' Commands for select level statements 
        Dim cmClientSupplementsSelect1 As ReadWriteCommand
        ''' <summary>
        ''' Each count query has its own command and reader pair. The Select5 pair is shared by all
        ''' Scan methods, which keep it open across ScanNext and SkipNext calls until
        ''' ScanEndClientsupplements closes it.
        ''' </summary>
        Dim ClientSupplementsSelect1 As IDataReader
        Dim cmClientSupplementsSelect2 As ReadWriteCommand
        Dim ClientSupplementsSelect2 As IDataReader
        Dim cmClientSupplementsSelect3 As ReadWriteCommand
        Dim ClientSupplementsSelect3 As IDataReader
        Dim cmClientSupplementsSelect5 As ReadWriteCommand
        Dim ClientSupplementsSelect5 As IDataReader


		''' <summary>
		''' Gx_mode is the statement kind for the current row and is handed to the Updating event.
		''' sMode24 saves and restores it around a temporary change.
		''' </summary>
		Dim Gx_mode, sMode24 As StatementType 
		''' <summary>
		''' These three fields hold the row's original column values, taken by
		''' ReadRowClientsupplements: the Original version for existing rows and the current values
		''' for added ones.
		''' </summary>
		Private m__SupplementQtyOriginal as Object
		Private m__ClientGUIDOriginal as Object
		Private m__SupplementGUIDOriginal as Object

		''' <summary>
		''' Every public entry point calls this before any database work. It creates a data set,
		''' resets the state fields through Initialize, which also fills Transaction from the thread
		''' slot, and builds a new data store on the configured connection string. Fill and Update
		''' then replace the data set with the caller's. The store lives until Cleanup disposes it.
		''' </summary>
		Private Sub InitializeMembers()
			ClientSupplementsSet = New ClientSupplementsDataSet()
			Initialize()
			dsDefault = New Deklarit.Data.DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub

		'---------------------------------------------------------------------------------
		'Interface IDataAdapter
		'---------------------------------------------------------------------------------
		Public Property Transaction() As System.Data.IDbTransaction
			Get
				' A transaction set here takes precedence over the thread slot, because Initialize
				' only reads the slot while this is Nothing.
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As System.Data.IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		''' <summary>
		''' The setter discards any value, so the adapter always reports Passthrough; the same holds
		''' for MissingSchemaAction, which always reports Ignore.
		''' </summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
				'Ignored
			End Set
		End Property

		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
				'Ignored
			End Set
		End Property

		''' <summary>
		''' A new, empty collection is built on every read, so mappings added to it are not kept and
		''' play no part in Fill.
		''' </summary>
		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				Return New System.Data.Common.DataTableMappingCollection()
			End Get
		End Property

		''' <summary>
		''' Returns the tables already in the given data set, in order, without reading any schema
		''' from the database; schemaType is not consulted. For an empty data set the array bound is
		''' Count - 1 = -1, which gives an empty array.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
			Dim retValue(dataSet.Tables.Count - 1) As System.Data.DataTable
			dataSet.Tables.CopyTo(retValue, 0)
			Return retValue
		End Function

		'---------------------------------------------------------------------------------
		'Fill methods
		'---------------------------------------------------------------------------------
		Public Overridable Function Fill(ByVal dataSet As ClientSupplementsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
			' The record's ClientSupplementGUID column must hold a Guid for the cast to succeed.
			' The key overload then does the load and throws when no row has that key.
			Return Me.Fill(dataSet, CType(dataRecord("ClientSupplementGUID"), Guid))
		End Function

		''' <summary>
		''' Same as the IDataRecord overload, reading the key from a DataRow.
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As ClientSupplementsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
			Return Me.Fill(dataSet, CType(dataRecord("ClientSupplementGUID"), Guid))
		End Function

		''' <summary>
		''' Loads the single row with this key into the data set. A missing row is reported by
		''' ClientSupplementsNotFoundException, not by the return value, which is always 0.
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As ClientSupplementsDataSet, ByVal clientSupplementGUID As Guid) As Integer Implements IClientSupplementsDataAdapter.Fill
			If Not FillByClientSupplementGUID(dataSet, clientSupplementGUID) Then
				Throw New ClientSupplementsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientSupplements")))
			End If
            Return 0
		End Function

		Public Overridable Function Fill(ByVal dataSet As ClientSupplementsDataSet) As Integer Implements IClientSupplementsDataAdapter.Fill
			' When a caller has set the Value of the parameter created by GetFillParameters, the
			' fill narrows to that one key, parsed from the value's string form. Otherwise every
			' row of the table is loaded.
			If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
				Me.Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
			Else
				Try
					InitializeMembers()
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
					ClientSupplementsSet = dataSet
					' Start 0 and max -1 load every row: count in LoadDataClientsupplements is at
					' least 1 once a row is added, so it never equals -1 and the loop runs until
					' the reader is exhausted.
					LoadChildClientsupplements(0, -1)
					' Accepting changes marks the loaded rows Unchanged, so a later Update finds
					' no work for them.
					CType(dataSet, System.Data.DataSet).AcceptChanges()
				Finally
					Cleanup()
				End Try
			End If
            Return 0
		End Function

		Public Overridable Function FillByClientSupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientSupplementGUID As Guid) As Boolean Implements IClientSupplementsDataAdapter.FillByClientSupplementGUID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientSupplementsSet = dataSet
				' This detached row does two jobs. The scan reads its key as the query parameter,
				' and then the first fetched row's values are written into it before it is added
				' to the table.
				rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow()
				rowClientSupplements.ClientSupplementGUID = clientSupplementGUID
				LoadByClientSupplementGUID(0, -1)
				CType(dataSet, System.Data.DataSet).AcceptChanges()
			Finally
				Cleanup()
			End Try
			' LoadDataClientsupplements leaves RcdFound24 at 1 whenever it added at least one row,
			' so this result reports whether the key exists.
			If (RcdFound24 = 0) Then
				Return False
			Else
				Return True
			End If
		End Function

		Public Overridable Function FillBySupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal supplementGUID As Guid) As Integer Implements IClientSupplementsDataAdapter.FillBySupplementGUID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientSupplementsSet = dataSet
				rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow()
				' Same seeding as the key lookup, on SupplementGUID. Every matching row is loaded,
				' and the return value is always 0.
				rowClientSupplements.SupplementGUID = supplementGUID
				LoadBySupplementGUID(0, -1)
				CType(dataSet, System.Data.DataSet).AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function

		Public Overridable Function FillPageBySupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal supplementGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientSupplementsDataAdapter.FillPageBySupplementGUID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientSupplementsSet = dataSet
				rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow()
				rowClientSupplements.SupplementGUID = supplementGUID
				' Example: startRow 10 and maxRows 5 skip the first ten matching rows in
				' ClientSupplementGUID order and load the eleventh to the fifteenth.
				LoadBySupplementGUID(startRow, maxRows)
				CType(dataSet, System.Data.DataSet).AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function


		''' <summary>
		''' The count runs on a connection from a fresh store, and the Finally block disposes that
		''' store even when the query fails.
		''' </summary>
		Public Overridable Function GetRecordCountBySupplementGUID(ByVal supplementGUID As Guid) As Integer Implements IClientSupplementsDataAdapter.GetRecordCountBySupplementGUID
			Try
				InitializeMembers()
				GetRecordCountBySupplementGUID = GetInternalRecordCountBySupplementGUID(supplementGUID)
			Finally
				Cleanup()
			End Try
		End Function

		Private Function GetInternalRecordCountBySupplementGUID(ByVal supplementGUID As Guid) As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmClientSupplementsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientSupplements] WHERE [SupplementGUID] = ? ", False)
			' The parameter is added only while the command has none, so a command that already
			' carries it is not given a second one.
			If cmClientSupplementsSelect1.IDbCommand.Parameters.Count =0 Then
				cmClientSupplementsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
			End If
			cmClientSupplementsSelect1.SetParameterGuid(0, supplementGUID)
			ClientSupplementsSelect1 = cmClientSupplementsSelect1.FetchData()
			' A NULL scalar is read as 0. The reader is closed before returning so the connection
			' is free for the next command.
			If (ClientSupplementsSelect1.IsDBNull(0)) Then
				recordCount = 0
			Else
				recordCount = ClientSupplementsSelect1.GetInt32(0)
			End If
			ClientSupplementsSelect1.Close()
			Return recordCount
		End Function

		Public Overridable Function FillByClientGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientGUID As Guid) As Integer Implements IClientSupplementsDataAdapter.FillByClientGUID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientSupplementsSet = dataSet
				rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow()
				' Same seeding pattern as FillBySupplementGUID, filtering on ClientGUID and
				' loading every match.
				rowClientSupplements.ClientGUID = clientGUID
				LoadByClientGUID(0, -1)
				CType(dataSet, System.Data.DataSet).AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function

		Public Overridable Function FillPageByClientGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientSupplementsDataAdapter.FillPageByClientGUID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientSupplementsSet = dataSet
				rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow()
				rowClientSupplements.ClientGUID = clientGUID
				' Paging works as in FillPageBySupplementGUID, over the rows of one client in key
				' order.
				LoadByClientGUID(startRow, maxRows)
				CType(dataSet, System.Data.DataSet).AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function


		Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IClientSupplementsDataAdapter.GetRecordCountByClientGUID
			Try
				InitializeMembers()
				GetRecordCountByClientGUID = GetInternalRecordCountByClientGUID(clientGUID)
			Finally
				Cleanup()
			End Try
		End Function

		Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmClientSupplementsSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientSupplements] WHERE [ClientGUID] = ? ", False)
			If cmClientSupplementsSelect2.IDbCommand.Parameters.Count =0 Then
				cmClientSupplementsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
			End If
			cmClientSupplementsSelect2.SetParameterGuid(0, clientGUID)
			ClientSupplementsSelect2 = cmClientSupplementsSelect2.FetchData()
			If (ClientSupplementsSelect2.IsDBNull(0)) Then
				recordCount = 0
			Else
				recordCount = ClientSupplementsSelect2.GetInt32(0)
			End If
			ClientSupplementsSelect2.Close()
			Return recordCount
		End Function

		Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IClientSupplementsDataAdapter.Fill
			' A typed data set is filled directly. Any other DataSet is filled through a temporary
			' typed one and then merged, so it receives the ClientSupplements table and rows.
			ClientSupplementsSet = TryCast(dataSet, ClientSupplementsDataSet)
			If Not (ClientSupplementsSet Is Nothing) Then
				Return Me.Fill(ClientSupplementsSet)
			Else
				ClientSupplementsSet = New ClientSupplementsDataSet()
				Me.Fill(ClientSupplementsSet)
				dataSet.Merge(ClientSupplementsSet)
				Return 0
			End If
		End Function

		Public Overridable Function FillPage(ByVal dataSet As ClientSupplementsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientSupplementsDataAdapter.FillPage
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientSupplementsSet = dataSet
				' Pages the whole table in ClientSupplementGUID order. The first startRow rows are
				' skipped and at most maxRows are added; -1 means no limit.
				LoadChildClientsupplements(startRow, maxRows)
				CType(dataSet, System.Data.DataSet).AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function


		Public Overridable Function GetRecordCount() As Integer Implements IClientSupplementsDataAdapter.GetRecordCount
			Try
				InitializeMembers()
				GetRecordCount = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
		End Function

		''' <summary>
		''' Same pattern as the filtered counts, over the whole table with no parameter.
		''' </summary>
		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmClientSupplementsSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientSupplements] ", False)
			ClientSupplementsSelect3 = cmClientSupplementsSelect3.FetchData()
			If (ClientSupplementsSelect3.IsDBNull(0)) Then
				recordCount = 0
			Else
				recordCount = ClientSupplementsSelect3.GetInt32(0)
			End If
			ClientSupplementsSelect3.Close()
			Return recordCount
		End Function


		''' <summary>
		''' The array is created once and kept, so a Value set on the returned parameter is seen by
		''' the next Fill(ClientSupplementsDataSet) call.
		''' </summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				Dim guidParam As New SqlCeParameter("ClientSupplementGUID", System.Data.SqlDbType.UniqueIdentifier)
				fillDataParameters = New SqlCeParameter() {guidParam}
			End If
			Return fillDataParameters
		End Function

		'---------------------------------------------------------------------------------
		'Overridable Update Method
		'---------------------------------------------------------------------------------
		Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IClientSupplementsDataAdapter.Update
			InitializeMembers()
			' A data set of any other type gives Nothing here and, like a null data set, reaches the
			' ArgumentException below.
			ClientSupplementsSet = TryCast(dataSet, ClientSupplementsDataSet)
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			If Not (ClientSupplementsSet Is Nothing) Then
				Try
					' All row statements share this one transaction. Any exception rolls back
					' every statement made in this call and is thrown again.
					connDefault.BeginTransaction()
					' The loop variable is the shared rowClientSupplements field, which the
					' insert, update and delete routines read rather than taking a parameter.
					For Each rowClientSupplements In ClientSupplementsSet.ClientSupplements
						' Unchanged rows are skipped, so only added, modified and deleted rows
						' reach the database.
						If Deklarit.Data.Helpers.IsRowChanged(rowClientSupplements) Then
							ReadRowClientsupplements()
							' Added rows are inserted. Of the rest, rows ReadRowClientsupplements
							' flagged through _Gxremove are deleted, and all others are updated.
							If (rowClientSupplements.RowState = DataRowState.Added) Then
								InsertClientsupplements()
							ElseIf (_Gxremove) Then
								Delete()
							Else
								UpdateClientsupplements()
							End If
						End If
					Next
					connDefault.Commit()
					' Deleted rows are removed from the data set and all others are marked
					' Unchanged after the commit.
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

		'---------------------------------------------------------------------------------
		'Load, Insert, Update, Delete methods
		'---------------------------------------------------------------------------------

		Private Sub LoadRowClientsupplements()
			AddRowClientsupplements()
		End Sub 'LoadRowClientsupplements

		Private Sub ReadRowClientsupplements()
			' Gx_mode records the statement kind for this row and is later passed to the Updating
			' event.
			Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClientSupplements.RowState)
			' Added rows have no Original version, so their current values are taken instead.
			If (rowClientSupplements.RowState <> DataRowState.Added) Then
				m__SupplementQtyOriginal  = rowClientSupplements("SupplementQty", System.Data.DataRowVersion.Original)
				m__ClientGUIDOriginal  = rowClientSupplements("ClientGUID", System.Data.DataRowVersion.Original)
				m__SupplementGUIDOriginal  = rowClientSupplements("SupplementGUID", System.Data.DataRowVersion.Original)
			Else
				m__SupplementQtyOriginal  = rowClientSupplements("SupplementQty")
				m__ClientGUIDOriginal  = rowClientSupplements("ClientGUID")
				m__SupplementGUIDOriginal  = rowClientSupplements("SupplementGUID")
			End If
			_Gxremove = (rowClientSupplements.RowState = DataRowState.Deleted)
			' A Deleted row's current values can no longer be read, so the rest of the delete
			' works on a copy of its original version. From here the field points at that copy,
			' not at the row in the data set.
			If _Gxremove Then rowClientSupplements = DirectCast (Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowClientSupplements), ClientSupplementsDataSet.ClientSupplementsRow)
		End Sub

		Private Sub CheckExtendedTableClientsupplements()
			' A Guid declared as Nothing holds Guid.Empty, so each test rejects a key column left
			' at the default Guid before any SQL runs.
			Dim def As Guid = Nothing
			If def.Equals(rowClientSupplements.ClientSupplementGUID) Then
				Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client Supplement GUID"))
			End If
			def = Nothing
			If def.Equals(rowClientSupplements.ClientGUID) Then
				Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
			End If
			def = Nothing
			If def.Equals(rowClientSupplements.SupplementGUID) Then
				Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Supplement GUID"))
			End If
		End Sub

		Private Sub CheckIntegrityErrorsClientsupplements()
		Dim dr As IDataReader
		Dim fkCmd As ReadWriteCommand
			'Check foreign key integrity
			fkCmd = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
			If fkCmd.IDbCommand.Parameters.Count =0 Then
				fkCmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
			End If
			fkCmd.SetParameterGuid(0, rowClientSupplements("ClientGUID"))
			dr = fkCmd.FetchData()
			' HasMoreRows is False when no parent row matched. The reader is closed before
			' throwing so it is not left open.
			If Not fkCmd.HasMoreRows Then
				dr.Close()
				Throw New ClientForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
			End If
			dr.Close()
			'Check foreign key integrity
			fkCmd = connDefault.GetNewCommand("SELECT [SupplementGUID] FROM [Supplements] WHERE [SupplementGUID] = ? ", False)
			If fkCmd.IDbCommand.Parameters.Count =0 Then
				fkCmd.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
			End If
			fkCmd.SetParameterGuid(0, rowClientSupplements("SupplementGUID"))
			dr = fkCmd.FetchData()
			If Not fkCmd.HasMoreRows Then
				dr.Close()
				Throw New SupplementsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Supplements")))
			End If
			dr.Close()
			' When both parent rows are found, the general ForeignKeyNotFoundException is raised
			' instead.
			Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End Sub

		''' <summary>
		''' Reads the columns of the row whose key matches the current row back into it, setting
		''' RcdFound24 to 1 when found and 0 when not.
		''' </summary>
		Private Sub GetByPrimaryKey()
            Dim dr As IDataReader
            Dim m_cmd As ReadWriteCommand
            m_cmd = connDefault.GetNewCommand("SELECT [ClientSupplementGUID], [SupplementQty], [ClientGUID], [SupplementGUID] FROM [ClientSupplements] WHERE [ClientSupplementGUID] = ? ", False)
            If m_cmd.IDbCommand.Parameters.Count = 0 Then
                m_cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            m_cmd.SetParameterGuid(0, rowClientSupplements("ClientSupplementGUID"))
            dr = m_cmd.FetchData()
            If (m_cmd.HasMoreRows) Then
                RcdFound24 = 1
                rowClientSupplements("ClientSupplementGUID") = dsDefault.Db.GetGuidNE(dr, 0)
                rowClientSupplements("SupplementQty") = dsDefault.Db.GetString(dr, 1)
                rowClientSupplements("ClientGUID") = dsDefault.Db.GetGuidNE(dr, 2)
                rowClientSupplements("SupplementGUID") = dsDefault.Db.GetGuidNE(dr, 3)
                sMode24 = Gx_mode
                Gx_mode = System.Data.StatementType.Select
                Gx_mode = sMode24
            Else
                RcdFound24 = 0
            End If
            dr.Close()
		End Sub

		''' <summary>
		''' Validation and the Updating event both happen before the INSERT, and the parameters are
		''' read from the row afterwards, so a handler sees and can affect the values that get
		''' written.
		''' </summary>
		Private Sub InsertClientsupplements()
			CheckExtendedTableClientsupplements()
			AfterConfirmClientsupplements()
			Dim objCmd As ReadWriteCommand
			objCmd = connDefault.GetNewCommand("INSERT INTO [ClientSupplements] ([ClientSupplementGUID], [SupplementQty], [ClientGUID], [SupplementGUID]) VALUES (?, ?, ?, ?)", False)
			If objCmd.IDbCommand.Parameters.Count =0 Then
				objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
				objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementQty", System.Data.SqlDbType.NVarChar, 400))
				objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
				objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
			End If
			' These flags make the command report a foreign key or duplicate key failure through
			' ForeignKeyError and DupKey, which are checked right after ExecuteStmt.
			objCmd.ErrorMask = objCmd.ErrorMask OR Deklarit.Data.ErrorMask.ForeignKeyError
			objCmd.ErrorMask = objCmd.ErrorMask OR Deklarit.Data.ErrorMask.DuplicateKey
			objCmd.SetParameterGuid(0, rowClientSupplements("ClientSupplementGUID"))
			objCmd.SetParameter(1, rowClientSupplements("SupplementQty"))
			objCmd.SetParameterGuid(2, rowClientSupplements("ClientGUID"))
			objCmd.SetParameterGuid(3, rowClientSupplements("SupplementGUID"))
			objCmd.ExecuteStmt()
			' A ClientSupplementGUID that already exists becomes a
			' ClientSupplementsDuplicateKeyException.
			If objCmd.DupKey Then
				Throw New ClientSupplementsDuplicateKeyException(resourceManager.GetString("noupdate"))
			End If
			' A foreign key failure is turned into one of the specific exceptions raised by
			' CheckIntegrityErrorsClientsupplements.
			If objCmd.ForeignKeyError Then
				CheckIntegrityErrorsClientsupplements()
			End If		
			OnClientSupplementsUpdated(New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Insert))
			EndLevelClientsupplements()
		End Sub 'InsertClientsupplements

		Private Sub UpdateClientsupplements()
			CheckExtendedTableClientsupplements()
			AfterConfirmClientsupplements()
            Dim objCmd As ReadWriteCommand
            ' The row is matched on its current ClientSupplementGUID and only the other three
            ' columns are written. The key is the last placeholder, so it is the last parameter
            ' added and set.
            objCmd = connDefault.GetNewCommand("UPDATE [ClientSupplements] SET [SupplementQty]=?, [ClientGUID]=?, [SupplementGUID]=?  WHERE [ClientSupplementGUID] = ?", False)
            If objCmd.IDbCommand.Parameters.Count = 0 Then
                objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementQty", System.Data.SqlDbType.NVarChar, 400))
                objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
                objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
                objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            objCmd.ErrorMask = objCmd.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError
            objCmd.SetParameter(0, rowClientSupplements("SupplementQty"))
            objCmd.SetParameterGuid(1, rowClientSupplements("ClientGUID"))
            objCmd.SetParameterGuid(2, rowClientSupplements("SupplementGUID"))
            objCmd.SetParameterGuid(3, rowClientSupplements("ClientSupplementGUID"))
            objCmd.ExecuteStmt()
            If objCmd.ForeignKeyError Then
                CheckIntegrityErrorsClientsupplements()
            End If
            OnClientSupplementsUpdated(New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Update))
            EndLevelClientsupplements()
		End Sub

		Private Sub Delete()
            ' Gx_mode is set before the event so Updating reports a Delete.
            Gx_mode = System.Data.StatementType.Delete
            AfterConfirmClientsupplements()
            Dim objCmd As ReadWriteCommand
            objCmd = connDefault.GetNewCommand("DELETE FROM [ClientSupplements]  WHERE [ClientSupplementGUID] = ?", False)
            If objCmd.IDbCommand.Parameters.Count = 0 Then
                objCmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            objCmd.ErrorMask = objCmd.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError
            objCmd.SetParameterGuid(0, rowClientSupplements("ClientSupplementGUID"))
            objCmd.ExecuteStmt()
            OnClientSupplementsUpdated(New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Delete))
            ' Marks the row held in the field as Deleted. When called from Update this is the copy
            ' made by ReadRowClientsupplements.
            rowClientSupplements.Delete()
            sMode24 = Gx_mode
            Gx_mode = System.Data.StatementType.Delete
            EndLevelClientsupplements()
            Gx_mode = sMode24
		End Sub

        Private Sub EndLevelClientsupplements()
            IsModified = 0
        End Sub

		'---------------------------------------------------------------------------------
		'Scan methods
		'---------------------------------------------------------------------------------

		Private Sub ScanByClientSupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim repositionCmd As String

   			' This method only opens the ordered reader. Skipping and limiting rows for paging is
   			' done afterwards by LoadDataClientsupplements.
   			m_WhereString = " WHERE TM1.[ClientSupplementGUID] = ?"
			' Every scan orders by ClientSupplementGUID, which gives paging a repeatable order.
			repositionCmd = "SELECT " & m_SelectString24 & "  FROM [ClientSupplements] TM1" & m_WhereString & "  ORDER BY TM1.[ClientSupplementGUID] "
			cmClientSupplementsSelect5 = connDefault.GetNewCommand(repositionCmd, False)
			If cmClientSupplementsSelect5.IDbCommand.Parameters.Count =0 Then
				cmClientSupplementsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
			End If
			cmClientSupplementsSelect5.SetParameterGuid(0, rowClientSupplements("ClientSupplementGUID"))
			ClientSupplementsSelect5 = cmClientSupplementsSelect5.FetchData()
			' RcdFound24 is cleared here and set back to 1 by ScanLoadClientsupplements only if
			' the reader has a first row.
			RcdFound24 = 0
			ScanLoadClientsupplements()
		End Sub

		Private Sub ScanBySupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim repositionCmd As String

   			m_WhereString = " WHERE TM1.[SupplementGUID] = ?"
			repositionCmd = "SELECT " & m_SelectString24 & "  FROM [ClientSupplements] TM1" & m_WhereString & "  ORDER BY TM1.[ClientSupplementGUID] "
			cmClientSupplementsSelect5 = connDefault.GetNewCommand(repositionCmd, False)
			If cmClientSupplementsSelect5.IDbCommand.Parameters.Count =0 Then
				cmClientSupplementsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID", System.Data.SqlDbType.UniqueIdentifier))
			End If
			cmClientSupplementsSelect5.SetParameterGuid(0, rowClientSupplements("SupplementGUID"))
			ClientSupplementsSelect5 = cmClientSupplementsSelect5.FetchData()
			RcdFound24 = 0
			ScanLoadClientsupplements()
		End Sub

		Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim repositionCmd As String

   			m_WhereString = " WHERE TM1.[ClientGUID] = ?"
			repositionCmd = "SELECT " & m_SelectString24 & "  FROM [ClientSupplements] TM1" & m_WhereString & "  ORDER BY TM1.[ClientSupplementGUID] "
			cmClientSupplementsSelect5 = connDefault.GetNewCommand(repositionCmd, False)
			If cmClientSupplementsSelect5.IDbCommand.Parameters.Count =0 Then
				cmClientSupplementsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
			End If
			cmClientSupplementsSelect5.SetParameterGuid(0, rowClientSupplements("ClientGUID"))
			ClientSupplementsSelect5 = cmClientSupplementsSelect5.FetchData()
			RcdFound24 = 0
			ScanLoadClientsupplements()
		End Sub

		Private Sub ScanStartClientsupplements(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim repositionCmd As String

			' An empty WHERE string makes this scan cover the whole table, so no parameter is
			' added.
			m_WhereString = ""
			repositionCmd = "SELECT " & m_SelectString24 & "  FROM [ClientSupplements] TM1" & m_WhereString & "  ORDER BY TM1.[ClientSupplementGUID] "
			cmClientSupplementsSelect5 = connDefault.GetNewCommand(repositionCmd, False)
			ClientSupplementsSelect5 = cmClientSupplementsSelect5.FetchData()
			RcdFound24 = 0
			ScanLoadClientsupplements()
		End Sub

		Private Sub ScanNextClientsupplements()
			' Advances the shared reader and, if a row is there, copies it into
			' rowClientSupplements.
			cmClientSupplementsSelect5.HasMoreRows = ClientSupplementsSelect5.Read()
			RcdFound24 = 0
			ScanLoadClientsupplements()
		End Sub

		''' <summary>
		''' Advances without copying values; it is used to pass over the rows before startRow.
		''' RcdFound24 becomes 0 once the reader runs out.
		''' </summary>
		Private Sub SkipNextClientsupplements()
			cmClientSupplementsSelect5.HasMoreRows = ClientSupplementsSelect5.Read()
			RcdFound24 = 0
			If cmClientSupplementsSelect5.HasMoreRows Then
				RcdFound24 = 1
			End If
		End Sub

  		Private Sub ScanLoadClientsupplements()
  			Gx_mode = StatementType.Select
			' Nothing is copied when the reader is exhausted, leaving RcdFound24 at 0, which ends
			' the callers' loops.
			If cmClientSupplementsSelect5.HasMoreRows Then
				RcdFound24 = 1
				rowClientSupplements("ClientSupplementGUID") = dsDefault.Db.GetGuidNE(ClientSupplementsSelect5, 0)
				rowClientSupplements("SupplementQty") = dsDefault.Db.GetString(ClientSupplementsSelect5, 1)
				rowClientSupplements("ClientGUID") = dsDefault.Db.GetGuidNE(ClientSupplementsSelect5, 2)
				rowClientSupplements("SupplementGUID") = dsDefault.Db.GetGuidNE(ClientSupplementsSelect5, 3)
			End If
		End Sub

		Private Sub ScanEndClientsupplements()
			ClientSupplementsSelect5.Close()
		End Sub
		
		Private Sub AfterConfirmClientsupplements()
  			OnClientSupplementsUpdating(New ClientSupplementsEventArgs(rowClientSupplements, Gx_mode))
		End Sub

		''' <summary>
		''' Each new row starts detached and joins the table only when AddRowClientsupplements adds
		''' it, so the spare row made after the last load is never added.
		''' </summary>
		Private Sub CreateNewRowClientsupplements()
			rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow
		End Sub

		Private Sub LoadChildClientsupplements(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim origEnfCons As Boolean
			CreateNewRowClientsupplements()
			' BeginLoadData suspends notifications and constraints while rows are added. The saved
			' EnforceConstraints value is put back after EndLoadData so the caller's setting is
			' kept.
			origEnfCons = ClientSupplementsSet.EnforceConstraints
			ClientSupplementsSet.ClientSupplements.BeginLoadData()
			ScanStartClientsupplements(startRow, maxRows)
	    	LoadDataClientsupplements(startRow, maxRows)
			ClientSupplementsSet.ClientSupplements.EndLoadData()  
			ClientSupplementsSet.EnforceConstraints = origEnfCons
		End Sub

		Private Sub LoadDataClientsupplements(ByVal startRow As Integer, ByVal maxRows As Integer)
        	'Skip rows at the beginning
        	While RcdFound24 <> 0 AndAlso startRow > 0
				SkipNextClientsupplements()
				startRow -= 1
			End While
        	Dim count As Integer = 0
			If RcdFound24 <> 0 Then
				' The skips moved the reader without copying values, so the current reader row is
				' copied here before the loop adds it.
				ScanLoadClientsupplements()
				' maxRows 0 adds nothing. Each pass adds the filled row, makes a fresh one for the
				' next reader row, and advances.
				Do While RcdFound24 <> 0 AndAlso count <> maxRows
					count += 1
					LoadRowClientsupplements()
					CreateNewRowClientsupplements()
					ScanNextClientsupplements()
				Loop
			End If
			' The loop can end with RcdFound24 at 0. Setting it to 1 here lets
			' FillByClientSupplementGUID tell that a row was loaded.
			If (count > 0) Then
				RcdFound24 = 1
			End If
			' The reader is closed even when no row was read.
			ScanEndClientsupplements()
		End Sub

		''' <summary>
		''' Unlike LoadChildClientsupplements, no new row is made here: the row seeded by the caller
		''' with the key is the one the scan fills first.
		''' </summary>
		Private Sub LoadByClientSupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim origEnfCons As Boolean
			origEnfCons = ClientSupplementsSet.EnforceConstraints
			ClientSupplementsSet.ClientSupplements.BeginLoadData()
			ScanByClientSupplementGUID(startRow, maxRows)
			LoadDataClientsupplements(startRow, maxRows)
			ClientSupplementsSet.ClientSupplements.EndLoadData()
			ClientSupplementsSet.EnforceConstraints = origEnfCons
		End Sub

		Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim origEnfCons As Boolean
			origEnfCons = ClientSupplementsSet.EnforceConstraints
			ClientSupplementsSet.ClientSupplements.BeginLoadData()
			ScanByClientGUID(startRow, maxRows)
			LoadDataClientsupplements(startRow, maxRows)
			ClientSupplementsSet.ClientSupplements.EndLoadData()
			ClientSupplementsSet.EnforceConstraints = origEnfCons
		End Sub

		Private Sub LoadBySupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim origEnfCons As Boolean
			origEnfCons = ClientSupplementsSet.EnforceConstraints
			ClientSupplementsSet.ClientSupplements.BeginLoadData()
			ScanBySupplementGUID(startRow, maxRows)
			LoadDataClientsupplements(startRow, maxRows)
			ClientSupplementsSet.ClientSupplements.EndLoadData()
			ClientSupplementsSet.EnforceConstraints = origEnfCons
		End Sub

		Private Sub AddRowClientsupplements()
			ClientSupplementsSet.ClientSupplements.AddClientSupplementsRow(rowClientSupplements)
		End Sub

		''' <summary>
		''' The event is raised only when at least one handler is attached; Update runs these after
		''' a statement succeeds, inside the open transaction.
		''' </summary>
		Private Sub OnClientSupplementsUpdated(ByVal e As ClientSupplementsEventArgs)
			If Not ClientSupplementsUpdatedEvent Is Nothing Then
				RaiseEvent ClientSupplementsUpdated(Me, e)
			End If
		End Sub

		Private Sub OnClientSupplementsUpdating(ByVal e As ClientSupplementsEventArgs)
			If Not ClientSupplementsUpdatingEvent Is Nothing Then
				RaiseEvent ClientSupplementsUpdating(Me, e)
			End If
		End Sub

		''' <summary>
		''' Disposes the data store built by InitializeMembers. Each public operation calls this
		''' when done, and the next call builds a new store.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub

		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			' Table display names used in error messages come from a resource named Tables in the
			' executing assembly.
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound24 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False 

			m__SupplementQtyOriginal  = New Object()
			m__ClientGUIDOriginal  = New Object()
			m__SupplementGUIDOriginal  = New Object()
			IsModified = 0
			m_WhereString = ""
			' The thread slot is read only when no transaction was set, so an explicitly set
			' transaction wins.
			If (Transaction Is Nothing) Then
				Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
			End If
		End Sub

		'---------------------------------------------------------------------------------
		'Add Event Arguments Class
		'---------------------------------------------------------------------------------
		Public Class ClientSupplementsEventArgs
			Inherits EventArgs

			''' <summary>
			''' Carries the affected row and its statement kind to Updating and Updated handlers.
			''' For a delete, the row is the copy of the original values made by
			''' ReadRowClientsupplements.
			''' </summary>
			Private m_statementType As StatementType
			Private m_dataRow As ClientSupplementsDataSet.ClientSupplementsRow

			Public Sub New(ByVal row As ClientSupplementsDataSet.ClientSupplementsRow, ByVal statementType As StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property

			''' <summary>
			''' The setter replaces only the reference held by these arguments; the adapter's own
			''' row field is not changed by it.
			''' </summary>
			Public Property Row() As ClientSupplementsDataSet.ClientSupplementsRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal value As ClientSupplementsDataSet.ClientSupplementsRow)
					m_dataRow = value
				End Set
			End Property
		End Class 'ClientSupplementsEventArgs

		'---------------------------------------------------------------------------------
		'Exceptions
		'---------------------------------------------------------------------------------
		<Serializable()> _
		Public Class ClientSupplementsNotFoundException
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

		''' <summary>
		''' Needed with the Serializable attribute so the exception can be rebuilt from serialized
		''' data.
		''' </summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

		End Class

		''' <summary>
		''' Raised by CheckIntegrityErrorsClientsupplements when the row's ClientGUID matches no
		''' Client row.
		''' </summary>
		<Serializable()> _
		Public Class ClientForeignKeyNotFoundException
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
		''' Raised by CheckIntegrityErrorsClientsupplements when the row's SupplementGUID matches no
		''' Supplements row.
		''' </summary>
		<Serializable()> _
		Public Class SupplementsForeignKeyNotFoundException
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
		''' Raised when a foreign key error was reported but both parent rows are found. It shares
		''' its name with the Deklarit base type, so the base is named in full.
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
		''' Raised by InsertClientsupplements when the command reports a duplicate
		''' ClientSupplementGUID.
		''' </summary>
		<Serializable()> _
		Public Class ClientSupplementsDuplicateKeyException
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

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

		End Class

		'---------------------------------------------------------------------------------
		'Event Handler Type Declarations
		'---------------------------------------------------------------------------------
		Public Delegate Sub ClientSupplementsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientSupplementsDataAdapter.ClientSupplementsEventArgs)

	End Class 'ClientSupplementsDataAdapter

End Namespace 'vellaLix.MPBF.SQLCE
