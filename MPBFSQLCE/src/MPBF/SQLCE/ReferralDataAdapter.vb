' Reads and writes rows of the Referral table in a SQL Server Compact database, filling a typed
' ReferralDataSet and sending its changes back. Each public call follows one pattern:
' InitializeMembers builds a fresh DataStore and resets per-call fields, a connection is taken for
' the current transaction, the work runs, and Cleanup disposes the DataStore. Reads go through a
' Scan method that opens a reader in cmReferralSelect7/ReferralSelect7, then LoadDataReferral
' skips, copies and adds rows one at a time through the shared rowReferral field. Update walks the
' changed rows inside one connection transaction and sends each to InsertReferral, UpdateReferral
' or Delete, which raise ReferralUpdating before and ReferralUpdated after each statement. Because
' rowReferral, RcdFound60 and the reader fields are instance state, one adapter instance must not
' run two operations at once.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports System.Resources
Imports System.Globalization
Imports System.Threading
Imports System.Data.SqlServerCe

Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data

Namespace MPBF.SQLCE

''' <summary>
''' Implements both the generic IDataAdapter contract and IReferralDataAdapter, adding typed
''' overloads for ReferralDataSet next to the DataSet-based ones.
''' </summary>
Public Class ReferralDataAdapter
	Implements IDataAdapter, IReferralDataAdapter
	''' <summary>
	''' Target dataset for the current call; each Fill or Update reassigns it so the load and save
	''' helpers can reach its Referral table.
	''' </summary>
	Private ReferralSet As ReferralDataSet
	''' <summary>
	''' Transaction the statements enlist in; when it is Nothing at Initialize time, it is read from
	''' the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	
	''' <summary>
	''' Working row shared by all helpers: Fill methods put the search value in it before scanning,
	''' scans overwrite it with each fetched record, and Update points it at each changed row in
	''' turn.
	''' </summary>
	Private rowReferral As ReferralDataSet.ReferralRow
	''' <summary>
	''' Created lazily by GetFillParameters; when its first Value is set, the parameterless typed
	''' Fill does a keyed fill instead of loading the whole table.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter
	''' <summary>
	''' Column list shared by every scan; its order fixes the ordinals 0 to 13 read back in
	''' ScanLoadReferral, so a column added here must be added there at the same position.
	''' </summary>
	Private ReadOnly m_SelectString60 As String
	''' <summary>
	''' 1 while the current reader position holds a record, 0 otherwise; FillByReferralGUID turns it
	''' into its True/False result.
	''' </summary>
	Private RcdFound60 As Short
	Private IsModified As Short
	Private recordCount As Integer
	Private scmdbuf As String
	''' <summary>
	''' WHERE clause of the most recent scan, empty for the unfiltered scan.
	''' </summary>
	Private m_WhereString As String
	''' <summary>
	''' True while the row being saved was deleted in the dataset; ReadRowReferral sets it and
	''' Update uses it to choose Delete.
	''' </summary>
	Private _Gxremove As Boolean
	''' <summary>
	''' Created per call in InitializeMembers and disposed in Cleanup; it also supplies the typed
	''' column readers used when copying a record into rowReferral.
	''' </summary>
	Private dsDefault As DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	''' <summary>
	''' Connection obtained for the current transaction at the start of each operation and shared by
	''' every command of that operation.
	''' </summary>
	Private connDefault As ReadWriteConnection
	Private cmReferralSelect1 As ReadWriteCommand
	Private ReferralSelect1 As IDataReader
	Private cmReferralSelect2 As ReadWriteCommand
	Private ReferralSelect2 As IDataReader
	Private cmReferralSelect3 As ReadWriteCommand
	Private ReferralSelect3 As IDataReader
	Private cmReferralSelect4 As ReadWriteCommand
	Private ReferralSelect4 As IDataReader
	Private cmReferralSelect5 As ReadWriteCommand
	Private ReferralSelect5 As IDataReader
	''' <summary>
	''' Command and reader for the current row scan: a Scan method opens it, ScanNextReferral and
	''' SkipNextReferral advance it, and ScanEndReferral closes it.
	''' </summary>
	Private cmReferralSelect7 As ReadWriteCommand
	Private ReferralSelect7 As IDataReader
	''' <summary>
	''' Statement type of the row being processed; it is passed to ReferralUpdating, switched to
	''' Select while loading and to Delete while deleting.
	''' </summary>
	Private Gx_mode As System.Data.StatementType
	''' <summary>
	''' Holds Gx_mode while a helper changes it for a moment, so the caller's mode can be put back
	''' afterwards.
	''' </summary>
	Private sMode60 As System.Data.StatementType

	Public Sub New()
		' Set in the constructor because the field is ReadOnly; TM1 is the alias given to
		' [Referral] in every scan statement built from it.
		m_SelectString60 = "TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID]"
	End Sub

	''' <summary>
	''' Must run before any connection is taken: it resets per-call fields through Initialize and
	''' creates the DataStore that Cleanup later disposes.
	''' </summary>
	Private Sub InitializeMembers()
		ReferralSet = New ReferralDataSet()
	
		' Runs before the DataStore is built, so Transaction has already been read from the thread
		' slot when a connection is requested.
		Initialize()
		
		' The transaction slot name links this DataStore to the same thread-level transaction that
		' Initialize reads.
		dsDefault = New Deklarit.Data.DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	''' <summary>
	''' Callers set this to enlist the adapter's statements in an existing transaction; it is read
	''' on each call when the connection is obtained.
	''' </summary>
	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	
	Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			' Fixed value; assignments to this property do not change what it returns.
			Return MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)

		End Set
	End Property
	
	Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			' Fixed value whatever is assigned.
			Return MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)

		End Set
	End Property

	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			' A new, empty collection is returned on each read.
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Returns the tables the dataset already holds, without contacting the database; schemaType
	''' does not change the result.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable()  Implements IReferralDataAdapter.FillSchema
		' VB array bounds are inclusive, so Count - 1 gives exactly Count slots: 1 table gives
		' bound 0 and one slot, 0 tables gives an empty array.
		Dim tables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(tables, 0)
		Return tables
	End Function

	''' <summary>
	''' Reads the ReferralGUID column of a record and delegates to the keyed Fill; the column must
	''' hold a Guid or the cast throws.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ReferralDataSet, ByVal dataRecord As IDataRecord) As Integer
		Return Fill(dataSet, CType(dataRecord("ReferralGUID"), Guid) )
	End Function
	
	''' <summary>
	''' Same as the IDataRecord overload but takes a DataRow, so a row from another dataset can
	''' drive the lookup.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ReferralDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("ReferralGUID"), Guid) )
	End Function


	''' <summary>
	''' Keyed fill that treats no match as an error: when FillByReferralGUID returns False, this
	''' raises ReferralNotFoundException with a localized message naming the Referral table. The
	''' return value is 0, not a row count.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ReferralDataSet, ByVal referralGUID As Guid) As Integer Implements IReferralDataAdapter.Fill
		If FillByReferralGUID(dataSet, referralGUID) <> True Then
			Throw New ReferralNotFoundException( String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Referral") ))
		End If

		Return 0
	End Function
	
	Public Overridable Overloads Function Fill(ByVal dataSet As ReferralDataSet) As Integer Implements IReferralDataAdapter.Fill
		' If GetFillParameters was called and its parameter has a Value, that value's text is
		' parsed as a Guid and a keyed fill runs, so a missing row throws; otherwise every
		' Referral row is loaded.
		If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
			' New Guid(String) throws FormatException when the text is not a valid Guid.
			Fill(dataSet, New Guid(CType(fillDataParameters(0).Value, Object).ToString()))
		Else
			Try
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				ReferralSet = dataSet
				' startRow 0 and maxRows -1 mean nothing is skipped and there is no upper limit,
				' since the row counter in LoadDataReferral never equals -1.
				LoadChildReferral(0, -1)
				' Accepting changes marks the loaded rows Unchanged, so a later Update does not
				' try to insert them again.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		
		Return 0
	End Function

	''' <summary>
	''' Puts the key into a detached new row, scans by that key and reports whether a record was
	''' found; unlike Fill(dataSet, guid) it returns False rather than throwing when nothing
	''' matches.
	''' </summary>
	Public Overridable Function FillByReferralGUID(ByVal dataSet As ReferralDataSet, ByVal referralGUID As Guid) As Boolean Implements IReferralDataAdapter.FillByReferralGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			' Pointing ReferralSet at the caller's dataset lets LoadDataReferral add rows straight
			' into it.
			ReferralSet = dataSet
			' The row is not added to the table here; LoadDataReferral overwrites it with the
			' fetched values and adds it only when a record exists.
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.ReferralGUID = referralGUID

			LoadByReferralGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		' LoadDataReferral leaves RcdFound60 at 1 when at least one row was loaded, so this
		' reflects whether the key exists.
		If RcdFound60 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function
	
	''' <summary>
	''' Loads every referral with the given ReferralReasonGUID and returns 0 rather than a count;
	''' GetRecordCountByReferralReasonGUID gives the number of matches.
	''' </summary>
	Public Overridable Function FillByReferralReasonGUID(ByVal dataSet As ReferralDataSet, ByVal referralReasonGUID As Guid) As Integer Implements IReferralDataAdapter.FillByReferralReasonGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)		

			ReferralSet = dataSet
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.ReferralReasonGUID = referralReasonGUID

			LoadByReferralReasonGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	''' <summary>
	''' Paged variant: startRow records are skipped and at most maxRows loaded, in ReferralGUID
	''' order; with startRow 20 and maxRows 10 the 21st to 30th matches are loaded.
	''' </summary>
	Public Overridable Function FillPageByReferralReasonGUID(ByVal dataSet As ReferralDataSet, ByVal referralReasonGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPageByReferralReasonGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ReferralSet = dataSet
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.ReferralReasonGUID = referralReasonGUID

			LoadByReferralReasonGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	''' <summary>
	''' Count methods do not touch a dataset; they only need InitializeMembers and Cleanup around a
	''' single COUNT(*) query.
	''' </summary>
	Public Overridable Function GetRecordCountByReferralReasonGUID(ByVal referralReasonGUID As Guid) As Integer Implements IReferralDataAdapter.GetRecordCountByReferralReasonGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByReferralReasonGUID(referralReasonGUID)
		
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Runs COUNT(*) with the reason key as the only parameter and reads column 0 of the returned
	''' row.
	''' </summary>
	Private Function GetInternalRecordCountByReferralReasonGUID(ByVal referralReasonGUID As Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		cmReferralSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referral] WHERE [ReferralReasonGUID] = ? ", False)

		' Parameters are added only when the command has none yet, so a command that already
		' carries them is not given duplicates.
		If cmReferralSelect1.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
		End If

		' Index 0 binds the single ? placeholder.
		cmReferralSelect1.SetParameterGuid(0, referralReasonGUID)
		
		ReferralSelect1 = cmReferralSelect1.FetchData()

		' A NULL in column 0 is reported as zero rows.
		If ReferralSelect1.IsDBNull(0) then
			recordCount = 0
		Else
		    recordCount = ReferralSelect1.GetInt32(0)
		End If
		
		' The reader is closed before returning so the connection is free for the next command;
		' Cleanup then disposes the DataStore.
		ReferralSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Same flow as FillByReferralReasonGUID, with the referrer key placed in the working row
	''' before the scan.
	''' </summary>
	Public Overridable Function FillByReferrerGUID(ByVal dataSet As ReferralDataSet, ByVal referrerGUID As Guid) As Integer Implements IReferralDataAdapter.FillByReferrerGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)		

			ReferralSet = dataSet
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.ReferrerGUID = referrerGUID

			LoadByReferrerGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	''' <summary>
	''' Paging here, as in every FillPage method, is done by LoadDataReferral reading and discarding
	''' rows, not by the SQL statement.
	''' </summary>
	Public Overridable Function FillPageByReferrerGUID(ByVal dataSet As ReferralDataSet, ByVal referrerGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPageByReferrerGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ReferralSet = dataSet
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.ReferrerGUID = referrerGUID

			LoadByReferrerGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function GetRecordCountByReferrerGUID(ByVal referrerGUID As Guid) As Integer Implements IReferralDataAdapter.GetRecordCountByReferrerGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByReferrerGUID(referrerGUID)
		
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Counts referrals that point at the given referrer; same NULL handling as the other count
	''' queries.
	''' </summary>
	Private Function GetInternalRecordCountByReferrerGUID(ByVal referrerGUID As Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		cmReferralSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referral] WHERE [ReferrerGUID] = ? ", False)

		If cmReferralSelect2.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
		End If

		cmReferralSelect2.SetParameterGuid(0, referrerGUID)
		
		ReferralSelect2 = cmReferralSelect2.FetchData()

		If ReferralSelect2.IsDBNull(0) then
			recordCount = 0
		Else
		    recordCount = ReferralSelect2.GetInt32(0)
		End If
		
		ReferralSelect2.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Loads all referrals of one client; ClientGUID is required on save, so every stored referral
	''' carries a client to match.
	''' </summary>
	Public Overridable Function FillByClientGUID(ByVal dataSet As ReferralDataSet, ByVal clientGUID As Guid) As Integer Implements IReferralDataAdapter.FillByClientGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)		

			ReferralSet = dataSet
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.ClientGUID = clientGUID

			LoadByClientGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	''' <summary>
	''' Paged client variant; rows come back ordered by ReferralGUID, not by client.
	''' </summary>
	Public Overridable Function FillPageByClientGUID(ByVal dataSet As ReferralDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPageByClientGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ReferralSet = dataSet
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.ClientGUID = clientGUID

			LoadByClientGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IReferralDataAdapter.GetRecordCountByClientGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByClientGUID(clientGUID)
		
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		cmReferralSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referral] WHERE [ClientGUID] = ? ", False)

		If cmReferralSelect3.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If

		cmReferralSelect3.SetParameterGuid(0, clientGUID)
		
		ReferralSelect3 = cmReferralSelect3.FetchData()

		If ReferralSelect3.IsDBNull(0) then
			recordCount = 0
		Else
		    recordCount = ReferralSelect3.GetInt32(0)
		End If
		
		ReferralSelect3.Close()
		Return recordCount
	End Function

	''' <summary>
	''' InsuranceTypeID is an Integer key, so the scan and count queries bind it with SetParameter
	''' instead of SetParameterGuid.
	''' </summary>
	Public Overridable Function FillByInsuranceTypeID(ByVal dataSet As ReferralDataSet, ByVal insuranceTypeID As Integer) As Integer Implements IReferralDataAdapter.FillByInsuranceTypeID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)		

			ReferralSet = dataSet
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.InsuranceTypeID = insuranceTypeID

			LoadByInsuranceTypeID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function FillPageByInsuranceTypeID(ByVal dataSet As ReferralDataSet, ByVal insuranceTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPageByInsuranceTypeID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ReferralSet = dataSet
			rowReferral = ReferralSet.Referral.NewReferralRow()
			rowReferral.InsuranceTypeID = insuranceTypeID

			LoadByInsuranceTypeID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function GetRecordCountByInsuranceTypeID(ByVal insuranceTypeID As Integer) As Integer Implements IReferralDataAdapter.GetRecordCountByInsuranceTypeID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByInsuranceTypeID(insuranceTypeID)
		
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByInsuranceTypeID(ByVal insuranceTypeID As Integer) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		' Parameter declared as SqlDbType.Int to match the integer column.
		cmReferralSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referral] WHERE [InsuranceTypeID] = ? ", False)

		If cmReferralSelect4.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
		End If

		cmReferralSelect4.SetParameter(0, insuranceTypeID)
		
		ReferralSelect4 = cmReferralSelect4.FetchData()

		If ReferralSelect4.IsDBNull(0) then
			recordCount = 0
		Else
		    recordCount = ReferralSelect4.GetInt32(0)
		End If
		
		ReferralSelect4.Close()
		Return recordCount
	End Function

	''' <summary>
	''' IDataAdapter entry point: a ReferralDataSet is filled directly, any other DataSet gets a
	''' temporary ReferralDataSet that is filled and merged in, and Nothing raises
	''' ArgumentNullException.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IReferralDataAdapter.Fill
		' TryCast yields Nothing for a dataset of another type instead of throwing, which lets the
		' branches below tell the three cases apart.
		ReferralSet = TryCast(dataSet, ReferralDataSet)
		If (Not ReferralSet Is Nothing) Then
			Return Fill(ReferralSet)
		ElseIf dataSet Is Nothing Then
			Throw New ArgumentNullException("dataSet")
		Else
			ReferralSet = New ReferralDataSet()
			Fill(ReferralSet)
			' Merge copies the loaded Referral table into the caller's dataset, adding the table
			' when the caller's dataset lacks it.
			dataSet.Merge(ReferralSet)

			Return 0
		End If
	End Function


	''' <summary>
	''' Paged unfiltered load in ReferralGUID order; LoadDataReferral applies startRow and maxRows.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As ReferralDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPage
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ReferralSet = dataSet
			LoadChildReferral(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	''' <summary>
	''' Total number of Referral rows, with no filter.
	''' </summary>
	Public Overridable Function GetRecordCount() As Integer Implements IReferralDataAdapter.GetRecordCount

		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount() As Integer 
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		cmReferralSelect5 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referral] ", False)
		
		ReferralSelect5 = cmReferralSelect5.FetchData()

		If ReferralSelect5.IsDBNull(0) then
			recordCount = 0
		Else
		    recordCount = ReferralSelect5.GetInt32(0)
		End If
		
		ReferralSelect5.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Builds the array once and then returns the same instance, so a caller can set Value on
	''' element 0 and the parameterless Fill will see it.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IReferralDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim ParamReferralGUID As SqlCeParameter
			ParamReferralGUID = New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier)
			fillDataParameters = New SqlCeParameter() {ParamReferralGUID}
		End If
		
		Return fillDataParameters
	End Function


	''' <summary>
	''' Saves every changed row of the Referral table in one transaction on the adapter's
	''' connection; any exception rolls back all rows written so far and is rethrown, and Cleanup
	''' runs either way. A dataset that is not a ReferralDataSet raises ArgumentException.
	''' </summary>
	Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IReferralDataAdapter.Update
		InitializeMembers()
		
		' For a dataset of another type ReferralSet becomes Nothing and the Else branch below
		' throws.
		ReferralSet = TryCast(dataSet, ReferralDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		If Not ReferralSet Is Nothing Then
			Try
				' All statements of this call share one transaction, so a failure on one row
				' undoes the rows written before it.
				connDefault.BeginTransaction()

				For Each rowReferral In ReferralSet.Referral

					' Unchanged rows are skipped.
					If Helpers.IsRowChanged( rowReferral )  Then
					
						' Must run before the dispatch: it sets Gx_mode and _Gxremove and, for
						' deleted rows, swaps rowReferral for a readable copy.
						ReadRowReferral()
					
						' Added rows become INSERTs; of the rest, deleted rows become DELETEs and
						' modified rows UPDATEs.
						If rowReferral.RowState = DataRowState.Added Then
							InsertReferral()
						Else
							If _Gxremove = True Then
								Delete()
								
							Else
								UpdateReferral()
							End If
						End If
					End If
				Next

				' Commit happens only after every changed row was written.
				connDefault.Commit()
				' Accepting changes after the commit leaves every row Unchanged, so a second
				' Update call sends nothing again.
				dataSet.AcceptChanges()

			Catch ex As Exception
				' Rolling back leaves the database as it was; the dataset keeps its pending
				' changes because AcceptChanges was not reached.
				connDefault.Rollback()
				Throw ex
			Finally
				Cleanup()
			End Try
		Else
			' Cleanup is called by hand here because this branch lies outside the Try/Finally.
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset") )
		End If

		Return 0
	End Function

	'*************************************************************************
	'*************************************************************************
	'*
	'*	Load
	'*
	'*************************************************************************
	'*************************************************************************
	Private Sub LoadRowReferral()
		' Computes the derived field before the row is added, so the added row already carries
		' EAPReferralQtyRemaining.
		OnLoadActionsReferral()
		AddRowReferral()
	End Sub

	'*************************************************************************
	'*************************************************************************
	'*
	'*	Read
	'*
	'*************************************************************************
	'*************************************************************************
	Dim m__IsCurrentReferralOriginal as Object
	''' <summary>
	''' These fields hold each column's value before the pending change: read from the Original
	''' version for modified or deleted rows, and from the current values for added rows.
	''' </summary>
	Dim m__ReferralDurationNoOfVisitsOriginal as Object
	Dim m__EAPReferralQtyUsedOriginal as Object
	Dim m__EAPReferralNumberOriginal as Object
	Dim m__ReferralDetailsOriginal as Object
	Dim m__ReferralDateOriginal as Object
	Dim m__ReferralDurationMonthsOriginal as Object
	Dim m__ReferralOrderNoOriginal as Object
	Dim m__ReferralATAPSNoOriginal as Object
	Dim m__ClientGUIDOriginal as Object
	Dim m__InsuranceTypeIDOriginal as Object
	Dim m__ReferrerGUIDOriginal as Object
	Dim m__ReferralReasonGUIDOriginal as Object
	Private Sub ReadRowReferral()

		' The statement type follows the row's state and is what ReferralUpdating receives.
		Gx_mode = Utils.Mode.FromRowState(rowReferral.RowState)

		' A deleted row's current values cannot be read or written in ADO.NET, so the date step is
		' skipped for it.
		If rowReferral.RowState <> DataRowState.Deleted Then
			' ReferralDate is passed through DateTimeUtil.ResetTimeObject before saving, so the
			' value written is the one it returns rather than the raw entry.
			rowReferral("ReferralDate") = DateTimeUtil.ResetTimeObject(rowReferral("ReferralDate"))
		End If
	
		' Added rows have no Original version and reading it would throw, so their current values
		' serve as the snapshot.
		If rowReferral.RowState <> DataRowState.Added Then

			m__IsCurrentReferralOriginal = rowReferral("IsCurrentReferral", DataRowVersion.Original)
			m__ReferralDurationNoOfVisitsOriginal = rowReferral("ReferralDurationNoOfVisits", DataRowVersion.Original)
			m__EAPReferralQtyUsedOriginal = rowReferral("EAPReferralQtyUsed", DataRowVersion.Original)
			m__EAPReferralNumberOriginal = rowReferral("EAPReferralNumber", DataRowVersion.Original)
			m__ReferralDetailsOriginal = rowReferral("ReferralDetails", DataRowVersion.Original)
			m__ReferralDateOriginal = rowReferral("ReferralDate", DataRowVersion.Original)
			m__ReferralDurationMonthsOriginal = rowReferral("ReferralDurationMonths", DataRowVersion.Original)
			m__ReferralOrderNoOriginal = rowReferral("ReferralOrderNo", DataRowVersion.Original)
			m__ReferralATAPSNoOriginal = rowReferral("ReferralATAPSNo", DataRowVersion.Original)
			m__ClientGUIDOriginal = rowReferral("ClientGUID", DataRowVersion.Original)
			m__InsuranceTypeIDOriginal = rowReferral("InsuranceTypeID", DataRowVersion.Original)
			m__ReferrerGUIDOriginal = rowReferral("ReferrerGUID", DataRowVersion.Original)
			m__ReferralReasonGUIDOriginal = rowReferral("ReferralReasonGUID", DataRowVersion.Original)
		Else
			m__IsCurrentReferralOriginal = rowReferral("IsCurrentReferral")
			m__ReferralDurationNoOfVisitsOriginal = rowReferral("ReferralDurationNoOfVisits")
			m__EAPReferralQtyUsedOriginal = rowReferral("EAPReferralQtyUsed")
			m__EAPReferralNumberOriginal = rowReferral("EAPReferralNumber")
			m__ReferralDetailsOriginal = rowReferral("ReferralDetails")
			m__ReferralDateOriginal = rowReferral("ReferralDate")
			m__ReferralDurationMonthsOriginal = rowReferral("ReferralDurationMonths")
			m__ReferralOrderNoOriginal = rowReferral("ReferralOrderNo")
			m__ReferralATAPSNoOriginal = rowReferral("ReferralATAPSNo")
			m__ClientGUIDOriginal = rowReferral("ClientGUID")
			m__InsuranceTypeIDOriginal = rowReferral("InsuranceTypeID")
			m__ReferrerGUIDOriginal = rowReferral("ReferrerGUID")
			m__ReferralReasonGUIDOriginal = rowReferral("ReferralReasonGUID")
		End If
		' Decided from the row state before rowReferral is replaced below.
		_Gxremove = (rowReferral.RowState = DataRowState.Deleted)
		
		If _Gxremove = True Then
			' The clone carries the original values in a readable row, which Delete needs to bind
			' ReferralGUID; after this rowReferral no longer refers to the row in the dataset.
			rowReferral = DirectCast(DataSetUtil.CloneOriginalDataRow(rowReferral), ReferralDataSet.ReferralRow)
		End If

	End Sub

	''' <summary>
	''' Derived field: EAPReferralQtyRemaining = ReferralDurationNoOfVisits - EAPReferralQtyUsed, so
	''' 10 visits with 3 used gives 7; it is left untouched when either input is NULL.
	''' </summary>
	Private Sub LoadReferral()
		' Calculated fields
		If Not rowReferral.IsReferralDurationNoOfVisitsNull() AndAlso Not rowReferral.IsEAPReferralQtyUsedNull() Then
			rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
		End If
	End Sub

	''' <summary>
	''' Same calculation, run for each scanned row just before it is added to the table.
	''' </summary>
	Private Sub OnLoadActionsReferral()

		' Calculated fields
		If Not rowReferral.IsReferralDurationNoOfVisitsNull() AndAlso Not rowReferral.IsEAPReferralQtyUsedNull() Then
			rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
		End If
	End Sub

	'*************************************************************************
	'*************************************************************************
	'*
	'*	Check
	'*
	'*************************************************************************
	'*************************************************************************

	' Check extended table Referral
	Private Sub CheckExtendedTableReferral()
		' On save the derived value is recomputed from the current inputs, so a value entered in
		' EAPReferralQtyRemaining is replaced whenever both inputs are present.
		If Not rowReferral.IsReferralDurationNoOfVisitsNull() AndAlso Not rowReferral.IsEAPReferralQtyUsedNull() Then
			rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
		End If
		' Guid.Empty counts as missing for the key and the client; the message is the localized
		' resource text with the field name inserted.
		If System.Guid.Empty.Equals(rowReferral.ReferralGUID) Then
			Throw New EmptyNotAllowedException( String.Format(resourceManager.GetString("notnullempty"), "Referral GUID") )
		End If
		If System.Guid.Empty.Equals(rowReferral.ClientGUID) Then
			Throw New EmptyNotAllowedException( String.Format(resourceManager.GetString("notnullempty"), "Client GUID") )
		End If
	End Sub

	''' <summary>
	''' Runs only after the database reported a foreign-key error, to find which parent is missing.
	''' Each parent is looked up in turn and the first missing one raises its own exception; if
	''' every lookup succeeds the generic ForeignKeyNotFoundException at the end is raised, so this
	''' method never returns normally.
	''' </summary>
	Private Sub CheckIntegrityErrorsReferral()
		Dim ReferralReader As IDataReader
		Dim cmCheck As ReadWriteCommand
		cmCheck = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)

		If cmCheck.IDbCommand.Parameters.Count = 0 Then
			cmCheck.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If

		' The client lookup has no NULL or empty guard because CheckExtendedTableReferral already
		' rejected an empty ClientGUID.
		cmCheck.SetParameterGuid(0, rowReferral("ClientGUID"))
		ReferralReader = cmCheck.FetchData()

		' No row back means the parent key does not exist.
		If Not cmCheck.HasMoreRows Then
			ReferralReader.Close()
			Throw New ClientForeignKeyNotFoundException( String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client") ))
		End If

		ReferralReader.Close()
		' The referrer is optional: a NULL or Guid.Empty referrer is not looked up.
		If Not rowReferral.IsReferrerGUIDNull() Then
		If Not System.Guid.Empty.Equals(rowReferral.ReferrerGUID) Then
		
			cmCheck = connDefault.GetNewCommand("SELECT [ReferrerGUID] FROM [Referrers] WHERE [ReferrerGUID] = ? ", False)

			If cmCheck.IDbCommand.Parameters.Count = 0 Then
				cmCheck.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
			End If

			cmCheck.SetParameterGuid(0, rowReferral("ReferrerGUID"))
			ReferralReader = cmCheck.FetchData()

			If Not cmCheck.HasMoreRows Then
				If Not rowReferral.ReferrerGUID.Equals( Guid.Empty ) Then
					ReferralReader.Close()
					Throw New ReferrersForeignKeyNotFoundException( String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Referrers") ))
				End If
			End If

			ReferralReader.Close()
		End If
		End If
		' The reason is optional in the same way.
		If Not rowReferral.IsReferralReasonGUIDNull() Then
		If Not System.Guid.Empty.Equals(rowReferral.ReferralReasonGUID) Then
		
			cmCheck = connDefault.GetNewCommand("SELECT [ReferralReasonGUID] FROM [ReferralReason] WHERE [ReferralReasonGUID] = ? ", False)

			If cmCheck.IDbCommand.Parameters.Count = 0 Then
				cmCheck.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
			End If

			cmCheck.SetParameterGuid(0, rowReferral("ReferralReasonGUID"))
			ReferralReader = cmCheck.FetchData()

			If Not cmCheck.HasMoreRows Then
				If Not rowReferral.ReferralReasonGUID.Equals( Guid.Empty ) Then
					ReferralReader.Close()
					Throw New ReferralReasonForeignKeyNotFoundException( String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ReferralReason") ))
				End If
			End If

			ReferralReader.Close()
		End If
		End If
		' The insurance type is looked up only when not NULL, and a missing row is accepted when
		' the value is 0, so 0 acts as no insurance type.
		If Not rowReferral.IsInsuranceTypeIDNull() Then
			cmCheck = connDefault.GetNewCommand("SELECT [InsuranceTypeID] FROM [InsuranceType] WHERE [InsuranceTypeID] = ? ", False)

			If cmCheck.IDbCommand.Parameters.Count = 0 Then
				cmCheck.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
			End If

			cmCheck.SetParameter(0, rowReferral("InsuranceTypeID"))
			ReferralReader = cmCheck.FetchData()

			If Not cmCheck.HasMoreRows AndAlso 0 <> rowReferral.InsuranceTypeID Then
				ReferralReader.Close()
				Throw New InsuranceTypeForeignKeyNotFoundException( String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("InsuranceType") ))
			End If

			ReferralReader.Close()
		End If

		' Reached only when every lookup found its parent, so the database error is reported with
		' the generic exception.
		Throw New ForeignKeyNotFoundException( resourceManager.GetString("refinterror") )
	End Sub


	'*************************************************************************
	'*************************************************************************
	'*
	'*	Get
	'*
	'*************************************************************************
	'*************************************************************************
	Private Sub GetByPrimaryKey()
		' Reads the record whose ReferralGUID is in rowReferral back into that same row and sets
		' RcdFound60 to 1 or 0.
		Dim cmGet As ReadWriteCommand
		cmGet = connDefault.GetNewCommand("SELECT [ReferralGUID], [IsCurrentReferral], [ReferralDurationNoOfVisits], [EAPReferralQtyUsed], [EAPReferralNumber], [ReferralDetails], [ReferralDate], [ReferralDurationMonths], [ReferralOrderNo], [ReferralATAPSNo], [ClientGUID], [InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID] FROM [Referral] WHERE [ReferralGUID] = ? ", False)

		If cmGet.IDbCommand.Parameters.Count = 0 Then
			cmGet.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
		End If

		cmGet.SetParameterGuid(0, rowReferral("ReferralGUID"))
		Dim ReferralReader As IDataReader
		ReferralReader = cmGet.FetchData()
		' HasMoreRows, set by FetchData, tells whether the query returned a row.
		If (cmGet.HasMoreRows) Then
			RcdFound60 = 1
			' Ordinals follow the SELECT list above, from 0 for ReferralGUID to 13 for
			' ReferralReasonGUID.
			rowReferral("ReferralGUID") = dsDefault.Db.GetGuidNE(ReferralReader, 0)
			rowReferral("IsCurrentReferral") = dsDefault.Db.GetBoolean(ReferralReader, 1)
			rowReferral("ReferralDurationNoOfVisits") = dsDefault.Db.GetInt32(ReferralReader, 2)
			rowReferral("EAPReferralQtyUsed") = dsDefault.Db.GetInt32(ReferralReader, 3)
			rowReferral("EAPReferralNumber") = dsDefault.Db.GetString(ReferralReader, 4)
			rowReferral("ReferralDetails") = dsDefault.Db.GetString(ReferralReader, 5)
			rowReferral("ReferralDate") = dsDefault.Db.GetDateTime(ReferralReader, 6)
			rowReferral("ReferralDurationMonths") = dsDefault.Db.GetInt32(ReferralReader, 7)
			rowReferral("ReferralOrderNo") = dsDefault.Db.GetString(ReferralReader, 8)
			rowReferral("ReferralATAPSNo") = dsDefault.Db.GetString(ReferralReader, 9)
			rowReferral("ClientGUID") = dsDefault.Db.GetGuidNE(ReferralReader, 10)
			rowReferral("InsuranceTypeID") = dsDefault.Db.GetInt32(ReferralReader, 11)
			rowReferral("ReferrerGUID") = dsDefault.Db.GetGuidNE(ReferralReader, 12)
			rowReferral("ReferralReasonGUID") = dsDefault.Db.GetGuidNE(ReferralReader, 13)
			' Gx_mode is switched to Select for the derived-field calculation and then restored,
			' so an insert or update in progress keeps its mode.
			sMode60 = Gx_mode
			Gx_mode = System.Data.StatementType.Select
			LoadReferral()
			Gx_mode = sMode60
		Else
			RcdFound60 = 0
		End If
		
		ReferralReader.Close()
	End Sub

	'*************************************************************************
	'*************************************************************************
	'*
	'*	Insert Update Delete
	'*
	'*************************************************************************
	'*************************************************************************
	Private Sub InsertReferral()
		' Validation and the Updating event come before the INSERT, so a handler sees the row with
		' its derived field computed, and an exception from a handler stops the insert.
		CheckExtendedTableReferral()
		
			
		AfterConfirmReferral()

		
		Dim cmInsert As ReadWriteCommand

		' Fourteen positional placeholders in the order of the column list; the SetParameter
		' indexes below must follow that order.
		cmInsert = connDefault.GetNewCommand("INSERT INTO [Referral] ([ReferralGUID], [IsCurrentReferral], [ReferralDurationNoOfVisits], [EAPReferralQtyUsed], [EAPReferralNumber], [ReferralDetails], [ReferralDate], [ReferralDurationMonths], [ReferralOrderNo], [ReferralATAPSNo], [ClientGUID], [InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
		
		If cmInsert.IDbCommand.Parameters.Count = 0 Then
		
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("IsCurrentReferral", SqlDbType.Bit))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDurationNoOfVisits", SqlDbType.Int))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("EAPReferralQtyUsed", SqlDbType.Int))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("EAPReferralNumber", SqlDbType.NVarChar, 50))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDetails", SqlDbType.NText))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDate", SqlDbType.DateTime))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDurationMonths", SqlDbType.Int))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralOrderNo", SqlDbType.NVarChar, 50))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralATAPSNo", SqlDbType.NVarChar, 50))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
			
			cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
			
		End If
		
		' Requests foreign-key and duplicate-key reporting from the command; the DupKey and
		' ForeignKeyError flags are checked after ExecuteStmt.
		cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.ForeignKey
		cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.DuplicateKey
		
		cmInsert.SetParameterGuid(0, rowReferral("ReferralGUID"))
		cmInsert.SetParameter(1, rowReferral("IsCurrentReferral"))
		cmInsert.SetParameter(2, rowReferral("ReferralDurationNoOfVisits"))
		cmInsert.SetParameter(3, rowReferral("EAPReferralQtyUsed"))
		cmInsert.SetParameter(4, rowReferral("EAPReferralNumber"))
		cmInsert.SetParameter(5, rowReferral("ReferralDetails"))
		' Dates are bound through SetParameterDateObject rather than SetParameter.
		cmInsert.SetParameterDateObject(6, rowReferral("ReferralDate"))
		cmInsert.SetParameter(7, rowReferral("ReferralDurationMonths"))
		cmInsert.SetParameter(8, rowReferral("ReferralOrderNo"))
		cmInsert.SetParameter(9, rowReferral("ReferralATAPSNo"))
		cmInsert.SetParameterGuid(10, rowReferral("ClientGUID"))
		cmInsert.SetParameter(11, rowReferral("InsuranceTypeID"))
		cmInsert.SetParameterGuid(12, rowReferral("ReferrerGUID"))
		cmInsert.SetParameterGuid(13, rowReferral("ReferralReasonGUID"))
		cmInsert.ExecuteStmt()


		' The duplicate key is checked first, so an insert that breaks both rules reports the
		' duplicate.
		If cmInsert.DupKey Then
		   Throw new ReferralDuplicateKeyException( resourceManager.GetString("noupdate") )
		End If
		
		If cmInsert.ForeignKeyError Then
		   ' Works out which parent is missing and throws.
		   CheckIntegrityErrorsReferral()
		End If

		' Raised after the statement with an explicit Insert type rather than Gx_mode.
		OnReferralUpdated( New ReferralEventArgs( rowReferral, System.Data.StatementType.Insert ) )

		EndLevelReferral()
			
	End Sub

	''' <summary>
	''' Same order as InsertReferral: validate, raise Updating, execute, diagnose foreign-key
	''' errors, raise Updated. ReferralGUID appears only in the WHERE clause, so this statement
	''' never changes the key.
	''' </summary>
	Private Sub UpdateReferral()
		CheckExtendedTableReferral()
		
			
		AfterConfirmReferral()

	
		Dim cmUpdate As ReadWriteCommand

		' The key placeholder is last, so ReferralGUID binds at index 13 after the thirteen SET
		' values at 0 to 12.
		cmUpdate = connDefault.GetNewCommand("UPDATE [Referral] SET [IsCurrentReferral]=?, [ReferralDurationNoOfVisits]=?, [EAPReferralQtyUsed]=?, [EAPReferralNumber]=?, [ReferralDetails]=?, [ReferralDate]=?, [ReferralDurationMonths]=?, [ReferralOrderNo]=?, [ReferralATAPSNo]=?, [ClientGUID]=?, [InsuranceTypeID]=?, [ReferrerGUID]=?, [ReferralReasonGUID]=?  WHERE [ReferralGUID] = ?", False)
		If cmUpdate.IDbCommand.Parameters.Count = 0 Then
		
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("IsCurrentReferral", SqlDbType.Bit))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDurationNoOfVisits", SqlDbType.Int))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("EAPReferralQtyUsed", SqlDbType.Int))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("EAPReferralNumber", SqlDbType.NVarChar, 50))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDetails", SqlDbType.NText))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDate", SqlDbType.DateTime))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDurationMonths", SqlDbType.Int))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralOrderNo", SqlDbType.NVarChar, 50))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralATAPSNo", SqlDbType.NVarChar, 50))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
			
			cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
			
		End If

		' Only foreign-key reporting is requested for updates.
		cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.ForeignKey
		
		cmUpdate.SetParameter(0, rowReferral("IsCurrentReferral"))
		cmUpdate.SetParameter(1, rowReferral("ReferralDurationNoOfVisits"))
		cmUpdate.SetParameter(2, rowReferral("EAPReferralQtyUsed"))
		cmUpdate.SetParameter(3, rowReferral("EAPReferralNumber"))
		cmUpdate.SetParameter(4, rowReferral("ReferralDetails"))
		cmUpdate.SetParameterDateObject(5, rowReferral("ReferralDate"))
		cmUpdate.SetParameter(6, rowReferral("ReferralDurationMonths"))
		cmUpdate.SetParameter(7, rowReferral("ReferralOrderNo"))
		cmUpdate.SetParameter(8, rowReferral("ReferralATAPSNo"))
		cmUpdate.SetParameterGuid(9, rowReferral("ClientGUID"))
		cmUpdate.SetParameter(10, rowReferral("InsuranceTypeID"))
		cmUpdate.SetParameterGuid(11, rowReferral("ReferrerGUID"))
		cmUpdate.SetParameterGuid(12, rowReferral("ReferralReasonGUID"))
		cmUpdate.SetParameterGuid(13, rowReferral("ReferralGUID"))
		cmUpdate.ExecuteStmt()

		If cmUpdate.ForeignKeyError Then
		   CheckIntegrityErrorsReferral()
		End If

		OnReferralUpdated( New ReferralEventArgs( rowReferral, System.Data.StatementType.Update ) )

		EndLevelReferral()
		
	End Sub

	''' <summary>
	''' Works on the clone made by ReadRowReferral, since the dataset's deleted row cannot be read;
	''' raises Updating and Updated around the DELETE.
	''' </summary>
	Private Sub Delete()
		Gx_mode = System.Data.StatementType.Delete
		
		' Recomputes the derived field so event handlers see it on the clone.
		OnDeleteControlsReferral()
		AfterConfirmReferral()
		
		Dim cmDelete As ReadWriteCommand
		cmDelete = connDefault.GetNewCommand("DELETE FROM [Referral]  WHERE [ReferralGUID] = ?", False)
		
		If cmDelete.IDbCommand.Parameters.Count = 0 Then
			cmDelete.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
		End If

		cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.ForeignKey
		
		cmDelete.SetParameterGuid(0, rowReferral("ReferralGUID"))

		cmDelete.ExecuteStmt()

		OnReferralUpdated( New ReferralEventArgs( rowReferral, System.Data.StatementType.Delete ) )

		' Applies to the row now held in rowReferral, which ReadRowReferral replaced with a clone.
		rowReferral.Delete()
		
		' Gx_mode is saved and restored around EndLevelReferral so the caller's mode survives.
		sMode60 = Gx_mode
		Gx_mode = System.Data.StatementType.Delete
		EndLevelReferral()
		Gx_mode = sMode60
	End Sub

	Private Sub OnDeleteControlsReferral()
		' Calculated fields
		If Not rowReferral.IsReferralDurationNoOfVisitsNull() AndAlso Not rowReferral.IsEAPReferralQtyUsedNull() Then
			rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
		End If
		
	End Sub

	Private Sub EndLevelReferral()
		' Clears the modification flag after each saved row.
		IsModified = 0
	End Sub


	'*************************************************************************
	'*************************************************************************
	'*
	'*	Scan by
	'*
	'*************************************************************************
	'*************************************************************************
	
	

	Private Sub ScanByReferralGUID( ByVal startRow As Integer, ByVal maxRows As Integer)
		' Every scan orders by ReferralGUID, which gives the skip-based paging a stable order
		' between calls.
		m_WhereString = " WHERE TM1.[ReferralGUID] = ?"
		Dim stmt As String
		stmt = "SELECT " + m_SelectString60 + "  FROM [Referral] TM1" + m_WhereString + "  ORDER BY TM1.[ReferralGUID] "
		cmReferralSelect7 = connDefault.GetNewCommand(stmt, False)

		If cmReferralSelect7.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
		End If

		' The key is read from rowReferral, so the caller must have put it there before calling.
		cmReferralSelect7.SetParameterGuid(0, rowReferral("ReferralGUID"))
		
		ReferralSelect7 = cmReferralSelect7.FetchData()

		' Cleared here and set again by ScanLoadReferral when the first fetch produced a row.
		RcdFound60 = 0
		
		' Copies the first record, if any, into rowReferral.
		ScanLoadReferral()		
	End Sub

	Private Sub ScanByReferralReasonGUID( ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ReferralReasonGUID] = ?"
		Dim stmt As String
		stmt = "SELECT " + m_SelectString60 + "  FROM [Referral] TM1" + m_WhereString + "  ORDER BY TM1.[ReferralGUID] "
		cmReferralSelect7 = connDefault.GetNewCommand(stmt, False)

		If cmReferralSelect7.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
		End If

		cmReferralSelect7.SetParameterGuid(0, rowReferral("ReferralReasonGUID"))
		
		ReferralSelect7 = cmReferralSelect7.FetchData()

		RcdFound60 = 0
		
		ScanLoadReferral()		
	End Sub

	Private Sub ScanByReferrerGUID( ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ReferrerGUID] = ?"
		Dim stmt As String
		stmt = "SELECT " + m_SelectString60 + "  FROM [Referral] TM1" + m_WhereString + "  ORDER BY TM1.[ReferralGUID] "
		cmReferralSelect7 = connDefault.GetNewCommand(stmt, False)

		If cmReferralSelect7.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
		End If

		cmReferralSelect7.SetParameterGuid(0, rowReferral("ReferrerGUID"))
		
		ReferralSelect7 = cmReferralSelect7.FetchData()

		RcdFound60 = 0
		
		ScanLoadReferral()		
	End Sub

	Private Sub ScanByClientGUID( ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ClientGUID] = ?"
		Dim stmt As String
		stmt = "SELECT " + m_SelectString60 + "  FROM [Referral] TM1" + m_WhereString + "  ORDER BY TM1.[ReferralGUID] "
		cmReferralSelect7 = connDefault.GetNewCommand(stmt, False)

		If cmReferralSelect7.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If

		cmReferralSelect7.SetParameterGuid(0, rowReferral("ClientGUID"))
		
		ReferralSelect7 = cmReferralSelect7.FetchData()

		RcdFound60 = 0
		
		ScanLoadReferral()		
	End Sub

	Private Sub ScanByInsuranceTypeID( ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[InsuranceTypeID] = ?"
		Dim stmt As String
		stmt = "SELECT " + m_SelectString60 + "  FROM [Referral] TM1" + m_WhereString + "  ORDER BY TM1.[ReferralGUID] "
		cmReferralSelect7 = connDefault.GetNewCommand(stmt, False)

		If cmReferralSelect7.IDbCommand.Parameters.Count = 0 Then
			cmReferralSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
		End If

		' Integer key, bound with SetParameter.
		cmReferralSelect7.SetParameter(0, rowReferral("InsuranceTypeID"))
		
		ReferralSelect7 = cmReferralSelect7.FetchData()

		RcdFound60 = 0
		
		ScanLoadReferral()		
	End Sub

	'*************************************************************************
	'*************************************************************************
	'*
	'*	Scan methods
	'*
	'*************************************************************************
	'*************************************************************************
	
	Private Sub ScanStartReferral( ByVal startRow As Integer, ByVal maxRows As Integer)
		' No WHERE clause: the statement reads the whole table.
		m_WhereString = ""
		Dim stmt As String
		stmt = "SELECT " + m_SelectString60 + "  FROM [Referral] TM1" + m_WhereString + "  ORDER BY TM1.[ReferralGUID] "
		cmReferralSelect7 = connDefault.GetNewCommand(stmt, False)

		ReferralSelect7 = cmReferralSelect7.FetchData()

		RcdFound60 = 0
				
		

		ScanLoadReferral()
	End Sub
	
	Private Sub ScanNextReferral()
		' HasMoreRows is set from Read, so ScanLoadReferral sees the end of the data.
		cmReferralSelect7.HasMoreRows = ReferralSelect7.Read()		

		RcdFound60 = 0
		
		ScanLoadReferral()
	End Sub

	Private Sub SkipNextReferral()
		' Moves the reader without copying any values; used to discard rows before startRow.
		cmReferralSelect7.HasMoreRows = ReferralSelect7.Read()		

		RcdFound60 = 0
		
		If cmReferralSelect7.HasMoreRows Then
			RcdFound60 = 1
		End If
	End Sub

	Private Sub ScanLoadReferral()
		' Loading runs in Select mode.
		Gx_mode = System.Data.StatementType.Select

		
		' Past the end of the data this leaves RcdFound60 at 0 and rowReferral unchanged.
		If cmReferralSelect7.HasMoreRows Then
			RcdFound60 = 1

			' Ordinals match the order of m_SelectString60.
			rowReferral("ReferralGUID") = dsDefault.Db.GetGuidNE(ReferralSelect7, 0)
			rowReferral("IsCurrentReferral") = dsDefault.Db.GetBoolean(ReferralSelect7, 1)
			rowReferral("ReferralDurationNoOfVisits") = dsDefault.Db.GetInt32(ReferralSelect7, 2)
			rowReferral("EAPReferralQtyUsed") = dsDefault.Db.GetInt32(ReferralSelect7, 3)
			rowReferral("EAPReferralNumber") = dsDefault.Db.GetString(ReferralSelect7, 4)
			rowReferral("ReferralDetails") = dsDefault.Db.GetString(ReferralSelect7, 5)
			rowReferral("ReferralDate") = dsDefault.Db.GetDateTime(ReferralSelect7, 6)
			rowReferral("ReferralDurationMonths") = dsDefault.Db.GetInt32(ReferralSelect7, 7)
			rowReferral("ReferralOrderNo") = dsDefault.Db.GetString(ReferralSelect7, 8)
			rowReferral("ReferralATAPSNo") = dsDefault.Db.GetString(ReferralSelect7, 9)
			rowReferral("ClientGUID") = dsDefault.Db.GetGuidNE(ReferralSelect7, 10)
			rowReferral("InsuranceTypeID") = dsDefault.Db.GetInt32(ReferralSelect7, 11)
			rowReferral("ReferrerGUID") = dsDefault.Db.GetGuidNE(ReferralSelect7, 12)
			rowReferral("ReferralReasonGUID") = dsDefault.Db.GetGuidNE(ReferralSelect7, 13)
		End If
	End Sub

	Private Sub ScanEndReferral()
		' Closing the reader frees the connection for later commands.
		ReferralSelect7.Close()
	End Sub

	'*************************************************************************
	'*************************************************************************
	'*
	'*	Others
	'*
	'*************************************************************************
	'*************************************************************************
	Private Sub AfterConfirmReferral()
		' The event receives the current Gx_mode: Delete for deletes, otherwise the mode
		' ReadRowReferral derived from the row state.
		OnReferralUpdating( New ReferralEventArgs( rowReferral, Me.Gx_mode ) )
	End Sub

	Private Sub CreateNewRowReferral()
		' A fresh detached row is needed after each add, or the next fetched values would
		' overwrite a row already in the table.
		rowReferral = ReferralSet.Referral.NewReferralRow()
	End Sub


	'*************************************************************************
	'*************************************************************************
	'*
	'*	Control Break
	'*
	'*************************************************************************
	'*************************************************************************

	Private Sub LoadChildReferral(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Unfiltered load: it creates the working row itself, since the scan has no key to take
		' from it.
		Dim savedEnforceConstraints As Boolean

		CreateNewRowReferral()

		' EnforceConstraints is saved here and put back after EndLoadData.
		savedEnforceConstraints = ReferralSet.EnforceConstraints
		' BeginLoadData turns off notifications, index maintenance and constraints until
		' EndLoadData, so rows are added one by one without checks in between.
		ReferralSet.Referral.BeginLoadData()
		
		ScanStartReferral(startRow, maxRows)

		LoadDataReferral(startRow, maxRows)
		
		ReferralSet.Referral.EndLoadData()
		ReferralSet.EnforceConstraints = savedEnforceConstraints
	End Sub


	''' <summary>
	''' Paging by reading: the first startRow records are skipped, then up to maxRows are copied
	''' into the table. With 6 matches, startRow 2 and maxRows 3, two skips leave the reader on the
	''' 3rd record; the 3rd, 4th and 5th are loaded and the counter reaching 3 stops the loop.
	''' maxRows -1 never equals the counter, so all remaining rows load.
	''' </summary>
	Private Sub LoadDataReferral(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim RowsProcessed As Integer
		Dim ChildLoopCondition As Boolean

		' Stops early if the data runs out before startRow is used up, leaving RcdFound60 at 0 and
		' nothing loaded.
		While RcdFound60 <> 0 AndAlso startRow > 0
			startRow = startRow - 1
			SkipNextReferral()
		End While
		

		RowsProcessed = 0

		If RcdFound60 <> 0 Then

			' Copies the current record into rowReferral again, because SkipNextReferral only
			' moves the reader.
			ScanLoadReferral()

			Do
				' Checked before each row, so maxRows 0 loads nothing.
				ChildLoopCondition = (RcdFound60 <> 0) AndAlso (RowsProcessed <> maxRows)
				If ChildLoopCondition = True Then
					RowsProcessed = RowsProcessed + 1
					LoadRowReferral()
					' A new row is created before the next fetch so the row just added is not
					' overwritten.
					CreateNewRowReferral()
					
					ScanNextReferral()
				End If
			Loop While ChildLoopCondition = True
			
		End If
		' When the data ran out the loop ends with RcdFound60 at 0; this sets it back to 1 so
		' callers see that records were found.
		If RowsProcessed > 0 Then
			RcdFound60 = 1
		End If
		' The reader is closed after every load, whether or not rows were found.
		ScanEndReferral()
	End Sub

	Private Sub LoadByReferralGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Keyed loads differ from LoadChildReferral only in reusing the caller's rowReferral,
		' which holds the search value.
		Dim savedEnforceConstraints As Boolean
		savedEnforceConstraints = ReferralSet.EnforceConstraints
		ReferralSet.Referral.BeginLoadData()
		
		ScanByReferralGUID(startRow, maxRows)

		LoadDataReferral(startRow, maxRows)
		
		ReferralSet.Referral.EndLoadData()
		ReferralSet.EnforceConstraints = savedEnforceConstraints
	End Sub

	Private Sub LoadByInsuranceTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim savedEnforceConstraints As Boolean
		savedEnforceConstraints = ReferralSet.EnforceConstraints
		ReferralSet.Referral.BeginLoadData()
		
		ScanByInsuranceTypeID(startRow, maxRows)

		LoadDataReferral(startRow, maxRows)
		
		ReferralSet.Referral.EndLoadData()
		ReferralSet.EnforceConstraints = savedEnforceConstraints
	End Sub

	Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim savedEnforceConstraints As Boolean
		savedEnforceConstraints = ReferralSet.EnforceConstraints
		ReferralSet.Referral.BeginLoadData()
		
		ScanByClientGUID(startRow, maxRows)

		LoadDataReferral(startRow, maxRows)
		
		ReferralSet.Referral.EndLoadData()
		ReferralSet.EnforceConstraints = savedEnforceConstraints
	End Sub

	Private Sub LoadByReferrerGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim savedEnforceConstraints As Boolean
		savedEnforceConstraints = ReferralSet.EnforceConstraints
		ReferralSet.Referral.BeginLoadData()
		
		ScanByReferrerGUID(startRow, maxRows)

		LoadDataReferral(startRow, maxRows)
		
		ReferralSet.Referral.EndLoadData()
		ReferralSet.EnforceConstraints = savedEnforceConstraints
	End Sub

	Private Sub LoadByReferralReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim savedEnforceConstraints As Boolean
		savedEnforceConstraints = ReferralSet.EnforceConstraints
		ReferralSet.Referral.BeginLoadData()
		
		ScanByReferralReasonGUID(startRow, maxRows)

		LoadDataReferral(startRow, maxRows)
		
		ReferralSet.Referral.EndLoadData()
		ReferralSet.EnforceConstraints = savedEnforceConstraints
	End Sub


	'*************************************************************************
	'*************************************************************************
	'*
	'*	Copy
	'*
	'*************************************************************************
	'*************************************************************************
	#Region "Copy into the dataset"
	Private Sub AddRowReferral()
		' Attaches the working row to the table; CreateNewRowReferral must run before the next
		' fetch.
		ReferralSet.Referral.AddReferralRow( rowReferral )
	End Sub
	#End Region

	#Region "Events"
	' The ReferralUpdated event is raised after an update operation is sent to the data source.
	Public Event ReferralUpdated As ReferralUpdateEventHandler


	Private Sub OnReferralUpdated(ByVal e As ReferralEventArgs)
		' ReferralUpdatedEvent is the backing delegate VB creates for the event; it is Nothing
		' while no handler is attached.
		If Not (ReferralUpdatedEvent Is Nothing) Then
		    RaiseEvent ReferralUpdated(Me, e)
		End If
	End Sub

	' The ReferralUpdating event is raised before an update operation is sent to the data source.
	Public Event ReferralUpdating As ReferralUpdateEventHandler

	Private Sub OnReferralUpdating(ByVal e As ReferralEventArgs)
		' Same subscriber check for the event raised before each statement.
		If Not (ReferralUpdatingEvent Is Nothing) Then
		    RaiseEvent ReferralUpdating(Me, e)
		End If
	End Sub
	#End Region

	#Region "Arguments classes"
	''' <summary>
	''' Carries the row being saved and its statement type to ReferralUpdating and ReferralUpdated
	''' handlers; for deletes the row is the clone holding the original values. The adapter does not
	''' read Row back after raising, so setting it only affects handlers that run later.
	''' </summary>
	Public Class ReferralEventArgs
		Inherits EventArgs

		Public Sub New(ByVal row As ReferralDataSet.ReferralRow, ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Private m_statementType As StatementType
		Public ReadOnly Property StatementType() As StatementType
			Get
				Return m_statementType
			End Get
		End Property

		Private m_dataRow As ReferralDataSet.ReferralRow
		Public Property Row() As ReferralDataSet.ReferralRow
			Get
				Return m_dataRow
			End Get
			Set(ByVal Value As ReferralDataSet.ReferralRow)
				m_dataRow = Value
			End Set
		End Property

	End Class
	#End Region

	#Region "Delegates"
	''' <summary>
	''' Signature shared by both events.
	''' </summary>
	Public Delegate Sub ReferralUpdateEventHandler(ByVal sender As Object, ByVal e As ReferralEventArgs)
	#End Region

	#Region "Cleanup"
	''' <summary>
	''' Disposes the DataStore created by InitializeMembers; every public operation calls it on
	''' exit, so no DataStore is kept between calls.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	#End Region

	
	#Region "Improved fields and events (GeneXus 3)"
	''' <summary>
	''' Resets per-call state so values from an earlier call do not carry into this one, and loads
	''' the localized message and table-name resources used in exception texts.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Utils.ResourceManager.Instance
		' Table names for messages come from the "Tables" resource of the executing assembly.
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		RcdFound60 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		' Each snapshot starts as a fresh placeholder Object until ReadRowReferral fills it.
		m__IsCurrentReferralOriginal = New Object()
		m__ReferralDurationNoOfVisitsOriginal = New Object()
		m__EAPReferralQtyUsedOriginal = New Object()
		m__EAPReferralNumberOriginal = New Object()
		m__ReferralDetailsOriginal = New Object()
		m__ReferralDateOriginal = New Object()
		m__ReferralDurationMonthsOriginal = New Object()
		m__ReferralOrderNoOriginal = New Object()
		m__ReferralATAPSNoOriginal = New Object()
		m__ClientGUIDOriginal = New Object()
		m__InsuranceTypeIDOriginal = New Object()
		m__ReferrerGUIDOriginal = New Object()
		m__ReferralReasonGUIDOriginal = New Object()
		IsModified = 0
		m_WhereString = ""

		' Only read when none is set; once taken from the thread slot, the value stays in
		' daCurrentTransaction for later calls on this instance.
		If Transaction Is Nothing Then
			Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

	#End Region


	#Region "Exceptions"

	

	''' <summary>
	''' Raised by the keyed Fill when no Referral row has the requested key; the four constructors
	''' follow the usual exception pattern, including the serialization one.
	''' </summary>
	<Serializable()> Public Class ReferralNotFoundException
		Inherits DataNotFoundException
		Public Sub New()
			MyBase.New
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
	''' Raised by CheckIntegrityErrorsReferral when the referral's ClientGUID has no Client row.
	''' </summary>
	<Serializable()> Public Class ClientForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException
		Public Sub New()
			MyBase.New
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
	''' Raised when a non-empty ReferrerGUID has no row in Referrers.
	''' </summary>
	<Serializable()> Public Class ReferrersForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException
		Public Sub New()
			MyBase.New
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
	''' Raised when a non-empty ReferralReasonGUID has no row in ReferralReason.
	''' </summary>
	<Serializable()> Public Class ReferralReasonForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException
		Public Sub New()
			MyBase.New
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
	''' Raised when a non-zero InsuranceTypeID has no row in InsuranceType.
	''' </summary>
	<Serializable()> Public Class InsuranceTypeForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException
		Public Sub New()
			MyBase.New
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
	''' Shares its simple name with Deklarit.ForeignKeyNotFoundException; inside this class the
	''' unqualified name in CheckIntegrityErrorsReferral resolves to this nested type. Raised when
	''' every parent lookup found its row.
	''' </summary>
	<Serializable()> Public Class ForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException
		Public Sub New()
			MyBase.New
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
	''' Raised by InsertReferral when the database reports a duplicate key.
	''' </summary>
	<Serializable()> Public Class ReferralDuplicateKeyException
		Inherits DuplicateKeyException
		Public Sub New()
			MyBase.New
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
End Class

End Namespace
