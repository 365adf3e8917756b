' Reads and writes the MaritalStatus table of a SQL Server Compact database for a typed
' MaritalStatusDataSet, through a Deklarit DataStore whose connection can join a transaction kept
' in a thread data slot. Each database operation first calls InitializeMembers, which rebuilds the
' DataStore and resets the scan state, and Cleanup then disposes that store. Reads share one scan:
' a query opens a reader, each record is copied into the current row field, that row is added to
' the set and replaced by a fresh one, and the offset and page size are applied while reading.
' Update walks the changed rows inside one transaction and routes each to an insert, update or
' delete. It raises Updating before and Updated after each statement, then commits all of them, or
' rolls back on any exception.
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Resources
Imports System.Reflection
Imports System.Globalization
Imports System.Runtime.Serialization
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit
Imports Deklarit.Security
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

''' <summary>
''' All per-call state lives in the instance fields below, and InitializeMembers resets it at the
''' start of each database operation.
''' </summary>
Public Class MaritalStatusDataAdapter 

Implements IDataAdapter, IMaritalStatusDataAdapter
#Region "Class members"

	''' <summary>
	''' Target set for the current call: InitializeMembers replaces it with an empty set, and the
	''' Fill and Update methods then point it at the caller's set.
	''' </summary>
	Private MaritalStatusSet As MaritalStatusDataSet

	''' <summary>
	''' Passed to GetReadWriteConnection; if it is still Nothing, Initialize takes it from the
	''' thread data slot named by DeklaritTransaction.TransactionSlotName.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	
	''' <summary>
	''' Current row shared by the scan, insert, update and delete helpers: scans copy reader values
	''' into it, and writes take their parameter values from it.
	''' </summary>
	Private rowMaritalStatus As MaritalStatusDataSet.MaritalStatusRow

#Region "Fill statement parameters"
	''' <summary>
	''' Created lazily by GetFillParameters; when its single value is set, Fill(dataSet) loads only
	''' the record with that GUID instead of the whole table.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter 		
#End Region
	
#Region "Commands for Select Statements"

	''' <summary>
	''' Used only by GetInternalRecordCount for the COUNT(*) query.
	''' </summary>
	Private cmMaritalStatusSelect1 As ReadWriteCommand
	Private MaritalStatusSelect1 As IDataReader
	
	''' <summary>
	''' Command and reader of the active scan: ScanStart or ScanBy opens them, ScanNext and SkipNext
	''' advance them, and ScanEndMaritalstatus closes the reader.
	''' </summary>
	Private cmMaritalStatusSelect3 As ReadWriteCommand
	Private MaritalStatusSelect3 As IDataReader
	

#End Region

#Region "Select Strings"

	''' <summary>
	''' Column list shared by both scan queries, which alias the table as TM1; ScanLoadMaritalstatus
	''' reads the columns by position, so this order must match ordinals 0 and 1.
	''' </summary>
	Private ReadOnly m_SelectString133 As String = "TM1.[MaritalStatusGUID], TM1.[MaritalStatus]"
	
#End Region

#Region "Mode variables"

	''' <summary>
	''' Statement kind for the current row, set from its RowState in ReadRowMaritalstatus and passed
	''' to the Updating event.
	''' </summary>
	Private Gx_mode As StatementType
	Private sMode133 As StatementType
#End Region

#Region "Original Copy variables"

	''' <summary>
	''' Previous MaritalStatus value of the current row, captured by ReadRowMaritalstatus.
	''' </summary>
	Private m__MaritalStatusOriginal As Object
#End Region

#Region "Variable Declarations"

	Private recordCount As Integer
	Private IsModified As Short
	''' <summary>
	''' Rebuilt by every InitializeMembers and disposed by Cleanup, so it is only usable between
	''' those two calls.
	''' </summary>
	Private dsDefault As DataStore
	 	 	
	''' <summary>
	''' 1 while the scan is positioned on a record and 0 when it is not; FillByMaritalStatusGUID
	''' also reports it as found or not found.
	''' </summary>
	Private RcdFound133 As Short
		
	Private scmdbuf As String
	Private m_WhereString As String
	
