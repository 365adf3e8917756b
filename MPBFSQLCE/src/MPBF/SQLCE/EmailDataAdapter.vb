' Reads and writes rows of the Email table in a SQL Server Compact database through a typed
' EmailDataSet, exposing both the standard IDataAdapter contract and IEmailDataAdapter. Each
' public method calls InitializeMembers to build a fresh DataStore, opens a connection with the
' current transaction, does its work and disposes the store in Cleanup. Reads go through one scan
' cycle: a Scan method opens a reader and copies the first row into the scratch row rowEmail, then
' LoadDataEmail skips startRow rows, adds up to maxRows rows to the table and closes the reader.
' Update walks changed rows inside one database transaction, choosing insert, update or delete per
' row, and raises EmailUpdating before and EmailUpdated after each statement. Because rowEmail,
' RcdFound32, Gx_mode and the reader fields are instance fields shared between these steps, an
' instance handles one call at a time.
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Reflection
Imports System.Resources
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Diagnostics
Imports Deklarit.Services

Namespace MPBF.SQLCE

''' <summary>
''' Keeps no state that lasts between public calls: InitializeMembers resets the working fields at
''' the start of each one.
''' </summary>
Public Class EmailDataAdapter
	Implements System.Data.IDataAdapter
	Implements IEmailDataAdapter

