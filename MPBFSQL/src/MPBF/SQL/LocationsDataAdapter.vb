' Moves rows of the Locations table between SQL Server and a typed LocationsDataSet, implementing
' both IDataAdapter and ILocationsDataAdapter. Each public fill, count or update call creates a
' fresh DataStore in InitializeMembers and gets a connection bound to the current transaction. It
' works through shared instance fields such as LocationsSet, rowLocations and the select command
' and reader, then disposes the store in Cleanup. Reads run from a Scan method through
' ScanLoadLocations and LoadDataLocations, copying reader columns by ordinal into rows. Update
' writes changed rows in one transaction, checks each against a locked re-read and raises
' LocationsUpdating and LocationsUpdated around each statement; since all state lives in fields,
' concurrent calls on one instance would overwrite each other's state.
Imports MPBF
Imports Deklarit.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Globalization
Imports System.Resources
Imports System.Reflection
Imports System.Threading.Thread

Namespace MPBF.SQL

Public Class LocationsDataAdapter
	Implements IDataAdapter, ILocationsDataAdapter
	''' <summary>
	''' Target dataset of the current call. Every fill and Update reassigns it, so it refers to the
	''' caller's dataset only while that call runs.
	''' </summary>
	Private LocationsSet As LocationsDataSet
	''' <summary>
	''' Passed to GetReadWriteConnection on every call. When it is Nothing at InitializeMembers,
	''' Initialize fills it from the thread's named data slot, and it then stays set for later calls
	''' on this instance.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Working row shared by the read and write paths. Scans write reader columns into it before
	''' adding it to the table, and Update points it at each changed row in turn.
	''' </summary>
	Private rowLocations As LocationsDataSet.LocationsRow
	''' <summary>
	''' Created by GetFillParameters and cached. Once its single LocationID parameter has a Value,
	''' the parameterless Fill overload loads only that key.
	''' </summary>
	Private fillDataParameters As DbParameter()
	''' <summary>
	''' Column list used by every scan. ScanLoadLocations reads the reader by ordinals 0 to 12 in
	''' exactly this order, so adding or reordering a column here must be matched there.
	''' </summary>
	Private ReadOnly m_SelectString46 As String = "TM1.[LocationID], TM1.[LocationColour], TM1.[LocationNextInvoiceNumber], TM1.[LocationNextPaymentNumber], TM1.[Location], TM1.[LocationAddressLine1], TM1.[LocationAddressLine2], TM1.[LocationPhone], TM1.[LocationEmail], TM1.[LocationFax], TM1.[LocationInactive], TM1.[LocationAbbreviation], TM1.[PostcodeGUID]"
	''' <summary>
	''' Set to 1 by ScanLoadLocations when the reader is positioned on a row and to 0 otherwise.
	''' LoadDataLocations loops on it, and FillByLocationID turns it into its Boolean result.
	''' </summary>
	Private RcdFound46 As Short
	Private IsModified As Short
	Private recordCount As Integer
	''' <summary>
	''' Holds the SQL text built by the last scan, which uses m_WhereString as its filter clause.
	''' </summary>
	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' True while the row being written was Deleted in the dataset. Update uses it to send the row
	''' to Delete instead of UpdateLocations.
	''' </summary>
	Private _Gxremove As Boolean
	''' <summary>
	''' Chains the three comparison blocks of CheckOptimisticConcurrencyLocations. Once it is True,
	''' the later blocks short-circuit straight to the throw.
	''' </summary>
	Private _Condition As Boolean
	''' <summary>
	''' Created anew by InitializeMembers on each public call and disposed by Cleanup, so it is
	''' valid only within one call.
	''' </summary>
	Private dsDefault As DataStore
	Private resourceManager As ResourceManager
	Private resourceManagerTables As ResourceManager
	Dim connDefault As ReadWriteConnection
	Dim cmLocationsSelect1 As ReadWriteCommand
	Dim LocationsSelect1 As IDataReader
	Dim cmLocationsSelect2 As ReadWriteCommand
	Dim LocationsSelect2 As IDataReader
	''' <summary>
	''' Select command and reader shared by the scan methods. A Scan method opens them,
	''' ScanNextLocations advances the reader and ScanEndLocations closes it.
	''' </summary>
	Dim cmLocationsSelect5 As ReadWriteCommand
	Dim LocationsSelect5 As IDataReader
	''' <summary>
	''' Statement kind of the current operation. ReadRowLocations sets it from the row state, scans
	''' force it to Select and Delete forces it to Delete; LocationsUpdating handlers receive it.
	''' </summary>
	Dim Gx_mode As StatementType
	Dim sMode46 As StatementType
	''' <summary>
	''' Snapshot of each column as it was before editing, taken by ReadRowLocations.
	''' CheckOptimisticConcurrencyLocations compares these against the locked database row.
	''' </summary>
	Dim m__LocationColourOriginal As Object
	Dim m__LocationNextInvoiceNumberOriginal As Object
	Dim m__LocationNextPaymentNumberOriginal As Object
	Dim m__LocationOriginal As Object
	Dim m__LocationAddressLine1Original As Object
	Dim m__LocationAddressLine2Original As Object
	Dim m__LocationPhoneOriginal As Object
	Dim m__LocationEmailOriginal As Object
	Dim m__LocationFaxOriginal As Object
	Dim m__LocationInactiveOriginal As Object
	Dim m__LocationAbbreviationOriginal As Object
	Dim m__PostcodeGUIDOriginal As Object

	''' <summary>
	''' Must run before any database access. It sets up an empty placeholder dataset, resets the
	''' per-call fields and builds a DataStore for the SQL client provider, using the configured
	''' connection string and the transaction slot name. Every caller pairs it with Cleanup in a
	''' Finally block.
	''' </summary>
	Private Sub InitializeMembers()
		LocationsSet = New LocationsDataSet()
		Initialize()
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	''' <summary>
	''' Setting this before a call makes its commands run on that transaction. Update still calls
	''' BeginTransaction and Commit on the connection it gets for it.
	''' </summary>
	Public Property Transaction() As IDbTransaction Implements ILocationsDataAdapter.Transaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	''' <summary>
	''' The getter always returns Passthrough and the setter discards its value, so assigning it has
	''' no effect.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property
	''' <summary>
	''' The getter always returns Ignore and the setter discards its value, so assigning it has no
	''' effect.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property
	''' <summary>
	''' A new, empty collection is built on each read. Mappings added to it are not kept and play no
	''' part in filling.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			Dim tableMappingCollection As New DataTableMappingCollection()
			Return tableMappingCollection
		End Get
	End Property
	''' <summary>
	''' Touches no database. It returns the dataset's current tables as an array, whatever
	''' schemaType asks for; with no tables the bound is -1 and the array is empty.
	''' </summary>
	Public Overridable Function [FillSchema](ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.[FillSchema]
		Dim tables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(tables, 0)
		Return tables
	End Function

	''' <summary>
	''' Takes LocationID from the record and loads that one row. A missing column or a DBNull value
	''' fails the Integer cast before any query runs.
	''' </summary>
	Public Overridable Function [Fill](ByVal dataSet As LocationsDataSet, ByVal dataRecord As IDataRecord) As Integer
		Return [Fill](dataSet, CType(dataRecord("LocationID"), Integer))
	End Function
	''' <summary>
	''' Same as the IDataRecord overload, but reads the key from a DataRow.
	''' </summary>
	Public Overridable Function [Fill](ByVal dataSet As LocationsDataSet, ByVal dataRecord As DataRow) As Integer
		Return [Fill](dataSet, CType(dataRecord("LocationID"), Integer))
	End Function
	''' <summary>
	''' Returns 0 on success. When no row matches, for example locationID 7 with no such row,
	''' FillByLocationID returns False and LocationsNotFoundException is thrown with the "inex"
	''' message formatted with the "Location" table name.
	''' </summary>
	Public Overridable Function [Fill](ByVal dataSet As LocationsDataSet, ByVal locationID As Integer) As Integer Implements ILocationsDataAdapter.Fill
		Dim ret As Integer = 0
		Dim loadOK As Boolean = [FillByLocationID](dataSet, locationID)
		If (Not loadOK) Then
			Throw New LocationsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
				resourceManagerTables.GetString("Location")))
		End If
		Return ret
	End Function
	Public Overridable Function [Fill](ByVal dataSet As LocationsDataSet) As Integer Implements ILocationsDataAdapter.Fill
		' Once GetFillParameters has been called and its Value set, this overload loads only the one
		' LocationID held in that parameter. The Value's text must parse as an Int32.
		If (Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing) Then
			[Fill](dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()))
		Else
			' Without a key parameter, every Locations row is loaded. startRow 0 with maxRows -1
			' means no TOP clause and no row limit.
			Try
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				LocationsSet = dataSet
				LoadChildLocations(0, -1)
				' AcceptChanges marks the loaded rows Unchanged, so a later Update does not treat
				' them as inserts.
				LocationsSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
		End If
		Return 0
	End Function
	Public Overridable Function FillByLocationID(ByVal dataSet As LocationsDataSet, ByVal locationID As Integer) As Boolean Implements ILocationsDataAdapter.FillByLocationID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			Me.LocationsSet = dataSet
			Me.rowLocations = Me.LocationsSet.Locations.NewLocationsRow()
			Me.rowLocations.LocationID = locationID
			LoadByLocationID(0, -1)
			LocationsSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		If (Me.RcdFound46 = 0) Then
			Return False
		Else
			Return True
		End If
	End Function
	''' <summary>
	''' Loads every Location whose PostcodeGUID equals the given value, adding to rows already in
	''' the dataset. It returns 0 however many rows were found.
	''' </summary>
	Public Overridable Function FillByPostcodeGUID(ByVal dataSet As LocationsDataSet, ByVal postcodeGUID As Guid) As Integer Implements ILocationsDataAdapter.FillByPostcodeGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			Me.LocationsSet = dataSet
			Me.rowLocations = Me.LocationsSet.Locations.NewLocationsRow()
			Me.rowLocations.PostcodeGUID = postcodeGUID
			LoadByPostcodeGUID(0, -1)
			LocationsSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function
	''' <summary>
	''' Paged form with a zero-based startRow and maxRows as the row count. With startRow 20 and
	''' maxRows 10 it takes row numbers 21 to 30 ordered by LocationID; with startRow 0 and maxRows
	''' 10 it uses TOP 10; a negative maxRows returns all matches.
	''' </summary>
	Public Overridable Function FillPageByPostcodeGUID(ByVal dataSet As LocationsDataSet, ByVal postcodeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ILocationsDataAdapter.FillPageByPostcodeGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			Me.LocationsSet = dataSet
			Me.rowLocations = Me.LocationsSet.Locations.NewLocationsRow()
			Me.rowLocations.PostcodeGUID = postcodeGUID
			LoadByPostcodeGUID(startRow, maxRows)
			LocationsSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function
	''' <summary>
	''' Counts without touching any dataset; the store is built and disposed around the single
	''' query.
	''' </summary>
	Public Overridable Function GetRecordCountByPostcodeGUID(ByVal postcodeGUID As Guid) As Integer Implements ILocationsDataAdapter.GetRecordCountByPostcodeGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByPostcodeGUID(postcodeGUID)
		Finally
			Me.Cleanup()
		End Try
	End Function
	''' <summary>
	''' Counts WITH (NOLOCK), so rows still uncommitted in other sessions may be counted. A NULL
	''' result is reported as 0. It relies on the caller having run InitializeMembers so that
	''' dsDefault exists.
	''' </summary>
	Private Function GetInternalRecordCountByPostcodeGUID(ByVal postcodeGUID As Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmLocationsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Locations] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID ", False)
		' Parameters are added only when the command has none, so a command that already carries
		' @PostcodeGUID is rebound rather than given a second parameter.
		If (cmLocationsSelect1.IDbCommand.Parameters.Count = 0) Then
			cmLocationsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		cmLocationsSelect1.SetParameterGuid(0, postcodeGUID)
		LocationsSelect1 = cmLocationsSelect1.FetchData()
		If (LocationsSelect1.IsDBNull(0)) Then
			recordCount = 0
		Else
			recordCount = LocationsSelect1.GetInt32(0)
		End If
		LocationsSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' A typed LocationsDataSet is filled directly. Any other DataSet gets a temporary
	''' LocationsDataSet that is filled and then merged into it, so the caller ends up with a
	''' Locations table of that schema.
	''' </summary>
	Public Overridable Function [Fill](ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, ILocationsDataAdapter.Fill
		LocationsSet = TryCast(dataSet, LocationsDataSet)
		If (Not LocationsSet Is Nothing) Then
			Return [Fill](LocationsSet)
		Else
			LocationsSet = New LocationsDataSet()
			[Fill](LocationsSet)
			dataSet.Merge(LocationsSet)
			Return 0
		End If
	End Function
	''' <summary>
	''' Unfiltered paging over all Locations, with the same startRow and maxRows rules as
	''' FillPageByPostcodeGUID.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As LocationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ILocationsDataAdapter.FillPage
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			Me.LocationsSet = dataSet
			LoadChildLocations(startRow, maxRows)
			LocationsSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function
	Public Overridable Function GetRecordCount() As Integer Implements ILocationsDataAdapter.GetRecordCount
		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Me.Cleanup()
		End Try
	End Function

	''' <summary>
	''' Same as the PostcodeGUID count with no filter, under the same NOLOCK and NULL-as-0
	''' behaviour.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmLocationsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Locations] WITH (NOLOCK) ", False)
		LocationsSelect2 = cmLocationsSelect2.FetchData()
		If (LocationsSelect2.IsDBNull(0)) Then
			recordCount = 0
		Else
			recordCount = LocationsSelect2.GetInt32(0)
		End If
		LocationsSelect2.Close()
		Return recordCount
	End Function
	''' <summary>
	''' Built once and then returned from the cache. Element 0 is the only one, and it is what the
	''' parameterless Fill overload reads.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		If (fillDataParameters Is Nothing) Then
			Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim Dlparameters(0) As DbParameter
			Dim dlparameter0 As DbParameter
			dlparameter0 = factory.CreateParameter()
			dlparameter0.ParameterName = "LocationID"
			dlparameter0.DbType = DbType.Int32
			Dlparameters(0) = dlparameter0
			fillDataParameters = Dlparameters
		End If
		Return fillDataParameters
	End Function
	''' <summary>
	''' Writes every added, modified or deleted row in one database transaction, and
	''' ReadRowLocations snapshots each changed row before its statement runs. Any failure rolls
	''' back the whole batch and rethrows, leaving row states untouched because AcceptChanges runs
	''' only after Commit. A dataset that is not a LocationsDataSet causes Cleanup and then an
	''' ArgumentException. Returns 0.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, ILocationsDataAdapter.Update
		InitializeMembers()
		LocationsSet = TryCast(dataSet, LocationsDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If (Not LocationsSet Is Nothing) Then
			Try
				connDefault.BeginTransaction()
				For Each locationsRow As LocationsDataSet.LocationsRow In LocationsSet.Locations
					Me.rowLocations = locationsRow
					' Unchanged rows are skipped, so they get no concurrency check and raise no
					' events.
					If (Deklarit.Data.Helpers.IsRowChanged(rowLocations)) Then
						ReadRowLocations()
						' The row state decides the statement. Added rows are inserted, rows that
						' ReadRowLocations flagged through _Gxremove are deleted, and all others
						' are updated.
						If (rowLocations.RowState = DataRowState.Added) Then
							InsertLocations()
						Else
							If (_Gxremove) Then
								Delete()
							Else
								UpdateLocations()
							End If
						End If
					End If
				Next
				connDefault.Commit()
				' Accepting on the caller's dataSet after Commit makes Added and Modified rows
				' Unchanged and removes Deleted rows, matching what was committed.
				dataSet.AcceptChanges()
			Catch ex As Exception
				connDefault.Rollback()
				Throw ex
			Finally
				Me.Cleanup()
			End Try
		Else
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function
	Private Sub LoadRowLocations()
		AddRowLocations()
	End Sub
	''' <summary>
	''' Also sets Gx_mode from the row state. Rows that existed before are read in their Original
	''' version, because a Deleted row has no Current version; Added rows have no Original version,
	''' so their current values are used.
	''' </summary>
	Private Sub ReadRowLocations()
		Gx_mode = Deklarit.Utils.Mode.FromRowState(rowLocations.RowState)
		If (rowLocations.RowState <> DataRowState.Added) Then
			m__LocationColourOriginal = rowLocations("LocationColour", DataRowVersion.Original)
			m__LocationNextInvoiceNumberOriginal = rowLocations("LocationNextInvoiceNumber", DataRowVersion.Original)
			m__LocationNextPaymentNumberOriginal = rowLocations("LocationNextPaymentNumber", DataRowVersion.Original)
			m__LocationOriginal = rowLocations("Location", DataRowVersion.Original)
			m__LocationAddressLine1Original = rowLocations("LocationAddressLine1", DataRowVersion.Original)
			m__LocationAddressLine2Original = rowLocations("LocationAddressLine2", DataRowVersion.Original)
			m__LocationPhoneOriginal = rowLocations("LocationPhone", DataRowVersion.Original)
			m__LocationEmailOriginal = rowLocations("LocationEmail", DataRowVersion.Original)
			m__LocationFaxOriginal = rowLocations("LocationFax", DataRowVersion.Original)
			m__LocationInactiveOriginal = rowLocations("LocationInactive", DataRowVersion.Original)
			m__LocationAbbreviationOriginal = rowLocations("LocationAbbreviation", DataRowVersion.Original)
			m__PostcodeGUIDOriginal = rowLocations("PostcodeGUID", DataRowVersion.Original)
		Else
			m__LocationColourOriginal = rowLocations("LocationColour")
			m__LocationNextInvoiceNumberOriginal = rowLocations("LocationNextInvoiceNumber")
			m__LocationNextPaymentNumberOriginal = rowLocations("LocationNextPaymentNumber")
			m__LocationOriginal = rowLocations("Location")
			m__LocationAddressLine1Original = rowLocations("LocationAddressLine1")
			m__LocationAddressLine2Original = rowLocations("LocationAddressLine2")
			m__LocationPhoneOriginal = rowLocations("LocationPhone")
			m__LocationEmailOriginal = rowLocations("LocationEmail")
			m__LocationFaxOriginal = rowLocations("LocationFax")
			m__LocationInactiveOriginal = rowLocations("LocationInactive")
			m__LocationAbbreviationOriginal = rowLocations("LocationAbbreviation")
			m__PostcodeGUIDOriginal = rowLocations("PostcodeGUID")
		End If
		_Gxremove = (rowLocations.RowState = DataRowState.Deleted)
		' A Deleted row's current values cannot be read, so the row is replaced by a copy of its
		' original values. That copy is what the concurrency check, the DELETE and the events use.
		If (_Gxremove) Then
			rowLocations = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowLocations), LocationsDataSet.LocationsRow)
		End If
	End Sub
	''' <summary>
	''' Runs after an insert or update reports a foreign-key error. A non-null, non-empty
	''' PostcodeGUID with no row in Postcode raises PostcodeForeignKeyNotFoundException; otherwise
	''' the generic ForeignKeyNotFoundException below is raised, so every path through this method
	''' ends in an exception.
	''' </summary>
	Private Sub CheckIntegrityErrorsLocations()
		If (Not rowLocations.IsPostcodeGUIDNull) Then
			Dim cmLocationsCheck2 As ReadWriteCommand
			Dim LocationsCheck2 As IDataReader
			Dim empty As Guid = Guid.Empty
			' Guid.Empty is not looked up in Postcode.
			If (Not empty.Equals(rowLocations.PostcodeGUID)) Then
				cmLocationsCheck2 = connDefault.GetCommand("SELECT [PostcodeGUID] FROM [Postcode] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID ", False)
				If (cmLocationsCheck2.IDbCommand.Parameters.Count = 0) Then
					cmLocationsCheck2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
				End If
				cmLocationsCheck2.SetParameterGuid(0, rowLocations("PostcodeGUID"))
				LocationsCheck2 = cmLocationsCheck2.FetchData()
				If (Not cmLocationsCheck2.HasMoreRows) Then
					If (Not rowLocations.PostcodeGUID.Equals(Guid.Empty)) Then
						LocationsCheck2.Close()
						Throw New PostcodeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
							resourceManagerTables.GetString("Postcode")))
					End If
				End If
				LocationsCheck2.Close()
			End If
		End If
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub

	''' <summary>
	''' Reads one row by the LocationID already in rowLocations, overwrites that row's columns and
	''' sets RcdFound46 to 1 or 0. It uses the same column ordinals as ScanLoadLocations.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim cmLocationsGet As ReadWriteCommand = connDefault.GetCommand("SELECT [LocationID], [LocationColour], [LocationNextInvoiceNumber], [LocationNextPaymentNumber], [Location], [LocationAddressLine1], [LocationAddressLine2], [LocationPhone], [LocationEmail], [LocationFax], [LocationInactive], [LocationAbbreviation], [PostcodeGUID] FROM [Locations] WITH (NOLOCK) WHERE [LocationID] = @LocationID ", False)
		If (cmLocationsGet.IDbCommand.Parameters.Count = 0) Then
			cmLocationsGet.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
		End If
		cmLocationsGet.SetParameter(0, rowLocations("LocationID"))
		Dim LocationsGet As IDataReader = cmLocationsGet.FetchData()
		If (cmLocationsGet.HasMoreRows) Then
			RcdFound46 = 1
			rowLocations("LocationID") = dsDefault.Db.GetInt32(LocationsGet, 0)
			rowLocations("LocationColour") = dsDefault.Db.GetInt32(LocationsGet, 1)
			rowLocations("LocationNextInvoiceNumber") = dsDefault.Db.GetInt32(LocationsGet, 2)
			rowLocations("LocationNextPaymentNumber") = dsDefault.Db.GetInt32(LocationsGet, 3)
			rowLocations("Location") = dsDefault.Db.GetString(LocationsGet, 4)
			rowLocations("LocationAddressLine1") = dsDefault.Db.GetString(LocationsGet, 5)
			rowLocations("LocationAddressLine2") = dsDefault.Db.GetString(LocationsGet, 6)
			rowLocations("LocationPhone") = dsDefault.Db.GetString(LocationsGet, 7)
			rowLocations("LocationEmail") = dsDefault.Db.GetStringNE(LocationsGet, 8)
			rowLocations("LocationFax") = dsDefault.Db.GetString(LocationsGet, 9)
			rowLocations("LocationInactive") = dsDefault.Db.GetBoolean(LocationsGet, 10)
			rowLocations("LocationAbbreviation") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(LocationsGet, 11))
			rowLocations("PostcodeGUID") = dsDefault.Db.GetGuidNE(LocationsGet, 12)
			sMode46 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode46
		Else
			RcdFound46 = 0
		End If
		LocationsGet.Close()
	End Sub
	''' <summary>
	''' For updates and deletes it re-reads the row WITH (UPDLOCK), which keeps an update lock on it
	''' until the surrounding transaction ends, so no other writer can change it between this check
	''' and the statement that follows. Inserts skip the check.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyLocations()
		If (Gx_mode <> StatementType.Insert) Then
			Dim cmLocationsLock As ReadWriteCommand = connDefault.GetCommand("SELECT [LocationID], [LocationColour], [LocationNextInvoiceNumber], [LocationNextPaymentNumber], [Location], [LocationAddressLine1], [LocationAddressLine2], [LocationPhone], [LocationEmail], [LocationFax], [LocationInactive], [LocationAbbreviation], [PostcodeGUID] FROM [Locations] WITH (UPDLOCK) WHERE [LocationID] = @LocationID ", False)
			If (cmLocationsLock.IDbCommand.Parameters.Count = 0) Then
				cmLocationsLock.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
			End If
			cmLocationsLock.SetParameter(0, rowLocations("LocationID"))
			Dim LocationsLock As IDataReader = cmLocationsLock.FetchData()
			' If the command reports a lock, LocationsDataLockedException is thrown with the
			' "lock" message and the reader is closed first.
			If (cmLocationsLock.Locked()) Then
				LocationsLock.Close()
				Throw New LocationsDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), _
					resourceManagerTables.GetString("Locations")))
			End If
			' The row must still exist, and every column must equal the snapshot taken by
			' ReadRowLocations. For example, if another session changed LocationPhone after the
			' fill, the second block fails and LocationsDataChangedException is thrown, which
			' makes Update roll back.
			_Condition = False
			If (Not (cmLocationsLock.HasMoreRows AndAlso _
				m__LocationColourOriginal.Equals(dsDefault.Db.GetInt32(LocationsLock, 1)) AndAlso _
				m__LocationNextInvoiceNumberOriginal.Equals(dsDefault.Db.GetInt32(LocationsLock, 2)) AndAlso _
				m__LocationNextPaymentNumberOriginal.Equals(dsDefault.Db.GetInt32(LocationsLock, 3)) AndAlso _
				Deklarit.Utils.StringUtil.ObjectStringEquals(m__LocationOriginal, dsDefault.Db.GetString(LocationsLock, 4)) AndAlso _
				Deklarit.Utils.StringUtil.ObjectStringEquals(m__LocationAddressLine1Original, dsDefault.Db.GetString(LocationsLock, 5)))) Then
				_Condition = True
			End If

			If (_Condition OrElse Not ( _
				Deklarit.Utils.StringUtil.ObjectStringEquals(m__LocationAddressLine2Original, dsDefault.Db.GetString(LocationsLock, 6)) AndAlso _
				Deklarit.Utils.StringUtil.ObjectStringEquals(m__LocationPhoneOriginal, dsDefault.Db.GetString(LocationsLock, 7)) AndAlso _
				Deklarit.Utils.StringUtil.ObjectStringEquals(m__LocationEmailOriginal, dsDefault.Db.GetStringNE(LocationsLock, 8)) AndAlso _
				Deklarit.Utils.StringUtil.ObjectStringEquals(m__LocationFaxOriginal, dsDefault.Db.GetString(LocationsLock, 9)) AndAlso _
				m__LocationInactiveOriginal.Equals(dsDefault.Db.GetBoolean(LocationsLock, 10)))) Then
				_Condition = True
			End If

			' LocationAbbreviation is right-trimmed before the comparison, just as it was when
			' loaded, so trailing spaces in the column do not count as a change.
			If (_Condition OrElse Not ( _
				Deklarit.Utils.StringUtil.ObjectStringEquals(m__LocationAbbreviationOriginal, Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(LocationsLock, 11))) AndAlso _
				m__PostcodeGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(LocationsLock, 12)))) Then
				LocationsLock.Close()
				Throw New LocationsDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), _
					resourceManagerTables.GetString("Locations")))
			End If
			LocationsLock.Close()
		End If
	End Sub
	''' <summary>
	''' The order matters: concurrency check, LocationsUpdating, INSERT, LocationsUpdated. A
	''' LocationsUpdating handler that throws stops the insert, and Update's catch rolls back the
	''' whole batch.
	''' </summary>
	Private Sub InsertLocations()
		CheckOptimisticConcurrencyLocations()
		AfterConfirmLocations()
		' The SetParameter indexes below follow the order the parameters are added here, not their
		' names, so both lists must stay aligned when a column is added. The string sizes are 50,
		' 200, 200, 14, 50, 14 and 3 characters.
		Dim cmLocationsInsert As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Locations] ([LocationID], [LocationColour], [LocationNextInvoiceNumber], [LocationNextPaymentNumber], [Location], [LocationAddressLine1], [LocationAddressLine2], [LocationPhone], [LocationEmail], [LocationFax], [LocationInactive], [LocationAbbreviation], [PostcodeGUID]) VALUES (@LocationID, @LocationColour, @LocationNextInvoiceNumber, @LocationNextPaymentNumber, @Location, @LocationAddressLine1, @LocationAddressLine2, @LocationPhone, @LocationEmail, @LocationFax, @LocationInactive, @LocationAbbreviation, @PostcodeGUID)", False)
		If (cmLocationsInsert.IDbCommand.Parameters.Count = 0) Then
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationColour", DbType.Int32))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationNextInvoiceNumber", DbType.Int32))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationNextPaymentNumber", DbType.Int32))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Location", DbType.AnsiString, 50))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationAddressLine1", DbType.AnsiString, 200))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationAddressLine2", DbType.AnsiString, 200))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationPhone", DbType.AnsiString, 14))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationEmail", DbType.AnsiString, 50))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationFax", DbType.AnsiString, 14))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationInactive", DbType.Boolean))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationAbbreviation", DbType.AnsiString, 3))
			cmLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		' These ErrorMask flags are set before ExecuteStmt, and the result is then read through
		' DupKey and ForeignKeyError.
		cmLocationsInsert.ErrorMask = cmLocationsInsert.ErrorMask Or ErrorMask.IntegrityError
		cmLocationsInsert.ErrorMask = cmLocationsInsert.ErrorMask Or ErrorMask.DuplicateKeyFound
		cmLocationsInsert.SetParameter(0, rowLocations("LocationID"))
		cmLocationsInsert.SetParameter(1, rowLocations("LocationColour"))
		cmLocationsInsert.SetParameter(2, rowLocations("LocationNextInvoiceNumber"))
		cmLocationsInsert.SetParameter(3, rowLocations("LocationNextPaymentNumber"))
		cmLocationsInsert.SetParameter(4, rowLocations("Location"))
		cmLocationsInsert.SetParameter(5, rowLocations("LocationAddressLine1"))
		cmLocationsInsert.SetParameter(6, rowLocations("LocationAddressLine2"))
		cmLocationsInsert.SetParameter(7, rowLocations("LocationPhone"))
		cmLocationsInsert.SetParameterString(8, rowLocations("LocationEmail"))
		cmLocationsInsert.SetParameter(9, rowLocations("LocationFax"))
		cmLocationsInsert.SetParameter(10, rowLocations("LocationInactive"))
		' The abbreviation is right-trimmed before binding, so "AB " is stored as "AB".
		cmLocationsInsert.SetParameter(11, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowLocations("LocationAbbreviation")))
		cmLocationsInsert.SetParameterGuid(12, rowLocations("PostcodeGUID"))

		cmLocationsInsert.ExecuteStmt()
		If (cmLocationsInsert.DupKey) Then
			'Duplicate key during insert
			Throw New LocationsDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		If (cmLocationsInsert.ForeignKeyError) Then
			'----- Unable to insert Locations;
			CheckIntegrityErrorsLocations()

		End If
		' Handlers get the row and Insert after the statement has run. The event args are not read
		' back, so replacing e.Row in a handler changes nothing that is written.
		OnLocationsUpdated(New LocationsEventArgs(rowLocations, StatementType.Insert))
		EndLevelLocations()
	End Sub

	''' <summary>
	''' Follows the same order as InsertLocations. No duplicate-key flag is set, because the key
	''' appears only in the WHERE clause.
	''' </summary>
	Private Sub UpdateLocations()
		CheckOptimisticConcurrencyLocations()
		AfterConfirmLocations()
		Dim cmLocationsUpdate As ReadWriteCommand = connDefault.GetCommand("UPDATE [Locations] SET [LocationColour]=@LocationColour, [LocationNextInvoiceNumber]=@LocationNextInvoiceNumber, [LocationNextPaymentNumber]=@LocationNextPaymentNumber, [Location]=@Location, [LocationAddressLine1]=@LocationAddressLine1, [LocationAddressLine2]=@LocationAddressLine2, [LocationPhone]=@LocationPhone, [LocationEmail]=@LocationEmail, [LocationFax]=@LocationFax, [LocationInactive]=@LocationInactive, [LocationAbbreviation]=@LocationAbbreviation, [PostcodeGUID]=@PostcodeGUID  WHERE [LocationID] = @LocationID", False)
		If (cmLocationsUpdate.IDbCommand.Parameters.Count = 0) Then
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationColour", DbType.Int32))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationNextInvoiceNumber", DbType.Int32))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationNextPaymentNumber", DbType.Int32))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Location", DbType.AnsiString, 50))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationAddressLine1", DbType.AnsiString, 200))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationAddressLine2", DbType.AnsiString, 200))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationPhone", DbType.AnsiString, 14))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationEmail", DbType.AnsiString, 50))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationFax", DbType.AnsiString, 14))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationInactive", DbType.Boolean))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationAbbreviation", DbType.AnsiString, 3))
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
			' @LocationID is added last because it appears only in the WHERE clause, so it is
			' bound at index 12 below.
			cmLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
		End If
		cmLocationsUpdate.ErrorMask = cmLocationsUpdate.ErrorMask Or ErrorMask.IntegrityError
		cmLocationsUpdate.SetParameter(0, rowLocations("LocationColour"))
		cmLocationsUpdate.SetParameter(1, rowLocations("LocationNextInvoiceNumber"))
		cmLocationsUpdate.SetParameter(2, rowLocations("LocationNextPaymentNumber"))
		cmLocationsUpdate.SetParameter(3, rowLocations("Location"))
		cmLocationsUpdate.SetParameter(4, rowLocations("LocationAddressLine1"))
		cmLocationsUpdate.SetParameter(5, rowLocations("LocationAddressLine2"))
		cmLocationsUpdate.SetParameter(6, rowLocations("LocationPhone"))
		cmLocationsUpdate.SetParameterString(7, rowLocations("LocationEmail"))
		cmLocationsUpdate.SetParameter(8, rowLocations("LocationFax"))
		cmLocationsUpdate.SetParameter(9, rowLocations("LocationInactive"))
		cmLocationsUpdate.SetParameter(10, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowLocations("LocationAbbreviation")))
		cmLocationsUpdate.SetParameterGuid(11, rowLocations("PostcodeGUID"))
		cmLocationsUpdate.SetParameter(12, rowLocations("LocationID"))

		cmLocationsUpdate.ExecuteStmt()
		If (cmLocationsUpdate.ForeignKeyError) Then
			'----- Unable to update Locations;
			CheckIntegrityErrorsLocations()

		End If
		OnLocationsUpdated(New LocationsEventArgs(rowLocations, StatementType.Update))
		EndLevelLocations()
	End Sub

	''' <summary>
	''' Gx_mode is forced to Delete first, so the concurrency check runs and LocationsUpdating
	''' reports Delete. If the DELETE hits a foreign-key error, CheckDeleteErrorsLocations works out
	''' which referencing table caused it.
	''' </summary>
	Private Sub Delete()
		Gx_mode = StatementType.Delete
		CheckOptimisticConcurrencyLocations()
		AfterConfirmLocations()
		Dim cmLocationsDelete As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Locations]  WHERE [LocationID] = @LocationID", False)
		If (cmLocationsDelete.IDbCommand.Parameters.Count = 0) Then
			cmLocationsDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
		End If
		cmLocationsDelete.ErrorMask = cmLocationsDelete.ErrorMask Or ErrorMask.IntegrityError
		cmLocationsDelete.SetParameter(0, rowLocations("LocationID"))

		cmLocationsDelete.ExecuteStmt()
		If (cmLocationsDelete.ForeignKeyError) Then
			'Deleting Locations, check restrict references
			CheckDeleteErrorsLocations()
		End If
		OnLocationsUpdated(New LocationsEventArgs(rowLocations, StatementType.Delete))
		' rowLocations is the copy made in ReadRowLocations at this point.
		rowLocations.Delete()
		' Gx_mode is saved, set to Delete around EndLevelLocations and then restored.
		sMode46 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelLocations()
		Gx_mode = sMode46
	End Sub
	''' <summary>
	''' Checks referencing tables in a fixed order: ProviderDetails by LocationID, GeneralLedger by
	''' GLLocationID, then Appointments by LabelID. Each check fetches at most one row with TOP 1,
	''' and the first table that has a row throws its matching InvalidDeleteException. If none has a
	''' row, the method returns without throwing.
	''' </summary>
	Private Sub CheckDeleteErrorsLocations()

		Dim cmLocationsDeleteProviderDetails As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [ProviderDetailsGUID] FROM [ProviderDetails] WITH (NOLOCK) WHERE [LocationID] = @LocationID ", False)
		If (cmLocationsDeleteProviderDetails.IDbCommand.Parameters.Count = 0) Then
			cmLocationsDeleteProviderDetails.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
		End If
		cmLocationsDeleteProviderDetails.SetParameter(0, rowLocations("LocationID"))
		Dim LocationsDeleteProviderDetails As IDataReader = cmLocationsDeleteProviderDetails.FetchData()
		If (cmLocationsDeleteProviderDetails.HasMoreRows) Then
			'No delete action specified
			LocationsDeleteProviderDetails.Close()
			Throw New ProviderDetailsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ProviderDetails"))
		End If
		LocationsDeleteProviderDetails.Close()


		Dim cmLocationsDeleteGeneralLedger As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [GLGUID] FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLLocationID] = @LocationID ", False)
		If (cmLocationsDeleteGeneralLedger.IDbCommand.Parameters.Count = 0) Then
			cmLocationsDeleteGeneralLedger.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
		End If
		cmLocationsDeleteGeneralLedger.SetParameter(0, rowLocations("LocationID"))
		Dim LocationsDeleteGeneralLedger As IDataReader = cmLocationsDeleteGeneralLedger.FetchData()
		If (cmLocationsDeleteGeneralLedger.HasMoreRows) Then
			'No action defined
			LocationsDeleteGeneralLedger.Close()
			Throw New GeneralLedgerInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedger"))
		End If
		LocationsDeleteGeneralLedger.Close()


		Dim cmLocationsDeleteAppointments As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) WHERE [LabelID] = @LocationID ", False)
		If (cmLocationsDeleteAppointments.IDbCommand.Parameters.Count = 0) Then
			cmLocationsDeleteAppointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
		End If
		cmLocationsDeleteAppointments.SetParameter(0, rowLocations("LocationID"))
		Dim LocationsDeleteAppointments As IDataReader = cmLocationsDeleteAppointments.FetchData()
		If (cmLocationsDeleteAppointments.HasMoreRows) Then
			'No action defined
			LocationsDeleteAppointments.Close()
			Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
		End If
		LocationsDeleteAppointments.Close()

	End Sub
	Private Sub EndLevelLocations()
		Me.IsModified = 0
	End Sub
	''' <summary>
	''' Builds one of three SQL shapes from maxRows and startRow. Only integers are joined into the
	''' text, and the key is bound as a parameter. The three Scan methods differ only in their WHERE
	''' clause and parameter.
	''' </summary>
	Private Sub ScanByLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[LocationID] = @LocationID"
		If (maxRows >= 0) Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString46 & "  FROM [Locations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LocationID]"
			Else
				' The paged shape numbers the filtered rows with ROW_NUMBER over LocationID and
				' keeps DK_PAGENUM between startRow+1 and startRow+maxRows; with startRow 5 and
				' maxRows 5 that is rows 6 to 10. DK_PAGENUM comes after the 13 columns read by
				' ordinal and is ignored.
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString46 & ", ROW_NUMBER() OVER " & _
						" ( " & " ORDER BY TM1.[LocationID] ) AS DK_PAGENUM " & _
						"  FROM [Locations] TM1 WITH (NOLOCK) " & _
						m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
						(startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			' A negative maxRows gives an unlimited, ordered select.
			scmdbuf = "SELECT " & m_SelectString46 & " FROM [Locations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LocationID] "
		End If
		cmLocationsSelect5 = connDefault.GetCommand(scmdbuf, False)
		If (cmLocationsSelect5.IDbCommand.Parameters.Count = 0) Then
			cmLocationsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
		End If
		cmLocationsSelect5.SetParameter(0, rowLocations("LocationID"))
		LocationsSelect5 = cmLocationsSelect5.FetchData()
		' ScanLoadLocations sets RcdFound46 from the first record, and LoadDataLocations then
		' collects up to maxRows rows.
		RcdFound46 = 0
		ScanLoadLocations()
		LoadDataLocations(maxRows)
	End Sub

	Private Sub ScanByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[PostcodeGUID] = @PostcodeGUID"
		If (maxRows >= 0) Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString46 & "  FROM [Locations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LocationID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString46 & ", ROW_NUMBER() OVER " & _
						" ( " & " ORDER BY TM1.[LocationID] ) AS DK_PAGENUM " & _
						"  FROM [Locations] TM1 WITH (NOLOCK) " & _
						m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
						(startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString46 & " FROM [Locations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LocationID] "
		End If
		cmLocationsSelect5 = connDefault.GetCommand(scmdbuf, False)
		If (cmLocationsSelect5.IDbCommand.Parameters.Count = 0) Then
			cmLocationsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
		End If
		cmLocationsSelect5.SetParameterGuid(0, rowLocations("PostcodeGUID"))
		LocationsSelect5 = cmLocationsSelect5.FetchData()
		RcdFound46 = 0
		ScanLoadLocations()
		LoadDataLocations(maxRows)
	End Sub

	''' <summary>
	''' Unfiltered scan used by Fill and FillPage. No parameter is bound because m_WhereString is
	''' empty.
	''' </summary>
	Private Sub ScanStartLocations(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""
		If (maxRows >= 0) Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString46 & "  FROM [Locations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LocationID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString46 & ", ROW_NUMBER() OVER " & _
						" ( " & " ORDER BY TM1.[LocationID] ) AS DK_PAGENUM " & _
						"  FROM [Locations] TM1 WITH (NOLOCK) " & _
						m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
						(startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString46 & " FROM [Locations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LocationID] "
		End If
		cmLocationsSelect5 = connDefault.GetCommand(scmdbuf, False)
		LocationsSelect5 = cmLocationsSelect5.FetchData()
		RcdFound46 = 0
		ScanLoadLocations()
		LoadDataLocations(maxRows)
	End Sub

	''' <summary>
	''' Stores the result of Read in HasMoreRows, which ScanLoadLocations tests. It may only be
	''' called while the reader opened by a Scan method is still open.
	''' </summary>
	Private Sub ScanNextLocations()
		cmLocationsSelect5.HasMoreRows = LocationsSelect5.Read()
		RcdFound46 = 0
		ScanLoadLocations()
	End Sub
	''' <summary>
	''' Copies the current reader record into rowLocations by ordinal, in m_SelectString46 order.
	''' When no record is available it copies nothing and leaves RcdFound46 at 0.
	''' </summary>
	Private Sub ScanLoadLocations()
		Gx_mode = StatementType.Select
		If (cmLocationsSelect5.HasMoreRows) Then
			RcdFound46 = 1
			rowLocations("LocationID") = dsDefault.Db.GetInt32(LocationsSelect5, 0)
			rowLocations("LocationColour") = dsDefault.Db.GetInt32(LocationsSelect5, 1)
			rowLocations("LocationNextInvoiceNumber") = dsDefault.Db.GetInt32(LocationsSelect5, 2)
			rowLocations("LocationNextPaymentNumber") = dsDefault.Db.GetInt32(LocationsSelect5, 3)
			rowLocations("Location") = dsDefault.Db.GetString(LocationsSelect5, 4)
			rowLocations("LocationAddressLine1") = dsDefault.Db.GetString(LocationsSelect5, 5)
			rowLocations("LocationAddressLine2") = dsDefault.Db.GetString(LocationsSelect5, 6)
			rowLocations("LocationPhone") = dsDefault.Db.GetString(LocationsSelect5, 7)
			rowLocations("LocationEmail") = dsDefault.Db.GetStringNE(LocationsSelect5, 8)
			rowLocations("LocationFax") = dsDefault.Db.GetString(LocationsSelect5, 9)
			rowLocations("LocationInactive") = dsDefault.Db.GetBoolean(LocationsSelect5, 10)
			rowLocations("LocationAbbreviation") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(LocationsSelect5, 11))
			rowLocations("PostcodeGUID") = dsDefault.Db.GetGuidNE(LocationsSelect5, 12)
		End If
	End Sub
	Private Sub ScanEndLocations()
		LocationsSelect5.Close()
	End Sub
	Private Sub AfterConfirmLocations()
		OnLocationsUpdating(New LocationsEventArgs(rowLocations, Gx_mode))
	End Sub
	Private Sub CreateNewRowLocations()
		rowLocations = LocationsSet.Locations.NewLocationsRow()
	End Sub
	''' <summary>
	''' BeginLoadData suspends notifications, index upkeep and constraint checks during the bulk
	''' load. EndLoadData turns them back on and can throw ConstraintException if the loaded rows
	''' break the table's constraints. EnforceConstraints is then restored to its earlier value.
	''' </summary>
	Private Sub LoadChildLocations(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowLocations()
		Dim enforceConstraintstmp As Boolean = LocationsSet.EnforceConstraints
		LocationsSet.Locations.BeginLoadData()
		ScanStartLocations(startRow, maxRows)
		LocationsSet.Locations.EndLoadData()
		LocationsSet.EnforceConstraints = enforceConstraintstmp
	End Sub
	''' <summary>
	''' Each pass adds the filled row, starts a fresh detached row and reads the next record. It
	''' stops when the reader runs out or when rows reaches maxRows; a negative maxRows never equals
	''' rows, so every record is taken, while maxRows 0 takes none. For example, maxRows 2 with five
	''' records adds two rows and then closes the reader.
	''' </summary>
	Private Sub LoadDataLocations(ByVal maxRows As Integer)
		Dim rows As Integer = 0

		If (RcdFound46 <> 0) Then
			' Copies the first record again into the same row that the Scan method already filled.
			ScanLoadLocations()
			While (RcdFound46 <> 0 AndAlso rows <> maxRows)
				rows = rows + 1
				LoadRowLocations()
				CreateNewRowLocations()
				ScanNextLocations()
			End While
		End If
		' The loop ends with RcdFound46 at 0 once the reader runs out, so it is set back to 1
		' whenever any row was added.
		If (rows > 0) Then
			RcdFound46 = 1
		End If
		ScanEndLocations()
		' The last fresh row made by CreateNewRowLocations is never added, so rowLocations is
		' pointed back at the table's last row. If the table is empty, it stays on the detached
		' row.
		If (LocationsSet.Locations.Count > 0) Then
			rowLocations = LocationsSet.Locations(LocationsSet.Locations.Count - 1)
		End If
	End Sub

	''' <summary>
	''' Works like LoadChildLocations, but keeps the key row the caller already set up instead of
	''' creating a new row first.
	''' </summary>
	Private Sub LoadByLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintstmp As Boolean = LocationsSet.EnforceConstraints
		LocationsSet.Locations.BeginLoadData()
		ScanByLocationID(startRow, maxRows)
		LocationsSet.Locations.EndLoadData()
		LocationsSet.EnforceConstraints = enforceConstraintstmp
		If (LocationsSet.Locations.Count > 0) Then
			rowLocations = LocationsSet.Locations(LocationsSet.Locations.Count - 1)
		End If
	End Sub
	Private Sub LoadByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraintstmp As Boolean = LocationsSet.EnforceConstraints
		LocationsSet.Locations.BeginLoadData()
		ScanByPostcodeGUID(startRow, maxRows)
		LocationsSet.Locations.EndLoadData()
		LocationsSet.EnforceConstraints = enforceConstraintstmp
		If (LocationsSet.Locations.Count > 0) Then
			rowLocations = LocationsSet.Locations(LocationsSet.Locations.Count - 1)
		End If
	End Sub
	Private Sub AddRowLocations()
		LocationsSet.Locations.AddLocationsRow(rowLocations)
	End Sub

	''' <summary>
	''' Carries the affected row and the statement type to LocationsUpdating and LocationsUpdated
	''' handlers.
	''' </summary>
	Public Class LocationsEventArgs
		Inherits EventArgs
		Private m_statementType As StatementType
		Private m_dataRow As LocationsDataSet.LocationsRow
		Public Sub New(ByVal row As LocationsDataSet.LocationsRow, ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub
		Public ReadOnly Property StatementType() As StatementType
			Get
				Return Me.m_statementType
			End Get
		End Property
		Public Property Row() As LocationsDataSet.LocationsRow
			Get
				Return Me.m_dataRow
			End Get
			Set(ByVal Value As LocationsDataSet.LocationsRow)
				Me.m_dataRow = Value
			End Set
		End Property
	End Class
	'--Exception class for Not Found event
	<System.Serializable()> _
	Public Class LocationsNotFoundException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	'--Exception class for Invalid Foreign Key event
	<System.Serializable()> _
	Public Class PostcodeForeignKeyNotFoundException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	'--Exception class for Invalid Foreign Key event
	<System.Serializable()> _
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	'--Exception class for Locked row on Update
	<System.Serializable()> _
	Public Class LocationsDataLockedException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	'--Exception class for Changed row on Update
	<System.Serializable()> _
	Public Class LocationsDataChangedException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	'--Exception class for Duplicate key on Update
	<System.Serializable()> _
	Public Class LocationsDuplicateKeyException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	'--Exception class for invalid Delete on Update
	<System.Serializable()> _
	Public Class ProviderDetailsInvalidDeleteException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	'--Exception class for invalid Delete on Update
	<System.Serializable()> _
	Public Class GeneralLedgerInvalidDeleteException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	'--Exception class for invalid Delete on Update
	<System.Serializable()> _
	Public Class AppointmentsInvalidDeleteException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
#Region "Events"
	''' <summary>
	''' Both events are raised only when at least one handler is attached. LocationsUpdating fires
	''' before each write statement and LocationsUpdated after it succeeds.
	''' </summary>
	Public Delegate Sub LocationsUpdateEventHandler(ByVal sender As Object, ByVal e As LocationsEventArgs)
	Public Event LocationsUpdated As LocationsUpdateEventHandler
	Private Sub OnLocationsUpdated(ByVal e As LocationsEventArgs)
		If (Not LocationsUpdatedEvent Is Nothing) Then
			RaiseEvent LocationsUpdated(Me, e)
		End If
	End Sub
	Public Event LocationsUpdating As LocationsUpdateEventHandler
	Private Sub OnLocationsUpdating(ByVal e As LocationsEventArgs)
		If (Not LocationsUpdatingEvent Is Nothing) Then
			RaiseEvent LocationsUpdating(Me, e)
		End If
	End Sub
#End Region
	''' <summary>
	''' Disposes the DataStore built by InitializeMembers. Each public entry point calls it once its
	''' work is done, including on failure.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	''' <summary>
	''' Resets the per-call state. The Original snapshots start as placeholder objects that
	''' ReadRowLocations replaces before any comparison. If no transaction was set, one held in the
	''' current thread's named data slot under the transaction slot name is adopted, and it then
	''' remains for later calls.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly())
		RcdFound46 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__LocationColourOriginal = New Object()
		m__LocationNextInvoiceNumberOriginal = New Object()
		m__LocationNextPaymentNumberOriginal = New Object()
		m__LocationOriginal = New Object()
		m__LocationAddressLine1Original = New Object()
		m__LocationAddressLine2Original = New Object()
		m__LocationPhoneOriginal = New Object()
		m__LocationEmailOriginal = New Object()
		m__LocationFaxOriginal = New Object()
		m__LocationInactiveOriginal = New Object()
		m__LocationAbbreviationOriginal = New Object()
		m__PostcodeGUIDOriginal = New Object()
		_Condition = False
		IsModified = 0
		m_WhereString = ""
		If (Me.Transaction Is Nothing) Then
			Me.Transaction = CType(GetData(GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub
End Class
End Namespace