#End Region

#Region "Local Copies of Derived Key Members"

	''' <summary>
	''' True when the row that Update is processing was deleted in the DataSet.
	''' </summary>
	Private _Gxremove As Boolean

#End Region

#Region "Resource Managers"

	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

#End Region

#Region "Connections"
	Private connDefault As ReadWriteConnection
#End Region

#End Region

#Region "My Functions"

	''' <summary>
	''' Must run before any connection is taken: it resets the set and scan state, picks up a
	''' thread-slot transaction, and creates a fresh DataStore over the configured connection
	''' string.
	''' </summary>
	Private Sub InitializeMembers()
		MaritalStatusSet = New MaritalStatusDataSet
		Initialize()
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

	End Sub

#End Region

#Region "Properties"
	Public Property Transaction() As IDbTransaction Implements IMaritalStatusDataAdapter.Transaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
#End Region


#Region "TableMappings Property Implementation"

	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)
			'Do nothing you can not change the behavior of this object
		End Set
	End Property

	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)
			'Do nothing you can not change the behavior of this object
		End Set
	End Property

	''' <summary>
	''' Returns a new empty collection on each get, so mappings added to it are not kept between
	''' calls.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection
		End Get
	End Property

#End Region

#Region "Fill Methods Implementation"


#Region "Fill with DataSet"

	''' <summary>
	''' Returns the tables already present in the given DataSet, copied into a new array; schemaType
	''' is not consulted and no schema is added.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim result(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(result, 0)
		Return result

	End Function


	''' <summary>
	''' Both overloads read the key from a column named MaritalStatusGUID, and DirectCast throws if
	''' that value is not a Guid, for example DBNull.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As MaritalStatusDataSet, ByVal dataRecord As IDataRecord) As Integer

		Return Me.Fill(dataSet, DirectCast(dataRecord("MaritalStatusGUID"), System.Guid))

	End Function
	Public Overridable Function Fill(ByVal dataSet As MaritalStatusDataSet, ByVal dataRecord As DataRow) As Integer

		Return Me.Fill(dataSet, DirectCast(dataRecord("MaritalStatusGUID"), System.Guid))

	End Function
	''' <summary>
	''' Turns the Boolean from FillByMaritalStatusGUID into an exception: a missing key raises
	''' MaritalStatusNotFoundException, otherwise the method returns 0.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As MaritalStatusDataSet, ByVal maritalStatusGUID As System.Guid) As Integer Implements IMaritalStatusDataAdapter.Fill

		If (FillByMaritalStatusGUID(dataSet, maritalStatusGUID) = False) Then
			Throw New MaritalStatusNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MaritalStatus")))
		Else
			Return 0
		End If

	End Function

	Public Overridable Function Fill(ByVal dataSet As MaritalStatusDataSet) As Integer Implements IMaritalStatusDataAdapter.Fill

		' A fill parameter with a value limits the load to that GUID; the Value goes through
		' ToString into the Guid constructor, so it must be a Guid or a string in a Guid format.
		If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
			Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))

		Else

			Try

				InitializeMembers()

				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				'Save the part of the Dataset 
				MaritalStatusSet = dataSet

				' Offset 0 and page size -1 load every row, because the page loop only stops early
				' when its count, which starts at 0 and rises, equals maxRows.
				LoadChildMaritalstatus(0, -1)

				' AcceptChanges marks the loaded rows Unchanged, so a later Update does not send
				' them back as inserts.
				dataSet.AcceptChanges()
			Finally

				Cleanup()

			End Try

		End If
		Return 0

	End Function


	''' <summary>
	''' Returns True when at least one row with the key was loaded into dataSet, and False when none
	''' was.
	''' </summary>
	Public Overridable Function FillByMaritalStatusGUID(ByVal dataSet As MaritalStatusDataSet, ByVal maritalStatusGUID As System.Guid) As Boolean Implements IMaritalStatusDataAdapter.FillByMaritalStatusGUID

		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			'Save the part of the Dataset 
			MaritalStatusSet = dataSet
		
			' The row is not added to the table here; it carries the key that
			' ScanByMaritalStatusGUID binds as the query parameter, and it then receives the
			' matching record.
			rowMaritalStatus = MaritalStatusSet.MaritalStatus.NewMaritalStatusRow
		
			'Inserting Fetching the primary key in the Set  
			rowMaritalStatus.MaritalStatusGUID = maritalStatusGUID
									



			LoadByMaritalStatusGUID(0, -1)

			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		
		' LoadDataMaritalstatus leaves RcdFound133 at 1 whenever it loaded any row.
		If RcdFound133 = 0 Then
			Return False
		Else 
			Return True
		End If
	End Function

	Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IMaritalStatusDataAdapter.Fill
		' A typed set is filled in place; any other DataSet gets a temporary typed set that is
		' filled and then merged into it.
		MaritalStatusSet = TryCast(dataSet, MaritalStatusDataSet)
		
		If Not MaritalStatusSet Is Nothing Then
			Fill(MaritalStatusSet)
		Else
			MaritalStatusSet = New MaritalStatusDataSet
			Fill(MaritalStatusSet)
			dataSet.Merge(MaritalStatusSet)
		End If

		Return 0
	End Function