#Region "Member Variables"
	''' <summary>
	''' Target of the current call. InitializeMembers replaces it with an empty set, so each method
	''' then points it at the caller's dataset.
	''' </summary>
	Private EmailSet As EmailDataSet
	''' <summary>
	''' Passed to GetReadWriteConnection on every call; Initialize fills it from the thread's
	''' transaction slot when it is Nothing.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Scratch row. Scans copy column values into it before it is added to the table, lookups put
	''' their key in it, and Update points it at each changed row in turn.
	''' </summary>
	Private rowEmail As EmailDataSet.EmailRow
    ''' <summary>
    ''' Created by GetFillParameters. Once element 0 has a value, Fill(EmailDataSet) loads only the
    ''' row with that EmailGUID.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter


	''' <summary>
	''' Column order here must match reader ordinals 0 to 3 read by ScanLoadEmail.
	''' </summary>
	Private Readonly m_SelectString32 As String = "TM1.[EmailGUID], TM1.[PrimaryEmail], TM1.[EmailAddress], TM1.[ClientGUID]"
#End Region
    ''' <summary>
    ''' Must run before any connection is taken, because Cleanup disposes dsDefault at the end of
    ''' every call and the next call needs a new store.
    ''' </summary>
    Private Sub InitializeMembers()
        EmailSet = New EmailDataSet
        Me.Initialize()

        ' The same slot name is used by Initialize to find an ambient transaction for the thread.
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

#Region "IDataAdapter Explicit Interface Implementation"

#Region "Basic ADO.NET implementation"
    ''' <summary>
    ''' Not part of IDataAdapter. Setting it before a call makes that call's statements join the
    ''' given transaction.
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
	''' The setter discards the value, so the getter returns Passthrough whatever a caller assigns.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' As with MissingMappingAction, assignments are discarded and Ignore is returned.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' Builds a new empty collection on every read, so mappings added through it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Dim tbCollection As ITableMappingCollection
			Dim tbTypedCollection As System.Data.Common.DataTableMappingCollection

			tbTypedCollection = New System.Data.Common.DataTableMappingCollection
			tbCollection = tbTypedCollection
			Return tbCollection
		End Get
	End Property
		''' <summary>
		''' Returns the tables already in the dataset without reading the database; schemaType is
		''' not used. A dataset with no tables gives an empty array, since the bound is -1.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
			Dim dataTables(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables().CopyTo(dataTables, 0)
			Return dataTables
		End Function
#End Region

	''' <summary>
	''' Both record overloads read the EmailGUID column and delegate to the GUID overload; a value
	''' that is not a Guid fails the CType.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As EmailDataSet, ByVal dataRecord As IDataRecord) As Integer
		Return Fill(dataSet, CType(dataRecord("EmailGUID"), System.Guid))
	End Function

	Public Overridable Function Fill(ByVal dataSet As EmailDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("EmailGUID"), System.Guid))
	End Function

	''' <summary>
	''' Throws EmailNotFoundException when no row has the GUID, and otherwise returns 0 rather than
	''' a row count.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As EmailDataSet, ByVal emailGUID As System.Guid) As Integer Implements IEmailDataAdapter.Fill
		If Not Me.FillByEmailGUID(dataSet, emailGUID) Then
			Throw New EmailNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), New Object() {Me.resourceManagerTables.GetString("Email")}))
		End If
		Return 0

	End Function

    ''' <summary>
    ''' Loads one row when a fill parameter value was set, otherwise every row of the table.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As EmailDataSet) As Integer Implements IEmailDataAdapter.Fill
        ' AndAlso stops the index into the array when GetFillParameters was never called.
        If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
            ' The value goes through ToString, so it may be a Guid or a string in GUID format.
            Me.Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()

                Me.connDefault = dsDefault.GetReadWriteConnection(Transaction)
                Me.EmailSet = dataSet
                ' Start 0 skips nothing. maxRows -1 never equals the row counter, which starts at
                ' 0 and only grows, so every row is loaded.
                Me.LoadChildEmail(0, -1)
                ' Marks the loaded rows Unchanged so a later Update does not treat them as new
                ' rows to insert.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Returns True when at least one matching row was loaded.
    ''' </summary>
    Public Overridable Function FillByEmailGUID(ByVal dataSet As EmailDataSet, ByVal emailGUID As System.Guid) As Boolean Implements IEmailDataAdapter.FillByEmailGUID
        InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(Transaction)

			EmailSet = dataSet
			' The key goes into a detached row that is never added to the table; ScanByEmailGUID
			' reads the key from it and the scan then overwrites its columns.
			rowEmail = EmailSet.Email.NewEmailRow
			rowEmail.EmailGUID = emailGUID
			LoadByEmailGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' Cleanup only disposes the store, so RcdFound32 still holds the result set by
		' LoadDataEmail.
		If Me.RcdFound32 = 0 Then
			Return False
		End If
		Return True

	End Function

	''' <summary>
	''' Loads every email of one client in EmailGUID order. Returns 0, not the number of rows.
	''' </summary>
	Public Overridable Function FillByClientGUID(ByVal dataSet As EmailDataSet, ByVal clientGUID As System.Guid) As Integer Implements IEmailDataAdapter.FillByClientGUID
        InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(Transaction)

			EmailSet = dataSet
			rowEmail = EmailSet.Email.NewEmailRow
			rowEmail.ClientGUID = clientGUID
			LoadByClientGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paging happens while reading: with startRow 10 and maxRows 5, rows 11 to 15 in EmailGUID
	''' order are loaded and the first ten are read and skipped.
	''' </summary>
	Public Overridable Function FillPageByClientGUID(ByVal dataSet As EmailDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IEmailDataAdapter.FillPageByClientGUID
        InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(Transaction)

			EmailSet = dataSet
			rowEmail = EmailSet.Email.NewEmailRow
			rowEmail.ClientGUID = clientGUID
			LoadByClientGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' InitializeMembers runs inside the Try, so Cleanup also runs if setup fails.
	''' </summary>
	Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IEmailDataAdapter.GetRecordCountByClientGUID
        Try
            InitializeMembers()

            Return Me.GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Cleanup()
        End Try

	End Function

	Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Transaction)
        ' The ? is a positional parameter filled by index 0 below.
        cmEmailSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Email] WHERE [ClientGUID] = ? ", False)
        ' Parameters are added only when the command comes back without any, so a command that
        ' already has them does not get duplicates.
        If cmEmailSelect1.IDbCommand.Parameters.Count = 0 Then
            cmEmailSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
		cmEmailSelect1.SetParameterGuid(0, clientGUID)
		EmailSelect1 = cmEmailSelect1.FetchData
		' A null first column counts as 0.
		If (EmailSelect1.IsDBNull(0)) Then
			recordCount = 0
		Else
			recordCount = EmailSelect1.GetInt32(0)
		End If
		EmailSelect1.Close()
		Return recordCount

	End Function

	''' <summary>
	''' A typed EmailDataSet is filled directly. Any other DataSet gets a temporary typed set,
	''' filled with all rows and merged in. Both paths return 0.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IEmailDataAdapter.Fill
		EmailSet = TryCast(dataSet, EmailDataSet)
		If Not EmailSet Is Nothing Then
			Return Fill(EmailSet)
		Else
			EmailSet = New EmailDataSet
			Fill(EmailSet)
			dataSet.Merge(EmailSet)

			Return (0)
		End If

	End Function		

	''' <summary>
	''' Same paging rules as FillPageByClientGUID, applied to the whole table.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As EmailDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IEmailDataAdapter.FillPage
        InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(Transaction)

			EmailSet = dataSet
			LoadChildEmail(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0

	End Function

	Public Overridable Function GetRecordCount() As Integer Implements IEmailDataAdapter.GetRecordCount
        Try
            InitializeMembers()

            Return Me.GetInternalRecordCount
        Finally
            Cleanup()
        End Try

	End Function

	Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(Transaction)
        cmEmailSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Email] ", False)
        EmailSelect2 = cmEmailSelect2.FetchData
		If (EmailSelect2.IsDBNull(0)) Then
			recordCount = 0
		Else
			recordCount = EmailSelect2.GetInt32(0)
		End If
		EmailSelect2.Close()
		Return recordCount

	End Function
	''' <summary>
	''' Creates a one-element array once and returns it. Callers set element 0's Value to make
	''' Fill(EmailDataSet) load a single EmailGUID.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If Me.fillDataParameters Is Nothing Then
            Me.fillDataParameters = New SqlCeParameter() {New SqlCeParameter("EmailGUID", SqlDbType.UniqueIdentifier)}

		End If
		Return Me.fillDataParameters
	End Function

	''' <summary>
	''' Saves every changed row of the Email table in one transaction. Any failure rolls back all
	''' the rows, and the dataset keeps its pending changes.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IEmailDataAdapter.Update
        InitializeMembers()

        ' TryCast leaves Nothing as Nothing and turns a DataSet of any other type into Nothing,
        ' which is caught below as ArgumentException.
        EmailSet = TryCast(dataSet, EmailDataSet)

        ' The connection is taken before the type check, so the ArgumentException branch also
        ' calls Cleanup.
        connDefault = dsDefault.GetReadWriteConnection(Transaction)

        If Not EmailSet Is Nothing Then
            Try
                connDefault.BeginTransaction()
                For Each rowEmail In EmailSet.Email
                    ' Rows that Helpers.IsRowChanged reports as unchanged get no statement.
                    If Helpers.IsRowChanged(rowEmail) Then
                        ' Must come first: it sets Gx_mode and _Gxremove, and for a deleted row it
                        ' swaps rowEmail for a copy holding the original values.
                        ReadRowEmail()
                        If rowEmail.RowState = DataRowState.Added Then
                            InsertEmail()
                        Else
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateEmail()
                            End If
                        End If
                    End If
                Next
                connDefault.Commit()
                ' Runs only after Commit, so rows keep their pending state if the commit throws.
                dataSet.AcceptChanges()
            Catch ex As Exception

                connDefault.Rollback()

                ' Rethrown after the rollback so the caller still sees the failure.
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            ' Reached when dataSet is Nothing or is not an EmailDataSet.
            Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
        End If
        Return (0)
    End Function

	Private Sub LoadRowEmail()
		Me.AddRowEmail()
	End Sub

	''' <summary>
	''' Original values are read only for rows that have them. An Added row has no Original version,
	''' so its current values are used instead.
	''' </summary>
	Private Sub ReadRowEmail()
		Gx_mode = Deklarit.Utils.Mode.FromRowState(rowEmail.RowState)
		If rowEmail.RowState <> DataRowState.Added Then
			m__PrimaryEmailOriginal = rowEmail("PrimaryEmail", DataRowVersion.Original)
			m__EmailAddressOriginal = rowEmail("EmailAddress", DataRowVersion.Original)
			m__ClientGUIDOriginal = rowEmail("ClientGUID", DataRowVersion.Original)
		Else
			m__PrimaryEmailOriginal = rowEmail("PrimaryEmail")
			m__EmailAddressOriginal = rowEmail("EmailAddress")
			m__ClientGUIDOriginal = rowEmail("ClientGUID")
		End If
		_Gxremove = rowEmail.RowState = DataRowState.Deleted
		If _Gxremove Then
			' A Deleted row's current values cannot be read, so the statements that follow work on
			' a copy built from its original values.
			rowEmail = CType(DataSetUtil.CloneOriginalDataRow(rowEmail), EmailDataSet.EmailRow)
		End If
	End Sub

	''' <summary>
	''' Checks run in order: address pattern, then EmailGUID and ClientGUID not Guid.Empty, then
	''' address length. An address without "@", such as "abc", cannot match the pattern and raises
	''' EmailAddressInvalidValue.
	''' </summary>
	Private Sub CheckExtendedTableEmail()
		'check validity on 'EmailAddressInvalidValue' allowedPattern = \w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*
		If Not StringUtil.RegExMatch(rowEmail.EmailAddress, "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*") Then
			Throw New EmailAddressInvalidValue("Invalid Email Address Value")
		End If

		If System.Guid.Empty.Equals(rowEmail.EmailGUID) Then
			Throw New EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), New Object() {"Email GUID"}))
		End If

		If System.Guid.Empty.Equals(rowEmail.ClientGUID) Then
			Throw New EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), New Object() {"Client GUID"}))
		End If

		If rowEmail.EmailAddress.Length = 0 Then
			Throw New EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), New Object() {"Email Address"}))
		End If

	End Sub

	''' <summary>
	''' Called after a statement reports a foreign key error. A missing Client row raises
	''' ClientForeignKeyNotFoundException. Otherwise the method still throws, using the generic
	''' ForeignKeyNotFoundException nested in this class.
	''' </summary>
	Private Sub CheckIntegrityErrorsEmail()
		Dim reader As IDataReader

        Dim cm As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
		cm.SetParameterGuid(0, rowEmail("ClientGUID"))
		reader = cm.FetchData
		' No row after the fetch means the referenced Client does not exist.
		If Not cm.HasMoreRows Then
			reader.Close()
			Throw New ClientForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), New Object() {Me.resourceManagerTables.GetString("Client")}))
		End If
		reader.Close()

		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub

	''' <summary>
	''' Looks up rowEmail's EmailGUID and, when found, overwrites rowEmail's columns with the stored
	''' values and sets RcdFound32 to 1; otherwise RcdFound32 is 0.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim reader As IDataReader

        Dim cm As ReadWriteCommand = connDefault.GetNewCommand("SELECT [EmailGUID], [PrimaryEmail], [EmailAddress], [ClientGUID] FROM [Email] WHERE [EmailGUID] = ? ", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("EmailGUID", SqlDbType.UniqueIdentifier))
        End If
		cm.SetParameterGuid(0, rowEmail("EmailGUID"))
		reader = cm.FetchData
		If cm.HasMoreRows Then
			RcdFound32 = 1
			rowEmail("EmailGUID") = dsDefault.Db.GetGuidNE(reader, 0)
			rowEmail("PrimaryEmail") = dsDefault.Db.GetBoolean(reader, 1)
			rowEmail("EmailAddress") = dsDefault.Db.GetStringNE(reader, 2)
			rowEmail("ClientGUID") = dsDefault.Db.GetGuidNE(reader, 3)

			' stores values for validate check.
			sMode32 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode32
		Else
			RcdFound32 = 0
		End If
		reader.Close()
	End Sub

	''' <summary>
	''' Order: validate, raise EmailUpdating, run INSERT, map duplicate-key and foreign key errors
	''' to exceptions, raise EmailUpdated. A handler or check that throws stops the insert, and
	''' Update rolls back the transaction.
	''' </summary>
	Private Sub InsertEmail()
        CheckExtendedTableEmail()
        AfterConfirmEmail()
        Dim cm As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [Email] ([EmailGUID], [PrimaryEmail], [EmailAddress], [ClientGUID]) VALUES (?, ?, ?, ?)", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("EmailGUID", SqlDbType.UniqueIdentifier))
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("PrimaryEmail", SqlDbType.Bit))
            ' Length 50 is the declared size of EmailAddress.
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("EmailAddress", SqlDbType.NVarChar, 50))
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If

        ' These masks go with the DupKey and ForeignKeyError checks after ExecuteStmt, which turn
        ' those conditions into this adapter's exceptions.
        cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.FKError
        cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.DupKeyIgnore

        ' Indexes follow the order of the ? placeholders in VALUES, since the parameters are
        ' positional.
        cm.SetParameterGuid(0, rowEmail("EmailGUID"))
        cm.SetParameter(1, rowEmail("PrimaryEmail"))
        cm.SetParameterString(2, rowEmail("EmailAddress"))
        cm.SetParameterGuid(3, rowEmail("ClientGUID"))

        cm.ExecuteStmt()

        If cm.DupKey Then
            Throw New EmailDuplicateKeyException(Me.resourceManager.GetString("noupdate"))
        End If

        If cm.ForeignKeyError Then
            Me.CheckIntegrityErrorsEmail()
        End If

        Me.OnEmailUpdated(New EmailEventArgs(rowEmail, StatementType.Insert))
        EndLevelEmail()
    End Sub

    ''' <summary>
    ''' Same sequence as InsertEmail, but only foreign key errors are masked. The key is the last
    ''' parameter because it appears last, in the WHERE clause.
    ''' </summary>
    Private Sub UpdateEmail()
        CheckExtendedTableEmail()
        AfterConfirmEmail()
        Dim cm As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [Email] SET [PrimaryEmail]=?, [EmailAddress]=?, [ClientGUID]=?  WHERE [EmailGUID] = ?", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("PrimaryEmail", SqlDbType.Bit))
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("EmailAddress", SqlDbType.NVarChar, 50))
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("EmailGUID", SqlDbType.UniqueIdentifier))
        End If

        cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.FKError

        cm.SetParameter(0, rowEmail("PrimaryEmail"))
        cm.SetParameterString(1, rowEmail("EmailAddress"))
        cm.SetParameterGuid(2, rowEmail("ClientGUID"))
        cm.SetParameterGuid(3, rowEmail("EmailGUID"))

        cm.ExecuteStmt()

        If cm.ForeignKeyError Then
            Me.CheckIntegrityErrorsEmail()
        End If

        Me.OnEmailUpdated(New EmailEventArgs(rowEmail, StatementType.Update))
        EndLevelEmail()
    End Sub
	''' <summary>
	''' Gx_mode is set to Delete before AfterConfirmEmail so EmailUpdating handlers see the delete.
	''' Deleted rows skip CheckExtendedTableEmail.
	''' </summary>
	Private Sub Delete()
		Gx_mode = StatementType.Delete
		AfterConfirmEmail()
        Dim cm As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [Email]  WHERE [EmailGUID] = ?", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(New SqlCeParameter("EmailGUID", SqlDbType.UniqueIdentifier))
        End If

        cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.FKError
        cm.SetParameterGuid(0, rowEmail("EmailGUID"))

        cm.ExecuteStmt()

        Me.OnEmailUpdated(New EmailEventArgs(rowEmail, StatementType.Delete))
        ' Acts on rowEmail, which ReadRowEmail replaced with a copy of the original values.
        rowEmail.Delete()
        sMode32 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelEmail()
        Gx_mode = sMode32
    End Sub
    ''' <summary>
    ''' Clears the modified flag after each row's statement.
    ''' </summary>
    Private Sub EndLevelEmail()
		IsModified = 0
	End Sub


	''' <summary>
	''' startRow and maxRows are not used here; LoadDataEmail applies them after the scan opens.
	''' </summary>
	Private Sub ScanByEmailGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[EmailGUID] = ?"

        ' The SQL is built only from constant text; the key value goes through the ? parameter.
        Dim strDynSelect As String = "SELECT " & m_SelectString32 & "  FROM [Email] TM1" + m_WhereString + "  ORDER BY TM1.[EmailGUID] "
        cmEmailSelect4 = connDefault.GetNewCommand(strDynSelect, False)
        If cmEmailSelect4.IDbCommand.Parameters.Count = 0 Then
            cmEmailSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("EmailGUID", SqlDbType.UniqueIdentifier))
        End If
		cmEmailSelect4.SetParameterGuid(0, rowEmail("EmailGUID"))
		' The first row is already available after FetchData: ScanLoadEmail reads HasMoreRows
		' without calling Read.
		EmailSelect4 = cmEmailSelect4.FetchData
		RcdFound32 = 0
		ScanLoadEmail
	End Sub

	Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientGUID] = ?"

        Dim strDynSelect As String = "SELECT " & m_SelectString32 & "  FROM [Email] TM1" + m_WhereString + "  ORDER BY TM1.[EmailGUID] "
        cmEmailSelect4 = connDefault.GetNewCommand(strDynSelect, False)
        If cmEmailSelect4.IDbCommand.Parameters.Count = 0 Then
            cmEmailSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
		cmEmailSelect4.SetParameterGuid(0, rowEmail("ClientGUID"))
		EmailSelect4 = cmEmailSelect4.FetchData
		RcdFound32 = 0
		ScanLoadEmail
	End Sub

	''' <summary>
	''' With no WHERE clause the command has no parameters, so none are added. Rows come in
	''' EmailGUID order, which gives paging a stable order.
	''' </summary>
	Private Sub ScanStartEmail(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""

        Dim strDynSelect As String = "SELECT " & m_SelectString32 & "  FROM [Email] TM1" + m_WhereString + "  ORDER BY TM1.[EmailGUID] "
        cmEmailSelect4 = connDefault.GetNewCommand(strDynSelect, False)
        EmailSelect4 = cmEmailSelect4.FetchData
		RcdFound32 = 0
		ScanLoadEmail
	End Sub

	''' <summary>
	''' Moves the reader on and copies the new row into rowEmail, which LoadDataEmail has just
	''' replaced with a fresh row.
	''' </summary>
	Private Sub ScanNextEmail()
        cmEmailSelect4.HasMoreRows = EmailSelect4.Read
        RcdFound32 = 0
		ScanLoadEmail
	End Sub

	''' <summary>
	''' Moves the reader on without copying values; used only to pass over rows before the page
	''' starts.
	''' </summary>
	Private Sub SkipNextEmail()
        cmEmailSelect4.HasMoreRows = EmailSelect4.Read
        RcdFound32 = 0
        If cmEmailSelect4.HasMoreRows Then
            RcdFound32 = 1
        End If
	End Sub

	''' <summary>
	''' When the reader has no current row, RcdFound32 stays at the 0 the callers set beforehand.
	''' </summary>
	Private Sub ScanLoadEmail()

        Gx_mode = StatementType.Select

        If cmEmailSelect4.HasMoreRows Then
            RcdFound32 = 1
			rowEmail("EmailGUID") = dsDefault.Db.GetGuidNE(EmailSelect4, 0)
			rowEmail("PrimaryEmail") = dsDefault.Db.GetBoolean(EmailSelect4, 1)
			rowEmail("EmailAddress") = dsDefault.Db.GetStringNE(EmailSelect4, 2)
			rowEmail("ClientGUID") = dsDefault.Db.GetGuidNE(EmailSelect4, 3)
        End If
    End Sub

	''' <summary>
	''' Closes the scan reader; LoadDataEmail calls it once all rows are processed.
	''' </summary>
	Private Sub ScanEndEmail()
        EmailSelect4.Close()
	End Sub

	''' <summary>
	''' Raised before the statement runs. An exception from a handler reaches Update's Catch and
	''' rolls back the whole batch.
	''' </summary>
	Private Sub AfterConfirmEmail()
		OnEmailUpdating(New EmailEventArgs(rowEmail, Gx_mode))
	End Sub

	Private Sub CreateNewRowEmail()
		rowEmail = EmailSet.Email.NewEmailRow
	End Sub

	''' <summary>
	''' A fresh scratch row must exist before the scan, because ScanLoadEmail writes the first row
	''' into it.
	''' </summary>
	Private Sub LoadChildEmail(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowEmail()

		' BeginLoadData turns off notifications, index upkeep and constraints while rows are
		' added. EndLoadData turns them back on and can throw if the loaded rows break a
		' constraint. EnforceConstraints is saved and restored around the load.
		Dim tempEC As Boolean = Me.EmailSet.EnforceConstraints
		EmailSet.Email.BeginLoadData()
		ScanStartEmail(startRow, maxRows)
		LoadDataEmail(startRow, maxRows)
		EmailSet.Email.EndLoadData()
		Me.EmailSet.EnforceConstraints = tempEC

	End Sub

	''' <summary>
	''' With rows A, B, C, D, startRow 1 and maxRows 2: the scan loads A; one skip moves the reader
	''' to B; ScanLoadEmail copies B; the loop adds B, reads C, adds C, reads D and stops at 2 rows,
	''' so B and C are added. A startRow past the end leaves RcdFound32 at 0 and adds nothing.
	''' maxRows 0 adds nothing; a negative value adds everything.
	''' </summary>
	Private Sub LoadDataEmail(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim countRows32 As Integer

		Do While RcdFound32 <> 0
			If startRow <= 0 Then Exit Do
			startRow = startRow - 1
			SkipNextEmail
		Loop

		countRows32 = 0
		If RcdFound32 <> 0 Then
			' Copies the row the reader now sits on, because skipping moved the reader without
			' updating rowEmail.
			ScanLoadEmail

			Do While RcdFound32 <> 0
				If countRows32 = maxRows Then Exit Do
				countRows32 = countRows32 + 1
				LoadRowEmail
				' A new row is needed after each add, since a DataRow can belong to a table only
				' once.
				CreateNewRowEmail
				ScanNextEmail
			Loop
		End If
		' Running past the last row leaves RcdFound32 at 0, so it is set back to 1 whenever rows
		' were added. FillByEmailGUID depends on this to report that a row was found.
		If (countRows32 > 0) Then
			RcdFound32 = 1
		End If

		ScanEndEmail

	End Sub

	''' <summary>
	''' Unlike LoadChildEmail it does not create a new scratch row, because rowEmail already holds
	''' the key that ScanByEmailGUID reads.
	''' </summary>
	Private Sub LoadByEmailGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim tempEC As Boolean = Me.EmailSet.EnforceConstraints
		EmailSet.Email.BeginLoadData()
		ScanByEmailGUID(startRow, maxRows)
		LoadDataEmail(startRow, maxRows)
		EmailSet.Email.EndLoadData()
		Me.EmailSet.EnforceConstraints = tempEC
	End Sub

	Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim tempEC As Boolean = Me.EmailSet.EnforceConstraints
		EmailSet.Email.BeginLoadData()
		ScanByClientGUID(startRow, maxRows)
		LoadDataEmail(startRow, maxRows)
		EmailSet.Email.EndLoadData()
		Me.EmailSet.EnforceConstraints = tempEC
	End Sub

	Private Sub AddRowEmail()
		EmailSet.Email.AddEmailRow(rowEmail)
	End Sub

#End Region

#Region "Events"

	''' <summary>
	''' Passed to both events, with the row being saved and the statement type it gets. Row can be
	''' replaced by a handler.
	''' </summary>
	Public Class EmailEventArgs
		Inherits EventArgs

		Private m_statementType As StatementType
		Private m_dataRow As EmailDataSet.EmailRow

		Public Sub New(ByVal row As EmailDataSet.EmailRow, ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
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
				m_dataRow = Value
			End Set
		End Property

	End Class

	''' <summary>
	''' Raised after the statement has run but before Update commits, so a handler that throws still
	''' causes a rollback.
	''' </summary>
	Public Event EmailUpdated As EmailUpdateEventHandler
	Private Sub OnEmailUpdated(ByVal e As EmailEventArgs)
		If Not EmailUpdatedEvent Is Nothing Then
			RaiseEvent EmailUpdated(Me, e)
		End If
	End Sub

	Public Event EmailUpdating As EmailUpdateEventHandler
	Private Sub OnEmailUpdating(ByVal e As EmailEventArgs)
		If Not EmailUpdatingEvent Is Nothing Then
			RaiseEvent EmailUpdating(Me, e)
		End If
	End Sub

#End Region

	''' <summary>
	''' Every public method ends here, so the store from InitializeMembers does not outlive the
	''' call.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Resets every per-call field so values from an earlier call do not carry over.
	''' </summary>
	Private Sub Initialize()

		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

		RcdFound32 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__PrimaryEmailOriginal = New Object
		m__EmailAddressOriginal = New Object
		m__ClientGUIDOriginal = New Object
		IsModified = 0
		m_WhereString = ""

        ' Create a default Transaction if the 
        ' Transaction property is not set.
        If Me.Transaction Is Nothing Then
            ' Uses thread-local data: a transaction stored in the named slot on this thread is
            ' picked up automatically. An empty slot leaves Transaction as Nothing.
            Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If

    End Sub

#Region "Member Variables"

    ''' <summary>
    ''' 1 when the current scan position or the last fill holds a row, otherwise 0.
    ''' </summary>
    Private RcdFound32 As Short
    Private IsModified As Short
    Private recordCount As Int32 'Used for counting the record
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' True while Update is handling a row in the Deleted state.
    ''' </summary>
    Private _Gxremove As Boolean
    Private dsDefault As DataStore

    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As ReadWriteConnection
    Private cmEmailSelect1 As ReadWriteCommand
    Private EmailSelect1 As IDataReader
    Private cmEmailSelect2 As ReadWriteCommand
    Private EmailSelect2 As IDataReader
    ''' <summary>
    ''' Command and reader shared by all the Scan methods across one load.
    ''' </summary>
    Private cmEmailSelect4 As ReadWriteCommand
    Private EmailSelect4 As IDataReader

    ''' <summary>
    ''' Statement type of the row being handled; passed to EmailUpdating.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Private sMode32 As System.Data.StatementType
    Private m__PrimaryEmailOriginal As Object
    Private m__EmailAddressOriginal As Object
    Private m__ClientGUIDOriginal As Object
#End Region
    Public Delegate Sub EmailUpdateEventHandler(ByVal sender As Object, ByVal e As EmailEventArgs)

#Region "Exceptions"


	<Serializable()> Public Class EmailNotFoundException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown by CheckExtendedTableEmail when the address does not match the pattern.
	''' </summary>
	<Serializable()> Public Class EmailAddressInvalidValue
		Inherits UserException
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

	''' <summary>
	''' Thrown when the Client row an email points to is missing.
	''' </summary>
	<Serializable()> Public Class ClientForeignKeyNotFoundException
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
	''' <summary>
	''' Inside this class the unqualified name resolves to this nested type, so
	''' CheckIntegrityErrorsEmail throws this type and not the Deklarit base type.
	''' </summary>
	<Serializable()> Public Class ForeignKeyNotFoundException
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
	''' <summary>
	''' Thrown by InsertEmail when the EmailGUID already exists.
	''' </summary>
	<Serializable()> Public Class EmailDuplicateKeyException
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
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
#End Region

End Class
End Namespace
