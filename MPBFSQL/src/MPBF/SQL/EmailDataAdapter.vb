' Loads rows of the Email table from SQL Server into a typed EmailDataSet and writes that
' dataset's changes back, acting as an IDataAdapter. Each public fill method resets state through
' InitializeMembers and gets a connection from a fresh DataStore, joining the current transaction
' if there is one. It then runs a scan routine that builds a SELECT, optionally paged, and copies
' reader rows through the shared rowEmail buffer into the table, then accepts changes and disposes
' the store in Cleanup. Update walks the changed rows inside one transaction, captures original
' values in ReadRowEmail, and dispatches to InsertEmail, UpdateEmail or Delete. Those routines
' check concurrency, raise EmailUpdating, run their SQL and raise EmailUpdated. Fields such as
' rowEmail, Gx_mode, RcdFound32 and the open reader carry state from one step to the next, so
' calls on one instance must not overlap.
Option Strict Off 

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient


Imports System.Globalization
Imports System.Resources
Imports System.Reflection
Imports System.Configuration

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Imports Deklarit.EnterpriseLibrary.Data

Namespace MPBF.SQL

Public Class EmailDataAdapter

	Implements IDataAdapter
	Implements IEmailDataAdapter

#Region "Member variables"

	''' <summary>
	''' The dataset being filled or saved. InitializeMembers creates a fresh one, and the fill
	''' methods then replace it with the caller's dataset.
	''' </summary>
	Private EmailSet As EmailDataSet
	''' <summary>
	''' External transaction handed to GetReadWriteConnection. When it is unset, Initialize fills it
	''' from the thread's named data slot.
	''' </summary>
	Dim daCurrentTransaction As IDbTransaction

	''' <summary>
	''' Single working row. Scans write reader columns into it before it is added to the table,
	''' Update points it at each row in turn, and loads leave it on the table's last row.
	''' </summary>
	Private rowEmail As EmailDataSet.EmailRow

	''' <summary>
	''' Built lazily by GetFillParameters with one EmailGUID parameter. When its value is set,
	''' Fill(EmailDataSet) uses that value as the key to load.
	''' </summary>
	Private fillDataParameters() As DbParameter
	''' <summary>
	''' The column order here fixes the reader ordinals 0 to 3 that ScanLoadEmail reads by position,
	''' so any change to the order must be mirrored there.
	''' </summary>
	Private ReadOnly m_SelectString32 As String = "TM1.[EmailGUID], TM1.[PrimaryEmail], TM1.[EmailAddress], TM1.[ClientGUID]"
	''' <summary>
	''' Set to 1 when the last read produced a row and 0 otherwise. FillByEmailGUID turns it into
	''' its Boolean result.
	''' </summary>
	Dim RcdFound32 As Int16
	Dim IsModified As Int16
	Dim recordCount As Int32
	''' <summary>
	''' SQL text built by the scan routines and passed to GetCommand.
	''' </summary>
	Dim scmdbuf As String
	Dim m_WhereString As String
	''' <summary>
	''' True while Update processes a row whose state is Deleted. Update uses it to route that row
	''' to Delete.
	''' </summary>
	Dim _Gxremove As Boolean
	''' <summary>
	''' Created anew by every InitializeMembers call and disposed by Cleanup, so each public call
	''' works with its own store.
	''' </summary>
	Private dsDefault As DataStore

	Dim resourceManager As ResourceManager
	Dim resourceManagerTables As ResourceManager

#End Region

#Region "Member commands"

	Dim connDefault As ReadWriteConnection

	Dim cmEmailSelect1 As ReadWriteCommand
	Dim EmailSelect1 As IDataReader
	Dim cmEmailSelect2 As ReadWriteCommand
	Dim EmailSelect2 As IDataReader
	''' <summary>
	''' Command and reader shared by all scan routines. ScanNextEmail advances EmailSelect5 and
	''' stores the result of Read in the command's HasMoreRows.
	''' </summary>
	Dim cmEmailSelect5 As ReadWriteCommand
	Dim EmailSelect5 As IDataReader

	''' <summary>
	''' Statement type of the current operation. AfterConfirmEmail passes it to event handlers, and
	''' CheckOptimisticConcurrencyEmail skips its work when it is Insert.
	''' </summary>
	Dim Gx_mode As StatementType
	Dim sMode32 As StatementType
	''' <summary>
	''' The row's values as read from the database, captured by ReadRowEmail.
	''' CheckOptimisticConcurrencyEmail compares them with the values stored now.
	''' </summary>
	Dim m__PrimaryEmailOriginal As Object
	Dim m__EmailAddressOriginal As Object
	Dim m__ClientGUIDOriginal As Object

#End Region


#Region "Member Initialization"

	''' <summary>
	''' Initialize runs before the DataStore is created, so Transaction is already taken from the
	''' thread slot when the caller next asks for a connection.
	''' </summary>
	Private Sub InitializeMembers()
		Me.EmailSet = New EmailDataSet
		Me.Initialize()

		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

#End Region

#Region "Fill Methods"

	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' Always reports Passthrough; the setter discards any value assigned.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
			' Dummy setter to avoid build errors with DataAdapter behavior
		End Set
	End Property

	''' <summary>
	''' Always reports Ignore; the setter discards any value assigned.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
			' Dummy setter to avoid build errors with DataAdapter behavior
		End Set
	End Property

	''' <summary>
	''' Each call returns a new empty collection, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			TableMappings = New System.Data.Common.DataTableMappingCollection
		End Get
	End Property

	''' <summary>
	''' Returns the dataset's existing tables without reading schema from the database, and ignores
	''' schemaType. A dataset with no tables gives an upper bound of -1, which is a zero-length
	''' array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim dataTables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		FillSchema = dataTables
	End Function

	''' <summary>
	''' The record's EmailGUID value must be a Guid for the cast. Loading is delegated to the
	''' key-based Fill, which throws when no row matches.
	''' </summary>
	Public Overloads Overridable Function Fill(ByVal dataSet As EmailDataSet, ByVal dataRecord As IDataRecord) As Integer
		Return Me.Fill(dataSet, CType(dataRecord("EmailGUID"), Guid))
	End Function

	Overloads Overridable Function Fill(ByVal dataSet As EmailDataSet, ByVal dataRecord As DataRow) As Integer
		Return Me.Fill(dataSet, CType(dataRecord("EmailGUID"), Guid))
	End Function


	#Region "Filling Methods"

	''' <summary>
	''' Returns 0 whether or not rows were loaded. A missing key surfaces only as
	''' EmailNotFoundException.
	''' </summary>
	Overloads Overridable Function Fill(ByVal dataSet As EmailDataSet, ByVal emailGUID As System.Guid) As Integer Implements IEmailDataAdapter.Fill
		If (Not Me.FillByEmailGUID(dataSet, emailGUID)) Then
			Throw New EmailDataAdapter.EmailNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Email")))
		End If

		Return 0
	End Function


	''' <summary>
	''' If GetFillParameters was called and its value set, that value's string form is parsed as a
	''' Guid and loaded by key, which throws if it is not a Guid. Otherwise every row is loaded.
	''' </summary>
	Public Overloads Overridable Function Fill(ByVal dataSet As EmailDataSet) As Integer Implements IEmailDataAdapter.Fill
		If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
			Me.Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
		Else

			Try
				Me.InitializeMembers()
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				' The caller's dataset replaces the one InitializeMembers created, so rows land
				' where the caller can see them.
				Me.EmailSet = dataSet
	
					' A startRow of 0 with a maxRows of -1 makes the scan build an unlimited
					' SELECT and makes LoadDataEmail's counter never stop the loop.
					Me.LoadChildEmail(0, -1)
					' Accepting changes marks the loaded rows Unchanged, so a later Update does
					' not send them back as inserts.
					dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
		End If
		Return 0
	End Function

	''' <summary>
	''' Returns False when no row has the key, because Cleanup runs before RcdFound32 is read and
	''' leaves that field untouched.
	''' </summary>
	Overloads Overridable Function FillByEmailGUID(ByVal dataSet As EmailDataSet, ByVal emailGUID As System.Guid) As Boolean Implements IEmailDataAdapter.FillByEmailGUID
		Dim bFound As Boolean

		Me.InitializeMembers()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.EmailSet = dataSet

			' This detached row only carries the key into ScanByEmailGUID's parameter.
			' ScanLoadEmail then overwrites its columns with the first row found.
			Me.rowEmail = Me.EmailSet.Email.NewEmailRow()
			Me.rowEmail.EmailGUID = emailGUID

			Me.LoadByEmailGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		If Me.RcdFound32 = 0 Then
			bFound = False
		Else
			bFound = True
		End If
		Return bFound
	End Function
		

	''' <summary>
	''' Loads every email of one client. The return value is always 0 and does not report how many
	''' rows were found.
	''' </summary>
	Overloads Overridable Function FillByClientGUID(ByVal dataSet As EmailDataSet, ByVal clientGUID As System.Guid) As Integer Implements IEmailDataAdapter.FillByClientGUID

		Me.InitializeMembers()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.EmailSet = dataSet

			Me.rowEmail = Me.EmailSet.Email.NewEmailRow()
			Me.rowEmail.ClientGUID = clientGUID

			Me.LoadByClientGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function
		
	''' <summary>
	''' Pages over one client's emails ordered by EmailGUID. For example, a startRow of 20 with a
	''' maxRows of 10 asks for row numbers 21 to 30.
	''' </summary>
	Overloads Overridable Function FillPageByClientGUID(ByVal dataSet As EmailDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IEmailDataAdapter.FillPageByClientGUID

		Me.InitializeMembers()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.EmailSet = dataSet

			Me.rowEmail = Me.EmailSet.Email.NewEmailRow()
			Me.rowEmail.ClientGUID = clientGUID

			Me.LoadByClientGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Wraps the count in InitializeMembers and Cleanup, so the count runs on a store of its own.
	''' </summary>
	Overloads Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Int32 Implements IEmailDataAdapter.GetRecordCountByClientGUID
		Dim recordCount As Int32

		Try
			Me.InitializeMembers()
			recordCount = Me.GetInternalRecordCountByClientGUID(clientGUID)
		Finally
			Me.Cleanup()
		End Try
		Return recordCount
	End Function

	''' <summary>
	''' NOLOCK lets the count read uncommitted rows. A NULL result is reported as 0.
	''' </summary>
	Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Int32

		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		Me.cmEmailSelect1 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Email] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)

		' Parameters are added only when the command has none; otherwise the existing first
		' parameter just receives the new value.
		If (Me.cmEmailSelect1.IDbCommand.Parameters.Count = 0) Then
			Me.cmEmailSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		End If
		Me.cmEmailSelect1.SetParameterGuid(0, clientGUID)
		Me.EmailSelect1 = Me.cmEmailSelect1.FetchData()

		If (Me.EmailSelect1.IsDBNull(0)) Then
			Me.recordCount = 0
		Else
			Me.recordCount = Me.EmailSelect1.GetInt32(0)
		End If

		Me.EmailSelect1.Close()
		Return Me.recordCount
	End Function

	''' <summary>
	''' A typed dataset is filled directly. Any other dataset gets a temporary EmailDataSet filled
	''' and merged into it, so its rows arrive already accepted.
	''' </summary>
	Overloads Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IEmailDataAdapter.Fill
		Me.EmailSet = TryCast(dataSet, EmailDataSet)

		If (Not (Me.EmailSet) Is Nothing) Then
			Fill = Me.Fill(Me.EmailSet)
		Else
			Me.EmailSet = New EmailDataSet()
			Me.Fill(Me.EmailSet)

			dataSet.Merge(Me.EmailSet)
			Fill = 0
		End If
	End Function

	#End Region

		
#Region "FillPage"
	
	''' <summary>
	''' Pages over all rows with the same TOP or ROW_NUMBER queries as the client-based paging.
	''' </summary>
	Overridable Function FillPage(ByVal dataSet As EmailDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IEmailDataAdapter.FillPage

		Me.InitializeMembers()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.EmailSet = dataSet
			Me.LoadChildEmail(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function

	Overridable Function GetRecordCount() As Int32 Implements IEmailDataAdapter.GetRecordCount
		Dim recordCount As Int32

		Try
			InitializeMembers()
			recordCount = GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
		Return recordCount
	End Function

	''' <summary>
	''' Counts every row of the table with no filter, also under NOLOCK.
	''' </summary>
	Private Function GetInternalRecordCount() As Int32
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		Me.cmEmailSelect2 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Email] WITH (NOLOCK) ", False)

		Me.EmailSelect2 = Me.cmEmailSelect2.FetchData()

		If (Me.EmailSelect2.IsDBNull(0)) Then
			Me.recordCount = 0
		Else
			Me.recordCount = Me.EmailSelect2.GetInt32(0)
		End If

		Me.EmailSelect2.Close()
		Return Me.recordCount
	End Function
#End Region

#End Region

#Region "GetFillParameters"

	''' <summary>
	''' The array is created once and the same instance is returned after that, so a caller that
	''' sets its Value changes what the next Fill(EmailDataSet) loads. The name carries no @ prefix
	''' because the value is only read back by Fill and never bound to SQL.
	''' </summary>
	Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

		If fillDataParameters Is Nothing Then
			Dim factory As DbProviderFactory
			Dim parameter As DbParameter
			factory = DbProviderFactories.GetFactory("System.Data.SqlClient")

			parameter = factory.CreateParameter
			parameter.ParameterName = "EmailGUID"
			parameter.DbType = DbType.Guid
			fillDataParameters = New DbParameter() {parameter}

		End If
		Return fillDataParameters
	End Function

#End Region

#Region "Update"

	''' <summary>
	''' All changed rows are written in one transaction. A failure on any row rolls back every row,
	''' and AcceptChanges is skipped, so the dataset keeps its pending changes.
	''' </summary>
	Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IEmailDataAdapter.Update

		Dim rowEmail As EmailDataSet.EmailRow

		Me.InitializeMembers()
		' A dataset that is not an EmailDataSet yields Nothing here and leads to the
		' ArgumentException below, after Cleanup has run.
		Me.EmailSet = TryCast(dataSet, EmailDataSet)
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		If (Not (Me.EmailSet) Is Nothing) Then
			Try
				connDefault.BeginTransaction()

				For Each rowEmail In EmailSet.Email
					Me.rowEmail = rowEmail
					
				
					' Unchanged rows are skipped and never reach validation or events.
					If Helpers.IsRowChanged(Me.rowEmail) Then
						Me.ReadRowEmail()

						' Added rows are inserted and Deleted rows are routed to Delete. Every
						' other changed state is handled as an update.
						If (Me.rowEmail.RowState = DataRowState.Added) Then
							Me.InsertEmail()
						ElseIf (Me._Gxremove) Then
							Me.Delete()
						Else
							Me.UpdateEmail()
						End If
					End If

				Next

				' Commit runs only after every row succeeded; AcceptChanges follows, so rows are
				' marked saved only once they are committed.
				connDefault.Commit()

				dataSet.AcceptChanges()
			Catch ex As Exception
				' Rolls back all statements of this call before the exception propagates.
				connDefault.Rollback()
				Throw ex
			Finally
				Me.Cleanup()
			End Try
		Else
			Me.Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

#End Region

#Region "Utility Procedures"


	Private Sub LoadRowEmail()
		Me.AddRowEmail()
	End Sub

	''' <summary>
	''' Deleted rows cannot return current values and Added rows have no Original version, so the
	''' source of the original values is chosen by row state.
	''' </summary>
	Private Sub ReadRowEmail()
		Gx_mode = Mode.FromRowState(Me.rowEmail.RowState)
		If (Me.rowEmail.RowState <> DataRowState.Added) Then
			Me.m__PrimaryEmailOriginal = Me.rowEmail("PrimaryEmail", DataRowVersion.Original)
			Me.m__EmailAddressOriginal = Me.rowEmail("EmailAddress", DataRowVersion.Original)
			Me.m__ClientGUIDOriginal = Me.rowEmail("ClientGUID", DataRowVersion.Original)
		Else
			Me.m__PrimaryEmailOriginal = Me.rowEmail("PrimaryEmail")
			Me.m__EmailAddressOriginal = Me.rowEmail("EmailAddress")
			Me.m__ClientGUIDOriginal = Me.rowEmail("ClientGUID")
		End If

		Me._Gxremove = (Me.rowEmail.RowState = DataRowState.Deleted)

		If (Me._Gxremove) Then
			' A deleted row is swapped for a copy holding its original values, so Delete and the
			' concurrency check can still read EmailGUID and the other columns.
			Me.rowEmail = CType(DataSetUtil.CloneOriginalDataRow(Me.rowEmail), EmailDataSet.EmailRow)
		End If
	End Sub

#End Region

#Region "Load constraints"

	Private Sub CheckExtendedTableEmail()
		
		If Not (Deklarit.Utils.StringUtil.RegExMatch(Me.rowEmail.EmailAddress, "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*")) Then
			Throw New EmailDataAdapter.EmailAddressInvalidValue("Invalid Email Address Value")
		End If
		If System.Guid.Empty.Equals(Me.rowEmail.EmailGUID) Then
			Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Email GUID"))
		End If
		If System.Guid.Empty.Equals(Me.rowEmail.ClientGUID) Then
			Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
		End If

		If Me.rowEmail.EmailAddress.Length = 0 Then
			Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Email Address"))
		End If

	End Sub

#End Region

#Region "Integrity Check"

	''' <summary>
	''' Called only after a statement reports a foreign-key error. A missing Client row raises
	''' ClientForeignKeyNotFoundException, and otherwise the generic ForeignKeyNotFoundException is
	''' raised, so every path ends in an exception.
	''' </summary>
	Private Sub CheckIntegrityErrorsEmail()
		Dim cmdS As ReadWriteCommand
		Dim irdS As IDataReader

    cmdS = Me.connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
		If (cmdS.IDbCommand.Parameters.Count = 0) Then
			cmdS.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		End If
		cmdS.SetParameterGuid(0, Me.rowEmail("ClientGUID"))
		irdS = cmdS.FetchData()

		If (Not cmdS.HasMoreRows) Then
			irdS.Close()
			Throw New EmailDataAdapter.ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
		Else
			irdS.Close()
			Throw New EmailDataAdapter.ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End If
	End Sub

#End Region

#Region "Primary Key Routines"


#Region "Read routine"

	''' <summary>
	''' Reads one row by the key in rowEmail back into rowEmail, and sets RcdFound32 to 1 or 0.
	''' </summary>
	Private Sub GetByPrimaryKey()


    Dim cmdS As ReadWriteCommand = Me.connDefault.GetCommand("SELECT [EmailGUID], [PrimaryEmail], [EmailAddress], [ClientGUID] FROM [Email] WITH (NOLOCK) WHERE [EmailGUID] = @EmailGUID ", False)
		If (cmdS.IDbCommand.Parameters.Count = 0) Then
			cmdS.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
		End If
		cmdS.SetParameterGuid(0, Me.rowEmail("EmailGUID"))
		Dim irdS As IDataReader = cmdS.FetchData()

		If (cmdS.HasMoreRows) Then
			Me.RcdFound32 = 1
			Me.rowEmail("EmailGUID") = Me.dsDefault.Db.GetGuidNE(irdS, 0)
			Me.rowEmail("PrimaryEmail") = Me.dsDefault.Db.GetBoolean(irdS, 1)
			Me.rowEmail("EmailAddress") = Me.dsDefault.Db.GetStringNE(irdS, 2)
			Me.rowEmail("ClientGUID") = Me.dsDefault.Db.GetGuidNE(irdS, 3)
			sMode32 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode32
		Else


			Me.RcdFound32 = 0

		End If

		irdS.Close()

	End Sub
#End Region

#End Region

#Region "Optimistic Concurrency Control"


	''' <summary>
	''' UPDLOCK keeps an update lock on the row for the rest of the transaction, so the values
	''' compared here stay in place until the write. The method returns normally only when the row
	''' exists and all three stored values equal the original values.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyEmail()
		If Gx_mode <> StatementType.Insert Then


			Dim cmdS As ReadWriteCommand
			cmdS = Me.connDefault.GetCommand("SELECT [EmailGUID], [PrimaryEmail], [EmailAddress], [ClientGUID] FROM [Email] WITH (UPDLOCK) WHERE [EmailGUID] = @EmailGUID ", False)
			If (cmdS.IDbCommand.Parameters.Count = 0) Then
				cmdS.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
			End If
			cmdS.SetParameterGuid(0, Me.rowEmail("EmailGUID"))
			Dim irdS As IDataReader = cmdS.FetchData()
			' A lock reported by the command raises EmailDataLockedException before any comparison
			' is made.
			If (cmdS.Locked) Then
				irdS.Close()
				Throw New EmailDataAdapter.EmailDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Email")))
			End If

			If cmdS.HasMoreRows Then
				If Not (Me.m__PrimaryEmailOriginal.Equals(Me.dsDefault.Db.GetBoolean(irdS, 1))) Then

				ElseIf Not (StringUtil.ObjectStringEquals(Me.m__EmailAddressOriginal, Me.dsDefault.Db.GetStringNE(irdS, 2))) Then

				ElseIf Not (Me.m__ClientGUIDOriginal.Equals(Me.dsDefault.Db.GetGuidNE(irdS, 3))) Then

				Else
					irdS.Close()
					Return

				End If
			End If
			irdS.Close()
			' Reached when the row no longer exists or any column differs from the captured
			' original value.
			Throw New EmailDataAdapter.EmailDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Email")))


		End If
	End Sub

#End Region

#Region "Insert record"

	''' <summary>
	''' Order matters: concurrency (a no-op when Gx_mode is Insert), then validation, then the
	''' EmailUpdating event. Parameters are read from rowEmail only after the event, so changes a
	''' handler makes to the row are written.
	''' </summary>
	Private Sub InsertEmail()
		Me.CheckOptimisticConcurrencyEmail()

		Me.CheckExtendedTableEmail()

		Me.AfterConfirmEmail()

		Dim cmdIns As ReadWriteCommand

		cmdIns = Me.connDefault.GetCommand("INSERT INTO [Email] ([EmailGUID], [PrimaryEmail], [EmailAddress], [ClientGUID]) VALUES (@EmailGUID, @PrimaryEmail, @EmailAddress, @ClientGUID)", False)

		If (cmdIns.IDbCommand.Parameters.Count = 0) Then
			cmdIns.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
			cmdIns.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PrimaryEmail", DbType.Boolean))
			' The address is sent as an ANSI string of size 50.
			cmdIns.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EmailAddress", DbType.AnsiString, 50))
			cmdIns.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		End If

    ' These flags go with the DupKey and ForeignKeyError checks made after ExecuteStmt.
    cmdIns.ErrorMask = (cmdIns.ErrorMask Or ErrorMask.ForeignKey)
    cmdIns.ErrorMask = (cmdIns.ErrorMask Or ErrorMask.Duplicate)
		cmdIns.SetParameterGuid(0, Me.rowEmail("EmailGUID"))
		cmdIns.SetParameter(1, Me.rowEmail("PrimaryEmail"))
		cmdIns.SetParameterString(2, Me.rowEmail("EmailAddress"))
		cmdIns.SetParameterGuid(3, Me.rowEmail("ClientGUID"))

		cmdIns.ExecuteStmt()

		' A duplicate EmailGUID becomes EmailDuplicateKeyException, which makes Update roll back.
		If (cmdIns.DupKey) Then
			Throw New EmailDataAdapter.EmailDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If

		If (cmdIns.ForeignKeyError) Then
			Me.CheckIntegrityErrorsEmail()
		End If

		' EmailUpdated is raised only after the statement and its error checks have passed.
		Me.OnEmailUpdated(New EmailDataAdapter.EmailEventArgs(Me.rowEmail, StatementType.Insert))

		Me.EndLevelEmail()
	End Sub

#End Region

#Region "Update record"

	''' <summary>
	''' EmailGUID is not in the SET list, and both the concurrency lookup and the WHERE use the
	''' row's current key. A key edited in the dataset is therefore looked up under its new value.
	''' </summary>
	Private Sub UpdateEmail()

		Me.CheckOptimisticConcurrencyEmail()

		Me.CheckExtendedTableEmail()

		Me.AfterConfirmEmail()

		Dim cmdUpd As ReadWriteCommand

		cmdUpd = Me.connDefault.GetCommand("UPDATE [Email] SET [PrimaryEmail]=@PrimaryEmail, [EmailAddress]=@EmailAddress, [ClientGUID]=@ClientGUID  WHERE [EmailGUID] = @EmailGUID", False)

		If (cmdUpd.IDbCommand.Parameters.Count = 0) Then
			cmdUpd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PrimaryEmail", DbType.Boolean))
			cmdUpd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EmailAddress", DbType.AnsiString, 50))
			cmdUpd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			cmdUpd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
		End If

		cmdUpd.ErrorMask = (cmdUpd.ErrorMask Or ErrorMask.ForeignKey)
		' Parameter positions follow the SQL text: the SET columns first, the key last.
		cmdUpd.SetParameter(0, Me.rowEmail("PrimaryEmail"))
		cmdUpd.SetParameterString(1, Me.rowEmail("EmailAddress"))
		cmdUpd.SetParameterGuid(2, Me.rowEmail("ClientGUID"))
		cmdUpd.SetParameterGuid(3, Me.rowEmail("EmailGUID"))

		cmdUpd.ExecuteStmt()

		If (cmdUpd.ForeignKeyError) Then
			Me.CheckIntegrityErrorsEmail()
		End If

		Me.OnEmailUpdated(New EmailDataAdapter.EmailEventArgs(Me.rowEmail, StatementType.Update))

		Me.EndLevelEmail()
	End Sub

#End Region

#Region "Delete record"

	''' <summary>
	''' Gx_mode is forced to Delete so the concurrency check runs and event handlers see Delete. No
	''' field validation happens before a delete.
	''' </summary>
	Private Sub Delete()

		Gx_mode = StatementType.Delete

		Me.CheckOptimisticConcurrencyEmail()

		Me.AfterConfirmEmail()

		Dim cmdDel As ReadWriteCommand

		cmdDel = Me.connDefault.GetCommand("DELETE FROM [Email]  WHERE [EmailGUID] = @EmailGUID", False)
		If (cmdDel.IDbCommand.Parameters.Count = 0) Then
			cmdDel.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
		End If

		cmdDel.ErrorMask = (cmdDel.ErrorMask Or ErrorMask.ForeignKey)
		cmdDel.SetParameterGuid(0, Me.rowEmail("EmailGUID"))

		cmdDel.ExecuteStmt()

		Me.OnEmailUpdated(New EmailDataAdapter.EmailEventArgs(Me.rowEmail, StatementType.Delete))

		' Acts on the working row, which for deletes is the copy that ReadRowEmail made.
		Me.rowEmail.Delete()

		sMode32 = Gx_mode
		Gx_mode = StatementType.Delete
		Me.EndLevelEmail()
		Gx_mode = sMode32
	End Sub

#End Region

	''' <summary>
	''' Called last by each write routine to reset IsModified.
	''' </summary>
	Private Sub EndLevelEmail()
		Me.IsModified = 0

	End Sub

#Region "Level Scan"

	#Region "ScanByEmailGUID"

	''' <summary>
	''' Picks one of three SQL shapes. A non-negative maxRows with a startRow of 0 uses TOP, so a
	''' maxRows of 0 returns nothing. A positive startRow uses a ROW_NUMBER window. A negative
	''' maxRows gives an unlimited ordered SELECT. Only Integer values are joined into the text.
	''' </summary>
	Private Sub ScanByEmailGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

		m_WhereString = " WHERE TM1.[EmailGUID] = @EmailGUID"

		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString32 & "  FROM [Email] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[EmailGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString32 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[EmailGUID] ) AS DK_PAGENUM   FROM [Email] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString32 & " FROM [Email] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[EmailGUID] "
		End If


		Me.cmEmailSelect5 = Me.connDefault.GetCommand(scmdbuf, False)

		If (Me.cmEmailSelect5.IDbCommand.Parameters.Count = 0) Then
			Me.cmEmailSelect5.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
		End If
		' The key comes from the detached row that FillByEmailGUID set up.
		Me.cmEmailSelect5.SetParameterGuid(0, Me.rowEmail("EmailGUID"))

		Me.EmailSelect5 = Me.cmEmailSelect5.FetchData()

		' RcdFound32 is cleared so that ScanLoadEmail sets it only if the reader is positioned on
		' a row; LoadDataEmail then adds the rows.
		Me.RcdFound32 = 0
		ScanLoadEmail()
		Me.LoadDataEmail(maxRows)
	End Sub

	#End Region

	#Region "ScanByClientGUID"

	''' <summary>
	''' Same SQL shapes as ScanByEmailGUID, filtered on ClientGUID and still ordered by EmailGUID.
	''' </summary>
	Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

		m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"

		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString32 & "  FROM [Email] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[EmailGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString32 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[EmailGUID] ) AS DK_PAGENUM   FROM [Email] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString32 & " FROM [Email] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[EmailGUID] "
		End If


		Me.cmEmailSelect5 = Me.connDefault.GetCommand(scmdbuf, False)

		If (Me.cmEmailSelect5.IDbCommand.Parameters.Count = 0) Then
			Me.cmEmailSelect5.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		End If
		Me.cmEmailSelect5.SetParameterGuid(0, Me.rowEmail("ClientGUID"))

		Me.EmailSelect5 = Me.cmEmailSelect5.FetchData()

		Me.RcdFound32 = 0
		ScanLoadEmail()
		Me.LoadDataEmail(maxRows)
	End Sub

	#End Region

#Region "ScanStart and End"


	''' <summary>
	''' With an empty WHERE clause this scans the whole table, and the command gets no parameters.
	''' </summary>
	Private Sub ScanStartEmail(ByVal startRow As Integer, ByVal maxRows As Integer)


		m_WhereString = ""

		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString32 & "  FROM [Email] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[EmailGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString32 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[EmailGUID] ) AS DK_PAGENUM   FROM [Email] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString32 & " FROM [Email] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[EmailGUID] "
		End If



		Me.cmEmailSelect5 = Me.connDefault.GetCommand(scmdbuf, False)
		Me.EmailSelect5 = Me.cmEmailSelect5.FetchData()

		Me.RcdFound32 = 0
		ScanLoadEmail()
		Me.LoadDataEmail(maxRows)
	End Sub

	''' <summary>
	''' HasMoreRows takes the result of Read, so when the end is reached ScanLoadEmail leaves
	''' RcdFound32 at 0 and the load loop stops.
	''' </summary>
	Private Sub ScanNextEmail()

		Me.cmEmailSelect5.HasMoreRows = Me.EmailSelect5.Read()

		Me.RcdFound32 = 0
		ScanLoadEmail()
	End Sub

	''' <summary>
	''' Columns are copied by ordinal 0 to 3. The extra DK_PAGENUM column of the paged query sits
	''' after them and is not read. With no current row, rowEmail is left unchanged.
	''' </summary>
	Private Sub ScanLoadEmail()


		Gx_mode = StatementType.Select
		If (cmEmailSelect5.HasMoreRows) Then

			RcdFound32 = 1
			rowEmail("EmailGUID") = Me.dsDefault.Db.GetGuidNE(Me.EmailSelect5, 0)

			rowEmail("PrimaryEmail") = Me.dsDefault.Db.GetBoolean(Me.EmailSelect5, 1)

			rowEmail("EmailAddress") = Me.dsDefault.Db.GetStringNE(Me.EmailSelect5, 2)

			rowEmail("ClientGUID") = Me.dsDefault.Db.GetGuidNE(Me.EmailSelect5, 3)

		End If

	End Sub

	Private Sub ScanEndEmail()

		Me.EmailSelect5.Close()

	End Sub

#End Region

#End Region

#Region "Before and After"

	''' <summary>
	''' Raised before the SQL runs. An exception from a handler stops the write, and Update rolls
	''' back.
	''' </summary>
	Private Sub AfterConfirmEmail()
		OnEmailUpdating(New EmailDataAdapter.EmailEventArgs(Me.rowEmail, Me.Gx_mode))

	End Sub

#End Region

#Region "Load Routines"

	Private Sub CreateNewRowEmail()
		Me.rowEmail = Me.EmailSet.Email.NewEmailRow()
	End Sub

	''' <summary>
	''' BeginLoadData suspends notifications, index upkeep and constraints during the bulk add.
	''' EndLoadData restores them, and the saved EnforceConstraints value is then put back.
	''' </summary>
	Private Sub LoadChildEmail(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowEmail()

		Dim enforceConstraints As Boolean = Me.EmailSet.EnforceConstraints

		Me.EmailSet.Email.BeginLoadData()

		Me.ScanStartEmail(startRow, maxRows)

		Me.EmailSet.Email.EndLoadData()

		Me.EmailSet.EnforceConstraints = enforceConstraints
	End Sub


	''' <summary>
	''' Loop trace with a maxRows of 2 and three rows: i becomes 1 and row 1 is added, then i
	''' becomes 2 and row 2 is added, then i equals maxRows and the loop stops. A maxRows of -1
	''' never equals i, so every row is added.
	''' </summary>
	Private Sub LoadDataEmail(ByVal maxRows As Integer)
		Dim i As Integer = 0
		If (Me.RcdFound32 <> 0) Then

			Me.ScanLoadEmail()

			While ((Me.RcdFound32 <> 0) AndAlso (i <> maxRows))

				i = i + 1

				Me.LoadRowEmail()
				Me.CreateNewRowEmail()
				Me.ScanNextEmail()
			End While
		End If
		' The last ScanNextEmail cleared RcdFound32 at end of data, so it is set again whenever at
		' least one row was added.
		If (i > 0) Then
			RcdFound32 = 1
		End If
		Me.ScanEndEmail()
		' rowEmail ends on the table's last row, which can be a row that was there before this
		' fill.
		If Me.EmailSet.Email.Count > 0 Then
			Me.rowEmail = Me.EmailSet.Email.Item(Me.EmailSet.Email.Count - 1)
		End If
	End Sub

#Region "Load Email Rows"

	''' <summary>
	''' Like LoadChildEmail, but the caller has already put the key in rowEmail, so no new buffer
	''' row is created first.
	''' </summary>
	Private Sub LoadByEmailGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraints As Boolean = Me.EmailSet.EnforceConstraints

		EmailSet.Email.BeginLoadData()
		Me.ScanByEmailGUID(startRow, maxRows)

		EmailSet.Email.EndLoadData()

		EmailSet.EnforceConstraints = enforceConstraints

		If Me.EmailSet.Email.Count > 0 Then
			Me.rowEmail = Me.EmailSet.Email.Item(Me.EmailSet.Email.Count - 1)
		End If
	End Sub
		
	Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraints As Boolean = Me.EmailSet.EnforceConstraints

		EmailSet.Email.BeginLoadData()
		Me.ScanByClientGUID(startRow, maxRows)

		EmailSet.Email.EndLoadData()

		EmailSet.EnforceConstraints = enforceConstraints

		If Me.EmailSet.Email.Count > 0 Then
			Me.rowEmail = Me.EmailSet.Email.Item(Me.EmailSet.Email.Count - 1)
		End If
	End Sub
		#End Region

#End Region

#Region "Insert Routines"

#Region "Add Email Row"

	''' <summary>
	''' The buffer must be a detached new row, which is why LoadDataEmail creates a fresh one after
	''' each add.
	''' </summary>
	Private Sub AddRowEmail()
				EmailSet.Email.AddEmailRow(Me.rowEmail)
	End Sub
	''' <summary>
	''' Carries the affected row and its statement type to EmailUpdating and EmailUpdated handlers.
	''' Row can be reassigned by a handler.
	''' </summary>
	Public Class EmailEventArgs
		Inherits EventArgs

		Private m_statementType As StatementType
		Private m_dataRow As EmailDataSet.EmailRow

		Public Sub New(ByVal row As EmailDataSet.EmailRow, ByVal statementType As StatementType)
			Me.m_dataRow = row
			Me.m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As StatementType
			Get
				Return m_statementType
			End Get
		End Property

		Public Property Row() As EmailDataSet.EmailRow
			Get
				Return Me.m_dataRow
			End Get

			Set(ByVal Value As EmailDataSet.EmailRow)
				Me.m_dataRow = Value
			End Set
		End Property
	End Class

	#End Region

#Region "Database related Events"

	''' <summary>
	''' Raised after each insert, update or delete statement. Within Update, an exception from a
	''' handler rolls back the whole batch.
	''' </summary>
	Public Event EmailUpdated As EmailUpdateEventHandler
	Private Sub OnEmailUpdated(ByVal e As EmailDataAdapter.EmailEventArgs)
		If EmailUpdatedEvent IsNot Nothing Then
			RaiseEvent EmailUpdated(Me, e)
		End If
	End Sub

		Public Event EmailUpdating As EmailUpdateEventHandler
	Private Sub OnEmailUpdating(ByVal e As EmailDataAdapter.EmailEventArgs)
		If EmailUpdatingEvent IsNot Nothing Then
			RaiseEvent EmailUpdating(Me, e)
		End If
	End Sub

	Public Delegate Sub EmailUpdateEventHandler(ByVal sender As Object, ByVal e As EmailDataAdapter.EmailEventArgs)

#End Region

#End Region


#Region "Cleanup and Initialization"

	''' <summary>
	''' Every public entry point ends here, disposing the store that its InitializeMembers call
	''' created.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Resets the per-call state. The transaction is taken from the thread's named data slot only
	''' when none was set, so an explicitly assigned Transaction wins.
	''' </summary>
	Private Sub Initialize()

		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly())

		Me.RcdFound32 = 0

		Me.scmdbuf = ""

		recordCount = 0

		_Gxremove = False

		' Plain Object placeholders never equal a database value. ReadRowEmail replaces them
		' before any concurrency check in Update.
		Me.m__PrimaryEmailOriginal = New Object
		Me.m__EmailAddressOriginal = New Object
		Me.m__ClientGUIDOriginal = New Object

		Me.IsModified = 0

		m_WhereString = ""

		If Transaction Is Nothing Then 
			Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If


	End Sub

#Region "Exceptions"

	''' <summary>
	''' Thrown by the key-based Fill when no Email row has the requested key.
	''' </summary>
	<Serializable()> Public Class EmailNotFoundException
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
		''' The protected serialization constructor goes with the Serializable attribute so the
		''' exception can be deserialized.
		''' </summary>
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
	MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown by CheckExtendedTableEmail when the address does not match the pattern.
	''' </summary>
	<Serializable()> Public Class EmailAddressInvalidValue
		Inherits Deklarit.UserException

		Public Sub New()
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

	''' <summary>
	''' Thrown when a write fails its foreign-key check and the referenced Client row does not
	''' exist.
	''' </summary>
	<Serializable()> Public Class ClientForeignKeyNotFoundException
	Inherits Deklarit.ForeignKeyNotFoundException

	Public Sub New()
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

	''' <summary>
	''' Thrown when a write reports a foreign-key error although the Client row exists.
	''' </summary>
	<Serializable()> Public Class ForeignKeyNotFoundException
	Inherits Deklarit.ForeignKeyNotFoundException

	Public Sub New()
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

	''' <summary>
	''' Thrown when the concurrency read finds the row locked.
	''' </summary>
	<Serializable()> Public Class EmailDataLockedException
	Inherits Deklarit.DataLockedException

	Public Sub New()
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

	''' <summary>
	''' Thrown when the stored row is gone or differs from the values originally read.
	''' </summary>
	<Serializable()> Public Class EmailDataChangedException
	Inherits Deklarit.DataChangedException

	Public Sub New()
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

	''' <summary>
	''' Thrown when an insert hits an existing EmailGUID.
	''' </summary>
	<Serializable()> Public Class EmailDuplicateKeyException
	Inherits Deklarit.DuplicateKeyException

	Public Sub New()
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



#End Region

#End Region

End Class

End Namespace