#End Region
#End Region

#Region "FillPage: DataSet"

	''' <summary>
	''' startRow is the zero-based number of records to skip and maxRows the most records to load;
	''' LoadDataMaritalstatus applies both while reading.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As MaritalStatusDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IMaritalStatusDataAdapter.FillPage

		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			'Save the part of the Dataset 
			MaritalStatusSet = dataSet


			LoadChildMaritalstatus(startRow, maxRows)

			dataSet.AcceptChanges()
		Finally

			Cleanup()

		End Try

		Return 0

	End Function

#End Region

#Region "RecordCount Functions Implementation"

	Public Overridable Function GetRecordCount() As Integer Implements IMaritalStatusDataAdapter.GetRecordCount

		Try

			InitializeMembers()

			Return GetInternalRecordCount()
		Finally

			Cleanup()

		End Try

	End Function

	''' <summary>
	''' The count is read from column 0 with no Read call here, so this relies on FetchData to
	''' position the reader; a DBNull count is taken as 0.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer

		'Opens default connection to the database
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		cmMaritalStatusSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [MaritalStatus] ", False)

		MaritalStatusSelect1 = cmMaritalStatusSelect1.FetchData()


		If MaritalStatusSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = MaritalStatusSelect1.GetInt32(0)
		End If


		MaritalStatusSelect1.Close()

		Return recordCount
	End Function

#End Region

