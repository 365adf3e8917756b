' Reads and writes rows of the PhoneType table in a SQL Server Compact database through a typed
' PhoneTypeDataSet, and exposes the operations as an IDataAdapter. Each public operation builds a
' new data store, takes a connection for the current transaction, works through the shared fields
' rowPhoneType, RcdFound121 and Gx_mode, and disposes the store in Cleanup. Loading runs a scan
' chain: ScanStartPhonetype or ScanByPhoneTypeGUID opens a reader, LoadDataPhonetype skips and
' copies rows, and ScanEndPhonetype closes the reader. Update walks the changed rows inside one
' transaction and sends each to insert, update or delete, raising PhoneTypeUpdating before each
' write and PhoneTypeUpdated after it.
Option Strict Off


Imports System
Imports System.Data
Imports System.Globalization
Imports System.Reflection
Imports System.Resources
Imports System.Threading
Imports DeKlaritLibrary
Imports DeKlaritLibrary.Data
Imports vellaLix.BELBENIA
Imports vellaLix.MPBF.SQLCE.DeklaritTransaction
Imports DeklaritLibrarySqlServerCe.Utils
Imports DeklaritLibrarySqlServerCe.Data
Imports System.Data.SqlServerCe


Namespace MPBF.SQLCE
''' <summary>
''' Every operation overwrites the same instance fields, so two calls running at once on one
''' instance would interfere with each other.
''' </summary>
Public Class PhoneTypeDataAdapter
	Implements System.Data.IDataAdapter, IPhoneTypeDataAdapter


	''' <summary>
	''' Each public method points this at the caller's dataset, so after a call it refers to data
	''' the caller owns.
	''' </summary>
	Private PhoneTypeSet As PhoneTypeDataSet
	''' <summary>
	''' Passed to GetReadWriteConnection; if it is still Nothing when Initialize runs, it is taken
	''' from the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	''' <summary>
	''' The row being read or written: scans copy reader columns into it, and writes bind their
	''' parameters from it.
	''' </summary>
	Private rowPhoneType As PhoneTypeDataSet.PhoneTypeRow
	''' <summary>
	''' Created on first use by GetFillParameters with a single GUID parameter;
	''' Fill(PhoneTypeDataSet) checks it to choose between a single-row load and a full load.
	''' </summary>
	Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
	' Select statements
	Private ReadOnly m_SelectString121 As String = "TM1.[PhoneTypeGUID], TM1.[IsMobilePhoneType], TM1.[PhoneType]"
	Public Event PhoneTypeUpdated As PhoneTypeUpdateEventHandler
	Public Event PhoneTypeUpdating As PhoneTypeUpdateEventHandler
	''' <summary>
	''' Holds 1 when the last scan step found a row and 0 otherwise; LoadDataPhonetype loops on it
	''' and FillByPhoneTypeGUID turns it into its result.
	''' </summary>
	Private RcdFound121 as Int16
	Private IsModified as Int16
	Private recordCount As Integer
	Private scmdbuf as String
	''' <summary>
	''' Set by the scan starters to either the key filter or an empty string before the SELECT text
	''' is put together.
	''' </summary>
	Dim m_WhereString as String
	''' <summary>
	''' Set by ReadRowPhonetype for deleted rows; Update reads it to send the row to Delete.
	''' </summary>
	Private _Gxremove as Boolean
	Private dsDefault As Deklarit.Data.DataStore
	Private resourceManager As ResourceManager
	Private resourceManagerTables As ResourceManager
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmPhoneTypeSelect1 As Deklarit.Data.ReadWriteCommand
	Private PhoneTypeSelect1 As IDataReader
	Private cmPhoneTypeSelect3 As Deklarit.Data.ReadWriteCommand
	Private PhoneTypeSelect3 As IDataReader
	' Internal mode variables
	Private Gx_mode As System.Data.StatementType
	Private sMode121 As System.Data.StatementType
	''' <summary>
	''' Filled by ReadRowPhonetype from the Original version for existing rows and from the current
	''' value for added rows.
	''' </summary>
	Dim m__IsMobilePhoneTypeOriginal as Object
	Dim m__PhoneTypeOriginal as Object

	''' <summary>
	''' Runs at the start of the loads, the count and Update, so each call gets reset fields and a
	''' new data store. Initialize must run before the store is built because it resolves the
	''' transaction.
	''' </summary>
	Private Sub InitializeMembers()
		PhoneTypeSet = New PhoneTypeDataSet
		Call Initialize()
		' Initialize DataStore connection
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
	End Sub


	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' The setter ignores its value; the getter always returns Passthrough.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(Value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' The setter ignores its value; the getter always returns Ignore.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' A new empty collection is returned on every read, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Builds no schema and only copies the existing tables into an array. With 0 tables the upper
	''' bound is -1, which gives a zero-length array.
	''' </summary>
	Public Overridable Overloads Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim res(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(res, 0)
		Return res
	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As PhoneTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
		' The record must hold a Guid under PhoneTypeGUID; DirectCast throws InvalidCastException
		' for any other value, DBNull included.
		Return Fill(dataSet, DirectCast(dataRecord.Item("PhoneTypeGUID"), Guid))
	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As PhoneTypeDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, DirectCast(dataRecord.Item("PhoneTypeGUID"), Guid))
	End Function

	''' <summary>
	''' Throws PhoneTypeNotFoundException, with a message formatted from resource strings, when no
	''' row has the key; otherwise returns 0.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As PhoneTypeDataSet, ByVal phoneTypeGUID As System.Guid) As Integer Implements IPhoneTypeDataAdapter.Fill
		If Not FillByPhoneTypeGUID(dataSet, phoneTypeGUID) Then
			Throw New PhoneTypeNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Phone Type")))
		End If
		Return 0
	End Function


	''' <summary>
	''' After GetFillParameters has been called and its Value set, this loads only the row whose
	''' GUID is in parameter 0. Its Value must hold the text form of a GUID. Otherwise every row is
	''' loaded.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As PhoneTypeDataSet) As Integer Implements IPhoneTypeDataAdapter.Fill
		' The single-row path is taken only when a Value has been set. Text that is not a valid
		' GUID makes the Guid constructor throw FormatException.
		If fillDataParameters IsNot Nothing AndAlso fillDataParameters(0).Value IsNot Nothing Then
		  Call Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
		Else
			Try
				Call InitializeMembers()
				' Obtain read/write connection
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				PhoneTypeSet = dataSet
				' startRow 0 and maxRows -1: fetchedRows only counts up from 0, so it never equals
				' -1 and every row is read.
				Call LoadChildPhonetype(0,-1)
				dataSet.AcceptChanges()
			Finally
				Call Cleanup()
			End Try
		End If
		Return 0
	End Function


	''' <summary>
	''' Seeds a detached row with the key so that ScanByPhoneTypeGUID can bind its parameter from
	''' it. The row joins the table only if a match fills it.
	''' </summary>
	Public Overridable Overloads Function FillByPhoneTypeGUID(ByVal dataSet As PhoneTypeDataSet, ByVal phoneTypeGUID as Guid) As Boolean Implements IPhoneTypeDataAdapter.FillByPhoneTypeGUID
		Call InitializeMembers()
		' Obtain read/write connection
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			PhoneTypeSet = dataSet
			rowPhoneType = PhoneTypeSet.PhoneType.NewPhoneTypeRow
			rowPhoneType.PhoneTypeGUID = phoneTypeGUID
			Call LoadByPhoneTypeGUID(0,-1)
			dataSet.AcceptChanges()
		Finally
			Call Cleanup()
		End Try
		' This is read after Cleanup, which is fine because Cleanup does not reset the flag.
		If RcdFound121 = 0 Then
			Return false
		Else
			Return true
		End If
	End Function


	''' <summary>
	''' A plain DataSet is filled through a temporary typed set and then merged, so it gains the
	''' PhoneType table and its rows.
	''' </summary>
	Public Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IPhoneTypeDataAdapter.Fill
		PhoneTypeSet = TryCast(dataSet, PhoneTypeDataSet)
		If PhoneTypeSet IsNot Nothing Then
			Return Fill(PhoneTypeSet)
		Else
			PhoneTypeSet = New PhoneTypeDataSet
			Call Me.Fill(PhoneTypeSet)
			Call dataSet.Merge(PhoneTypeSet)
			Return 0
		End If
	End Function

	' Filling PhoneTypeSet dataset
	Public Overridable Overloads Function FillPage(ByVal dataSet As PhoneTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPhoneTypeDataAdapter.FillPage
		' startRow rows are skipped and at most maxRows are kept. For example, startRow 10 and
		' maxRows 5 load the 11th to 15th rows in GUID order.
		Call InitializeMembers()
		' Obtain read/write connection
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			PhoneTypeSet = dataSet
			Call LoadChildPhonetype(startRow,maxRows)
			dataSet.AcceptChanges()
		Finally
			Call Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Opens its own store and counts every row, ignoring any fill parameter.
	''' </summary>
	Public Overridable Overloads Function GetRecordCount() As Integer Implements IPhoneTypeDataAdapter.GetRecordCount
		Try
			Call InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Call Cleanup()
		End Try
	End Function


	Private Function GetInternalRecordCount() As Integer
		' Obtain read/write connection
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' COUNT(*) gives one value; a null value is treated as 0.
		cmPhoneTypeSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [PhoneType] ", False)
		' Execute SELECT command
		PhoneTypeSelect1 = cmPhoneTypeSelect1.FetchData()
		If PhoneTypeSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = PhoneTypeSelect1.GetInt32(0)
		End If
		Call PhoneTypeSelect1.Close()
		Return recordCount
	End Function

	Public Overridable Overloads Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim param0  As New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier)
			fillDataParameters = New SqlCeParameter() { param0 }
		End If
		Return fillDataParameters
	End Function


	''' <summary>
	''' Writes every added, modified or deleted row in one transaction. Any exception rolls back and
	''' is thrown again before AcceptChanges is reached, so the dataset keeps its pending changes.
	''' </summary>
	Public Overloads Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IPhoneTypeDataAdapter.Update
		Call InitializeMembers()
		' A DataSet of another type gives Nothing here and, like Nothing, reaches the
		' ArgumentException branch.
		PhoneTypeSet = (TryCast(dataSet, PhoneTypeDataSet))
		' Obtain read/write connection
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If PhoneTypeSet IsNot Nothing Then
			Try
				connDefault.BeginTransaction()
				' Deleted rows stay in the table until AcceptChanges, so the loop still reaches
				' them.
				For Each currentRow As PhoneTypeDataSet.PhoneTypeRow In PhoneTypeSet.PhoneType
					Me.rowPhoneType = currentRow
					' Unchanged rows are skipped. ReadRowPhonetype must run before the branch
					' because it sets _Gxremove and swaps a deleted row for a copy.
					If Deklarit.Data.Helpers.IsRowChanged( rowPhoneType ) Then
						Call ReadRowPhonetype()
						If rowPhoneType.RowState = DataRowState.Added Then
							Call InsertPhonetype()
						ElseIf _Gxremove Then
							Call Delete()
						Else
							Call UpdatePhonetype()
						End If
					End If
				Next currentRow
				' Changes are accepted only after every row has been written and committed.
				connDefault.Commit()
				dataSet.AcceptChanges()
			Catch sqlEx As Exception
				connDefault.Rollback()
				Throw sqlEx
			Finally
				Call Cleanup()
			End Try
		Else
			' Disposes the store on this early exit too, before the argument error is thrown.
			Call Cleanup()
			Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

	Private Sub LoadRowPhonetype()
		Call AddRowPhonetype()
	End Sub


	''' <summary>
	''' Column values of a deleted row can only be read through the Original version, which is why
	''' deleted rows are read that way and then cloned.
	''' </summary>
	Private Sub ReadRowPhonetype()
		Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.rowPhoneType.RowState)
		If Me.rowPhoneType.RowState <> DataRowState.Added Then
			Me.m__IsMobilePhoneTypeOriginal = Me.rowPhoneType("IsMobilePhoneType", System.Data.DataRowVersion.Original)
			Me.m__PhoneTypeOriginal = Me.rowPhoneType("PhoneType", System.Data.DataRowVersion.Original)
		Else
			Me.m__IsMobilePhoneTypeOriginal = Me.rowPhoneType("IsMobilePhoneType")
			Me.m__PhoneTypeOriginal = Me.rowPhoneType("PhoneType")
		End If
		Me._Gxremove = (Me.rowPhoneType.RowState = DataRowState.Deleted)
		If Me._Gxremove Then
			' The clone replaces rowPhoneType, so Delete and the event handlers work on the
			' original values rather than on the deleted row in the table.
			Me.rowPhoneType = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.rowPhoneType), PhoneTypeDataSet.PhoneTypeRow)
		End If
    End Sub

	''' <summary>
	''' Insert and update both stop here with EmptyNotAllowedException when the key equals
	''' Guid.Empty, before any SQL is sent.
	''' </summary>
	Private Sub CheckExtendedTablePhonetype()
		Dim Gx_EmptyGuid As Guid = Guid.Empty
		If (Gx_EmptyGuid.Equals(rowPhoneType.PhoneTypeGUID)) Then
			Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Phone Type GUID"))
		End If
	End Sub

	Private Sub GetByPrimaryKey()
		Dim cpLoadByPrimaryKeySql As Deklarit.Data.ReadWriteCommand
		Dim GetByPrimaryKeySql As System.Data.IDataReader
		' SELECT statement
		cpLoadByPrimaryKeySql = connDefault.GetNewCommand("SELECT [PhoneTypeGUID], [IsMobilePhoneType], [PhoneType] FROM [PhoneType] WHERE [PhoneTypeGUID] = ? ", False)
		If (cpLoadByPrimaryKeySql.IDbCommand.Parameters.Count = 0) Then
			cpLoadByPrimaryKeySql.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		Call cpLoadByPrimaryKeySql.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))
		' Execute SELECT command with read lock
		GetByPrimaryKeySql = cpLoadByPrimaryKeySql.FetchData()
		If cpLoadByPrimaryKeySql.HasMoreRows Then
			RcdFound121=1
			rowPhoneType("PhoneTypeGUID") = dsDefault.Db.GetGuidNE(GetByPrimaryKeySql,0)
			rowPhoneType("IsMobilePhoneType") = dsDefault.Db.GetBoolean(GetByPrimaryKeySql,1)
			rowPhoneType("PhoneType") = dsDefault.Db.GetString(GetByPrimaryKeySql,2)
			sMode121 = Gx_mode
			Gx_mode = StatementType.Select
			' Process Level Phonetype
			Gx_mode = sMode121
		Else
			RcdFound121 = 0
		End If
		GetByPrimaryKeySql.Close()
	End Sub

	''' <summary>
	''' The order is validation, then the Updating event, then the INSERT. Handlers of
	''' PhoneTypeUpdating can still change rowPhoneType values before they are bound.
	''' </summary>
	Private Sub InsertPhonetype()
		Call CheckExtendedTablePhonetype()
		Call AfterConfirmPhonetype()
		Dim cpInsertSql As Deklarit.Data.ReadWriteCommand
		' Insert statement
		cpInsertSql = connDefault.GetNewCommand("INSERT INTO [PhoneType] ([PhoneTypeGUID], [IsMobilePhoneType], [PhoneType]) VALUES (?, ?, ?)", False)
		' Parameters are declared only when the command has none; positions 0 to 2 must match the
		' order of the ? markers.
		If (cpInsertSql.IDbCommand.Parameters.Count = 0) Then
			cpInsertSql.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
			cpInsertSql.IDbCommand.Parameters.Add(New SqlCeParameter("IsMobilePhoneType", SqlDbType.Bit))
			cpInsertSql.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneType", SqlDbType.NChar,20))
		End If
		' Sets bit 16 of ErrorMask before executing; DupKey is tested right after the statement
		' runs.
		cpInsertSql.ErrorMask = (cpInsertSql.ErrorMask OR 16)
		Call cpInsertSql.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))
		Call cpInsertSql.SetParameter(1, rowPhoneType("IsMobilePhoneType"))
		Call cpInsertSql.SetParameter(2, rowPhoneType("PhoneType"))
		cpInsertSql.ExecuteStmt()
		If cpInsertSql.DupKey Then
			Throw New PhoneTypeDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		OnPhoneTypeUpdated(New PhoneTypeEventArgs(rowPhoneType, StatementType.Insert))
		Call EndLevelPhonetype()
	End Sub

	''' <summary>
	''' Same order as insert: validation, then the Updating event, then the statement.
	''' </summary>
	Private Sub UpdatePhonetype()
		Call CheckExtendedTablePhonetype()
		Call AfterConfirmPhonetype()
		Dim cpUpdateSql As Deklarit.Data.ReadWriteCommand
		' Update statement
		cpUpdateSql = connDefault.GetNewCommand("UPDATE [PhoneType] SET [IsMobilePhoneType]=?, [PhoneType]=?  WHERE [PhoneTypeGUID] = ?", False)
		' The key is declared last because it fills the WHERE marker that follows the two SET
		' markers.
		If (cpUpdateSql.IDbCommand.Parameters.Count = 0) Then
			cpUpdateSql.IDbCommand.Parameters.Add(New SqlCeParameter("IsMobilePhoneType", SqlDbType.Bit))
			cpUpdateSql.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneType", SqlDbType.NChar,20))
			cpUpdateSql.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		Call cpUpdateSql.SetParameter(0, rowPhoneType("IsMobilePhoneType"))
		Call cpUpdateSql.SetParameter(1, rowPhoneType("PhoneType"))
		Call cpUpdateSql.SetParameterGuid(2, rowPhoneType("PhoneTypeGUID"))
		cpUpdateSql.ExecuteStmt()
		OnPhoneTypeUpdated(New PhoneTypeEventArgs(rowPhoneType, StatementType.Update))
        Call EndLevelPhonetype()
	End Sub

    ''' <summary>
    ''' Raises Updating with mode Delete and runs the DELETE. On a foreign-key error it checks for
    ''' referencing Phone rows, then raises Updated and deletes the row object.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = statementtype.Delete
        Call AfterConfirmPhonetype()
        Dim cpDeleteSql As Deklarit.Data.ReadWriteCommand
        ' Delete statement
        cpDeleteSql = connDefault.GetNewCommand("DELETE FROM [PhoneType]  WHERE [PhoneTypeGUID] = ?", False)
        If (cpDeleteSql.IDbCommand.Parameters.Count = 0) Then
            cpDeleteSql.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Sets bit 2 of ErrorMask before executing; ForeignKeyError is tested right after the
        ' statement runs.
        cpDeleteSql.ErrorMask = (cpDeleteSql.ErrorMask OR 2)
        Call cpDeleteSql.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))
        cpDeleteSql.ExecuteStmt()
        If cpDeleteSql.ForeignKeyError Then
            Call CheckDeleteErrorsPhonetype()
        End If
        OnPhoneTypeUpdated(New PhoneTypeEventArgs(rowPhoneType, StatementType.Delete))
        ' This is the row held in rowPhoneType, which ReadRowPhonetype replaced with a clone for
        ' deleted rows.
        rowPhoneType.Delete()

        ' Process Level Phonetype (Child MUST be processed first)
        sMode121 = Gx_mode
        Gx_mode = statementtype.Delete
        Call EndLevelPhonetype()
        Gx_mode = sMode121
    End Sub

	''' <summary>
	''' Only Phone is checked. Finding any referencing row closes the reader and throws, with the
	''' message built from the del resource and Phone.
	''' </summary>
	Private Sub CheckDeleteErrorsPhonetype()
		Dim cpCheckDeleteSql As Deklarit.Data.ReadWriteCommand
		Dim CheckDeleteSql As System.Data.IDataReader
		Dim errorReason As String
		  ' Check Restricted Delete: Phone
		cpCheckDeleteSql = connDefault.GetNewCommand("SELECT [PhoneGUID] FROM [Phone] WHERE [PhoneTypeGUID] = ? ", False)
		If (cpCheckDeleteSql.IDbCommand.Parameters.Count = 0) Then
			cpCheckDeleteSql.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		Call cpCheckDeleteSql.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))
		CheckDeleteSql = cpCheckDeleteSql.FetchData()
    	if cpCheckDeleteSql.HasMoreRows then
			CheckDeleteSql.Close()
			errorReason = resourceManager.GetString("del")
        	Throw New PhoneInvalidDeleteException(String.Format( errorReason, "Phone" ))
		End If
		CheckDeleteSql.Close()
	End Sub

	''' <summary>
	''' Called after each write to reset IsModified.
	''' </summary>
	Private Sub EndLevelPhonetype()
		IsModified = 0
	End Sub

	''' <summary>
	''' startRow and maxRows are passed through unused, since paging is done by LoadDataPhonetype.
	''' The key is bound from rowPhoneType, so that row must be seeded first.
	''' </summary>
	Private Sub ScanByPhoneTypeGUID( ByVal startRow As Integer,ByVal maxRows As Integer )

		m_WhereString = " WHERE TM1.[PhoneTypeGUID] = ?"

		Dim CmdString As String = "SELECT " + m_SelectString121 + "  FROM [PhoneType] TM1" + m_WhereString + "  ORDER BY TM1.[PhoneTypeGUID] "

        cmPhoneTypeSelect3 = connDefault.GetNewCommand( CmdString, False)

        If (cmPhoneTypeSelect3.IDbCommand.Parameters.Count = 0) Then
			cmPhoneTypeSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		Call cmPhoneTypeSelect3.SetParameterGuid( 0, rowPhoneType("PhoneTypeGUID"))

        PhoneTypeSelect3 = cmPhoneTypeSelect3.FetchData()
		' Cleared so that ScanLoadPhonetype decides the flag from HasMoreRows as left by
		' FetchData.
		RcdFound121 = 0

		Call ScanLoadPhonetype()
	End Sub


	''' <summary>
	''' Scans the whole table ordered by PhoneTypeGUID, which keeps page contents in a repeatable
	''' order.
	''' </summary>
	Private Sub ScanStartPhonetype( ByVal startRow As Integer,ByVal maxRows As Integer )

		m_WhereString = ""

		Dim CmdString As String = "SELECT " + m_SelectString121 + "  FROM [PhoneType] TM1" + m_WhereString + "  ORDER BY TM1.[PhoneTypeGUID] "

        cmPhoneTypeSelect3 = connDefault.GetNewCommand( CmdString, False)

        PhoneTypeSelect3 = cmPhoneTypeSelect3.FetchData()

        RcdFound121 = 0
		Call ScanLoadPhonetype()
	End Sub


	''' <summary>
	''' Advances the reader, records whether a row is present, and copies that row into
	''' rowPhoneType.
	''' </summary>
	Private Sub ScanNextPhonetype()
		cmPhoneTypeSelect3.HasMoreRows = PhoneTypeSelect3.Read()
		RcdFound121 = 0
		Call ScanLoadPhonetype()
	End Sub

	''' <summary>
	''' Advances without copying; used only to step past rows before a page starts.
	''' </summary>
	Private Sub SkipNextPhonetype()
		cmPhoneTypeSelect3.HasMoreRows = PhoneTypeSelect3.Read()
		RcdFound121 = 0
		If cmPhoneTypeSelect3.HasMoreRows Then
 			RcdFound121 = 1
		End If
	End Sub

	''' <summary>
	''' When no row is left the flag keeps the 0 its callers set just before, and rowPhoneType is
	''' left unchanged.
	''' </summary>
	Private Sub ScanLoadPhonetype()
		Gx_mode = StatementType.Select
		If cmPhoneTypeSelect3.HasMoreRows Then
			RcdFound121 = 1
			rowPhoneType("PhoneTypeGUID") = dsDefault.Db.GetGuidNE(PhoneTypeSelect3, 0)
            rowPhoneType("IsMobilePhoneType") = dsDefault.Db.GetBoolean(PhoneTypeSelect3, 1)
            rowPhoneType("PhoneType") = dsDefault.Db.GetString(PhoneTypeSelect3, 2)
		End If
	End Sub

	Private Sub ScanEndPhonetype()
        ' Close data reader
		PhoneTypeSelect3.Close()
	End Sub

	Private Sub AfterConfirmPhonetype()
		OnPhoneTypeUpdating(New PhoneTypeEventArgs(rowPhoneType, Gx_mode))
	End Sub

	Private Sub CreateNewRowPhonetype()
		rowPhoneType = PhoneTypeSet.PhoneType.NewPhoneTypeRow
	End Sub

	''' <summary>
	''' Creates the first empty row and then runs the full scan. BeginLoadData suspends
	''' notifications, index upkeep and constraints while rows are added.
	''' </summary>
	Private Sub LoadChildPhonetype( ByVal startRow As Integer, ByVal maxRows As Integer )
		' Create a new detail Row
		Call CreateNewRowPhonetype()

		' EnforceConstraints is saved here and written back after EndLoadData.
		Dim oldconstraints As Boolean = PhoneTypeSet.EnforceConstraints
		PhoneTypeSet.PhoneType.BeginLoadData
		Call ScanStartPhonetype(startRow, maxRows)
		Call LoadDataPhonetype(startRow, maxRows)

		PhoneTypeSet.PhoneType.EndLoadData
		PhoneTypeSet.EnforceConstraints  = oldconstraints
	End Sub


	''' <summary>
	''' Skips rows first, then loads them. With 10 rows, startRow 2 and maxRows 3, two
	''' SkipNextPhonetype calls reach the third row, ScanLoadPhonetype copies it, and the loop adds
	''' rows 3 to 5. Each added row is followed by a new empty row, and the last of these is never
	''' added.
	''' </summary>
	Private Sub LoadDataPhonetype( ByVal startRow As Integer, ByVal maxRows As Integer )
		While (RcdFound121 <> 0 AndAlso startRow > 0)
			Call SkipNextPhonetype()
			startRow = startRow - 1
		End While
		Dim fetchedRows As Integer = 0
		If RcdFound121 <> 0 Then
			Call ScanLoadPhonetype()
			' With maxRows -1, fetchedRows never equals it, so the loop ends only when the reader
			' runs out of rows.
			While (RcdFound121 <> 0 AndAlso fetchedRows <> maxRows)
				fetchedRows = fetchedRows + 1
				Call LoadRowPhonetype()
				Call CreateNewRowPhonetype()
				Call ScanNextPhonetype()
			End While
		End If

		' The final ScanNextPhonetype left the flag at 0, so it is set back to 1 when any row was
		' added; FillByPhoneTypeGUID depends on this.
		If fetchedRows > 0 Then
			RcdFound121 = 1
		End If
		Call ScanEndPhonetype()
	End Sub

	''' <summary>
	''' Works like LoadChildPhonetype but filters by key, and uses the row seeded by
	''' FillByPhoneTypeGUID instead of creating a new one.
	''' </summary>
	Private Sub LoadByPhoneTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim oldconstraints As Boolean = PhoneTypeSet.EnforceConstraints
		PhoneTypeSet.PhoneType.BeginLoadData
		Call ScanByPhoneTypeGUID(startRow, maxRows)
	   	Call LoadDataPhonetype(startRow, maxRows)
		PhoneTypeSet.PhoneType.EndLoadData
		PhoneTypeSet.EnforceConstraints  = oldconstraints
	End Sub

	Private Sub AddRowPhonetype()
		PhoneTypeSet.PhoneType.AddPhoneTypeRow(rowPhoneType)
	End Sub


	' Notify subscribers that a Phone Type row has been updated.
	Private Sub OnPhoneTypeUpdated(ByVal e As PhoneTypeEventArgs)
		RaiseEvent PhoneTypeUpdated(Me, e)
	End Sub


	' Notify subscribers that a Phone Type row is being updated.
	Private Sub OnPhoneTypeUpdating(ByVal e As PhoneTypeEventArgs)
		RaiseEvent PhoneTypeUpdating(Me, e)
	End Sub

	''' <summary>
	''' Disposes the store made by InitializeMembers; the public operations call it from Finally
	''' blocks, so it also runs when they throw.
	''' </summary>
	Protected Sub Cleanup()
		' Close DataStore
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Resets per-call state. A transaction already set through Transaction is kept; only when none
	''' is set is one read from the thread slot whose name is also given to the data store.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		RcdFound121 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = false
		m__IsMobilePhoneTypeOriginal = new Object
		m__PhoneTypeOriginal = new Object
		IsModified = 0
		m_WhereString = ""
		If Transaction Is Nothing Then
			Transaction = CType(Thread.GetData(System.Threading.Thread.GetNamedDataSlot(vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction) ' Stored in thread
		End If
	End Sub


	''' <summary>
	''' Carries the row and the statement type to handlers. Row can be set, but the adapter keeps
	''' using its own field after raising an event.
	''' </summary>
	Public Class PhoneTypeEventArgs
		Inherits System.EventArgs
		Public Sub New(ByVal row As PhoneTypeDataSet.PhoneTypeRow, ByVal statementType As System.Data.StatementType)
			Me.m_dataRow = row
			Me.m_statementType = statementType
		End Sub
		Private m_statementType As System.Data.StatementType
		Public ReadOnly Property StatementType() As System.Data.StatementType
			Get
				Return Me.m_statementType
			End Get
		End Property
		Private m_dataRow As PhoneTypeDataSet.PhoneTypeRow
		Public Property Row() As PhoneTypeDataSet.PhoneTypeRow
			Get
				Return Me.m_dataRow
			End Get
			Set
				Me.m_dataRow = Value
			End Set
		End Property
	End Class


	''' <summary>
	''' Thrown by Fill(dataSet, phoneTypeGUID) when no row has the key.
	''' </summary>
	<System.Serializable()> _
	Public Class PhoneTypeNotFoundException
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

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown by InsertPhonetype when the insert reports a duplicate key.
	''' </summary>
	<System.Serializable()> _
	Public Class PhoneTypeDuplicateKeyException
				Inherits Deklarit.DuplicateKeyException
		Public Sub new()
			MyBase.New()
		End Sub
		Public Sub new(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub new(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown by CheckDeleteErrorsPhonetype when Phone rows still point at the phone type.
	''' </summary>
	<System.Serializable()> _
	Public Class PhoneInvalidDeleteException
				Inherits Deklarit.InvalidDeleteException
		Public Sub new()
			MyBase.New()
		End Sub
		Public Sub new(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub new(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Signature shared by PhoneTypeUpdating and PhoneTypeUpdated; the sender is the adapter.
	''' </summary>
	Public Delegate Sub PhoneTypeUpdateEventHandler(ByVal sender As Object, ByVal e As PhoneTypeEventArgs)

End Class

End Namespace
