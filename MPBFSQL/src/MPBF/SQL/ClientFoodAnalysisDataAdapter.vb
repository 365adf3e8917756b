Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Resources
Imports System.Math
Imports System.Reflection
Imports CultureInfo = System.Globalization.CultureInfo
Imports Deklarit.Data
Imports Deklarit.Interop
Imports Deklarit.Utils
Imports Deklarit.Collections
Imports vellaLix.MPBF.SQL
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection.CallHandlers
Imports Deklarit

Namespace MPBF.SQL
	''' <summary>
	'''Represents a Data Adapter class for ClientFoodAnalysis table.
	''' </summary>
	Public Class ClientFoodAnalysisDataAdapter
		Implements System.Data.IDataAdapter, IClientFoodAnalysisDataAdapter

#Region " DataAdapter Members "

		' Members
		Private ClientFoodAnalysisSet As ClientFoodAnalysisDataSet
		''' <summary>
		''' Transaction handed to GetReadWriteConnection by every operation. If it is still Nothing
		''' when Initialize runs, it is taken from the thread's named data slot, so callers can set
		''' it beforehand or let the ambient transaction be picked up.
		''' </summary>
		Private daCurrentTransaction As System.Data.IDbTransaction
		''' <summary>
		''' The working row that all private methods read and write. A fill first points it at a new
		''' detached row holding the filter key, and ScanLoad then overwrites that same row with
		''' database values. Update points it at each changed row in turn, or at a clone of a
		''' deleted row's original values.
		''' </summary>
		Private rowClientFoodAnalysis As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow
		''' <summary>
		''' Cached parameter array built once by GetFillParameters. When its first element has a
		''' Value, the parameterless typed Fill loads only that GUID.
		''' </summary>
		Private fillDataParameters() As DbParameter
		''' <summary>
		''' Column list shared by every scan query. ScanLoad reads by position: 0
		''' ClientFoodAnalysisGUID, 1 ServeQty, 2 FoodName, 3 to 33 the Food nutrient columns from
		''' MOIS to SODIUM, 34 AppointmentGUID, 35 ServeSizeID, 36 FoodID, 37 FoodCategoryID, 38
		''' ServeFrequencyID. Reordering this string breaks every index in ScanLoad.
		''' </summary>
		Private ReadOnly m_SelectString20 As String = "TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P], T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FOLTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryID], TM1.[ServeFrequencyID]"
		''' <summary>
		''' Found flag: 1 while the scan reader is on a row, 0 once it runs out. LoadData sets it
		''' back to 1 when at least one row was loaded, and FillByClientFoodAnalysisGUID turns it
		''' into its Boolean result.
		''' </summary>
		Private RcdFound20 As Short
		''' <summary>
		''' Reset to 0 by Initialize and by EndLevelClientfoodanalysis after each write.
		''' </summary>
		Private IsModified As Short
		''' <summary>
		''' Holds the last value returned by one of the COUNT(*) helpers.
		''' </summary>
		Private recordCount As Integer
		''' <summary>
		''' SQL text built by the Scan methods just before GetCommand is called.
		''' </summary>
		Private scmdbuf As String
		''' <summary>
		''' WHERE clause of the current scan, including its leading space, or empty for a full-table
		''' scan.
		''' </summary>
		Private m_WhereString As String
		''' <summary>
		''' True when the row being written was in the Deleted state. Update uses it to choose
		''' Delete over UpdateClientfoodanalysis.
		''' </summary>
		Private _Gxremove As Boolean
		''' <summary>
		''' Data store recreated on every public call and disposed in Cleanup; it supplies
		''' connections, parameters and the typed value readers.
		''' </summary>
		Private dsDefault As Deklarit.Data.DataStore
		''' <summary>
		''' Shared resource manager for message templates such as "inex", "lock", "waschg",
		''' "noupdate", "nulldset", "notnullempty" and "refinterror".
		''' </summary>
		Private resourceManager As System.Resources.ResourceManager
		''' <summary>
		''' Resource manager over the "Tables" resources in this assembly, used to put table names
		''' into the messages.
		''' </summary>
		Private resourceManagerTables As System.Resources.ResourceManager
		''' <summary>
		''' Connection for the current operation, always taken with daCurrentTransaction.
		''' </summary>
		Private connDefault As Deklarit.Data.ReadWriteConnection
		''' <summary>
		''' Commands 1 to 4 and their readers serve the COUNT(*) queries by appointment, serve size,
		''' serve frequency and the whole table.
		''' </summary>
		Private cmClientFoodAnalysisSelect1 As Deklarit.Data.ReadWriteCommand
		Private ClientFoodAnalysisSelect1 As System.Data.IDataReader
		Private cmClientFoodAnalysisSelect2 As Deklarit.Data.ReadWriteCommand
		Private ClientFoodAnalysisSelect2 As System.Data.IDataReader
		Private cmClientFoodAnalysisSelect3 As Deklarit.Data.ReadWriteCommand
		Private ClientFoodAnalysisSelect3 As System.Data.IDataReader
		Private cmClientFoodAnalysisSelect4 As Deklarit.Data.ReadWriteCommand
		Private ClientFoodAnalysisSelect4 As System.Data.IDataReader
		''' <summary>
		''' Command and reader for every row scan. They stay open across ScanStart, ScanNext and
		''' ScanLoad until ScanEndClientfoodanalysis closes the reader.
		''' </summary>
		Private cmClientFoodAnalysisSelect7 As Deklarit.Data.ReadWriteCommand
		Private ClientFoodAnalysisSelect7 As System.Data.IDataReader
		''' <summary>
		''' Statement type of the row being processed. It decides whether the concurrency check runs
		''' and is passed to Updating subscribers.
		''' </summary>
		Private Gx_mode As System.Data.StatementType
		''' <summary>
		''' Saved copy of Gx_mode, restored after a nested step temporarily sets a different mode.
		''' </summary>
		Private sMode20 As System.Data.StatementType
		''' <summary>
		''' Values of the four writable columns as they were read from the dataset. They are
		''' compared against the locked database row to detect changes made by others. Initialize
		''' sets each to a fresh Object, which equals no database value, so an update without
		''' ReadRowClientfoodanalysis always reports a change.
		''' </summary>
		Private m__ServeQtyOriginal As Object
		Private m__AppointmentGUIDOriginal As Object
		Private m__ServeSizeIDOriginal As Object
		Private m__ServeFrequencyIDOriginal As Object

		''' <summary>
		''' Sets up no state; every public operation calls InitializeMembers first, so only
		''' Transaction carries over between calls.
		''' </summary>
		Public Sub New()
			MyBase.New()
		End Sub

		' Event Members
		Public Event ClientFoodAnalysisUpdated As ClientFoodAnalysisUpdateEventHandler
		''' <summary>
		''' ClientFoodAnalysisUpdating is raised before each INSERT, UPDATE or DELETE and
		''' ClientFoodAnalysisUpdated after it succeeds. Both carry the working row and the
		''' statement type.
		''' </summary>
		Public Event ClientFoodAnalysisUpdating As ClientFoodAnalysisUpdateEventHandler

		' Private
		Private Sub InitializeMembers()

			' Placeholder dataset; the fill and update methods replace it with the caller's
			' dataset straight after this call.
			ClientFoodAnalysisSet = New ClientFoodAnalysisDataSet

			' Runs before the DataStore is built, so a transaction found on the thread slot is in
			' place when the connection is requested.
			Initialize()

			' New store per call, bound to the SQL Server 2005 handler, the SqlClient provider and
			' the configured connection string. It is given the same thread slot name that
			' Initialize reads the transaction from.
			dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

		End Sub

		' Properties
		Public Property Transaction() As System.Data.IDbTransaction Implements IClientFoodAnalysisDataAdapter.Transaction
			Get
				' Returns whatever was last set, including a transaction picked up from the thread
				' slot by an earlier call.
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As System.Data.IDbTransaction)
				daCurrentTransaction = value
			End Set
		End Property

		''' <summary>
		''' Fixed at Passthrough; assignments are ignored because this adapter maps its columns in
		''' code and uses no table mappings.
		''' </summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IClientFoodAnalysisDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
				' Do nothing
			End Set
		End Property

		''' <summary>
		''' Fixed at Ignore; the setter discards the value.
		''' </summary>
		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IClientFoodAnalysisDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
				' Do nothing
			End Set
		End Property

		''' <summary>
		''' Builds a new, empty collection on every read, so mappings added by a caller are not
		''' kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IClientFoodAnalysisDataAdapter.TableMappings
			Get
				Dim collection As System.Data.ITableMappingCollection
				Dim tableMappingCollection As System.Data.Common.DataTableMappingCollection
				tableMappingCollection = New System.Data.Common.DataTableMappingCollection
				collection = tableMappingCollection
				Return collection
			End Get
		End Property

		''' <summary>
		''' Reads no schema from the database. It only returns the tables the dataset already has;
		''' for a dataset with no tables the bound of -1 gives an empty array.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
			Dim val As System.Data.DataTable() = New System.Data.DataTable(dataSet.Tables.Count - 1) {}
			dataSet.Tables.CopyTo(val, 0)
			Return val
		End Function

		''' <summary>
		''' Takes the key from the record's ClientFoodAnalysisGUID column. A DBNull there fails the
		''' cast to Guid.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
			Return Me.Fill(dataSet, CType(dataRecord("ClientFoodAnalysisGUID"), Guid))
		End Function

		''' <summary>
		''' Same key lookup as the IDataRecord overload, but for a DataRow.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
			Return Me.Fill(dataSet, CType(dataRecord("ClientFoodAnalysisGUID"), Guid))
		End Function

		''' <summary>
		''' Returns 0 when the record is loaded. When no row matches, or the row's ServeSize or Food
		''' is missing so the inner joins drop it, a ClientFoodAnalysisNotFoundException is thrown
		''' instead.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal clientFoodAnalysisGUID As Guid) As Integer Implements IClientFoodAnalysisDataAdapter.Fill
			If Not (Me.FillByClientFoodAnalysisGUID(dataSet, clientFoodAnalysisGUID)) Then
				Throw New ClientFoodAnalysisNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("ClientFoodAnalysis")))
			Else
				Return 0
			End If
		End Function

		Public Overridable Overloads Function Fill(ByVal dataSet As ClientFoodAnalysisDataSet) As Integer Implements IClientFoodAnalysisDataAdapter.Fill
			' Once GetFillParameters has created the parameter array, this overload loads the
			' single record whose GUID is in the first parameter's Value. Otherwise, or with no Value
			' set, it loads the whole table.
			If Not (Me.fillDataParameters Is Nothing) AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
				' The parameter Value is turned into text and parsed as a Guid, so a Guid or any
				' string Guid can parse works here. A missing record throws from the overload this
				' calls.
				Me.Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString))
			Else
				Try
					' Here InitializeMembers runs inside the Try, so Cleanup disposes the store
					' even when the connection cannot be opened.
					Me.InitializeMembers()

					Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

					Me.ClientFoodAnalysisSet = dataSet

					' Zero and -1 mean from the first row with no limit, which gives the unpaged
					' full-table query.
					Me.LoadChildClientfoodanalysis(0, -1)

					' Marks the loaded rows Unchanged so a later Update does not treat them as
					' inserts.
					dataSet.AcceptChanges()

				Finally
					Me.Cleanup()
				End Try
			End If

			Return 0
		End Function

		''' <summary>
		''' Returns True when at least one row matched, and False otherwise, without throwing.
		''' </summary>
		Public Overridable Function FillByClientFoodAnalysisGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal clientFoodAnalysisGUID As Guid) As Boolean Implements IClientFoodAnalysisDataAdapter.FillByClientFoodAnalysisGUID
			' Runs before the Try, so if it fails there is no store for Cleanup to dispose.
			Me.InitializeMembers()

			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

				Me.ClientFoodAnalysisSet = dataSet

				' The new row is never added directly; it carries the key for the query parameter
				' and then receives the first fetched row's values before LoadRow adds it.
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
				Me.rowClientFoodAnalysis.ClientFoodAnalysisGUID = clientFoodAnalysisGUID

				Me.LoadByClientFoodAnalysisGUID(0, -1)

				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			' Read after Cleanup, which touches only the DataStore, so the found flag set by the
			' scan is still valid.
			If Me.RcdFound20 = 0 Then
				Return False
			Else
				Return True
			End If
		End Function

		''' <summary>
		''' Loads every record of one appointment and always returns 0, whether or not any rows were
		''' found.
		''' </summary>
		Public Overridable Function FillByAppointmentGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal appointmentGUID As Guid) As Integer Implements IClientFoodAnalysisDataAdapter.FillByAppointmentGUID
			Me.InitializeMembers()

			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

				Me.ClientFoodAnalysisSet = dataSet
				' The appointment GUID travels to the query through this detached row, which
				' ScanByAppointmentGUID reads as its parameter.
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow
				Me.rowClientFoodAnalysis.AppointmentGUID = appointmentGUID

				Me.LoadByAppointmentGUID(0, -1)

				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged variant. startRow is zero-based; for example startRow 20 and maxRows 10 loads rows
		''' 21 to 30 ordered by ClientFoodAnalysisGUID, and a negative maxRows loads everything
		''' after ignoring startRow.
		''' </summary>
		Public Overridable Function FillPageByAppointmentGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientFoodAnalysisDataAdapter.FillPageByAppointmentGUID
			Me.InitializeMembers()

			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

				Me.ClientFoodAnalysisSet = dataSet
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow
				Me.rowClientFoodAnalysis.AppointmentGUID = appointmentGUID
				Me.LoadByAppointmentGUID(startRow, maxRows)

				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Counts rows directly in ClientFoodAnalysis, so records whose ServeSize or Food is
		''' missing are counted here even though the inner-joined fills do not return them.
		''' </summary>
		Public Overridable Function GetRecordCountByAppointmentGUID(ByVal appointmentGUID As Guid) As Integer Implements IClientFoodAnalysisDataAdapter.GetRecordCountByAppointmentGUID
			Try
				Me.InitializeMembers()

				Return Me.GetInternalRecordCountByAppointmentGUID(appointmentGUID)

			Finally
				Me.Cleanup()
			End Try
		End Function

		''' <summary>
		''' Expects InitializeMembers to have run; it opens the connection itself and leaves
		''' disposal to the caller's Cleanup.
		''' </summary>
		Private Function GetInternalRecordCountByAppointmentGUID(ByVal appointmentGUID As Guid) As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

			' NOLOCK reads without waiting on locks, so the count can include rows that other
			' transactions have not yet committed.
			Me.cmClientFoodAnalysisSelect1 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [ClientFoodAnalysis] WITH (NOLOCK) WHERE [AppointmentGUID] = @AppointmentGUID ", False)
			' Parameters are added only when the command has none yet, so a command reused by the
			' connection keeps its single parameter.
			If Me.cmClientFoodAnalysisSelect1.IDbCommand.Parameters.Count = 0 Then
				Me.cmClientFoodAnalysisSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
			End If
			Me.cmClientFoodAnalysisSelect1.SetParameterGuid(0, appointmentGUID)
			Me.ClientFoodAnalysisSelect1 = Me.cmClientFoodAnalysisSelect1.FetchData()
			' COUNT(*) returns no NULL in practice; the check simply maps a NULL to 0.
			If Me.ClientFoodAnalysisSelect1.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = Me.ClientFoodAnalysisSelect1.GetInt32(0)
			End If
			Me.ClientFoodAnalysisSelect1.Close()
			Return Me.recordCount
		End Function

		''' <summary>
		''' Loads every record that uses the given serve size and always returns 0.
		''' </summary>
		Public Overridable Function FillByServeSizeID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveSizeID As Integer) As Integer Implements IClientFoodAnalysisDataAdapter.FillByServeSizeID
			Me.InitializeMembers()

			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

				Me.ClientFoodAnalysisSet = dataSet
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow
				' The serve size ID reaches the query through this detached row.
				Me.rowClientFoodAnalysis.ServeSizeID = serveSizeID

				Me.LoadByServeSizeID(0, -1)

				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged by serve size, with the same startRow and maxRows rules as FillPage.
		''' </summary>
		Public Overridable Function FillPageByServeSizeID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveSizeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientFoodAnalysisDataAdapter.FillPageByServeSizeID
			Me.InitializeMembers()

			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

				Me.ClientFoodAnalysisSet = dataSet
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow
				Me.rowClientFoodAnalysis.ServeSizeID = serveSizeID
				Me.LoadByServeSizeID(startRow, maxRows)

				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Counts by serve size in ClientFoodAnalysis alone, with no joins.
		''' </summary>
		Public Overridable Function GetRecordCountByServeSizeID(ByVal serveSizeID As Integer) As Integer Implements IClientFoodAnalysisDataAdapter.GetRecordCountByServeSizeID
			Try
				Me.InitializeMembers()

				Return Me.GetInternalRecordCountByServeSizeID(serveSizeID)

			Finally
				Me.Cleanup()
			End Try
		End Function

		''' <summary>
		''' Same pattern as the appointment count, with an Int32 parameter.
		''' </summary>
		Private Function GetInternalRecordCountByServeSizeID(ByVal serveSizeID As Integer) As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

			Me.cmClientFoodAnalysisSelect2 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [ClientFoodAnalysis] WITH (NOLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)
			If Me.cmClientFoodAnalysisSelect2.IDbCommand.Parameters.Count = 0 Then
				Me.cmClientFoodAnalysisSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
			End If
			Me.cmClientFoodAnalysisSelect2.SetParameter(0, serveSizeID)
			Me.ClientFoodAnalysisSelect2 = Me.cmClientFoodAnalysisSelect2.FetchData()
			If Me.ClientFoodAnalysisSelect2.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = Me.ClientFoodAnalysisSelect2.GetInt32(0)
			End If
			Me.ClientFoodAnalysisSelect2.Close()
			Return Me.recordCount
		End Function

		''' <summary>
		''' Loads every record with the given serve frequency and always returns 0.
		''' </summary>
		Public Overridable Function FillByServeFrequencyID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveFrequencyID As Integer) As Integer Implements IClientFoodAnalysisDataAdapter.FillByServeFrequencyID
			Me.InitializeMembers()

			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

				Me.ClientFoodAnalysisSet = dataSet
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow
				Me.rowClientFoodAnalysis.ServeFrequencyID = serveFrequencyID

				Me.LoadByServeFrequencyID(0, -1)

				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged by serve frequency, with the same startRow and maxRows rules as FillPage.
		''' </summary>
		Public Overridable Function FillPageByServeFrequencyID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveFrequencyID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientFoodAnalysisDataAdapter.FillPageByServeFrequencyID
			Me.InitializeMembers()

			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

				Me.ClientFoodAnalysisSet = dataSet
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow
				Me.rowClientFoodAnalysis.ServeFrequencyID = serveFrequencyID
				Me.LoadByServeFrequencyID(startRow, maxRows)

				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Counts by serve frequency in ClientFoodAnalysis alone.
		''' </summary>
		Public Overridable Function GetRecordCountByServeFrequencyID(ByVal serveFrequencyID As Integer) As Integer Implements IClientFoodAnalysisDataAdapter.GetRecordCountByServeFrequencyID
			Try
				Me.InitializeMembers()

				Return Me.GetInternalRecordCountByServeFrequencyID(serveFrequencyID)

			Finally
				Me.Cleanup()
			End Try
		End Function

		''' <summary>
		''' Same pattern as the other counts, with the frequency as an Int32 parameter.
		''' </summary>
		Private Function GetInternalRecordCountByServeFrequencyID(ByVal serveFrequencyID As Integer) As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

			Me.cmClientFoodAnalysisSelect3 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [ClientFoodAnalysis] WITH (NOLOCK) WHERE [ServeFrequencyID] = @ServeFrequencyID ", False)
			If Me.cmClientFoodAnalysisSelect3.IDbCommand.Parameters.Count = 0 Then
				Me.cmClientFoodAnalysisSelect3.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeFrequencyID", System.Data.DbType.Int32))
			End If
			Me.cmClientFoodAnalysisSelect3.SetParameter(0, serveFrequencyID)
			Me.ClientFoodAnalysisSelect3 = Me.cmClientFoodAnalysisSelect3.FetchData()
			If Me.ClientFoodAnalysisSelect3.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = Me.ClientFoodAnalysisSelect3.GetInt32(0)
			End If
			Me.ClientFoodAnalysisSelect3.Close()
			Return Me.recordCount
		End Function

		''' <summary>
		''' Entry point for the untyped IDataAdapter interface. Nothing gives ArgumentNullException;
		''' a typed dataset is filled in place.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer
			If dataSet Is Nothing Then
				Throw New ArgumentNullException("dataSet")
			End If
			Me.ClientFoodAnalysisSet = TryCast(dataSet, ClientFoodAnalysisDataSet)
			If Not (Me.ClientFoodAnalysisSet Is Nothing) Then
				Return Me.Fill(Me.ClientFoodAnalysisSet)
			Else
				' Any other dataset is filled through a temporary typed set whose tables and rows
				' are then merged into the caller's dataset; the return value is 0 either way.
				Me.ClientFoodAnalysisSet = New ClientFoodAnalysisDataSet
				Me.Fill(Me.ClientFoodAnalysisSet)
				dataSet.Merge(Me.ClientFoodAnalysisSet)
				Return 0
			End If
		End Function

		''' <summary>
		''' Explicit interface implementation that forwards to the public Fill(DataSet), so both
		''' interfaces share the typed and merge logic.
		''' </summary>
		Private Function IClientFoodAnalysisDataAdapter_Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IClientFoodAnalysisDataAdapter.Fill
			Return Fill(dataSet)
		End Function

		Private Function System_Data_IDataAdapter_Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill
			Return Fill(dataSet)
		End Function

		''' <summary>
		''' Pages over the whole table. For example startRow 0 and maxRows 25 runs SELECT TOP 25,
		''' while startRow 50 and maxRows 25 filters ROW_NUMBER between 51 and 75.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientFoodAnalysisDataAdapter.FillPage
			Me.InitializeMembers()

			Try
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

				Me.ClientFoodAnalysisSet = dataSet

				Me.LoadChildClientfoodanalysis(startRow, maxRows)

				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Total row count of ClientFoodAnalysis, including rows the joined fills would leave out.
		''' </summary>
		Public Overridable Function GetRecordCount() As Integer Implements IClientFoodAnalysisDataAdapter.GetRecordCount
			Try
				Me.InitializeMembers()

				Return Me.GetInternalRecordCount()

			Finally
				Me.Cleanup()
			End Try
		End Function

		''' <summary>
		''' The one count with no WHERE clause, so it binds no parameter.
		''' </summary>
		Private Function GetInternalRecordCount() As Integer
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

			Me.cmClientFoodAnalysisSelect4 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [ClientFoodAnalysis] WITH (NOLOCK) ", False)
			Me.ClientFoodAnalysisSelect4 = Me.cmClientFoodAnalysisSelect4.FetchData()
			If Me.ClientFoodAnalysisSelect4.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = Me.ClientFoodAnalysisSelect4.GetInt32(0)
			End If
			Me.ClientFoodAnalysisSelect4.Close()
			Return Me.recordCount
		End Function

		''' <summary>
		''' Built once per adapter and then reused. The caller sets Value on the returned Guid
		''' parameter to make the parameterless typed Fill load just that record.
		''' </summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
			If (Me.fillDataParameters Is Nothing) Then
				' The factory is used only to create a provider parameter object; the query itself
				' binds its own parameter.
				Dim dbFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim guid As DbParameter = dbFactory.CreateParameter
				guid.ParameterName = "ClientFoodAnalysisGUID"
				guid.DbType = System.Data.DbType.Guid
				Me.fillDataParameters = New System.Data.Common.DbParameter() {guid}
			End If
			Return Me.fillDataParameters
		End Function

		''' <summary>
		''' Writes every changed row of a typed dataset in one transaction and returns 0. A dataset
		''' of another type gets an ArgumentException built from the "nulldset" message.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer
			Dim row As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow
			Me.InitializeMembers()

			' TryCast gives Nothing for Nothing or any other dataset type; the Else branch below
			' handles that case.
			Me.ClientFoodAnalysisSet = TryCast(dataSet, ClientFoodAnalysisDataSet)

			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

			If (Not (Me.ClientFoodAnalysisSet) Is Nothing) Then
				Try
					' One transaction covers all rows, so a failure on any row rolls back the rows
					' already written.
					Me.connDefault.BeginTransaction()

					' Rows are handled in table order. Each write refreshes the working row's
					' lookup columns before the statement runs.
					For Each row In Me.ClientFoodAnalysisSet.ClientFoodAnalysis
						rowClientFoodAnalysis = row


						If Helpers.IsRowChanged(rowClientFoodAnalysis) Then
							' Captures the original column values and the mode. For a deleted row
							' it also switches the working row to a readable clone.
							Me.ReadRowClientfoodanalysis()

							' Added rows become INSERTs. Deleted rows, flagged by
							' ReadRowClientfoodanalysis, become DELETEs, and other changed rows
							' become UPDATEs.
							If rowClientFoodAnalysis.RowState = System.Data.DataRowState.Added Then
								Me.InsertClientfoodanalysis()
							Else
								If Me._Gxremove Then
									Me.Delete()
								Else
									Me.UpdateClientfoodanalysis()
								End If
							End If
						End If
					Next

					Me.connDefault.Commit()

					' Runs after Commit. Rows become Unchanged only once every write has
					' succeeded.
					dataSet.AcceptChanges()
				Catch ex As System.Exception

					' Undoes every statement of this call; the rows keep their pending changes
					' because AcceptChanges was not reached.
					Me.connDefault.Rollback()

					Throw ex

				Finally
					Me.Cleanup()
				End Try
			Else
				Me.Cleanup()
				Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
			End If
			Return 0
		End Function

		''' <summary>
		''' Both interface Update members go through MyClass, which calls this class's Update even
		''' when a subclass overrides it.
		''' </summary>
		Private Function IClientFoodAnalysisDataAdapter_Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IClientFoodAnalysisDataAdapter.Update
			Return MyClass.Update(dataSet)
		End Function

		Private Function System_Data_IDataAdapter_Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
			Return MyClass.Update(dataSet)
		End Function


		''' <summary>
		''' Adds the filled working row to the table; a separate step kept as the hook used by the
		''' load loop.
		''' </summary>
		Private Sub LoadRowClientfoodanalysis()
			Me.AddRowClientfoodanalysis()
		End Sub

		''' <summary>
		''' Must run before any write of the row: the concurrency check compares against the values
		''' it stores, and Update reads _Gxremove after it.
		''' </summary>
		Private Sub ReadRowClientfoodanalysis()
			' Mode follows the row's DataRowState, so an Added row is treated as an insert and
			' skips the concurrency check.
			Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClientFoodAnalysis.RowState)


			' Modified and deleted rows compare against their Original version, which holds the
			' values last loaded or accepted.
			If rowClientFoodAnalysis.RowState <> System.Data.DataRowState.Added Then

				Me.m__ServeQtyOriginal = rowClientFoodAnalysis("ServeQty", System.Data.DataRowVersion.Original)

				Me.m__AppointmentGUIDOriginal = rowClientFoodAnalysis("AppointmentGUID", System.Data.DataRowVersion.Original)

				Me.m__ServeSizeIDOriginal = rowClientFoodAnalysis("ServeSizeID", System.Data.DataRowVersion.Original)

				Me.m__ServeFrequencyIDOriginal = rowClientFoodAnalysis("ServeFrequencyID", System.Data.DataRowVersion.Original)

			Else
				' An Added row has no Original version, so the current values are stored instead;
				' the concurrency check does not use them for inserts.
				Me.m__ServeQtyOriginal = rowClientFoodAnalysis("ServeQty")

				Me.m__AppointmentGUIDOriginal = rowClientFoodAnalysis("AppointmentGUID")

				Me.m__ServeSizeIDOriginal = rowClientFoodAnalysis("ServeSizeID")

				Me.m__ServeFrequencyIDOriginal = rowClientFoodAnalysis("ServeFrequencyID")

			End If

			' A Deleted row's current values cannot be read, so the work continues on a clone
			' built from its original values; Delete then reads the key and lookup IDs from that
			' clone.
			Me._Gxremove = (rowClientFoodAnalysis.RowState = System.Data.DataRowState.Deleted)
			If (Me._Gxremove) Then
				rowClientFoodAnalysis = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowClientFoodAnalysis), ClientFoodAnalysisDataSet.ClientFoodAnalysisRow)
			End If
		End Sub

		''' <summary>
		''' Fills the lookup columns of the working row without failing. FoodID comes from
		''' ServeSize, and the name, nutrients and category come from Food.
		''' </summary>
		Private Sub LoadClientfoodanalysis()
			Dim cmFood As Deklarit.Data.ReadWriteCommand
			Dim cmServeSize As Deklarit.Data.ReadWriteCommand
			cmServeSize = Me.connDefault.GetCommand("SELECT [FoodID] FROM [ServeSize] WITH (NOLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)
			If cmServeSize.IDbCommand.Parameters.Count = 0 Then
				cmServeSize.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
			End If
			cmServeSize.SetParameter(0, rowClientFoodAnalysis("ServeSizeID"))
			Dim reader As System.Data.IDataReader = cmServeSize.FetchData()
			' When no ServeSize matches, FoodID keeps whatever the row already held, and the Food
			' lookup below uses that value.
			If cmServeSize.HasMoreRows Then
				rowClientFoodAnalysis("FoodID") = Me.dsDefault.Db.GetString(reader, 0)
			End If
			reader.Close()

			If Not rowClientFoodAnalysis.IsFoodIDNull() Then
				' FoodID is bound as an eight-character fixed ANSI string; a missing Food row
				' leaves the nutrient columns unchanged.
				cmFood = Me.connDefault.GetCommand("SELECT [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [P], [RET], [DFUN], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WITH (NOLOCK) WHERE [FoodID] = @FoodID ", False)
				If cmFood.IDbCommand.Parameters.Count = 0 Then
					cmFood.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@FoodID", System.Data.DbType.AnsiStringFixedLength, 8))
				End If
				cmFood.SetParameter(0, rowClientFoodAnalysis("FoodID"))
				Dim FoodSelect As System.Data.IDataReader = cmFood.FetchData()
				If cmFood.HasMoreRows Then
					rowClientFoodAnalysis("FoodName") = Me.dsDefault.Db.GetString(FoodSelect, 0)
					rowClientFoodAnalysis("MOIS") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 1)
					rowClientFoodAnalysis("ENERGY") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 2)
					rowClientFoodAnalysis("ENERGYDF") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 3)
					rowClientFoodAnalysis("PROT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 4)
					rowClientFoodAnalysis("FAT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 5)
					rowClientFoodAnalysis("CHO") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 6)
					rowClientFoodAnalysis("TOTSUG") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 7)
					rowClientFoodAnalysis("STARCH") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 8)
					rowClientFoodAnalysis("P") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 9)
					rowClientFoodAnalysis("RET") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 10)
					rowClientFoodAnalysis("DFUN") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 11)
					rowClientFoodAnalysis("CHOL") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 12)
					rowClientFoodAnalysis("K") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 13)
					rowClientFoodAnalysis("CA") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 14)
					rowClientFoodAnalysis("MG") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 15)
					rowClientFoodAnalysis("FE") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 16)
					rowClientFoodAnalysis("ZN") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 17)
					rowClientFoodAnalysis("RETEQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 18)
					rowClientFoodAnalysis("BCAREQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 19)
					rowClientFoodAnalysis("B1") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 20)
					rowClientFoodAnalysis("B2") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 21)
					rowClientFoodAnalysis("NIACEQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 22)
					rowClientFoodAnalysis("B3") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 23)
					rowClientFoodAnalysis("NIACDER") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 24)
					rowClientFoodAnalysis("FOLTOT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 25)
					rowClientFoodAnalysis("VITC") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 26)
					rowClientFoodAnalysis("ETOHM") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 27)
					rowClientFoodAnalysis("TOTSATFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 28)
					rowClientFoodAnalysis("TOTMONOFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 29)
					rowClientFoodAnalysis("TOTPOLYFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 30)
					rowClientFoodAnalysis("SODIUM") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 31)
					rowClientFoodAnalysis("FoodCategoryID") = Me.dsDefault.Db.GetString(FoodSelect, 32)
				End If
				FoodSelect.Close()
			Else
				' Without a FoodID the name and category become empty strings and every nutrient
				' becomes 0, rather than being left as DBNull.
				rowClientFoodAnalysis("FoodName") = ""
				rowClientFoodAnalysis("MOIS") = 0
				rowClientFoodAnalysis("ENERGY") = 0
				rowClientFoodAnalysis("ENERGYDF") = 0
				rowClientFoodAnalysis("PROT") = 0
				rowClientFoodAnalysis("FAT") = 0
				rowClientFoodAnalysis("CHO") = 0
				rowClientFoodAnalysis("TOTSUG") = 0
				rowClientFoodAnalysis("STARCH") = 0
				rowClientFoodAnalysis("P") = 0
				rowClientFoodAnalysis("RET") = 0
				rowClientFoodAnalysis("DFUN") = 0
				rowClientFoodAnalysis("CHOL") = 0
				rowClientFoodAnalysis("K") = 0
				rowClientFoodAnalysis("CA") = 0
				rowClientFoodAnalysis("MG") = 0
				rowClientFoodAnalysis("FE") = 0
				rowClientFoodAnalysis("ZN") = 0
				rowClientFoodAnalysis("RETEQ") = 0
				rowClientFoodAnalysis("BCAREQ") = 0
				rowClientFoodAnalysis("B1") = 0
				rowClientFoodAnalysis("B2") = 0
				rowClientFoodAnalysis("NIACEQ") = 0
				rowClientFoodAnalysis("B3") = 0
				rowClientFoodAnalysis("NIACDER") = 0
				rowClientFoodAnalysis("FOLTOT") = 0
				rowClientFoodAnalysis("VITC") = 0
				rowClientFoodAnalysis("ETOHM") = 0
				rowClientFoodAnalysis("TOTSATFD") = 0
				rowClientFoodAnalysis("TOTMONOFD") = 0
				rowClientFoodAnalysis("TOTPOLYFD") = 0
				rowClientFoodAnalysis("SODIUM") = 0
				rowClientFoodAnalysis("FoodCategoryID") = ""

			End If
		End Sub

		''' <summary>
		''' Runs before every insert and update. It requires an existing ServeSize and, when FoodID
		''' is set, an existing Food, and refreshes the looked-up columns from them. It then rejects
		''' an empty AppointmentGUID.
		''' </summary>
		Private Sub CheckExtendedTableClientfoodanalysis()
			Dim cmServeSize As Deklarit.Data.ReadWriteCommand
			cmServeSize = Me.connDefault.GetCommand("SELECT [FoodID] FROM [ServeSize] WITH (NOLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)
			If cmServeSize.IDbCommand.Parameters.Count = 0 Then
				cmServeSize.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
			End If
			cmServeSize.SetParameter(0, rowClientFoodAnalysis("ServeSizeID"))
			Dim reader As System.Data.IDataReader = cmServeSize.FetchData()
			' Unlike LoadClientfoodanalysis, a missing ServeSize row is an error here; the reader
			' is closed before throwing so the connection is free for the rollback.
			If Not cmServeSize.HasMoreRows Then
				reader.Close()
				Throw New ServeSizeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("ServeSize")))
			End If
			' FoodID is always overwritten from ServeSize, so a FoodID edited directly in the
			' dataset is replaced before the write.
			rowClientFoodAnalysis("FoodID") = Me.dsDefault.Db.GetString(reader, 0)
			reader.Close()

			Dim cmFood As Deklarit.Data.ReadWriteCommand
			Dim FoodSelect As System.Data.IDataReader
			If Not rowClientFoodAnalysis.IsFoodIDNull() Then
				cmFood = Me.connDefault.GetCommand("SELECT [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [P], [RET], [DFUN], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WITH (NOLOCK) WHERE [FoodID] = @FoodID ", False)
				If cmFood.IDbCommand.Parameters.Count = 0 Then
					cmFood.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@FoodID", System.Data.DbType.AnsiStringFixedLength, 8))
				End If
				cmFood.SetParameter(0, rowClientFoodAnalysis("FoodID"))
				FoodSelect = cmFood.FetchData()
				' A FoodID that names no Food row throws FoodForeignKeyNotFoundException.
				If Not cmFood.HasMoreRows Then
					FoodSelect.Close()
					Throw New FoodForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Food")))
				End If
				rowClientFoodAnalysis("FoodName") = Me.dsDefault.Db.GetString(FoodSelect, 0)
				rowClientFoodAnalysis("MOIS") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 1)
				rowClientFoodAnalysis("ENERGY") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 2)
				rowClientFoodAnalysis("ENERGYDF") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 3)
				rowClientFoodAnalysis("PROT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 4)
				rowClientFoodAnalysis("FAT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 5)
				rowClientFoodAnalysis("CHO") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 6)
				rowClientFoodAnalysis("TOTSUG") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 7)
				rowClientFoodAnalysis("STARCH") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 8)
				rowClientFoodAnalysis("P") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 9)
				rowClientFoodAnalysis("RET") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 10)
				rowClientFoodAnalysis("DFUN") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 11)
				rowClientFoodAnalysis("CHOL") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 12)
				rowClientFoodAnalysis("K") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 13)
				rowClientFoodAnalysis("CA") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 14)
				rowClientFoodAnalysis("MG") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 15)
				rowClientFoodAnalysis("FE") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 16)
				rowClientFoodAnalysis("ZN") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 17)
				rowClientFoodAnalysis("RETEQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 18)
				rowClientFoodAnalysis("BCAREQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 19)
				rowClientFoodAnalysis("B1") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 20)
				rowClientFoodAnalysis("B2") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 21)
				rowClientFoodAnalysis("NIACEQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 22)
				rowClientFoodAnalysis("B3") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 23)
				rowClientFoodAnalysis("NIACDER") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 24)
				rowClientFoodAnalysis("FOLTOT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 25)
				rowClientFoodAnalysis("VITC") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 26)
				rowClientFoodAnalysis("ETOHM") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 27)
				rowClientFoodAnalysis("TOTSATFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 28)
				rowClientFoodAnalysis("TOTMONOFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 29)
				rowClientFoodAnalysis("TOTPOLYFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 30)
				rowClientFoodAnalysis("SODIUM") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 31)
				rowClientFoodAnalysis("FoodCategoryID") = Me.dsDefault.Db.GetString(FoodSelect, 32)
				FoodSelect.Close()
			Else
				' A null FoodID from ServeSize gives empty text and zero nutrients, as in the load
				' path.
				rowClientFoodAnalysis("FoodName") = ""
				rowClientFoodAnalysis("MOIS") = 0
				rowClientFoodAnalysis("ENERGY") = 0
				rowClientFoodAnalysis("ENERGYDF") = 0
				rowClientFoodAnalysis("PROT") = 0
				rowClientFoodAnalysis("FAT") = 0
				rowClientFoodAnalysis("CHO") = 0
				rowClientFoodAnalysis("TOTSUG") = 0
				rowClientFoodAnalysis("STARCH") = 0
				rowClientFoodAnalysis("P") = 0
				rowClientFoodAnalysis("RET") = 0
				rowClientFoodAnalysis("DFUN") = 0
				rowClientFoodAnalysis("CHOL") = 0
				rowClientFoodAnalysis("K") = 0
				rowClientFoodAnalysis("CA") = 0
				rowClientFoodAnalysis("MG") = 0
				rowClientFoodAnalysis("FE") = 0
				rowClientFoodAnalysis("ZN") = 0
				rowClientFoodAnalysis("RETEQ") = 0
				rowClientFoodAnalysis("BCAREQ") = 0
				rowClientFoodAnalysis("B1") = 0
				rowClientFoodAnalysis("B2") = 0
				rowClientFoodAnalysis("NIACEQ") = 0
				rowClientFoodAnalysis("B3") = 0
				rowClientFoodAnalysis("NIACDER") = 0
				rowClientFoodAnalysis("FOLTOT") = 0
				rowClientFoodAnalysis("VITC") = 0
				rowClientFoodAnalysis("ETOHM") = 0
				rowClientFoodAnalysis("TOTSATFD") = 0
				rowClientFoodAnalysis("TOTMONOFD") = 0
				rowClientFoodAnalysis("TOTPOLYFD") = 0
				rowClientFoodAnalysis("SODIUM") = 0
				rowClientFoodAnalysis("FoodCategoryID") = ""

			End If
			' Guid.Empty is the value a typed Guid column holds when it was never set, so it is
			' rejected with the "notnullempty" message.
			If System.Guid.Empty.Equals(rowClientFoodAnalysis.AppointmentGUID) Then
				Throw New Deklarit.EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), "Appointment GUID"))
			End If
		End Sub

		''' <summary>
		''' Called only after a statement reports a foreign-key error; it finds which reference
		''' caused it. A missing appointment or serve frequency throws its own specific exception.
		''' </summary>
		Private Sub CheckIntegrityErrorsClientfoodanalysis()
			Dim cmAppointments As Deklarit.Data.ReadWriteCommand
			Dim AppointmentsSelect As System.Data.IDataReader
			cmAppointments = Me.connDefault.GetCommand("SELECT [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) WHERE [AppointmentGUID] = @AppointmentGUID ", False)
			If cmAppointments.IDbCommand.Parameters.Count = 0 Then
				cmAppointments.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
			End If
			cmAppointments.SetParameterGuid(0, rowClientFoodAnalysis("AppointmentGUID"))
			AppointmentsSelect = cmAppointments.FetchData()
			If Not cmAppointments.HasMoreRows Then
				AppointmentsSelect.Close()
				Throw New AppointmentsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Appointments")))
			End If
			AppointmentsSelect.Close()
			Dim cmServeFrequency As Deklarit.Data.ReadWriteCommand
			Dim ServeFrequencySelect As System.Data.IDataReader
			cmServeFrequency = Me.connDefault.GetCommand("SELECT [ServeFrequencyID] FROM [ServeFrequency] WITH (NOLOCK) WHERE [ServeFrequencyID] = @ServeFrequencyID ", False)
			If cmServeFrequency.IDbCommand.Parameters.Count = 0 Then
				cmServeFrequency.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeFrequencyID", System.Data.DbType.Int32))
			End If
			cmServeFrequency.SetParameter(0, rowClientFoodAnalysis("ServeFrequencyID"))
			ServeFrequencySelect = cmServeFrequency.FetchData()
			If Not cmServeFrequency.HasMoreRows Then
				ServeFrequencySelect.Close()
				Throw New ServeFrequencyForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("ServeFrequency")))
			End If
			ServeFrequencySelect.Close()
			' When both references exist, the error came from some other constraint, and this
			' generic nested ForeignKeyNotFoundException is thrown. This method therefore always
			' ends in an exception.
			Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
		End Sub

		''' <summary>
		''' Reads one record by key without locks, sets RcdFound20 to 1 or 0, and fills the lookup
		''' columns through LoadClientfoodanalysis.
		''' </summary>
		Private Sub GetByPrimaryKey()
			Dim reader As System.Data.IDataReader
			Dim cmClientFoodAnalysisSelect5 As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("SELECT [ClientFoodAnalysisGUID], [ServeQty], [AppointmentGUID], [ServeSizeID], [ServeFrequencyID] FROM [ClientFoodAnalysis] WITH (NOLOCK) WHERE [ClientFoodAnalysisGUID] = @ClientFoodAnalysisGUID ", False)
			If cmClientFoodAnalysisSelect5.IDbCommand.Parameters.Count = 0 Then
				cmClientFoodAnalysisSelect5.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientFoodAnalysisGUID", System.Data.DbType.Guid))
			End If
			cmClientFoodAnalysisSelect5.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
			reader = cmClientFoodAnalysisSelect5.FetchData()
			If cmClientFoodAnalysisSelect5.HasMoreRows Then
				Me.RcdFound20 = 1
				rowClientFoodAnalysis("ClientFoodAnalysisGUID") = Me.dsDefault.Db.GetGuid(reader, 0)
				rowClientFoodAnalysis("ServeQty") = Me.dsDefault.Db.GetDecimal(reader, 1)
				' GetGuidNE is the variant also used for AppointmentGUID in the scans.
				rowClientFoodAnalysis("AppointmentGUID") = Me.dsDefault.Db.GetGuidNE(reader, 2)
				rowClientFoodAnalysis("ServeSizeID") = Me.dsDefault.Db.GetInt32(reader, 3)
				rowClientFoodAnalysis("ServeFrequencyID") = Me.dsDefault.Db.GetInt32(reader, 4)
				' The mode is switched to Select only around the lookup load and then put back, so
				' the caller's mode is kept.
				Me.sMode20 = Me.Gx_mode
				Me.Gx_mode = System.Data.StatementType.Select
				Me.LoadClientfoodanalysis()
				Me.Gx_mode = Me.sMode20
			Else
				Me.RcdFound20 = 0
			End If
			reader.Close()
		End Sub

		''' <summary>
		''' Skipped for inserts. For updates and deletes it rereads the stored row with UPDLOCK,
		''' which holds an update lock until the transaction ends, so nothing can change the row
		''' between this check and the write.
		''' </summary>
		Private Sub CheckOptimisticConcurrencyClientfoodanalysis()
			If Gx_mode <> System.Data.StatementType.Insert Then
				Dim reader As System.Data.IDataReader
				Dim cmClientFoodAnalysisSelect6 As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("SELECT [ClientFoodAnalysisGUID], [ServeQty], [AppointmentGUID], [ServeSizeID], [ServeFrequencyID] FROM [ClientFoodAnalysis] WITH (UPDLOCK) WHERE [ClientFoodAnalysisGUID] = @ClientFoodAnalysisGUID ", False)
				If cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Count = 0 Then
					cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientFoodAnalysisGUID", System.Data.DbType.Guid))
				End If
				cmClientFoodAnalysisSelect6.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
				reader = cmClientFoodAnalysisSelect6.FetchData()
				' A row locked by another session gives ClientFoodAnalysisDataLockedException from
				' the "lock" message.
				If cmClientFoodAnalysisSelect6.Locked Then
					reader.Close()
					Throw New ClientFoodAnalysisDataLockedException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("lock"), Me.resourceManagerTables.GetString("ClientFoodAnalysis")))
				End If
				' A missing row, or any of ServeQty, AppointmentGUID, ServeSizeID or
				' ServeFrequencyID differing from the captured original, gives a data-changed
				' error. Boxed values compare by type and value, so an original Decimal 2.5
				' matches a stored 2.50 but an Int32 never matches a Decimal.
				If (Not cmClientFoodAnalysisSelect6.HasMoreRows) OrElse (Not Me.m__ServeQtyOriginal.Equals(Me.dsDefault.Db.GetDecimal(reader, 1))) OrElse (Not Me.m__AppointmentGUIDOriginal.Equals(Me.dsDefault.Db.GetGuidNE(reader, 2))) OrElse (Not Me.m__ServeSizeIDOriginal.Equals(Me.dsDefault.Db.GetInt32(reader, 3))) OrElse (Not Me.m__ServeFrequencyIDOriginal.Equals(Me.dsDefault.Db.GetInt32(reader, 4))) Then
					reader.Close()
					Throw New ClientFoodAnalysisDataChangedException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("waschg"), Me.resourceManagerTables.GetString("ClientFoodAnalysis")))
				End If
				reader.Close()
			End If
		End Sub

		''' <summary>
		''' Insert order: the concurrency check, which inserts skip, then lookup validation, the
		''' Updating event, the INSERT, the error checks, the Updated event and a reset of
		''' IsModified.
		''' </summary>
		Private Sub InsertClientfoodanalysis()
			Me.CheckOptimisticConcurrencyClientfoodanalysis()

			Me.CheckExtendedTableClientfoodanalysis()

			Me.AfterConfirmClientfoodanalysis()
			' Only the five stored columns are written; FoodID, the name, the nutrients and the
			' category are read-only copies from the lookup tables.
			Dim cmClientFoodAnalysisInsert As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("INSERT INTO [ClientFoodAnalysis] ([ClientFoodAnalysisGUID], [ServeQty], [AppointmentGUID], [ServeSizeID], [ServeFrequencyID]) VALUES (@ClientFoodAnalysisGUID, @ServeQty, @AppointmentGUID, @ServeSizeID, @ServeFrequencyID)", False)
			If cmClientFoodAnalysisInsert.IDbCommand.Parameters.Count = 0 Then
				cmClientFoodAnalysisInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientFoodAnalysisGUID", System.Data.DbType.Guid))
				cmClientFoodAnalysisInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeQty", System.Data.DbType.Decimal))
				cmClientFoodAnalysisInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
				cmClientFoodAnalysisInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
				cmClientFoodAnalysisInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeFrequencyID", System.Data.DbType.Int32))
			End If
			' With these bits added to ErrorMask, the code below checks DupKey and ForeignKeyError
			' after executing the INSERT.
			cmClientFoodAnalysisInsert.ErrorMask = cmClientFoodAnalysisInsert.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey Or Deklarit.Data.ErrorMask.DuplicateKey
			' Indexes 0 to 4 must follow the order in which the parameters were added above, which
			' is also the order of the VALUES list.
			cmClientFoodAnalysisInsert.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
			cmClientFoodAnalysisInsert.SetParameter(1, rowClientFoodAnalysis("ServeQty"))
			cmClientFoodAnalysisInsert.SetParameterGuid(2, rowClientFoodAnalysis("AppointmentGUID"))
			cmClientFoodAnalysisInsert.SetParameter(3, rowClientFoodAnalysis("ServeSizeID"))
			cmClientFoodAnalysisInsert.SetParameter(4, rowClientFoodAnalysis("ServeFrequencyID"))
			cmClientFoodAnalysisInsert.ExecuteStmt()
			' An existing ClientFoodAnalysisGUID gives ClientFoodAnalysisDuplicateKeyException
			' with the "noupdate" message.
			If cmClientFoodAnalysisInsert.DupKey Then
				Throw New ClientFoodAnalysisDuplicateKeyException(Me.resourceManager.GetString("noupdate"))
			End If
			' CheckIntegrityErrorsClientfoodanalysis always throws, so on a foreign-key error
			' Updated is not raised and Update rolls back.
			If cmClientFoodAnalysisInsert.ForeignKeyError Then
				Me.CheckIntegrityErrorsClientfoodanalysis()
			End If
			Me.OnClientFoodAnalysisUpdated(New ClientFoodAnalysisEventArgs(Me.rowClientFoodAnalysis, System.Data.StatementType.Insert))
			Me.EndLevelClientfoodanalysis()
		End Sub

		''' <summary>
		''' Same order as the insert, except that the concurrency check does run, because Gx_mode is
		''' not Insert for a modified row.
		''' </summary>
		Private Sub UpdateClientfoodanalysis()
			Me.CheckOptimisticConcurrencyClientfoodanalysis()

			Me.CheckExtendedTableClientfoodanalysis()

			Me.AfterConfirmClientfoodanalysis()

			' The key is the last parameter because it appears last in the statement, in the WHERE
			' clause.
			Dim cmClientFoodAnalysisUpdate As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("UPDATE [ClientFoodAnalysis] SET [ServeQty]=@ServeQty, [AppointmentGUID]=@AppointmentGUID, [ServeSizeID]=@ServeSizeID, [ServeFrequencyID]=@ServeFrequencyID  WHERE [ClientFoodAnalysisGUID] = @ClientFoodAnalysisGUID", False)
			If cmClientFoodAnalysisUpdate.IDbCommand.Parameters.Count = 0 Then
				cmClientFoodAnalysisUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeQty", System.Data.DbType.Decimal))
				cmClientFoodAnalysisUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
				cmClientFoodAnalysisUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
				cmClientFoodAnalysisUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeFrequencyID", System.Data.DbType.Int32))
				cmClientFoodAnalysisUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientFoodAnalysisGUID", System.Data.DbType.Guid))
			End If
			' Only foreign-key errors are checked here; an UPDATE cannot create a duplicate key
			' because the key column is not changed.
			cmClientFoodAnalysisUpdate.ErrorMask = cmClientFoodAnalysisUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
			cmClientFoodAnalysisUpdate.SetParameter(0, rowClientFoodAnalysis("ServeQty"))
			cmClientFoodAnalysisUpdate.SetParameterGuid(1, rowClientFoodAnalysis("AppointmentGUID"))
			cmClientFoodAnalysisUpdate.SetParameter(2, rowClientFoodAnalysis("ServeSizeID"))
			cmClientFoodAnalysisUpdate.SetParameter(3, rowClientFoodAnalysis("ServeFrequencyID"))
			' The key is taken from the working row's current value, while the concurrency check
			' matched on that same current key.
			cmClientFoodAnalysisUpdate.SetParameter(4, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
			cmClientFoodAnalysisUpdate.ExecuteStmt()
			If cmClientFoodAnalysisUpdate.ForeignKeyError Then
				Me.CheckIntegrityErrorsClientfoodanalysis()
			End If
			Me.OnClientFoodAnalysisUpdated(New ClientFoodAnalysisEventArgs(Me.rowClientFoodAnalysis, System.Data.StatementType.Update))
			Me.EndLevelClientfoodanalysis()
		End Sub

		''' <summary>
		''' Runs on the clone made by ReadRowClientfoodanalysis. The mode is forced to Delete first
		''' so the concurrency check runs and Updating subscribers see Delete.
		''' </summary>
		Private Sub Delete()
			Me.Gx_mode = System.Data.StatementType.Delete

			Me.CheckOptimisticConcurrencyClientfoodanalysis()

			' Refreshes the lookup columns without validating them, so subscribers see the food
			' data even if the ServeSize or Food rows are gone.
			Me.OnDeleteControlsClientfoodanalysis()

			Me.AfterConfirmClientfoodanalysis()

			Dim cmClientFoodAnalysisDelete As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("DELETE FROM [ClientFoodAnalysis]  WHERE [ClientFoodAnalysisGUID] = @ClientFoodAnalysisGUID", False)
			If cmClientFoodAnalysisDelete.IDbCommand.Parameters.Count = 0 Then
				cmClientFoodAnalysisDelete.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientFoodAnalysisGUID", System.Data.DbType.Guid))
			End If
			' The foreign-key bit is set, but no ForeignKeyError check follows the DELETE.
			cmClientFoodAnalysisDelete.ErrorMask = cmClientFoodAnalysisDelete.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
			cmClientFoodAnalysisDelete.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
			cmClientFoodAnalysisDelete.ExecuteStmt()
			Me.OnClientFoodAnalysisUpdated(New ClientFoodAnalysisEventArgs(Me.rowClientFoodAnalysis, System.Data.StatementType.Delete))
			' Marks the clone deleted; the dataset row itself becomes Unchanged, or is removed,
			' when Update calls AcceptChanges after the commit.
			rowClientFoodAnalysis.Delete()
			Me.sMode20 = Me.Gx_mode
			Me.Gx_mode = System.Data.StatementType.Delete
			Me.EndLevelClientfoodanalysis()
			Me.Gx_mode = Me.sMode20
		End Sub

		''' <summary>
		''' A non-throwing version of the lookups in CheckExtendedTableClientfoodanalysis, used
		''' before a delete: missing ServeSize or Food rows leave the columns as they are.
		''' </summary>
		Private Sub OnDeleteControlsClientfoodanalysis()
			Dim cmServeSize As Deklarit.Data.ReadWriteCommand
			cmServeSize = Me.connDefault.GetCommand("SELECT [FoodID] FROM [ServeSize] WITH (NOLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)
			If cmServeSize.IDbCommand.Parameters.Count = 0 Then
				cmServeSize.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
			End If
			cmServeSize.SetParameter(0, rowClientFoodAnalysis("ServeSizeID"))
			Dim reader As System.Data.IDataReader = cmServeSize.FetchData()
			If cmServeSize.HasMoreRows Then
				rowClientFoodAnalysis("FoodID") = Me.dsDefault.Db.GetString(reader, 0)
			End If
			reader.Close()

			Dim cmFood As Deklarit.Data.ReadWriteCommand
			Dim FoodSelect As System.Data.IDataReader
			If Not rowClientFoodAnalysis.IsFoodIDNull() Then
				cmFood = Me.connDefault.GetCommand("SELECT [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [P], [RET], [DFUN], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WITH (NOLOCK) WHERE [FoodID] = @FoodID ", False)
				If cmFood.IDbCommand.Parameters.Count = 0 Then
					cmFood.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@FoodID", System.Data.DbType.AnsiStringFixedLength, 8))
				End If
				cmFood.SetParameter(0, rowClientFoodAnalysis("FoodID"))
				FoodSelect = cmFood.FetchData()
				If cmFood.HasMoreRows Then
					rowClientFoodAnalysis("FoodName") = Me.dsDefault.Db.GetString(FoodSelect, 0)
					rowClientFoodAnalysis("MOIS") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 1)
					rowClientFoodAnalysis("ENERGY") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 2)
					rowClientFoodAnalysis("ENERGYDF") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 3)
					rowClientFoodAnalysis("PROT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 4)
					rowClientFoodAnalysis("FAT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 5)
					rowClientFoodAnalysis("CHO") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 6)
					rowClientFoodAnalysis("TOTSUG") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 7)
					rowClientFoodAnalysis("STARCH") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 8)
					rowClientFoodAnalysis("P") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 9)
					rowClientFoodAnalysis("RET") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 10)
					rowClientFoodAnalysis("DFUN") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 11)
					rowClientFoodAnalysis("CHOL") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 12)
					rowClientFoodAnalysis("K") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 13)
					rowClientFoodAnalysis("CA") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 14)
					rowClientFoodAnalysis("MG") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 15)
					rowClientFoodAnalysis("FE") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 16)
					rowClientFoodAnalysis("ZN") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 17)
					rowClientFoodAnalysis("RETEQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 18)
					rowClientFoodAnalysis("BCAREQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 19)
					rowClientFoodAnalysis("B1") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 20)
					rowClientFoodAnalysis("B2") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 21)
					rowClientFoodAnalysis("NIACEQ") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 22)
					rowClientFoodAnalysis("B3") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 23)
					rowClientFoodAnalysis("NIACDER") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 24)
					rowClientFoodAnalysis("FOLTOT") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 25)
					rowClientFoodAnalysis("VITC") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 26)
					rowClientFoodAnalysis("ETOHM") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 27)
					rowClientFoodAnalysis("TOTSATFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 28)
					rowClientFoodAnalysis("TOTMONOFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 29)
					rowClientFoodAnalysis("TOTPOLYFD") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 30)
					rowClientFoodAnalysis("SODIUM") = Me.dsDefault.Db.GetDecimalNE(FoodSelect, 31)
					rowClientFoodAnalysis("FoodCategoryID") = Me.dsDefault.Db.GetString(FoodSelect, 32)
				End If
				FoodSelect.Close()
			Else
				rowClientFoodAnalysis("FoodName") = ""
				rowClientFoodAnalysis("MOIS") = 0
				rowClientFoodAnalysis("ENERGY") = 0
				rowClientFoodAnalysis("ENERGYDF") = 0
				rowClientFoodAnalysis("PROT") = 0
				rowClientFoodAnalysis("FAT") = 0
				rowClientFoodAnalysis("CHO") = 0
				rowClientFoodAnalysis("TOTSUG") = 0
				rowClientFoodAnalysis("STARCH") = 0
				rowClientFoodAnalysis("P") = 0
				rowClientFoodAnalysis("RET") = 0
				rowClientFoodAnalysis("DFUN") = 0
				rowClientFoodAnalysis("CHOL") = 0
				rowClientFoodAnalysis("K") = 0
				rowClientFoodAnalysis("CA") = 0
				rowClientFoodAnalysis("MG") = 0
				rowClientFoodAnalysis("FE") = 0
				rowClientFoodAnalysis("ZN") = 0
				rowClientFoodAnalysis("RETEQ") = 0
				rowClientFoodAnalysis("BCAREQ") = 0
				rowClientFoodAnalysis("B1") = 0
				rowClientFoodAnalysis("B2") = 0
				rowClientFoodAnalysis("NIACEQ") = 0
				rowClientFoodAnalysis("B3") = 0
				rowClientFoodAnalysis("NIACDER") = 0
				rowClientFoodAnalysis("FOLTOT") = 0
				rowClientFoodAnalysis("VITC") = 0
				rowClientFoodAnalysis("ETOHM") = 0
				rowClientFoodAnalysis("TOTSATFD") = 0
				rowClientFoodAnalysis("TOTMONOFD") = 0
				rowClientFoodAnalysis("TOTPOLYFD") = 0
				rowClientFoodAnalysis("SODIUM") = 0
				rowClientFoodAnalysis("FoodCategoryID") = ""

			End If
		End Sub

		''' <summary>
		''' Resets the modified marker after each insert, update or delete.
		''' </summary>
		Private Sub EndLevelClientfoodanalysis()
			Me.IsModified = 0
		End Sub

		''' <summary>
		''' Builds one of three queries. With maxRows below 0 the query is unpaged. With startRow 0
		''' it uses TOP maxRows, so maxRows 0 returns nothing. Otherwise it uses a ROW_NUMBER
		''' window, where startRow 30 and maxRows 10 gives rows 31 to 40. Every form inner-joins
		''' ServeSize and Food, so a record with a missing lookup row is not returned.
		''' </summary>
		Private Sub ScanByClientFoodAnalysisGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Me.m_WhereString = " WHERE TM1.[ClientFoodAnalysisGUID] = @ClientFoodAnalysisGUID"
			If maxRows >= 0 Then
				If startRow = 0 Then
					Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + MyClass.m_SelectString20 + "  FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID]"
				Else
					' The paged form adds DK_PAGENUM after the shared column list, so positions 0
					' to 38 read by ScanLoad are the same in all three forms.
					Me.scmdbuf = " SELECT * FROM ( SELECT  " + MyClass.m_SelectString20 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientFoodAnalysisGUID] ) AS DK_PAGENUM   FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT " + MyClass.m_SelectString20 + " FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID] "
			End If
			Me.cmClientFoodAnalysisSelect7 = Me.connDefault.GetCommand(scmdbuf, False)
			If Me.cmClientFoodAnalysisSelect7.IDbCommand.Parameters.Count = 0 Then
				' The key parameter comes from the working row, which the fill method loaded with
				' the requested GUID.
				Me.cmClientFoodAnalysisSelect7.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientFoodAnalysisGUID", System.Data.DbType.Guid))
			End If
			Me.cmClientFoodAnalysisSelect7.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
			ClientFoodAnalysisSelect7 = Me.cmClientFoodAnalysisSelect7.FetchData()
			' Reset before ScanLoad so an empty result leaves the flag at 0.
			Me.RcdFound20 = 0
			Me.ScanLoadClientfoodanalysis()
			' Passing maxRows lets the load loop stop at the page size even when the reader could
			' return more rows.
			Me.LoadDataClientfoodanalysis(maxRows)
		End Sub

		''' <summary>
		''' Same three query forms as the key scan, filtered by appointment. Numbers come only from
		''' the integer arguments, and the appointment value is bound as a parameter.
		''' </summary>
		Private Sub ScanByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Me.m_WhereString = " WHERE TM1.[AppointmentGUID] = @AppointmentGUID"
			If maxRows >= 0 Then
				If startRow = 0 Then
					Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + MyClass.m_SelectString20 + "  FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID]"
				Else
					Me.scmdbuf = " SELECT * FROM ( SELECT  " + MyClass.m_SelectString20 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientFoodAnalysisGUID] ) AS DK_PAGENUM   FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT " + MyClass.m_SelectString20 + " FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID] "
			End If
			Me.cmClientFoodAnalysisSelect7 = Me.connDefault.GetCommand(scmdbuf, False)
			If Me.cmClientFoodAnalysisSelect7.IDbCommand.Parameters.Count = 0 Then
				Me.cmClientFoodAnalysisSelect7.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
			End If
			' The appointment is bound with SetParameterGuid, as in the count query and the
			' integrity check.
			Me.cmClientFoodAnalysisSelect7.SetParameterGuid(0, rowClientFoodAnalysis("AppointmentGUID"))
			ClientFoodAnalysisSelect7 = Me.cmClientFoodAnalysisSelect7.FetchData()
			Me.RcdFound20 = 0
			Me.ScanLoadClientfoodanalysis()
			Me.LoadDataClientfoodanalysis(maxRows)
		End Sub

		''' <summary>
		''' Same query forms, filtered by serve size.
		''' </summary>
		Private Sub ScanByServeSizeID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Me.m_WhereString = " WHERE TM1.[ServeSizeID] = @ServeSizeID"
			If maxRows >= 0 Then
				If startRow = 0 Then
					Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + MyClass.m_SelectString20 + "  FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID]"
				Else
					Me.scmdbuf = " SELECT * FROM ( SELECT  " + MyClass.m_SelectString20 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientFoodAnalysisGUID] ) AS DK_PAGENUM   FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT " + MyClass.m_SelectString20 + " FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID] "
			End If
			Me.cmClientFoodAnalysisSelect7 = Me.connDefault.GetCommand(scmdbuf, False)
			If Me.cmClientFoodAnalysisSelect7.IDbCommand.Parameters.Count = 0 Then
				Me.cmClientFoodAnalysisSelect7.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
			End If
			' The serve size ID is taken from the detached working row set up by the fill method.
			Me.cmClientFoodAnalysisSelect7.SetParameter(0, rowClientFoodAnalysis("ServeSizeID"))
			ClientFoodAnalysisSelect7 = Me.cmClientFoodAnalysisSelect7.FetchData()
			Me.RcdFound20 = 0
			Me.ScanLoadClientfoodanalysis()
			Me.LoadDataClientfoodanalysis(maxRows)
		End Sub

		''' <summary>
		''' Same query forms, filtered by serve frequency.
		''' </summary>
		Private Sub ScanByServeFrequencyID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Me.m_WhereString = " WHERE TM1.[ServeFrequencyID] = @ServeFrequencyID"
			If maxRows >= 0 Then
				If startRow = 0 Then
					Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + MyClass.m_SelectString20 + "  FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID]"
				Else
					Me.scmdbuf = " SELECT * FROM ( SELECT  " + MyClass.m_SelectString20 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientFoodAnalysisGUID] ) AS DK_PAGENUM   FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT " + MyClass.m_SelectString20 + " FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID] "
			End If
			Me.cmClientFoodAnalysisSelect7 = Me.connDefault.GetCommand(scmdbuf, False)
			If Me.cmClientFoodAnalysisSelect7.IDbCommand.Parameters.Count = 0 Then
				Me.cmClientFoodAnalysisSelect7.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ServeFrequencyID", System.Data.DbType.Int32))
			End If
			Me.cmClientFoodAnalysisSelect7.SetParameter(0, rowClientFoodAnalysis("ServeFrequencyID"))
			ClientFoodAnalysisSelect7 = Me.cmClientFoodAnalysisSelect7.FetchData()
			Me.RcdFound20 = 0
			Me.ScanLoadClientfoodanalysis()
			Me.LoadDataClientfoodanalysis(maxRows)
		End Sub

		''' <summary>
		''' Whole-table scan: the WHERE string is empty, so no parameter is bound and only the
		''' paging rules shape the query.
		''' </summary>
		Private Sub ScanStartClientfoodanalysis(ByVal startRow As Integer, ByVal maxRows As Integer)
			Me.m_WhereString = ""
			If maxRows >= 0 Then
				If startRow = 0 Then
					Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + MyClass.m_SelectString20 + "  FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID]"
				Else
					Me.scmdbuf = " SELECT * FROM ( SELECT  " + MyClass.m_SelectString20 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientFoodAnalysisGUID] ) AS DK_PAGENUM   FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT " + MyClass.m_SelectString20 + " FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) INNER JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID])" + Me.m_WhereString + " ORDER BY TM1.[ClientFoodAnalysisGUID] "
			End If
			Me.cmClientFoodAnalysisSelect7 = Me.connDefault.GetCommand(scmdbuf, False)
			ClientFoodAnalysisSelect7 = Me.cmClientFoodAnalysisSelect7.FetchData()
			Me.RcdFound20 = 0
			Me.ScanLoadClientfoodanalysis()
			Me.LoadDataClientfoodanalysis(maxRows)
		End Sub

		''' <summary>
		''' Moves the open reader forward one row, stores whether a row exists, and loads it into
		''' the working row. At the end RcdFound20 stays 0, which ends the load loop.
		''' </summary>
		Private Sub ScanNextClientfoodanalysis()
			Me.cmClientFoodAnalysisSelect7.HasMoreRows = ClientFoodAnalysisSelect7.Read
			Me.RcdFound20 = 0
			Me.ScanLoadClientfoodanalysis()
		End Sub

		''' <summary>
		''' Copies the reader's current row into rowClientFoodAnalysis by the positions set in the
		''' shared column list; when there is no row it only sets the mode to Select.
		''' </summary>
		Private Sub ScanLoadClientfoodanalysis()
			Me.Gx_mode = System.Data.StatementType.Select
			' HasMoreRows is set by FetchData for the first row and by ScanNextClientfoodanalysis
			' after each Read.
			If Me.cmClientFoodAnalysisSelect7.HasMoreRows Then
				Me.RcdFound20 = 1
				rowClientFoodAnalysis("ClientFoodAnalysisGUID") = Me.dsDefault.Db.GetGuid(ClientFoodAnalysisSelect7, 0)
				rowClientFoodAnalysis("ServeQty") = Me.dsDefault.Db.GetDecimal(ClientFoodAnalysisSelect7, 1)
				rowClientFoodAnalysis("FoodName") = Me.dsDefault.Db.GetString(ClientFoodAnalysisSelect7, 2)
				rowClientFoodAnalysis("MOIS") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 3)
				rowClientFoodAnalysis("ENERGY") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 4)
				rowClientFoodAnalysis("ENERGYDF") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 5)
				rowClientFoodAnalysis("PROT") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 6)
				rowClientFoodAnalysis("FAT") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 7)
				rowClientFoodAnalysis("CHO") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 8)
				rowClientFoodAnalysis("TOTSUG") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 9)
				rowClientFoodAnalysis("STARCH") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 10)
				rowClientFoodAnalysis("P") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 11)
				rowClientFoodAnalysis("RET") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 12)
				rowClientFoodAnalysis("DFUN") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 13)
				rowClientFoodAnalysis("CHOL") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 14)
				rowClientFoodAnalysis("K") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 15)
				rowClientFoodAnalysis("CA") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 16)
				rowClientFoodAnalysis("MG") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 17)
				rowClientFoodAnalysis("FE") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 18)
				rowClientFoodAnalysis("ZN") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 19)
				rowClientFoodAnalysis("RETEQ") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 20)
				rowClientFoodAnalysis("BCAREQ") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 21)
				rowClientFoodAnalysis("B1") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 22)
				rowClientFoodAnalysis("B2") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 23)
				rowClientFoodAnalysis("NIACEQ") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 24)
				rowClientFoodAnalysis("B3") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 25)
				rowClientFoodAnalysis("NIACDER") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 26)
				rowClientFoodAnalysis("FOLTOT") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 27)
				rowClientFoodAnalysis("VITC") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 28)
				rowClientFoodAnalysis("ETOHM") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 29)
				rowClientFoodAnalysis("TOTSATFD") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 30)
				rowClientFoodAnalysis("TOTMONOFD") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 31)
				rowClientFoodAnalysis("TOTPOLYFD") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 32)
				rowClientFoodAnalysis("SODIUM") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 33)
				' Positions 34 to 38 hold the foreign keys and the Food keys that follow the
				' nutrient columns.
				rowClientFoodAnalysis("AppointmentGUID") = Me.dsDefault.Db.GetGuidNE(ClientFoodAnalysisSelect7, 34)
				rowClientFoodAnalysis("ServeSizeID") = Me.dsDefault.Db.GetInt32(ClientFoodAnalysisSelect7, 35)
				rowClientFoodAnalysis("FoodID") = Me.dsDefault.Db.GetString(ClientFoodAnalysisSelect7, 36)
				rowClientFoodAnalysis("FoodCategoryID") = Me.dsDefault.Db.GetString(ClientFoodAnalysisSelect7, 37)
				rowClientFoodAnalysis("ServeFrequencyID") = Me.dsDefault.Db.GetInt32(ClientFoodAnalysisSelect7, 38)
				rowClientFoodAnalysis("FoodID") = Me.dsDefault.Db.GetString(ClientFoodAnalysisSelect7, 36)
				rowClientFoodAnalysis("FoodName") = Me.dsDefault.Db.GetString(ClientFoodAnalysisSelect7, 2)
				rowClientFoodAnalysis("MOIS") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 3)
				rowClientFoodAnalysis("ENERGY") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 4)
				rowClientFoodAnalysis("ENERGYDF") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 5)
				rowClientFoodAnalysis("PROT") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 6)
				rowClientFoodAnalysis("FAT") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 7)
				rowClientFoodAnalysis("CHO") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 8)
				rowClientFoodAnalysis("TOTSUG") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 9)
				rowClientFoodAnalysis("STARCH") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 10)
				rowClientFoodAnalysis("P") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 11)
				rowClientFoodAnalysis("RET") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 12)
				rowClientFoodAnalysis("DFUN") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 13)
				rowClientFoodAnalysis("CHOL") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 14)
				rowClientFoodAnalysis("K") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 15)
				rowClientFoodAnalysis("CA") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 16)
				rowClientFoodAnalysis("MG") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 17)
				rowClientFoodAnalysis("FE") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 18)
				rowClientFoodAnalysis("ZN") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 19)
				rowClientFoodAnalysis("RETEQ") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 20)
				rowClientFoodAnalysis("BCAREQ") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 21)
				rowClientFoodAnalysis("B1") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 22)
				rowClientFoodAnalysis("B2") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 23)
				rowClientFoodAnalysis("NIACEQ") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 24)
				rowClientFoodAnalysis("B3") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 25)
				rowClientFoodAnalysis("NIACDER") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 26)
				rowClientFoodAnalysis("FOLTOT") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 27)
				rowClientFoodAnalysis("VITC") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 28)
				rowClientFoodAnalysis("ETOHM") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 29)
				rowClientFoodAnalysis("TOTSATFD") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 30)
				rowClientFoodAnalysis("TOTMONOFD") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 31)
				rowClientFoodAnalysis("TOTPOLYFD") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 32)
				rowClientFoodAnalysis("SODIUM") = Me.dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect7, 33)
				rowClientFoodAnalysis("FoodCategoryID") = Me.dsDefault.Db.GetString(ClientFoodAnalysisSelect7, 37)
			End If
		End Sub

		''' <summary>
		''' Closes the scan reader; LoadData calls it even when no row was found.
		''' </summary>
		Private Sub ScanEndClientfoodanalysis()
			Me.ClientFoodAnalysisSelect7.Close()
		End Sub

		''' <summary>
		''' Raises Updating with the row and the current mode, before the SQL statement runs.
		''' </summary>
		Private Sub AfterConfirmClientfoodanalysis()
			Me.OnClientFoodAnalysisUpdating(New ClientFoodAnalysisEventArgs(Me.rowClientFoodAnalysis, Me.Gx_mode))
		End Sub

		''' <summary>
		''' Detached row that ScanLoad fills next. It joins the table only through
		''' AddRowClientfoodanalysis, so the spare row created after the last record is never added.
		''' </summary>
		Private Sub CreateNewRowClientfoodanalysis()
			rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
		End Sub

		''' <summary>
		''' Whole-table load. It needs a fresh working row first because ScanLoad writes into that
		''' field.
		''' </summary>
		Private Sub LoadChildClientfoodanalysis(ByVal startRow As Integer, ByVal maxRows As Integer)
			Me.CreateNewRowClientfoodanalysis()

			' The caller's EnforceConstraints setting is captured before and written back after,
			' so the load leaves it as it found it. BeginLoadData suspends notifications, index
			' upkeep and constraints during the bulk add.
			Dim enforceConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
			ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
			Me.ScanStartClientfoodanalysis(startRow, maxRows)
			ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
			ClientFoodAnalysisSet.EnforceConstraints = enforceConstraints

		End Sub

		''' <summary>
		''' Load loop. It adds the filled row, creates a new one and reads the next, until the
		''' reader is empty or the counter reaches maxRows. With maxRows -1 the counter never equals
		''' it, so every row is loaded; with 10 it stops after the tenth.
		''' </summary>
		Private Sub LoadDataClientfoodanalysis(ByVal maxRows As Integer)
			Dim counter As Integer = 0
			If Me.RcdFound20 <> 0 Then
				Me.ScanLoadClientfoodanalysis()

				Do While Me.RcdFound20 <> 0 AndAlso counter <> maxRows
					counter = counter + 1
					Me.LoadRowClientfoodanalysis()
					Me.CreateNewRowClientfoodanalysis()
					Me.ScanNextClientfoodanalysis()
				Loop
			End If
			' The last ScanNext cleared the found flag when the reader ran out, so it is set again
			' if any row was loaded; callers read this flag as found.
			If counter > 0 Then
				Me.RcdFound20 = 1
			End If

			Me.ScanEndClientfoodanalysis()


			' Points the working row at the table's last row, which can be a row that was in the
			' dataset before this fill if nothing new was loaded.
			If (Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count > 0) Then
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis(Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count - 1)
			End If


		End Sub

		''' <summary>
		''' Bulk-load wrapper around the key scan, with the same handling of constraints as
		''' LoadChildClientfoodanalysis. It uses the working row prepared by the caller instead of
		''' creating one.
		''' </summary>
		Private Sub LoadByClientFoodAnalysisGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim enforceConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
			ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
			Me.ScanByClientFoodAnalysisGUID(startRow, maxRows)
			ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
			ClientFoodAnalysisSet.EnforceConstraints = enforceConstraints

			' When the table is empty, the working row stays the detached key-holding row.
			If Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count > 0 Then
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis(Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count - 1)
			End If
		End Sub

		''' <summary>
		''' Bulk-load wrapper around the serve frequency scan, set up the same way.
		''' </summary>
		Private Sub LoadByServeFrequencyID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim enforceConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
			ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
			Me.ScanByServeFrequencyID(startRow, maxRows)
			ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
			ClientFoodAnalysisSet.EnforceConstraints = enforceConstraints

			If Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count > 0 Then
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis(Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count - 1)
			End If
		End Sub

		''' <summary>
		''' Bulk-load wrapper around the serve size scan, set up the same way.
		''' </summary>
		Private Sub LoadByServeSizeID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim enforceConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
			ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
			Me.ScanByServeSizeID(startRow, maxRows)
			ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
			ClientFoodAnalysisSet.EnforceConstraints = enforceConstraints

			If Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count > 0 Then
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis(Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count - 1)
			End If
		End Sub

		''' <summary>
		''' Bulk-load wrapper around the appointment scan, set up the same way.
		''' </summary>
		Private Sub LoadByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim enforceConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
			ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
			Me.ScanByAppointmentGUID(startRow, maxRows)
			ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
			ClientFoodAnalysisSet.EnforceConstraints = enforceConstraints

			If Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count > 0 Then
				Me.rowClientFoodAnalysis = Me.ClientFoodAnalysisSet.ClientFoodAnalysis(Me.ClientFoodAnalysisSet.ClientFoodAnalysis.Count - 1)
			End If
		End Sub

		''' <summary>
		''' Adding the row stores it in the table; after this the field must get a new row before
		''' the next ScanLoad, or the added row's values would be overwritten.
		''' </summary>
		Private Sub AddRowClientfoodanalysis()
			ClientFoodAnalysisSet.ClientFoodAnalysis.AddClientFoodAnalysisRow(rowClientFoodAnalysis)
		End Sub

		''' <summary>
		''' Raised only when at least one handler is attached. The adapter keeps writing its own
		''' field, so a handler that replaces e.Row does not change what is written.
		''' </summary>
		Private Sub OnClientFoodAnalysisUpdated(ByVal e As ClientFoodAnalysisEventArgs)
			If Not (ClientFoodAnalysisUpdatedEvent Is Nothing) Then
				RaiseEvent ClientFoodAnalysisUpdated(Me, e)
			End If
		End Sub

		''' <summary>
		''' Runs while the transaction is open and before the statement, so an exception thrown by a
		''' handler makes Update roll back.
		''' </summary>
		Private Sub OnClientFoodAnalysisUpdating(ByVal e As ClientFoodAnalysisEventArgs)
			If Not (ClientFoodAnalysisUpdatingEvent Is Nothing) Then
				RaiseEvent ClientFoodAnalysisUpdating(Me, e)
			End If
		End Sub

		' Clean up
		Protected Sub Cleanup()
			' Disposes the per-call store; every public operation calls this in a Finally, and the
			' next call builds a new store.
			dsDefault.Dispose()
		End Sub

		' Initialize
		Private Sub Initialize()
			' Clears all per-operation state so nothing from a previous call, such as a found flag
			' or captured originals, leaks into this one.
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			Me.RcdFound20 = 0
			Me.scmdbuf = ""
			Me.recordCount = 0
			Me._Gxremove = False
			Me.m__ServeQtyOriginal = New Object
			Me.m__AppointmentGUIDOriginal = New Object
			Me.m__ServeSizeIDOriginal = New Object
			Me.m__ServeFrequencyIDOriginal = New Object
			Me.IsModified = 0
			Me.m_WhereString = ""
			' Get current transaction
			If Me.Transaction Is Nothing Then
				' Reads the transaction that another component placed in the thread's named data
				' slot, so this adapter joins it without being handed one.
				Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
			End If
		End Sub
#End Region

#Region " Exceptions "
		' Event argument class
		Public Class ClientFoodAnalysisEventArgs
			Inherits System.EventArgs

			''' <summary>
			''' Arguments for both update events: the working row and whether the statement is an
			''' insert, update, delete or select.
			''' </summary>
			Private m_statementType As StatementType
			Private m_dataRow As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow

			Public Sub New(ByVal row As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow, ByVal statementType As StatementType)
				Me.m_dataRow = row
				Me.m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType() As StatementType
				Get
					Return Me.m_statementType
				End Get
			End Property

			''' <summary>
			''' Settable, but the adapter never reads it back after raising the event.
			''' </summary>
			Public Property Row() As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow
				Get
					Return Me.m_dataRow
				End Get
				Set(ByVal Value As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow)
					Me.m_dataRow = Value
				End Set
			End Property
		End Class

		' Exceptions
		<Serializable()> _
		Public Class ClientFoodAnalysisNotFoundException
			Inherits Deklarit.DataNotFoundException

			''' <summary>
			''' Thrown by Fill(dataSet, guid) when no matching joined row is loaded; the message
			''' comes from the "inex" template and the table name resource.
			''' </summary>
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
		''' Thrown before an insert or update when the row's ServeSizeID matches no ServeSize row.
		''' </summary>
		<Serializable()> _
		Public Class ServeSizeForeignKeyNotFoundException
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
		''' Thrown before an insert or update when the ServeSize row points to a FoodID that has no
		''' Food row.
		''' </summary>
		<Serializable()> _
		Public Class FoodForeignKeyNotFoundException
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
		''' Thrown after a foreign-key error from the database when the AppointmentGUID matches no
		''' Appointments row.
		''' </summary>
		<Serializable()> _
		Public Class AppointmentsForeignKeyNotFoundException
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
		''' Thrown after a foreign-key error when the ServeFrequencyID matches no ServeFrequency
		''' row.
		''' </summary>
		<Serializable()> _
		Public Class ServeFrequencyForeignKeyNotFoundException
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
		''' Has the same simple name as its base type, so unqualified uses inside the adapter
		''' resolve to this nested class. It is thrown when a foreign-key error has no missing
		''' appointment or serve frequency behind it.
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
		''' Thrown by the concurrency check when the UPDLOCK read finds the row locked.
		''' </summary>
		<Serializable()> _
		Public Class ClientFoodAnalysisDataLockedException
			Inherits Deklarit.DataLockedException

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
		''' Thrown when the stored row is gone or any of its four writable columns differs from the
		''' captured original.
		''' </summary>
		<Serializable()> _
		Public Class ClientFoodAnalysisDataChangedException
			Inherits Deklarit.DataChangedException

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
		''' Thrown when an insert reports a duplicate ClientFoodAnalysisGUID.
		''' </summary>
		<Serializable()> _
		Public Class ClientFoodAnalysisDuplicateKeyException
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

#End Region

		''' <summary>
		''' Signature shared by the Updating and Updated events; the sender is the adapter.
		''' </summary>
		Public Delegate Sub ClientFoodAnalysisUpdateEventHandler(ByVal sender As Object, ByVal e As ClientFoodAnalysisEventArgs)

	End Class

End Namespace
