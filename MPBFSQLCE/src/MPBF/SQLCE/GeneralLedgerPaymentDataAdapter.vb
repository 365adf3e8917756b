' Reads and writes rows of the GeneralLedgerPayment table in a SQL Server CE database through a
' typed GeneralLedgerPaymentDataSet, behind the IDataAdapter interface. The entry points that
' load, count or save first call InitializeMembers to build a fresh DataStore and reset shared
' fields, then take a connection tied to the current transaction, and end by calling Cleanup.
' Reads pick a Scan method that builds a SELECT and opens a reader, then
' LoadDataGeneralledgerpayment skips startRow rows and copies up to maxRows rows into the set.
' Saves walk the changed rows inside one connection transaction, capture each row through
' ReadRowGeneralledgerpayment, then insert, update or delete it, raising the Updating and Updated
' events around each statement. The current row, the found flag and the open scan reader are
' fields shared by these steps, so the helpers depend on being called in this order.
Option Strict On 
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Microsoft.VisualBasic
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class GeneralLedgerPaymentDataAdapter
	Implements System.Data.IDataAdapter, IGeneralLedgerPaymentDataAdapter

	''' <summary>
	''' The typed set being filled or saved; InitializeMembers puts a new empty set here and each
	''' entry point then replaces it with the caller's set.
	''' </summary>
	Private GeneralLedgerPaymentSet As GeneralLedgerPaymentDataSet
	''' <summary>
	''' Passed to GetReadWriteConnection so commands join the caller's transaction; when it is
	''' Nothing, Initialize tries to fill it from a thread data slot.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	''' <summary>
	''' The row being worked on. For fills it starts as a detached new row whose key fields carry
	''' the filter values to the Scan methods, and is then overwritten with read values and added;
	''' for saves it is the loop variable over the changed rows.
	''' </summary>
	Private rowGeneralLedgerPayment As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow
	''' <summary>
	''' Created once by GetFillParameters; when its first value is set, Fill(dataSet) loads only the
	''' row with that key.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter
	''' <summary>
	''' Column list shared by every Scan query; its order is the order of positions 0 to 4 read in
	''' ScanLoadGeneralledgerpayment, so the two must change together.
	''' </summary>
	Private ReadOnly m_SelectString128 As String = "TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID"
	Public Event GeneralLedgerPaymentUpdated As GeneralLedgerPaymentUpdateEventHandler
	Public Event GeneralLedgerPaymentUpdating As GeneralLedgerPaymentUpdateEventHandler
	''' <summary>
	''' 1 while the scan reader stands on a row or a load has copied at least one row, 0 otherwise;
	''' FillByGeneralLedgerPaymentGUID turns it into its result.
	''' </summary>
	Private RcdFound128 As Short
	Private IsModified As Short
	Private recordCount As Int32
	Private scmdbuf As String
	Private m_WhereString As String
	Private _Gxremove As Boolean

	Private dsDefault As DataStore

	Private resourceManager As ResourceManager
	Private resourceManagerTables As ResourceManager

	Private connDefault As ReadWriteConnection
	Private cmGeneralLedgerPaymentSelect1 As ReadWriteCommand
	Private GeneralLedgerPaymentSelect1 As IDataReader
	Private cmGeneralLedgerPaymentSelect2 As ReadWriteCommand
	Private GeneralLedgerPaymentSelect2 As IDataReader
	Private cmGeneralLedgerPaymentSelect3 As ReadWriteCommand
	Private GeneralLedgerPaymentSelect3 As IDataReader
	Private cmGeneralLedgerPaymentSelect4 As ReadWriteCommand
	Private GeneralLedgerPaymentSelect4 As IDataReader
	''' <summary>
	''' Command and reader shared by every Scan method and by ScanNext, SkipNext, ScanLoad and
	''' ScanEnd, so only one scan can be open on an adapter at a time.
	''' </summary>
	Private cmGeneralLedgerPaymentSelect6 As ReadWriteCommand
	Private GeneralLedgerPaymentSelect6 As IDataReader
	''' <summary>
	''' Statement type of the current row, derived from its RowState in ReadRowGeneralledgerpayment
	''' and handed to the Updating event.
	''' </summary>
	Private Gx_mode As StatementType
	Private sMode128 As StatementType
	''' <summary>
	''' The row's values before editing, captured per row by ReadRowGeneralledgerpayment; for an
	''' added row they are its current values.
	''' </summary>
	Private m__AmountPaidOriginal As Object
	Private m__GeneralLedgerPaymentGSTOriginal As Object
	Private m__GLGUIDOriginal As Object
	Private m__GLPaymentForGLGUIDOriginal As Object

	''' <summary>
	''' Needed at the start of each call because Cleanup disposes the DataStore; this builds a new
	''' set, resets the fields and creates a new DataStore from the configured connection string.
	''' </summary>
	Private Sub InitializeMembers()
		GeneralLedgerPaymentSet = New GeneralLedgerPaymentDataSet()
		Initialize()
        dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub


	''' <summary>
	''' Set this before a call to make its commands run inside an existing transaction.
	''' </summary>
	Public Property Transaction() As System.Data.IDbTransaction
		Get
		Return daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
		daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' Always reports Passthrough; values assigned are ignored.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property


	''' <summary>
	''' Always reports Ignore; values assigned are ignored.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property


	''' <summary>
	''' Returns a new empty collection on each get; mappings added to it are not kept, and the
	''' adapter applies no mapping of its own.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Dim dtmTableMappings As New DataTableMappingCollection
			TableMappings = dtmTableMappings
		End Get
	End Property

	''' <summary>
	''' Copies the set's existing tables into an array; no schema is read from the database.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim arrayDataTable(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(arrayDataTable, 0)
		Return arrayDataTable
	End Function

	''' <summary>
	''' Reads the GeneralLedgerPaymentGUID column of the record and loads that single payment,
	''' throwing as the Guid overload does when it is absent.
	''' </summary>
	Overloads Public Overridable Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
		Fill = Fill(dataSet, CType(dataRecord("GeneralLedgerPaymentGUID"), Guid))
	End Function

	''' <summary>
	''' Same as the IDataRecord overload but reads the key from a DataRow.
	''' </summary>
	Overloads Public Overridable Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		Fill = Fill(dataSet, CType(dataRecord("GeneralLedgerPaymentGUID"), Guid))
	End Function

	''' <summary>
	''' Throws GeneralLedgerPaymentNotFoundException when no row has this key; the message is the
	''' "inex" resource formatted with the table's display name from the Tables resources. Returns
	''' 0, not a row count.
	''' </summary>
	Overloads Public Overridable Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal generalLedgerPaymentGUID As Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.Fill
		If Not FillByGeneralLedgerPaymentGUID(dataSet, generalLedgerPaymentGUID) Then
			Throw New GeneralLedgerPaymentNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedgerPayment")))
		End If
		Return 0
	End Function

	Overloads Public Overridable Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet) As Integer Implements IGeneralLedgerPaymentDataAdapter.Fill
		' When GetFillParameters has been called and its parameter given a value, that value's
		' text is parsed as a Guid and only that row is loaded; otherwise the whole table is read.
		If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
			Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
		Else
			Try
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				GeneralLedgerPaymentSet = dataSet
				' startRow 0 skips nothing, and maxRows -1 is never equal to the counter, which
				' starts at 0 and only grows, so every row is loaded.
				LoadChildGeneralledgerpayment(0, -1)
				' Marks the loaded rows Unchanged so a later Update does not write them back.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return 0
	End Function

	''' <summary>
	''' Returns True when a row with the key was found and loaded, False otherwise; unlike Fill it
	''' does not throw on a missing row.
	''' </summary>
	Overloads Public Overridable Function FillByGeneralLedgerPaymentGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal generalLedgerPaymentGUID As Guid) As Boolean Implements IGeneralLedgerPaymentDataAdapter.FillByGeneralLedgerPaymentGUID
        InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			GeneralLedgerPaymentSet = dataSet
			' This row is not yet in the table; it only carries the key to
			' ScanByGeneralLedgerPaymentGUID, is then overwritten with the read values and added
			' by LoadRowGeneralledgerpayment.
			rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
			rowGeneralLedgerPayment.GeneralLedgerPaymentGUID = generalLedgerPaymentGUID

			LoadByGeneralLedgerPaymentGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		If RcdFound128 = 0 Then
			FillByGeneralLedgerPaymentGUID = False
		Else
			FillByGeneralLedgerPaymentGUID = True
		End If
	End Function

	''' <summary>
	''' Loads every payment whose GLGUID matches, in GeneralLedgerPaymentGUID order; returns 0
	''' whatever the number loaded.
	''' </summary>
	Overloads Public Overridable Function FillByGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillByGLGUID
        InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			GeneralLedgerPaymentSet = dataSet
			rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
			rowGeneralLedgerPayment.GLGUID = gLGUID

			LoadByGLGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Pages through the GLGUID matches; for example startRow 20 and maxRows 10 skip the first 20
	''' matches and load the next 10.
	''' </summary>
	Overloads Public Overridable Function FillPageByGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillPageByGLGUID
        InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			GeneralLedgerPaymentSet = dataSet
			rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
			rowGeneralLedgerPayment.GLGUID = gLGUID

			LoadByGLGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts rows for a GLGUID without loading them, so a caller can size the pages of
	''' FillPageByGLGUID.
	''' </summary>
	Public Overridable Function GetRecordCountByGLGUID(ByVal gLGUID As Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.GetRecordCountByGLGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByGLGUID(gLGUID)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Runs a COUNT(*) query on the same transaction-bound connection that the fills use.
	''' </summary>
	Private Function GetInternalRecordCountByGLGUID(ByVal gLGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmGeneralLedgerPaymentSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedgerPayment] WHERE [GLGUID] = ? ", False)
		' Adds the parameter only when the command has none, so it is never added twice.
		If (cmGeneralLedgerPaymentSelect1.IDbCommand.Parameters.Count = 0) Then
			cmGeneralLedgerPaymentSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
		End If
		' GLGUID is passed with SetParameterGuid and read with GetGuidNE, while GLPaymentForGLGUID
		' uses SetParameter and GetGuid; the file keeps this pairing for each column throughout.
		cmGeneralLedgerPaymentSelect1.SetParameterGuid(0, gLGUID)
		GeneralLedgerPaymentSelect1 = cmGeneralLedgerPaymentSelect1.FetchData()
		' A null count is treated as 0.
		If GeneralLedgerPaymentSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = GeneralLedgerPaymentSelect1.GetInt32(0)
		End If
		GeneralLedgerPaymentSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Loads the payments matching both GLGUID and GLPaymentForGLGUID; both values travel to the
	''' scan through the detached filter row.
	''' </summary>
	Overloads Public Overridable Function FillByGLGUIDGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As Guid, ByVal gLPaymentForGLGUID As Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillByGLGUIDGLPaymentForGLGUID
        InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			GeneralLedgerPaymentSet = dataSet
			rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
			rowGeneralLedgerPayment.GLGUID = gLGUID
			rowGeneralLedgerPayment.GLPaymentForGLGUID = gLPaymentForGLGUID

			LoadByGLGUIDGLPaymentForGLGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByGLGUIDGLPaymentForGLGUID, with startRow rows skipped and at most maxRows
	''' loaded.
	''' </summary>
	Overloads Public Overridable Function FillPageByGLGUIDGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As Guid, ByVal gLPaymentForGLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillPageByGLGUIDGLPaymentForGLGUID
        InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			GeneralLedgerPaymentSet = dataSet
			rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
			rowGeneralLedgerPayment.GLGUID = gLGUID
			rowGeneralLedgerPayment.GLPaymentForGLGUID = gLPaymentForGLGUID

			LoadByGLGUIDGLPaymentForGLGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts the rows matching both keys, for paging FillPageByGLGUIDGLPaymentForGLGUID.
	''' </summary>
	Public Overridable Function GetRecordCountByGLGUIDGLPaymentForGLGUID(ByVal gLGUID As Guid, ByVal gLPaymentForGLGUID As Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.GetRecordCountByGLGUIDGLPaymentForGLGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByGLGUIDGLPaymentForGLGUID(gLGUID, gLPaymentForGLGUID)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByGLGUIDGLPaymentForGLGUID(ByVal gLGUID As Guid, ByVal gLPaymentForGLGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' The parameters are positional, so they are added and set in the order of the two ?
		' marks: GLGUID first, then GLPaymentForGLGUID.
		cmGeneralLedgerPaymentSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedgerPayment] WHERE [GLGUID] = ? and [GLPaymentForGLGUID] = ? ", False)
		If (cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Count = 0) Then
			cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
			cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
		End If
		cmGeneralLedgerPaymentSelect2.SetParameterGuid(0, gLGUID)
		cmGeneralLedgerPaymentSelect2.SetParameter(1, gLPaymentForGLGUID)
		GeneralLedgerPaymentSelect2 = cmGeneralLedgerPaymentSelect2.FetchData()
		If GeneralLedgerPaymentSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = GeneralLedgerPaymentSelect2.GetInt32(0)
		End If
		GeneralLedgerPaymentSelect2.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Loads every payment whose GLPaymentForGLGUID matches, in GeneralLedgerPaymentGUID order.
	''' </summary>
	Overloads Public Overridable Function FillByGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLPaymentForGLGUID As Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillByGLPaymentForGLGUID
        InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			GeneralLedgerPaymentSet = dataSet
			rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
			rowGeneralLedgerPayment.GLPaymentForGLGUID = gLPaymentForGLGUID

			LoadByGLPaymentForGLGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByGLPaymentForGLGUID.
	''' </summary>
	Overloads Public Overridable Function FillPageByGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLPaymentForGLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillPageByGLPaymentForGLGUID
        InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			GeneralLedgerPaymentSet = dataSet
			rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
			rowGeneralLedgerPayment.GLPaymentForGLGUID = gLPaymentForGLGUID

			LoadByGLPaymentForGLGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts the rows with this GLPaymentForGLGUID, for paging FillPageByGLPaymentForGLGUID.
	''' </summary>
	Public Overridable Function GetRecordCountByGLPaymentForGLGUID(ByVal gLPaymentForGLGUID As Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.GetRecordCountByGLPaymentForGLGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByGLPaymentForGLGUID(gLPaymentForGLGUID)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByGLPaymentForGLGUID(ByVal gLPaymentForGLGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmGeneralLedgerPaymentSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedgerPayment] WHERE [GLPaymentForGLGUID] = ? ", False)
		If (cmGeneralLedgerPaymentSelect3.IDbCommand.Parameters.Count = 0) Then
			cmGeneralLedgerPaymentSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
		End If
		cmGeneralLedgerPaymentSelect3.SetParameter(0, gLPaymentForGLGUID)
		GeneralLedgerPaymentSelect3 = cmGeneralLedgerPaymentSelect3.FetchData()
		If GeneralLedgerPaymentSelect3.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = GeneralLedgerPaymentSelect3.GetInt32(0)
		End If
		GeneralLedgerPaymentSelect3.Close()
		Return recordCount
	End Function

	Overloads Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IGeneralLedgerPaymentDataAdapter.Fill
		' A DataSet of any other type is filled through a new typed set and merged.
		If dataSet Is Nothing Then
			Throw New ArgumentNullException("dataSet")
		End If
		' The variable's static type picks the typed Fill overload on the next line instead of
		' calling this one again.
		GeneralLedgerPaymentSet = TryCast(dataSet, GeneralLedgerPaymentDataSet)
		If Not GeneralLedgerPaymentSet Is Nothing Then
			Fill = Fill(GeneralLedgerPaymentSet)
		Else
			GeneralLedgerPaymentSet = New GeneralLedgerPaymentDataSet
			Fill(GeneralLedgerPaymentSet)
			' Merge copies the loaded rows and their schema into the caller's set; in this path
			' the result is always 0.
			dataSet.Merge(GeneralLedgerPaymentSet)
			Fill = 0
		End If
	End Function

	''' <summary>
	''' Pages through the whole table in GeneralLedgerPaymentGUID order without a filter.
	''' </summary>
	Overloads Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillPage
        InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			GeneralLedgerPaymentSet = dataSet
			LoadChildGeneralledgerpayment(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts every row in the table, for paging FillPage.
	''' </summary>
	Public Overridable Function GetRecordCount() As Integer Implements IGeneralLedgerPaymentDataAdapter.GetRecordCount
		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmGeneralLedgerPaymentSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedgerPayment] ", False)
		GeneralLedgerPaymentSelect4 = cmGeneralLedgerPaymentSelect4.FetchData()
		If GeneralLedgerPaymentSelect4.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = GeneralLedgerPaymentSelect4.GetInt32(0)
		End If
		GeneralLedgerPaymentSelect4.Close()
		Return recordCount
	End Function

	''' <summary>
	''' The array is created on the first call and kept, so a value the caller sets on its parameter
	''' steers later calls to Fill(dataSet).
	''' </summary>
	Overloads Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim p1 As New SqlCeParameter("GeneralLedgerPaymentGUID", SqlDbType.UniqueIdentifier)
			fillDataParameters = New SqlCeParameter() {p1}
		End If
		Return fillDataParameters

	End Function

	''' <summary>
	''' Saves added, modified and deleted rows of a GeneralLedgerPaymentDataSet in one transaction
	''' and returns 0.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IGeneralLedgerPaymentDataAdapter.Update
        InitializeMembers()
		' TryCast yields Nothing for any other set type, which leads to the ArgumentException
		' below; unlike Fill there is no merge path for other sets.
		GeneralLedgerPaymentSet = TryCast(dataSet, GeneralLedgerPaymentDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		If Not GeneralLedgerPaymentSet Is Nothing Then
			Try
				' Every row is written under this one transaction, so a failure on any row rolls
				' back the rows already written in this call.
				connDefault.BeginTransaction()
				For Each rowGeneralLedgerPayment In GeneralLedgerPaymentSet.GeneralLedgerPayment
					' Unchanged rows are passed over without any statement or event.
					If Helpers.IsRowChanged(rowGeneralLedgerPayment) Then
						ReadRowGeneralledgerpayment()
						' Added is tested first; for any other changed row the deleted flag set by
						' ReadRowGeneralledgerpayment chooses between delete and update.
						If rowGeneralLedgerPayment.RowState = DataRowState.Added Then
							InsertGeneralledgerpayment()
						ElseIf _Gxremove Then
							Delete()
						Else
							UpdateGeneralledgerpayment()
						End If
					End If
				Next rowGeneralLedgerPayment
				connDefault.Commit()
				' Runs only after a successful commit; on failure the rows keep their changed
				' states, so the same set can be saved again.
				dataSet.AcceptChanges()
			Catch e As Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try
		Else
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

	''' <summary>
	''' Adds the filled current row to the table; the caller must then make a new row before reading
	''' further.
	''' </summary>
	Private Sub LoadRowGeneralledgerpayment()
		AddRowGeneralledgerpayment()
	End Sub

	''' <summary>
	''' Captures the statement type and original values for the current row and, for a deleted row,
	''' swaps in a readable copy.
	''' </summary>
	Private Sub ReadRowGeneralledgerpayment()
		Gx_mode = Utils.Mode.FromRowState(rowGeneralLedgerPayment.RowState)
		' An added row has no Original version and reading one would throw, so its current values
		' stand in for the originals.
		If rowGeneralLedgerPayment.RowState <> DataRowState.Added Then
			m__AmountPaidOriginal = rowGeneralLedgerPayment.Item("AmountPaid", DataRowVersion.Original)
			m__GeneralLedgerPaymentGSTOriginal = rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGST", DataRowVersion.Original)
			m__GLGUIDOriginal = rowGeneralLedgerPayment.Item("GLGUID", DataRowVersion.Original)
			m__GLPaymentForGLGUIDOriginal = rowGeneralLedgerPayment.Item("GLPaymentForGLGUID", DataRowVersion.Original)
		Else
			m__AmountPaidOriginal = rowGeneralLedgerPayment.Item("AmountPaid")
			m__GeneralLedgerPaymentGSTOriginal = rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGST")
			m__GLGUIDOriginal = rowGeneralLedgerPayment.Item("GLGUID")
			m__GLPaymentForGLGUIDOriginal = rowGeneralLedgerPayment.Item("GLPaymentForGLGUID")
		End If
		_Gxremove = (rowGeneralLedgerPayment.RowState = DataRowState.Deleted)
		' A deleted row's fields cannot be read without asking for the Original version, so the
		' row is replaced by the copy from CloneOriginalDataRow, and Delete reads the key from
		' that copy.
		If _Gxremove Then rowGeneralLedgerPayment = CType(Utils.DataSetUtil.CloneOriginalDataRow(rowGeneralLedgerPayment), GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow)
	End Sub

	''' <summary>
	''' GLGUID must not be Guid.Empty; this runs before insert and update so no statement is sent
	''' for such a row. The message is the "notnullempty" resource formatted with the column name.
	''' </summary>
	Private Sub CheckExtendedTableGeneralledgerpayment()
		Dim emptyUniqueIdentifier As Guid = Guid.Empty
		If emptyUniqueIdentifier.Equals(rowGeneralLedgerPayment.GLGUID) Then
			Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "GLGUID"))
        End If
	End Sub

	''' <summary>
	''' Called only when an insert or update reports a foreign-key error; it looks up GLGUID, then a
	''' non-null GLPaymentForGLGUID, in GeneralLedger and throws
	''' GeneralLedgerForeignKeyNotFoundException for the first one that is missing.
	''' </summary>
	Private Sub CheckIntegrityErrorsGeneralledgerpayment()
        Dim checkCMD As ReadWriteCommand = connDefault.GetNewCommand("SELECT [GLGUID] FROM [GeneralLedger] WHERE [GLGUID] = ? ", False)
		If checkCMD.IDbCommand.Parameters.Count = 0 Then
			checkCMD.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
		End If
		checkCMD.SetParameterGuid(0, rowGeneralLedgerPayment.Item("GLGUID"))
		Dim checkDataRdr As IDataReader = checkCMD.FetchData()
		If Not checkCMD.HasMoreRows Then
			checkDataRdr.Close()
			Throw New GeneralLedgerForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedger")))
		End If
		checkDataRdr.Close()
		If Not rowGeneralLedgerPayment.IsGLPaymentForGLGUIDNull Then
			' The same GeneralLedger lookup, run with the GLPaymentForGLGUID value.
			checkCMD = connDefault.GetNewCommand("SELECT [GLGUID] AS GLPaymentForGLGUID FROM [GeneralLedger] WHERE [GLGUID] = ? ", False)
			If checkCMD.IDbCommand.Parameters.Count = 0 Then
				checkCMD.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
			End If
			checkCMD.SetParameter(0, rowGeneralLedgerPayment.Item("GLPaymentForGLGUID"))
			checkDataRdr = checkCMD.FetchData()
			If Not checkCMD.HasMoreRows Then
				' A GLPaymentForGLGUID of Guid.Empty that matches no GeneralLedger row is not
				' reported by this check.
				If Not rowGeneralLedgerPayment.GLPaymentForGLGUID.Equals(Guid.Empty) Then
					checkDataRdr.Close()
					Throw New GeneralLedgerForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedger")))
				End If
			End If
			checkDataRdr.Close()
		End If
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub

	Private Sub GetByPrimaryKey()
        Dim cmGetByPKey As ReadWriteCommand = connDefault.GetNewCommand("SELECT [GeneralLedgerPaymentGUID], [AmountPaid], [GeneralLedgerPaymentGST], [GLGUID], [GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] WHERE [GeneralLedgerPaymentGUID] = ? ", False)
        If cmGetByPKey.IDbCommand.Parameters.Count = 0 Then
			cmGetByPKey.IDbCommand.Parameters.Add(New SqlCeParameter("GeneralLedgerPaymentGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGetByPKey.SetParameter(0, rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGUID"))
        Dim getByPKeyDataRdr As IDataReader = cmGetByPKey.FetchData
        If cmGetByPKey.HasMoreRows Then
			RcdFound128 = 1
			rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGUID") = dsDefault.Db.GetGuid(getByPKeyDataRdr, 0)
			rowGeneralLedgerPayment.Item("AmountPaid") = dsDefault.Db.GetDecimal(getByPKeyDataRdr, 1)
			rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGST") = dsDefault.Db.GetDecimal(getByPKeyDataRdr, 2)
			rowGeneralLedgerPayment.Item("GLGUID") = dsDefault.Db.GetGuidNE(getByPKeyDataRdr, 3)
			rowGeneralLedgerPayment.Item("GLPaymentForGLGUID") = dsDefault.Db.GetGuid(getByPKeyDataRdr, 4)
            sMode128 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode128
        Else
            RcdFound128 = 0
        End If
        getByPKeyDataRdr.Close()
    End Sub

	''' <summary>
	''' Order matters: the GLGUID check runs first, then the Updating event so handlers see the row
	''' before it is written, then the insert, error mapping and the Updated event.
	''' </summary>
	Private Sub InsertGeneralledgerpayment()
		CheckExtendedTableGeneralledgerpayment()
		AfterConfirmGeneralledgerpayment()
		Dim insertCmd As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [GeneralLedgerPayment] ([GeneralLedgerPaymentGUID], [AmountPaid], [GeneralLedgerPaymentGST], [GLGUID], [GLPaymentForGLGUID]) VALUES (?, ?, ?, ?, ?)", False)
		If insertCmd.IDbCommand.Parameters.Count = 0 Then
			insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GeneralLedgerPaymentGUID", SqlDbType.UniqueIdentifier))
			insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("AmountPaid", SqlDbType.Money))
			insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GeneralLedgerPaymentGST", SqlDbType.Money))
			insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
			insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
		End If
		' Both bits are added to the mask before ExecuteStmt; afterwards the DupKey and
		' ForeignKeyError flags are turned into this adapter's own exceptions.
		insertCmd.ErrorMask = insertCmd.ErrorMask Or ErrorMask.ForeignKey
		insertCmd.ErrorMask = insertCmd.ErrorMask Or ErrorMask.DuplicateKey
		' Parameter indexes 0 to 4 follow the column list of the INSERT; the parameters are
		' positional, so names do not bind them.
		insertCmd.SetParameter(0, rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGUID"))
		insertCmd.SetParameter(1, rowGeneralLedgerPayment.Item("AmountPaid"))
		insertCmd.SetParameter(2, rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGST"))
		insertCmd.SetParameterGuid(3, rowGeneralLedgerPayment.Item("GLGUID"))
		insertCmd.SetParameter(4, rowGeneralLedgerPayment.Item("GLPaymentForGLGUID"))
		insertCmd.ExecuteStmt()
        ' A duplicate GeneralLedgerPaymentGUID becomes GeneralLedgerPaymentDuplicateKeyException
        ' with the "noupdate" message.
        If insertCmd.DupKey Then Throw New GeneralLedgerPaymentDuplicateKeyException(resourceManager.GetString("noupdate"))
        If insertCmd.ForeignKeyError Then CheckIntegrityErrorsGeneralledgerpayment()
		OnGeneralLedgerPaymentUpdated(New GeneralLedgerPaymentEventArgs(rowGeneralLedgerPayment, StatementType.Insert))
		EndLevelGeneralledgerpayment()
	End Sub

	''' <summary>
	''' The key is the last parameter because the WHERE clause follows the SET list; only the
	''' ForeignKey bit is set, since the key itself is never changed by this statement.
	''' </summary>
	Private Sub UpdateGeneralledgerpayment()
		CheckExtendedTableGeneralledgerpayment()
		AfterConfirmGeneralledgerpayment()
		Dim modCmd As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [GeneralLedgerPayment] SET [AmountPaid]=?, [GeneralLedgerPaymentGST]=?, [GLGUID]=?, [GLPaymentForGLGUID]=?  WHERE [GeneralLedgerPaymentGUID] = ?", False)
		If modCmd.IDbCommand.Parameters.Count = 0 Then
			modCmd.IDbCommand.Parameters.Add(New SqlCeParameter("AmountPaid", SqlDbType.Money))
			modCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GeneralLedgerPaymentGST", SqlDbType.Money))
			modCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
			modCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
			modCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GeneralLedgerPaymentGUID", SqlDbType.UniqueIdentifier))
		End If
		modCmd.ErrorMask = modCmd.ErrorMask Or ErrorMask.ForeignKey
		modCmd.SetParameter(0, rowGeneralLedgerPayment.Item("AmountPaid"))
		modCmd.SetParameter(1, rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGST"))
		modCmd.SetParameterGuid(2, rowGeneralLedgerPayment.Item("GLGUID"))
		modCmd.SetParameter(3, rowGeneralLedgerPayment.Item("GLPaymentForGLGUID"))
		modCmd.SetParameter(4, rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGUID"))
		modCmd.ExecuteStmt()
        If modCmd.ForeignKeyError Then CheckIntegrityErrorsGeneralledgerpayment()
		OnGeneralLedgerPaymentUpdated(New GeneralLedgerPaymentEventArgs(rowGeneralLedgerPayment, StatementType.Update))
		EndLevelGeneralledgerpayment()
	End Sub

	Private Sub Delete()
		' Set before the Updating event so its handlers receive Delete as the statement type.
		Gx_mode = StatementType.Delete
		AfterConfirmGeneralledgerpayment()
		Dim removeCMD As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [GeneralLedgerPayment]  WHERE [GeneralLedgerPaymentGUID] = ?", False)
		If removeCMD.IDbCommand.Parameters.Count = 0 Then removeCMD.IDbCommand.Parameters.Add(New SqlCeParameter("GeneralLedgerPaymentGUID", SqlDbType.UniqueIdentifier))
		removeCMD.ErrorMask = removeCMD.ErrorMask Or ErrorMask.ForeignKey
		' The key comes from the copy made in ReadRowGeneralledgerpayment, since the deleted row's
		' current values cannot be read.
		removeCMD.SetParameter(0, rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGUID"))
		removeCMD.ExecuteStmt()
		OnGeneralLedgerPaymentUpdated(New GeneralLedgerPaymentEventArgs(rowGeneralLedgerPayment, StatementType.Delete))
		rowGeneralLedgerPayment.Delete()
		sMode128 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelGeneralledgerpayment()
		Gx_mode = sMode128
	End Sub

	''' <summary>
	''' Resets the modified flag after each row's statement.
	''' </summary>
	Private Sub EndLevelGeneralledgerpayment()
		IsModified = 0
	End Sub

	''' <summary>
	''' Builds the key-filtered SELECT from the shared column list, binds the key from the filter
	''' row, opens the reader and copies the first result into the current row.
	''' </summary>
	Private Sub ScanByGeneralLedgerPaymentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[GeneralLedgerPaymentGUID] = ?"
        ' Ordering by GeneralLedgerPaymentGUID keeps the row order fixed from call to call, so a
        ' startRow counts the same rows on each page request.
        Dim selectString As String = "SELECT " & m_SelectString128 & "  FROM [GeneralLedgerPayment] TM1" & m_WhereString & "  ORDER BY TM1.[GeneralLedgerPaymentGUID] "
        cmGeneralLedgerPaymentSelect6 = connDefault.GetNewCommand(selectString, False)
        If cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GeneralLedgerPaymentGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGeneralLedgerPaymentSelect6.SetParameter(0, rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGUID"))
        GeneralLedgerPaymentSelect6 = cmGeneralLedgerPaymentSelect6.FetchData
        ' Reset so that ScanLoadGeneralledgerpayment alone decides whether a first row exists.
        RcdFound128 = 0
        ScanLoadGeneralledgerpayment()
    End Sub

    ''' <summary>
    ''' Like ScanByGeneralLedgerPaymentGUID, filtered by GLGUID.
    ''' </summary>
    Private Sub ScanByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[GLGUID] = ?"
        Dim selectString As String = "SELECT " & m_SelectString128 & "  FROM [GeneralLedgerPayment] TM1" & m_WhereString & "  ORDER BY TM1.[GeneralLedgerPaymentGUID] "
        cmGeneralLedgerPaymentSelect6 = connDefault.GetNewCommand(selectString, False)
        If cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGeneralLedgerPaymentSelect6.SetParameterGuid(0, rowGeneralLedgerPayment.Item("GLGUID"))
        GeneralLedgerPaymentSelect6 = cmGeneralLedgerPaymentSelect6.FetchData
        RcdFound128 = 0
        ScanLoadGeneralledgerpayment()
    End Sub

    ''' <summary>
    ''' Like ScanByGeneralLedgerPaymentGUID, filtered by both GLGUID and GLPaymentForGLGUID.
    ''' </summary>
    Private Sub ScanByGLGUIDGLPaymentForGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[GLGUID] = ? and TM1.[GLPaymentForGLGUID] = ?"
        Dim selectString As String = "SELECT " & m_SelectString128 & "  FROM [GeneralLedgerPayment] TM1" & m_WhereString & "  ORDER BY TM1.[GeneralLedgerPaymentGUID] "
        cmGeneralLedgerPaymentSelect6 = connDefault.GetNewCommand(selectString, False)
        If cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
            cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGeneralLedgerPaymentSelect6.SetParameterGuid(0, rowGeneralLedgerPayment.Item("GLGUID"))
        cmGeneralLedgerPaymentSelect6.SetParameter(1, rowGeneralLedgerPayment.Item("GLPaymentForGLGUID"))
        GeneralLedgerPaymentSelect6 = cmGeneralLedgerPaymentSelect6.FetchData
        RcdFound128 = 0
        ScanLoadGeneralledgerpayment()
    End Sub

    ''' <summary>
    ''' Like ScanByGeneralLedgerPaymentGUID, filtered by GLPaymentForGLGUID.
    ''' </summary>
    Private Sub ScanByGLPaymentForGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[GLPaymentForGLGUID] = ?"
        Dim selectString As String = "SELECT " & m_SelectString128 & "  FROM [GeneralLedgerPayment] TM1" & m_WhereString & "  ORDER BY TM1.[GeneralLedgerPaymentGUID] "
        cmGeneralLedgerPaymentSelect6 = connDefault.GetNewCommand(selectString, False)
        If cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerPaymentSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGeneralLedgerPaymentSelect6.SetParameter(0, rowGeneralLedgerPayment.Item("GLPaymentForGLGUID"))
        GeneralLedgerPaymentSelect6 = cmGeneralLedgerPaymentSelect6.FetchData
        RcdFound128 = 0
        ScanLoadGeneralledgerpayment()
    End Sub

    ''' <summary>
    ''' Scans the whole table; the empty WHERE string leaves only the ORDER BY after the table name.
    ''' </summary>
    Private Sub ScanStartGeneralledgerpayment(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim selectString As String = "SELECT " & m_SelectString128 & "  FROM [GeneralLedgerPayment] TM1" & m_WhereString & "  ORDER BY TM1.[GeneralLedgerPaymentGUID] "
        cmGeneralLedgerPaymentSelect6 = connDefault.GetNewCommand(selectString, False)
        GeneralLedgerPaymentSelect6 = cmGeneralLedgerPaymentSelect6.FetchData
        RcdFound128 = 0
        ScanLoadGeneralledgerpayment()
    End Sub

	''' <summary>
	''' Advances the reader and copies the next row, if any, into the current row.
	''' </summary>
	Private Sub ScanNextGeneralledgerpayment()
		cmGeneralLedgerPaymentSelect6.HasMoreRows = GeneralLedgerPaymentSelect6.Read()
		RcdFound128 = 0
		ScanLoadGeneralledgerpayment()
    End Sub

	''' <summary>
	''' Advances the reader without copying anything; LoadDataGeneralledgerpayment uses it to pass
	''' over the first startRow rows cheaply.
	''' </summary>
	Private Sub SkipNextGeneralledgerpayment()
		cmGeneralLedgerPaymentSelect6.HasMoreRows = GeneralLedgerPaymentSelect6.Read()
		RcdFound128 = 0
		If cmGeneralLedgerPaymentSelect6.HasMoreRows Then RcdFound128 = 1
    End Sub

	''' <summary>
	''' The code relies on FetchData and Read keeping HasMoreRows true while the reader stands on a
	''' row; columns are read by position in the order of m_SelectString128.
	''' </summary>
	Private Sub ScanLoadGeneralledgerpayment()
		Gx_mode = StatementType.Select
		If cmGeneralLedgerPaymentSelect6.HasMoreRows Then
			RcdFound128 = 1
			rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGUID") = dsDefault.Db.GetGuid(GeneralLedgerPaymentSelect6, 0)
			rowGeneralLedgerPayment.Item("AmountPaid") = dsDefault.Db.GetDecimal(GeneralLedgerPaymentSelect6, 1)
			rowGeneralLedgerPayment.Item("GeneralLedgerPaymentGST") = dsDefault.Db.GetDecimal(GeneralLedgerPaymentSelect6, 2)
			rowGeneralLedgerPayment.Item("GLGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerPaymentSelect6, 3)
			rowGeneralLedgerPayment.Item("GLPaymentForGLGUID") = dsDefault.Db.GetGuid(GeneralLedgerPaymentSelect6, 4)
		End If
	End Sub

	''' <summary>
	''' Closes the scan reader; LoadDataGeneralledgerpayment calls it at its end whether or not rows
	''' were found.
	''' </summary>
	Private Sub ScanEndGeneralledgerpayment()
		GeneralLedgerPaymentSelect6.Close()
    End Sub

	''' <summary>
	''' Raises Updating with the row and the current Gx_mode before each insert, update or delete
	''' statement.
	''' </summary>
	Private Sub AfterConfirmGeneralledgerpayment()
		OnGeneralLedgerPaymentUpdating(New GeneralLedgerPaymentEventArgs(rowGeneralLedgerPayment, Gx_mode))
	End Sub

	''' <summary>
	''' Each loaded record needs its own row object, because a row added to the table must not be
	''' overwritten by the next read.
	''' </summary>
	Private Sub CreateNewRowGeneralledgerpayment()
		rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
    End Sub

	''' <summary>
	''' Loads without a filter, so it makes its own first row instead of taking a filter row from
	''' the caller.
	''' </summary>
	Private Sub LoadChildGeneralledgerpayment(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowGeneralledgerpayment()
		' BeginLoadData suspends notifications, index upkeep and constraints while rows are added;
		' EndLoadData restores them and can throw if the loaded rows break a constraint.
		' EnforceConstraints is saved and put back around the load.
		Dim previousEnforceConstraints As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
		GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()
		ScanStartGeneralledgerpayment(startRow, maxRows)
		LoadDataGeneralledgerpayment(startRow, maxRows)
		GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
		GeneralLedgerPaymentSet.EnforceConstraints = previousEnforceConstraints
	End Sub

	''' <summary>
	''' Worked example with six matching rows, startRow 2 and maxRows 3: the reader starts on row 1,
	''' two skips move it to row 3, then rows 3, 4 and 5 are added and the loop stops at counter 3
	''' with row 6 copied but not added.
	''' </summary>
	Private Sub LoadDataGeneralledgerpayment(ByVal startRow As Integer, ByVal maxRows As Integer)
		While (RcdFound128 <> 0 AndAlso startRow > 0)
			SkipNextGeneralledgerpayment()
			startRow -= 1
		End While
		Dim counter As Integer = 0
		If RcdFound128 <> 0 Then
			ScanLoadGeneralledgerpayment()
			' With maxRows -1 the counter never matches, so the loop ends only when ScanNext finds
			' no more rows.
			While RcdFound128 <> 0 AndAlso counter <> maxRows
				counter += 1
				LoadRowGeneralledgerpayment()
				CreateNewRowGeneralledgerpayment()
				ScanNextGeneralledgerpayment()
			End While
		End If
		' When the reader runs out the loop leaves RcdFound128 at 0, so it is set back to 1 here
		' whenever at least one row was loaded; FillByGeneralLedgerPaymentGUID depends on this.
		If counter > 0 Then
			RcdFound128 = 1
		End If
		ScanEndGeneralledgerpayment()
	End Sub

	''' <summary>
	''' Same loading steps as LoadChildGeneralledgerpayment but keeps the filter row the caller
	''' prepared; making a new row first would lose the key.
	''' </summary>
	Private Sub LoadByGeneralLedgerPaymentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim previousEnforceConstraints As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
		GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()
		ScanByGeneralLedgerPaymentGUID(startRow, maxRows)
		LoadDataGeneralledgerpayment(startRow, maxRows)
		GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
		GeneralLedgerPaymentSet.EnforceConstraints = previousEnforceConstraints
    End Sub

    ''' <summary>
    ''' Same as LoadByGeneralLedgerPaymentGUID with the GLPaymentForGLGUID scan.
    ''' </summary>
    Private Sub LoadByGLPaymentForGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim previousEnforceConstraints As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
        GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()
        ScanByGLPaymentForGLGUID(startRow, maxRows)
        LoadDataGeneralledgerpayment(startRow, maxRows)
        GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
        GeneralLedgerPaymentSet.EnforceConstraints = previousEnforceConstraints
    End Sub

    ''' <summary>
    ''' Same as LoadByGeneralLedgerPaymentGUID with the scan on both keys.
    ''' </summary>
    Private Sub LoadByGLGUIDGLPaymentForGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim previousEnforceConstraints As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
        GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()
        ScanByGLGUIDGLPaymentForGLGUID(startRow, maxRows)
        LoadDataGeneralledgerpayment(startRow, maxRows)
        GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
        GeneralLedgerPaymentSet.EnforceConstraints = previousEnforceConstraints
    End Sub

    ''' <summary>
    ''' Same as LoadByGeneralLedgerPaymentGUID with the GLGUID scan.
    ''' </summary>
    Private Sub LoadByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim previousEnforceConstraints As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
        GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()
        ScanByGLGUID(startRow, maxRows)
        LoadDataGeneralledgerpayment(startRow, maxRows)
        GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
        GeneralLedgerPaymentSet.EnforceConstraints = previousEnforceConstraints
    End Sub

	''' <summary>
	''' Adds the current row to the caller's table; after this it belongs to that table.
	''' </summary>
	Private Sub AddRowGeneralledgerpayment()
		GeneralLedgerPaymentSet.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(rowGeneralLedgerPayment)
    End Sub

	''' <summary>
	''' Raised after each successful statement with the row and its statement type.
	''' </summary>
	Private Sub OnGeneralLedgerPaymentUpdated(ByVal e As GeneralLedgerPaymentEventArgs)
		RaiseEvent GeneralLedgerPaymentUpdated(Me, e)
	End Sub

	''' <summary>
	''' Raised before each statement, so handlers can inspect the row first.
	''' </summary>
	Private Sub OnGeneralLedgerPaymentUpdating(ByVal e As GeneralLedgerPaymentEventArgs)
		RaiseEvent GeneralLedgerPaymentUpdating(Me, e)
	End Sub

	''' <summary>
	''' Disposes the DataStore of this call; InitializeMembers must create a new one before the next
	''' call.
	''' </summary>
	Protected Sub Cleanup()
        dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Resets per-call fields and loads the resource managers used for error messages and table
	''' display names.
	''' </summary>
	Private Sub Initialize()
        resourceManager = Utils.ResourceManager.Instance
		resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		RcdFound128 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__AmountPaidOriginal = New Object
		m__GeneralLedgerPaymentGSTOriginal = New Object
		m__GLGUIDOriginal = New Object
		m__GLPaymentForGLGUIDOriginal = New Object
		IsModified = 0
        m_WhereString = ""

        'modifications to mark transaction
        If Transaction Is Nothing Then
            ' Picks up a transaction stored in the thread's named data slot so this adapter joins
            ' it; once found it stays in the property for later calls, while a Nothing from the
            ' slot leaves the property empty.
            Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' Carries the row and its statement type to Updating and Updated handlers; Row can be
    ''' reassigned by a handler.
    ''' </summary>
    Public Class GeneralLedgerPaymentEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Private m_statementType As StatementType
        Private m_dataRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

	''' <summary>
	''' Thrown by Fill(dataSet, Guid) when no payment has the requested key.
	''' </summary>
	<Serializable()> _
	Public Class GeneralLedgerPaymentNotFoundException
		Inherits Deklarit.DataNotFoundException

		Public Sub New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub

		''' <summary>
		''' Serialization constructor, needed for the exception to be rebuilt from serialized data.
		''' </summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
    End Class


	''' <summary>
	''' Thrown by CheckIntegrityErrorsGeneralledgerpayment when a referenced GeneralLedger row is
	''' missing.
	''' </summary>
	<Serializable()> _
	Public Class GeneralLedgerForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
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
	''' Nested in this class, so an unqualified ForeignKeyNotFoundException inside the class refers
	''' to this type rather than its base; it is raised with the "refinterror" message.
	''' </summary>
	<Serializable()> _
	Public Class ForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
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
	''' Thrown by InsertGeneralledgerpayment when the insert reports a duplicate
	''' GeneralLedgerPaymentGUID.
	''' </summary>
	<Serializable()> _
	Public Class GeneralLedgerPaymentDuplicateKeyException
		Inherits Deklarit.DuplicateKeyException

		Public Sub New()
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
	''' Signature of the handlers for the GeneralLedgerPaymentUpdating and
	''' GeneralLedgerPaymentUpdated events.
	''' </summary>
	Public Delegate Sub GeneralLedgerPaymentUpdateEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerPaymentEventArgs)

End Class
End Namespace