#Region "GetFillParameters Implementation"

	''' <summary>
	''' Creates the single GUID parameter on the first call and returns the same array afterwards,
	''' so a caller can set its Value through the returned array before calling Fill(dataSet).
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

		If fillDataParameters Is Nothing Then
			Dim param1 As SqlCeParameter = New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier)
			fillDataParameters = New SqlCeParameter() {param1}
		End If

		Return fillDataParameters
	End Function

#End Region

#Region "Update Methods Implementation"


#Region "Update with DataSet"

	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IMaritalStatusDataAdapter.Update

		InitializeMembers()

		' A plain DataSet, or any other type but MaritalStatusDataSet, gives Nothing here and
		' reaches the ArgumentException below.
		MaritalStatusSet = TryCast(dataSet, MaritalStatusDataSet)

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		If Not MaritalStatusSet Is Nothing Then

			'First Cycle (Process Transactions)
			Try

				'Starting Transaction Level 0
				connDefault.BeginTransaction()

				' Table: MaritalStatus
				For Each rowMaritalStatus In MaritalStatusSet.MaritalStatus

					' Unchanged rows are skipped; added rows become INSERTs, deleted rows DELETEs
					' and all others UPDATEs, all within the transaction begun above.
					If Helpers.IsRowChanged(rowMaritalStatus) Then

						ReadRowMaritalstatus()

						If rowMaritalStatus.RowState = DataRowState.Added Then
							InsertMaritalstatus()
						Else
							If _Gxremove Then
								Delete()
							Else
								UpdateMaritalstatus()
							End If
						End If
					End If

				Next
				' The DataSet accepts its changes only after the commit; on any exception the
				' database work is rolled back and the DataSet keeps its pending row states.
				connDefault.Commit()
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
#End Region

#Region "Load/Read Row Methods"

	Private Sub LoadRowMaritalstatus()
		AddRowMaritalstatus()
	End Sub

	'
	' Read Maritalstatus
	'
	Private Sub ReadRowMaritalstatus()

		' Prepares the current row for Update by recording its statement kind and old value and by
		' flagging deletion.
		Gx_mode = Deklarit.Utils.Mode.FromRowState(rowMaritalStatus.RowState)

		If rowMaritalStatus.RowState <> DataRowState.Added Then
			m__MaritalStatusOriginal = rowMaritalStatus.Item("MaritalStatus", DataRowVersion.Original)
		Else
			m__MaritalStatusOriginal = rowMaritalStatus.Item("MaritalStatus")
		End If

		_Gxremove = (rowMaritalStatus.RowState = DataRowState.Deleted)

		' A deleted row's current values cannot be read, so it is replaced by a copy built from
		' its Original version, and Delete then binds the key from that copy.
		If _Gxremove Then
			'viene de rowdeleted cuando es padre
			rowMaritalStatus = DataSetUtil.CloneOriginalDataRow(rowMaritalStatus)
		End If


	End Sub

	' Extended Table Maritalstatus
	Private Sub CheckExtendedTableMaritalstatus()


		' The key must not be Guid.Empty; inserts and updates both run this check before raising
		' Updating.
		If System.Guid.Empty.Equals(rowMaritalStatus.MaritalStatusGUID) Then
			Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Marital Status GUID"))
		End If


	End Sub


#End Region

#Region "Get By Primary Key Methods"


	''' <summary>
	''' Looks up the current row's key and, when it is found, copies both columns into the row and
	''' sets RcdFound133 to 1; Gx_mode ends with the value it started with.
	''' </summary>
	Private Sub GetByPrimaryKey()

		Dim cmMaritalStatusSelect2 = connDefault.GetNewCommand("SELECT [MaritalStatusGUID], [MaritalStatus] FROM [MaritalStatus] WHERE [MaritalStatusGUID] = ? ", False)

		If cmMaritalStatusSelect2.IDbCommand.Parameters.Count = 0 Then
			cmMaritalStatusSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If

		cmMaritalStatusSelect2.SetParameterGuid(0, rowMaritalStatus.Item("MaritalStatusGUID"))


		Dim MaritalStatusSelect2 As IDataReader
		MaritalStatusSelect2 = cmMaritalStatusSelect2.FetchData()

		If cmMaritalStatusSelect2.HasMoreRows = True Then

			RcdFound133 = 1
			rowMaritalStatus.Item("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(MaritalStatusSelect2, 0)
			rowMaritalStatus.Item("MaritalStatus") = dsDefault.Db.GetString(MaritalStatusSelect2, 1)

			'Set selection mode on findRow for not breaking events process
			sMode133 = Gx_mode
			Gx_mode = StatementType.Select
			'Repetition mode definition ends on Load Level method
			Gx_mode = sMode133
		Else
			RcdFound133 = 0
		End If

		MaritalStatusSelect2.Close()

	End Sub

#End Region

#Region "Insert/Update/Delete Methods"

	Private Sub InsertMaritalstatus()

		'Extended Table Maritalstatus
		Me.CheckExtendedTableMaritalstatus()


		'Monitoring Eventos AfterConfirm
		' Load customize code and call it here
		Me.AfterConfirmMaritalstatus()


		' Parameters are added only when the command has none, and they must follow the
		' placeholder order, here the key first and then the name.
		Dim CMMaritalStatusInsert = connDefault.GetNewCommand("INSERT INTO [MaritalStatus] ([MaritalStatusGUID], [MaritalStatus]) VALUES (?, ?)", False)

		If CMMaritalStatusInsert.IDbCommand.Parameters.Count = 0 Then
			CMMaritalStatusInsert.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
			CMMaritalStatusInsert.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatus", SqlDbType.NVarChar, 50))
		End If

		' CheckDuplicates makes the command report a key collision through DupKey, which is turned
		' into MaritalStatusDuplicateKeyException below.
		CMMaritalStatusInsert.ErrorMask = CMMaritalStatusInsert.ErrorMask Or ErrorMask.CheckDuplicates
		CMMaritalStatusInsert.SetParameterGuid(0, rowMaritalStatus.Item("MaritalStatusGUID"))
		CMMaritalStatusInsert.SetParameter(1, rowMaritalStatus.Item("MaritalStatus"))
		CMMaritalStatusInsert.ExecuteStmt()


		If CMMaritalStatusInsert.DupKey Then
			Throw New MaritalStatusDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If

		' Monitorin Events After Update

		Me.OnMaritalStatusUpdated(New MaritalStatusEventArgs(rowMaritalStatus, StatementType.Insert))
		EndLevelMaritalstatus()

	End Sub

	Private Sub UpdateMaritalstatus()

		'Extended Table Maritalstatus
		Me.CheckExtendedTableMaritalstatus()


		'Monitoring Eventos AfterConfirm
		' Load customize code and call it here
		Me.AfterConfirmMaritalstatus()


		' Parameters follow placeholder order: the new name first, then the key for the WHERE
		' clause; the SET clause leaves the key unchanged, and no duplicate check is requested.
		Dim CMMaritalStatusUpdate = connDefault.GetNewCommand("UPDATE [MaritalStatus] SET [MaritalStatus]=?  WHERE [MaritalStatusGUID] = ?", False)

		If CMMaritalStatusUpdate.IDbCommand.Parameters.Count = 0 Then
			CMMaritalStatusUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatus", SqlDbType.NVarChar, 50))
			CMMaritalStatusUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If

		CMMaritalStatusUpdate.SetParameter(0, rowMaritalStatus.Item("MaritalStatus"))
		CMMaritalStatusUpdate.SetParameterGuid(1, rowMaritalStatus.Item("MaritalStatusGUID"))
		CMMaritalStatusUpdate.ExecuteStmt()

		' Monitorin Events After Update

		Me.OnMaritalStatusUpdated(New MaritalStatusEventArgs(rowMaritalStatus, StatementType.Update))
		EndLevelMaritalstatus()

	End Sub

	''' <summary>
	''' Runs on the copy built in ReadRowMaritalstatus, so the key bound below is the row's original
	''' key.
	''' </summary>
	Private Sub Delete()

		Gx_mode = StatementType.Delete

		'Monitoring Eventos AfterConfirm
		' Load customize code and call it here
		Me.AfterConfirmMaritalstatus()


		Dim CMMaritalStatusDelete = connDefault.GetNewCommand("DELETE FROM [MaritalStatus]  WHERE [MaritalStatusGUID] = ?", False)

		If CMMaritalStatusDelete.IDbCommand.Parameters.Count = 0 Then
			CMMaritalStatusDelete.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If

		' CheckForeignKeys makes the command set ForeignKeyError when the delete is blocked, and
		' only then is the Client table queried to raise a specific exception.
		CMMaritalStatusDelete.ErrorMask = CMMaritalStatusDelete.ErrorMask Or ErrorMask.CheckForeignKeys

		CMMaritalStatusDelete.SetParameterGuid(0, rowMaritalStatus.Item("MaritalStatusGUID"))
		CMMaritalStatusDelete.ExecuteStmt()
		' If no Client row references the key, CheckDeleteErrorsMaritalstatus returns without
		' throwing, and the Updated event and row deletion below still run.
		If CMMaritalStatusDelete.ForeignKeyError Then
			Me.CheckDeleteErrorsMaritalstatus()
		End If


		Me.OnMaritalStatusUpdated(New MaritalStatusEventArgs(rowMaritalStatus, StatementType.Delete))
		rowMaritalStatus.Delete()
		sMode133 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelMaritalstatus()
		Gx_mode = sMode133

	End Sub

	''' <summary>
	''' Looks for any Client row that still uses this status key; the reader is closed on both
	''' paths, before throwing and before returning.
	''' </summary>
	Private Sub CheckDeleteErrorsMaritalstatus()

		' Client
		Dim MaritalStatusClienteDelete As IDataReader
		Dim clientCmMaritalStatusClienteDelete As ReadWriteCommand
		clientCmMaritalStatusClienteDelete = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [MaritalStatusGUID] = ? ", False)
		If clientCmMaritalStatusClienteDelete.IDbCommand.Parameters.Count = 0 Then
			clientCmMaritalStatusClienteDelete.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If
		clientCmMaritalStatusClienteDelete.SetParameterGuid(0, rowMaritalStatus.Item("MaritalStatusGUID"))
		MaritalStatusClienteDelete = clientCmMaritalStatusClienteDelete.FetchData()


		If clientCmMaritalStatusClienteDelete.HasMoreRows = True Then
			MaritalStatusClienteDelete.Close()

			Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
		End If
		MaritalStatusClienteDelete.Close()


	End Sub
	Private Sub EndLevelMaritalstatus()

		IsModified = 0

	End Sub

#End Region

#Region "Scan Methods"

	''' <summary>
	''' Scans only the record with the current row's key; startRow and maxRows do not enter the
	''' query and are applied afterwards by LoadDataMaritalstatus.
	''' </summary>
	Private Sub ScanByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

		m_WhereString = " WHERE TM1.[MaritalStatusGUID] = ?"
		Dim selectString133 As String = "SELECT " & m_SelectString133 & _
					"  FROM [MaritalStatus] TM1" & _
					m_WhereString & _
					"  ORDER BY TM1.[MaritalStatusGUID] "

		cmMaritalStatusSelect3 = connDefault.GetNewCommand(selectString133, False)
		If cmMaritalStatusSelect3.IDbCommand.Parameters.Count = 0 Then
			cmMaritalStatusSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If
		cmMaritalStatusSelect3.SetParameterGuid(0, rowMaritalStatus.Item("MaritalStatusGUID"))

		MaritalStatusSelect3 = cmMaritalStatusSelect3.FetchData

		' Resets the flag so that ScanLoadMaritalstatus alone decides whether a first record
		' exists.
		RcdFound133 = 0

		ScanLoadMaritalstatus()
	End Sub

	''' <summary>
	''' Same query without a filter, ordered by key, so paging offsets count records in key order.
	''' </summary>
	Private Sub ScanStartMaritalstatus(ByVal startRow As Integer, ByVal maxRows As Integer)

		m_WhereString = ""
		Dim SelectStringXX As String = "SELECT " & m_SelectString133 & _
					"  FROM [MaritalStatus] TM1" & _
					m_WhereString & _
					"  ORDER BY TM1.[MaritalStatusGUID] "

		cmMaritalStatusSelect3 = connDefault.GetNewCommand(SelectStringXX, False)

		MaritalStatusSelect3 = cmMaritalStatusSelect3.FetchData

		RcdFound133 = 0

		ScanLoadMaritalstatus()

	End Sub

	Private Sub ScanNextMaritalstatus()

		' HasMoreRows is refreshed from Read, so ScanLoadMaritalstatus can tell whether the reader
		' moved onto a record.
		cmMaritalStatusSelect3.HasMoreRows = MaritalStatusSelect3.Read()
		RcdFound133 = 0
		ScanLoadMaritalstatus()
	End Sub

	''' <summary>
	''' Advances the reader without copying values; LoadDataMaritalstatus uses it to step past the
	''' offset rows.
	''' </summary>
	Private Sub SkipNextMaritalstatus()

		cmMaritalStatusSelect3.HasMoreRows = MaritalStatusSelect3.Read()
		RcdFound133 = 0
		If cmMaritalStatusSelect3.HasMoreRows Then
			RcdFound133 = 1
		End If
	End Sub

	''' <summary>
	''' Copies the reader's current record into the current row only when one exists; otherwise
	''' RcdFound133 keeps the 0 set by the caller.
	''' </summary>
	Private Sub ScanLoadMaritalstatus()
		Gx_mode = StatementType.Select

		If cmMaritalStatusSelect3.HasMoreRows = True Then
			RcdFound133 = 1

			rowMaritalStatus.Item("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(MaritalStatusSelect3, 0)
			rowMaritalStatus.Item("MaritalStatus") = dsDefault.Db.GetString(MaritalStatusSelect3, 1)

		End If

	End Sub

	''' <summary>
	''' Closes the scan reader, so it must follow the last ScanNext or SkipNext call.
	''' </summary>
	Private Sub ScanEndMaritalstatus()

		' Finalize data process while looping into table Maritalstatus
		MaritalStatusSelect3.Close()

	End Sub

#End Region

#Region "After and Before Methods"

	Private Sub AfterConfirmMaritalstatus()

		' The event args hold the same row object that the statement later reads its parameters
		' from, so a handler that changes e.Row's columns changes what is written, and in inserts
		' and updates it runs after the empty-key check.
		OnMaritalStatusUpdating(New MaritalStatusEventArgs(rowMaritalStatus, Gx_mode))
	End Sub

#End Region

#Region "Load >1 Cycle"

	Private Sub CreateNewRowMaritalstatus()
		rowMaritalStatus = MaritalStatusSet.MaritalStatus.NewMaritalStatusRow
	End Sub

	''' <summary>
	''' Starts with a fresh current row for the first ScanLoad to fill.
	''' </summary>
	Private Sub LoadChildMaritalstatus(ByVal startRow As Integer, ByVal maxRows As Integer)

		CreateNewRowMaritalstatus()

		Dim enforceConstraints As Boolean

		' EnforceConstraints is read before BeginLoadData and written back after EndLoadData, so
		' the set ends with the setting it had before the load.
		enforceConstraints = MaritalStatusSet.EnforceConstraints


		MaritalStatusSet.MaritalStatus.BeginLoadData()

		ScanStartMaritalstatus(startRow, maxRows)

		LoadDataMaritalstatus(startRow, maxRows)

		MaritalStatusSet.MaritalStatus.EndLoadData()

		MaritalStatusSet.EnforceConstraints = enforceConstraints

	End Sub

	''' <summary>
	''' Example with records A, B, C, D, startRow 2 and maxRows 1: the reader starts on A, two
	''' SkipNext calls move it to C, ScanLoad copies C, one row is added, and the loop stops at cont
	''' = 1. With startRow 5 the reader runs out during skipping, RcdFound133 becomes 0, and nothing
	''' is loaded.
	''' </summary>
	Private Sub LoadDataMaritalstatus(ByVal startRow As Integer, ByVal maxRows As Integer)

		Dim cont As Integer

		For cont = startRow To 1 Step -1
			If RcdFound133 = 0 Then
				Exit For
			End If

			SkipNextMaritalstatus()
		Next

		cont = 0

		If RcdFound133 <> 0 Then
			' Copies the record again, because skipping moved the reader without updating the row.
			ScanLoadMaritalstatus()
			While RcdFound133 <> 0 AndAlso cont <> maxRows

				cont = cont + 1
				LoadRowMaritalstatus()

				' Each loaded row is added before a new one is created for the next record, so the
				' row created after the last record is never added.
				CreateNewRowMaritalstatus()

				ScanNextMaritalstatus()

			End While

		End If


		' The final ScanNext sets RcdFound133 to 0 when the reader runs out; setting it back to 1
		' records that at least one row was loaded.
		If cont > 0 Then
			RcdFound133 = 1
		End If

		ScanEndMaritalstatus()

	End Sub

#End Region

#Region "Load Methods"

	''' <summary>
	''' Same load steps as LoadChildMaritalstatus, but it keeps the current row created by
	''' FillByMaritalStatusGUID because that row carries the key for the filter.
	''' </summary>
	Private Sub LoadByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

		Dim enforceConstraints As Boolean

		enforceConstraints = MaritalStatusSet.EnforceConstraints

		'Loading Data
		MaritalStatusSet.MaritalStatus.BeginLoadData()

		ScanByMaritalStatusGUID(startRow, maxRows)

		LoadDataMaritalstatus(startRow, maxRows)

		MaritalStatusSet.MaritalStatus.EndLoadData()

		MaritalStatusSet.EnforceConstraints = enforceConstraints

	End Sub


#End Region

#Region "AddRow Methods"


	Private Sub AddRowMaritalstatus()

		MaritalStatusSet.MaritalStatus.AddMaritalStatusRow(rowMaritalStatus)

	End Sub

#End Region

#Region "Events"

	Public Event MaritalStatusUpdated As MaritalStatusUpdateEventHandler

	Private Sub OnMaritalStatusUpdated(ByVal e As MaritalStatusEventArgs)

		If Not MaritalStatusUpdatedEvent Is Nothing Then
			RaiseEvent MaritalStatusUpdated(Me, e)
		End If
	End Sub

	Public Event MaritalStatusUpdating As MaritalStatusUpdateEventHandler

	Private Sub OnMaritalStatusUpdating(ByVal e As MaritalStatusEventArgs)

		If Not MaritalStatusUpdatingEvent Is Nothing Then
			RaiseEvent MaritalStatusUpdating(Me, e)
		End If

	End Sub


#End Region

#Region "Cleanup Methods"

	''' <summary>
	''' Disposes the DataStore built by InitializeMembers; it is called from Finally blocks and
	''' before the ArgumentException in Update.
	''' </summary>
	Protected Sub Cleanup()

		dsDefault.Dispose()

	End Sub

#End Region

#Region "Initialize Methods"

	''' <summary>
	''' resourceManagerTables reads the Tables resource of this assembly, which supplies the table
	''' name used in the not-found message.
	''' </summary>
	Private Sub Initialize()

		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

		RcdFound133 = 0

		scmdbuf = ""
		recordCount = 0

		_Gxremove = False

		m__MaritalStatusOriginal = New Object

		IsModified = 0

		m_WhereString = ""
		
		' A Transaction the caller set explicitly takes precedence; otherwise the one stored in
		' the thread's named data slot, if any, is used, so adapters on one thread can share it.
		If (Me.Transaction Is Nothing) Then
			Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
		

	End Sub

#End Region

#Region "EventArgs"

	''' <summary>
	''' Sent with both events: Updated gets Insert, Update or Delete, and Updating gets the current
	''' Gx_mode.
	''' </summary>
	Public Class MaritalStatusEventArgs
    Inherits System.EventArgs

    Private m_statementType As System.Data.StatementType
    Private m_dataRow As MaritalStatusDataSet.MaritalStatusRow

	 
   Public Sub New(ByVal row as MaritalStatusDataSet.MaritalStatusRow, ByVal statementType As System.Data.StatementType )
      MyBase.New()
		m_dataRow = row
      m_statementType = statementType
   End Sub

	Public ReadOnly Property StatementType() As System.Data.StatementType
      Get
         Return m_statementType
      End Get
   End Property

	Public Property Row() As MaritalStatusDataSet.MaritalStatusRow
		Get
			Return m_dataRow
		End Get
		Set(ByVal Value As MaritalStatusDataSet.MaritalStatusRow)
			m_dataRow = Value
		End Set
	End Property

End Class

#End Region

#Region "Exceptions"

	''' <summary>
	''' Each exception below is Serializable, and its protected SerializationInfo constructor lets
	''' it be rebuilt when deserialized.
	''' </summary>
	<SerializableAttribute()> Public Class MaritalStatusNotFoundException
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

	' Unique Constraints control
	<SerializableAttribute()> Public Class MaritalStatusDuplicateKeyException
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

	' References Constraints control
	<SerializableAttribute()> Public Class ClientInvalidDeleteException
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

#End Region

	'Delegate to dataadapters events
	Public Delegate Sub MaritalStatusUpdateEventHandler(ByVal sender As Object, ByVal e As MaritalStatusEventArgs)

End Class

End Namespace
