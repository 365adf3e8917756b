' Moves rows of the Account table between a SQL Server Compact database and a typed
' AccountDataSet, acting as an IDataAdapter. Each public read starts with InitializeMembers, which
' builds a fresh DataStore and resets the per-call state. It then takes a connection, opens a
' reader through ScanStartAccount or ScanByAccountGUID, lets LoadDataAccount copy rows into
' rowAccount and append them, and ends with Cleanup, which disposes the store. Update writes every
' changed row inside one connection transaction, choosing INSERT, UPDATE or DELETE from the row
' state, and raises AccountUpdating before and AccountUpdated after each statement. All steps
' share instance fields such as rowAccount, RcdFound111 and the open readers, so calls on one
' instance must not overlap.
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports System.Runtime.Serialization

Namespace MPBF.SQLCE
Public Class AccountDataAdapter
	Implements System.Data.IDataAdapter, IAccountDataAdapter

	' Dataset for this Data Adapter
	Private AccountSet As AccountDataSet

    ' Table Transaction
    Private daCurrentTransaction As System.Data.IDbTransaction

	''' <summary>
	''' Row being loaded or written; the scan helpers copy reader values into it, and the Update
	''' loop uses this field itself as its loop variable, so every helper sees the current row.
	''' </summary>
	Private rowAccount As AccountDataSet.AccountRow
	''' <summary>
	''' Created on demand by GetFillParameters; once a caller sets its first Value, Fill(dataSet)
	''' loads only that GUID instead of the whole table.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Column list for both scans; ScanLoadAccount reads these columns by ordinal 0 to 5, so the
    ''' order here must match it.
    ''' </summary>
    Private Const m_SelectString111 As String = "TM1.[AccountGUID], TM1.[AccountName], TM1.[AccountAbbreviation], TM1.[AccountDescription], TM1.[AccountTypeID], TM1.[AccountColour]"

	''' <summary>
	''' Runs at the start of every public data call; Initialize runs before the DataStore is built
	''' so that the thread-slot transaction is already in Transaction.
	''' </summary>
	Private Sub InitializeMembers()
		AccountSet = New AccountDataSet
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

    ''' <summary>
    ''' When set, connections are obtained for this transaction; when Nothing, Initialize fills it
    ''' from the thread data slot.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction Implements IAccountDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so the getter always reports Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so the getter always reports Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is built on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Does not query the database and ignores schemaType; it returns the tables already in the
    ''' dataset, or a zero-length array when it has none, since dt(-1) declares an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dt(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dt, 0)
        Return dt
    End Function

    ''' <summary>
    ''' The key is taken from the record's AccountGUID column, and the cast fails if that value is
    ''' not a Guid.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As AccountDataSet, _
                                     ByVal dataRecord As System.Data.IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord.Item("AccountGUID"), Guid))
    End Function

    Public Overridable Function Fill(ByVal dataSet As AccountDataSet, _
                                     ByVal dataRecord As System.Data.DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord.Item("AccountGUID"), Guid))
    End Function

    ''' <summary>
    ''' Returns 0 rather than a row count; a missing row surfaces only as AccountNotFoundException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As AccountDataSet, _
                                     ByVal accountGUID As System.Guid) As Integer Implements IAccountDataAdapter.Fill
        If Not FillByAccountGUID(dataSet, accountGUID) Then

            ' The message comes from the "inex" resource, formatted with the table's display name
            ' from the Tables resource set.
            Throw New AccountNotFoundException(String.Format( _
                    System.Globalization.CultureInfo.InvariantCulture, _
                    resourceManager.GetString("inex"), _
                    resourceManagerTables.GetString("Account")))
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Loads the single account named by the fill parameter when one has been set; otherwise it
    ''' loads every row in GUID order.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As AccountDataSet) As Integer Implements IAccountDataAdapter.Fill

        ' A missing parameter array or a Nothing value falls through to the full load; the value
        ' is parsed through ToString, so either a Guid or a GUID string works.
        If fillDataParameters IsNot Nothing AndAlso fillDataParameters(0).Value IsNot Nothing Then

            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))

        Else

            Try
                InitializeMembers()

                ' The connection must exist before LoadChildAccount, because the scan commands are
                ' created on connDefault.
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                AccountSet = dataSet

                ' With maxRows at -1 the counter can never equal it, so the loop stops only when
                ' the reader runs out.
                LoadChildAccount(0, -1)

                ' Marks the loaded rows Unchanged, so a later Update does not take them for new
                ' rows and insert them again.
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Returns True when the key was found; the new row is given the key first because
    ''' ScanByAccountGUID reads its parameter from rowAccount, and that same row then receives the
    ''' data and is added.
    ''' </summary>
    Public Overridable Function FillByAccountGUID(ByVal dataSet As AccountDataSet, _
                                                  ByVal accountGUID As Guid) As Boolean Implements IAccountDataAdapter.FillByAccountGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AccountSet = dataSet
            rowAccount = AccountSet.Account.NewAccountRow

            rowAccount.AccountGUID = accountGUID

            LoadByAccountGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            Cleanup()
        End Try
        ' RcdFound111 survives Cleanup; LoadDataAccount leaves it at 1 when at least one row was
        ' loaded, so one match gives True and none gives False.
        If RcdFound111 = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' A typed AccountDataSet is filled directly; any other DataSet gets a temporary AccountDataSet
    ''' that is filled and then merged in.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer _
            Implements System.Data.IDataAdapter.Fill, IAccountDataAdapter.Fill
        AccountSet = TryCast(dataSet, AccountDataSet)

        Dim tb As AccountDataSet = AccountSet
        If tb IsNot Nothing Then

            Return Fill(tb)

        Else

            AccountSet = New AccountDataSet
            Fill(AccountSet)
			' Merge copies the Account table and its rows into the caller's untyped dataset.
			dataSet.Merge(AccountSet)
	        Return 0

        End If

    End Function

    ''' <summary>
    ''' Skips startRow rows and loads at most maxRows in GUID order: startRow 20 with maxRows 10
    ''' loads the 21st to 30th rows, maxRows 0 loads none, and a negative maxRows loads the rest.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As AccountDataSet, _
                                         ByVal startRow As Integer, _
                                         ByVal maxRows As Integer) As Integer Implements IAccountDataAdapter.FillPage

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AccountSet = dataSet

            LoadChildAccount(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Gets its own DataStore and disposes it again, so it can be called between fills.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IAccountDataAdapter.GetRecordCount

        Dim nRows As Integer

        Try
            InitializeMembers()

            nRows = GetInternalRecordCount()

        Finally
            Cleanup()
        End Try

        Return nRows
    End Function

    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' COUNT(*) returns a single row; a NULL there is treated as 0.
        cmAccountSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Account] ", False)

        AccountSelect1 = cmAccountSelect1.FetchData()

        If AccountSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AccountSelect1.GetInt32(0)
        End If

        AccountSelect1.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' The same array is returned on every later call, so a Value set by the caller stays in effect
    ''' for later Fill(dataSet) calls.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() _
            Implements System.Data.IDataAdapter.GetFillParameters

        If (fillDataParameters Is Nothing) Then
            Dim paramGUID As New SqlCeParameter("AccountGUID",  _
                                                SqlDbType.UniqueIdentifier)
            fillDataParameters = New SqlCeParameter() {paramGUID}
        End If

        Return fillDataParameters

    End Function

    ''' <summary>
    ''' All changed rows are written in one transaction; any exception rolls the whole batch back
    ''' and is thrown again, and AcceptChanges runs only after a successful commit.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer _
            Implements System.Data.IDataAdapter.Update, IAccountDataAdapter.Update

        InitializeMembers()

        AccountSet = TryCast(dataSet, AccountDataSet)
        ' The connection is taken before the type check, which is why the non-typed branch still
        ' calls Cleanup.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim tableAccount As AccountDataSet = AccountSet

        If tableAccount IsNot Nothing Then

            Try

                connDefault.BeginTransaction()

                ' Account
                For Each rowAccount In tableAccount.Account

                    ' Unchanged rows are skipped; ReadRowAccount must run first because it sets
                    ' Gx_mode and _Gxremove and, for a deleted row, swaps rowAccount for a copy
                    ' holding its original values.
                    If Deklarit.Data.Helpers.IsRowChanged(rowAccount) Then

                        ReadRowAccount()

                        ' Added is tested first and a deleted row goes through _Gxremove, so any
                        ' other changed state, such as Modified, becomes an UPDATE.
                        If rowAccount.RowState = DataRowState.Added Then
                            InsertAccount()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdateAccount()
                        End If

                    End If
                Next

                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try

        Else
            ' The DataStore made by InitializeMembers is disposed before the argument error is
            ' thrown.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0

    End Function

    Private Sub LoadRowAccount()

        AddRowAccount()

    End Sub

    ''' <summary>
    ''' Records the statement mode and the column values as they were before the edit; an added row
    ''' has no Original version, so its current values are stored instead.
    ''' </summary>
    Private Sub ReadRowAccount()

        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowAccount.RowState)

        If rowAccount.RowState <> DataRowState.Added Then
            m__AccountNameOriginal = rowAccount("AccountName", DataRowVersion.Original)
            m__AccountAbbreviationOriginal = rowAccount("AccountAbbreviation", DataRowVersion.Original)
            m__AccountDescriptionOriginal = rowAccount("AccountDescription", DataRowVersion.Original)
            m__AccountTypeIDOriginal = rowAccount("AccountTypeID", DataRowVersion.Original)
            m__AccountColourOriginal = rowAccount("AccountColour", DataRowVersion.Original)
        Else
            m__AccountNameOriginal = rowAccount("AccountName")
            m__AccountAbbreviationOriginal = rowAccount("AccountAbbreviation")
            m__AccountDescriptionOriginal = rowAccount("AccountDescription")
            m__AccountTypeIDOriginal = rowAccount("AccountTypeID")
            m__AccountColourOriginal = rowAccount("AccountColour")
        End If

        _Gxremove = (rowAccount.RowState = DataRowState.Deleted)

        If _Gxremove Then
            ' The current values of a deleted row cannot be read in ADO.NET, so the delete, its
            ' key parameter and the event arguments work on this copy.
            rowAccount = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowAccount), AccountDataSet.AccountRow)
        End If

    End Sub

    ''' <summary>
    ''' Insert and update reject an empty GUID key; Delete does not call this check.
    ''' </summary>
    Private Sub CheckExtendedTableAccount()

        If Guid.Empty.Equals(rowAccount.AccountGUID) Then
            Throw New Deklarit.EmptyNotAllowedException( _
                        String.Format(resourceManager.GetString("notnullempty"), "Account GUID"))
        End If

    End Sub

    ''' <summary>
    ''' Looks up rowAccount's key and overwrites the row's columns from the database, setting
    ''' RcdFound111 to 1 when found and 0 otherwise.
    ''' </summary>
    Private Sub GetByPrimaryKey()

        Dim daData As System.Data.IDataReader

        Dim cmAccount As ReadWriteCommand

        cmAccount = connDefault.GetNewCommand("SELECT [AccountGUID], [AccountName], [AccountAbbreviation], [AccountDescription], [AccountTypeID], [AccountColour] FROM [Account] WHERE [AccountGUID] = ? ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' one does not get a second.
        If cmAccount.IDbCommand.Parameters.Count = 0 Then
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
        End If

        cmAccount.SetParameterGuid(0, rowAccount.Item("AccountGUID"))

        daData = cmAccount.FetchData()

        If cmAccount.HasMoreRows Then

            RcdFound111 = 1
            rowAccount("AccountGUID") = dsDefault.Db.GetGuidNE(daData, 0)
            rowAccount("AccountName") = dsDefault.Db.GetString(daData, 1)
            rowAccount("AccountAbbreviation") = dsDefault.Db.GetString(daData, 2)
            rowAccount("AccountDescription") = dsDefault.Db.GetString(daData, 3)
            rowAccount("AccountTypeID") = dsDefault.Db.GetInt32(daData, 4)
            rowAccount("AccountColour") = dsDefault.Db.GetInt32NE(daData, 5)
            sMode111 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode111
        Else
            RcdFound111 = 0
            'No extends/hierarchy
            'No children
        End If

        daData.Close()

    End Sub

    ''' <summary>
    ''' Order is key check, AccountUpdating, INSERT, duplicate check, AccountUpdated; an exception
    ''' thrown by an Updating handler reaches Update's Catch and rolls back the batch.
    ''' </summary>
    Private Sub InsertAccount()

        CheckExtendedTableAccount()
        ' Check in AFTER TRN 
        AfterConfirmAccount()

        Dim cmAccount As ReadWriteCommand

        ' The six placeholders are bound by position, so the Add order and the SetParameter
        ' indexes must follow the column list; text lengths are 50, 10 and 255.
        cmAccount = connDefault.GetNewCommand("INSERT INTO [Account] ([AccountGUID], [AccountName], [AccountAbbreviation], [AccountDescription], [AccountTypeID], [AccountColour]) VALUES (?, ?, ?, ?, ?, ?)", False)
        If cmAccount.IDbCommand.Parameters.Count = 0 Then
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountName", SqlDbType.NVarChar, 50))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountAbbreviation", SqlDbType.NVarChar, 10))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountDescription", SqlDbType.NVarChar, 255))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountTypeID", SqlDbType.Int))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountColour", SqlDbType.Int))
        End If

        ' With DuplicateKeyEx added to the mask, the code checks DupKey after executing and throws
        ' its own AccountDuplicateKeyException.
        cmAccount.ErrorMask = cmAccount.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKeyEx

        cmAccount.SetParameterGuid(0, rowAccount.Item("AccountGUID"))
        cmAccount.SetParameter(1, rowAccount.Item("AccountName"))
        cmAccount.SetParameter(2, rowAccount.Item("AccountAbbreviation"))
        cmAccount.SetParameter(3, rowAccount.Item("AccountDescription"))
        cmAccount.SetParameter(4, rowAccount.Item("AccountTypeID"))
        cmAccount.SetParameterNumeric(5, rowAccount.Item("AccountColour"))

        cmAccount.ExecuteStmt()

        If cmAccount.DupKey Then
            Throw New AccountDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        OnAccountUpdated(New AccountEventArgs(rowAccount, System.Data.StatementType.Insert))
        EndLevelAccount()

    End Sub

    Private Sub UpdateAccount()

        CheckExtendedTableAccount()

        ' Check in AFTER TRN 
        AfterConfirmAccount()

        Dim cmAccount As ReadWriteCommand

        ' The key is the last placeholder here, so it is parameter 5, unlike the INSERT where it
        ' is 0.
        cmAccount = connDefault.GetNewCommand("UPDATE [Account] SET [AccountName]=?, [AccountAbbreviation]=?, [AccountDescription]=?, [AccountTypeID]=?, [AccountColour]=?  WHERE [AccountGUID] = ?", False)
        If cmAccount.IDbCommand.Parameters.Count = 0 Then
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountName", SqlDbType.NVarChar, 50))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountAbbreviation", SqlDbType.NVarChar, 10))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountDescription", SqlDbType.NVarChar, 255))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountTypeID", SqlDbType.Int))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountColour", SqlDbType.Int))
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
        End If

        cmAccount.SetParameter(0, rowAccount.Item("AccountName"))
        cmAccount.SetParameter(1, rowAccount.Item("AccountAbbreviation"))
        cmAccount.SetParameter(2, rowAccount.Item("AccountDescription"))
        cmAccount.SetParameter(3, rowAccount.Item("AccountTypeID"))
        cmAccount.SetParameterNumeric(4, rowAccount.Item("AccountColour"))
        cmAccount.SetParameterGuid(5, rowAccount.Item("AccountGUID"))

        cmAccount.ExecuteStmt()

        OnAccountUpdated(New AccountEventArgs(rowAccount, System.Data.StatementType.Update))
        EndLevelAccount()

    End Sub

    ''' <summary>
    ''' Gx_mode is forced to Delete so that AccountUpdating handlers see the Delete statement type.
    ''' </summary>
    Private Sub Delete()

        Gx_mode = System.Data.StatementType.Delete
        ' Check in AFTER TRN 
        AfterConfirmAccount()

        Dim cmAccount As ReadWriteCommand

        cmAccount = connDefault.GetNewCommand("DELETE FROM [Account]  WHERE [AccountGUID] = ?", False)
        If cmAccount.IDbCommand.Parameters.Count = 0 Then
            cmAccount.IDbCommand.Parameters.Add(New SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
        End If

        ' With ForeignKeyEx in the mask, a reference violation is reported through ForeignKeyError
        ' and turned into a specific exception below.
        cmAccount.ErrorMask = cmAccount.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyEx

        cmAccount.SetParameterGuid(0, rowAccount.Item("AccountGUID"))

        cmAccount.ExecuteStmt()

        If cmAccount.ForeignKeyError Then
            ' Throws ItemsInvalidDeleteException when Items rows still point at this account; if
            ' none are found, the delete continues.
            CheckDeleteErrorsAccount()

        End If

        OnAccountUpdated(New AccountEventArgs(rowAccount, System.Data.StatementType.Delete))
        rowAccount.Delete()

        sMode111 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelAccount()
        Gx_mode = sMode111

    End Sub

    ''' <summary>
    ''' Looks for any Items row carrying this AccountGUID; one such row is enough to refuse the
    ''' delete.
    ''' </summary>
    Private Sub CheckDeleteErrorsAccount()

        Dim daData As System.Data.IDataReader

        Dim cmItems As ReadWriteCommand
        cmItems = connDefault.GetNewCommand("SELECT [ItemGUID] FROM [Items] WHERE [AccountGUID] = ? ", False)
        If cmItems.IDbCommand.Parameters.Count = 0 Then
            cmItems.IDbCommand.Parameters.Add(New SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
        End If
        cmItems.SetParameterGuid(0, rowAccount.Item("AccountGUID"))
        daData = cmItems.FetchData()

        If cmItems.HasMoreRows Then
            ' The reader is closed before throwing, so the connection is not left with an open
            ' reader.
            daData.Close()

            ' Error 
            Throw New ItemsInvalidDeleteException( _
                  String.Format(resourceManager.GetString("del"), "Items"))

        End If
        daData.Close()
    End Sub

    ''' <summary>
    ''' Clears the modified flag after each written row.
    ''' </summary>
    Private Sub EndLevelAccount()

        IsModified = 0

    End Sub

    ''' <summary>
    ''' Opens a reader for a single key taken from rowAccount; startRow and maxRows are applied
    ''' afterwards by LoadDataAccount.
    ''' </summary>
    Private Sub ScanByAccountGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[AccountGUID] = ?"

        Dim sCmdText As String = "SELECT " + m_SelectString111 + "  FROM [Account] TM1" + m_WhereString + "  ORDER BY TM1.[AccountGUID] "
        cmAccountSelect3 = connDefault.GetNewCommand(sCmdText, False)
        If cmAccountSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAccountSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAccountSelect3.SetParameterGuid(0, rowAccount.Item("AccountGUID"))
        AccountSelect3 = cmAccountSelect3.FetchData()
        ' Cleared so that ScanLoadAccount sets it to 1 only when HasMoreRows reports a first row.
        RcdFound111 = 0
        ScanLoadAccount()
    End Sub

    ''' <summary>
    ''' Opens a reader over the whole table in GUID order, so the row positions used by FillPage are
    ''' stable.
    ''' </summary>
    Private Sub ScanStartAccount(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""

        Dim sCmdText As String = "SELECT " + m_SelectString111 + "  FROM [Account] TM1" + m_WhereString + "  ORDER BY TM1.[AccountGUID] "
        cmAccountSelect3 = connDefault.GetNewCommand(sCmdText, False)
        AccountSelect3 = cmAccountSelect3.FetchData()
        RcdFound111 = 0
        ScanLoadAccount()
    End Sub

    ''' <summary>
    ''' Advances the reader, stores the result in HasMoreRows and copies the new row into rowAccount
    ''' when there is one.
    ''' </summary>
    Private Sub ScanNextAccount()

        cmAccountSelect3.HasMoreRows = AccountSelect3.Read()
        RcdFound111 = 0
        ScanLoadAccount()

    End Sub

    ''' <summary>
    ''' Advances like ScanNextAccount but copies nothing; used only to pass over the rows before
    ''' startRow.
    ''' </summary>
    Private Sub SkipNextAccount()

        cmAccountSelect3.HasMoreRows = AccountSelect3.Read()
        RcdFound111 = 0
        If (cmAccountSelect3.HasMoreRows) Then
            RcdFound111 = 1
        End If

    End Sub

    ''' <summary>
    ''' Column ordinals 0 to 5 follow m_SelectString111; when the reader has no row, rowAccount is
    ''' left as it is and RcdFound111 stays 0.
    ''' </summary>
    Private Sub ScanLoadAccount()

        Gx_mode = System.Data.StatementType.Select
        If (cmAccountSelect3.HasMoreRows) Then
            RcdFound111 = 1
            rowAccount("AccountGUID") = dsDefault.Db.GetGuidNE(AccountSelect3, 0)
            rowAccount("AccountName") = dsDefault.Db.GetString(AccountSelect3, 1)
            rowAccount("AccountAbbreviation") = dsDefault.Db.GetString(AccountSelect3, 2)
            rowAccount("AccountDescription") = dsDefault.Db.GetString(AccountSelect3, 3)
            rowAccount("AccountTypeID") = dsDefault.Db.GetInt32(AccountSelect3, 4)
            rowAccount("AccountColour") = dsDefault.Db.GetInt32NE(AccountSelect3, 5)
        End If

    End Sub

    Private Sub ScanEndAccount()
        AccountSelect3.Close()
    End Sub

    ''' <summary>
    ''' Raises AccountUpdating with the current Gx_mode before each write statement.
    ''' </summary>
    Private Sub AfterConfirmAccount()

        OnAccountUpdating(New AccountEventArgs(rowAccount, Gx_mode))

    End Sub

    Private Sub CreateNewRowAccount()

        rowAccount = AccountSet.Account.NewAccountRow

    End Sub

    ' No child relationship; simple dataset 
    Private Sub LoadChildAccount(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' A blank row is created first because the scan copies values into rowAccount, and the
        ' constraint setting is saved so it can be restored after loading.
        Dim defcons As Boolean

        ' Create first row of dataset
        CreateNewRowAccount()

        ' Remember flags
        defcons = AccountSet.EnforceConstraints

        ' Turn constraint checking off to improve perf 
        AccountSet.Account.BeginLoadData()

        'Load Records in dataset
        ScanStartAccount(startRow, maxRows)
        LoadDataAccount(startRow, maxRows)

        ' EndLoadData turns constraint checking back on, so loaded rows that break a constraint
        ' cause an exception here.
        AccountSet.Account.EndLoadData()

        ' Restore flags
        AccountSet.EnforceConstraints = defcons

    End Sub

    ''' <summary>
    ''' Skips while rows remain; for startRow 2 the first loaded row is the third. Each pass adds
    ''' the filled row, makes a blank one and advances, so the last blank row is never added.
    ''' </summary>
    Private Sub LoadDataAccount(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim count As Integer

        ' Skip rows
        While RcdFound111 <> 0 AndAlso startRow > 0
            SkipNextAccount()
            startRow -= 1
        End While

        count = 0

        If (RcdFound111 <> 0) Then

            ' Get First record/row
            ScanLoadAccount()
            While (RcdFound111 <> 0 AndAlso count <> maxRows)

                count += 1

                ' Load Record/row

                LoadRowAccount()

                ' Create new row of dataset
                CreateNewRowAccount()

                ' Get Next record/row
                ScanNextAccount()

            End While

        End If

        ' The final ScanNextAccount sets RcdFound111 to 0 at the end of the reader, so it is set
        ' back to 1 to tell callers that rows were loaded.
        If count > 0 Then
            RcdFound111 = 1
        End If

        ScanEndAccount()

    End Sub

    ''' <summary>
    ''' Unlike LoadChildAccount it makes no new row first, because rowAccount already holds the key
    ''' that ScanByAccountGUID needs.
    ''' </summary>
    Private Sub LoadByAccountGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim defcons As Boolean
        ' Remember flags
        defcons = AccountSet.EnforceConstraints

        ' Turn constraint checking off to improve perf 
        AccountSet.Account.BeginLoadData()

        'Load Records in dataset
        ScanByAccountGUID(startRow, maxRows)
        LoadDataAccount(startRow, maxRows)

        AccountSet.Account.EndLoadData()

        ' restore flags
        AccountSet.EnforceConstraints = defcons

    End Sub

    Private Sub AddRowAccount()

        AccountSet.Account.AddAccountRow(rowAccount)

    End Sub

    Public Event AccountUpdated As AccountUpdateEventHandler

	Private Sub OnAccountUpdated(ByVal e As AccountEventArgs)
        If Not (Me.AccountUpdatedEvent Is Nothing) Then
            RaiseEvent AccountUpdated(Me, e)
        End If
    End Sub

    Public Event AccountUpdating As AccountUpdateEventHandler

    Private Sub OnAccountUpdating(ByVal e As AccountEventArgs)
        If Not (Me.AccountUpdatingEvent Is Nothing) Then
            RaiseEvent AccountUpdating(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Ends every public data call; the next call gets a new DataStore from InitializeMembers.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-call state; the thread-slot transaction is used only when none has been set,
    ''' and once taken it stays in Transaction for later calls.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' Supplies the table display names used in the not-found message.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound111 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__AccountNameOriginal = New Object
        m__AccountAbbreviationOriginal = New Object
        m__AccountDescriptionOriginal = New Object
        m__AccountTypeIDOriginal = New Object
        m__AccountColourOriginal = New Object
        IsModified = 0
        m_WhereString = ""

        If Me.Transaction Is Nothing Then
            Me.Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If

    End Sub

    ''' <summary>
    ''' Passed to both events; replacing Row in a handler does not change which row the adapter
    ''' writes, because the adapter keeps using its own field.
    ''' </summary>
    Public Class AccountEventArgs
        Inherits EventArgs

        Dim m_statementType As System.Data.StatementType
        Dim m_dataRow As AccountDataSet.AccountRow

        Public Sub New(ByVal row As AccountDataSet.AccountRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property [Row]() As AccountDataSet.AccountRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As AccountDataSet.AccountRow)
                m_dataRow = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Serializable, with the protected constructor used when the exception is deserialized.
    ''' </summary>
    <Serializable()> _
    Public Class AccountNotFoundException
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

        Protected Sub New(  _
               ByVal info As SerializationInfo, _
               ByVal context As StreamingContext)

            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by InsertAccount when the key already exists.
    ''' </summary>
    <Serializable()> _
    Public Class AccountDuplicateKeyException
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

        Protected Sub New(  _
               ByVal info As SerializationInfo, _
               ByVal context As StreamingContext)

            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when a delete is refused because Items rows refer to the account.
    ''' </summary>
    <Serializable()> _
    Public Class ItemsInvalidDeleteException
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

        Protected Sub New(  _
               ByVal info As SerializationInfo, _
               ByVal context As StreamingContext)

            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Signature shared by AccountUpdating and AccountUpdated.
    ''' </summary>
    Public Delegate Sub AccountUpdateEventHandler( _
        ByVal sender As Object, _
        ByVal e As AccountEventArgs)

    ''' <summary>
    ''' Holds the WHERE clause of the last scan, or an empty string for a full-table scan.
    ''' </summary>
    Private m_WhereString As String

    ''' <summary>
    ''' True while the row being written was deleted in the dataset.
    ''' </summary>
    Dim _Gxremove As Boolean

    Dim dsDefault As DataStore

    Dim resourceManager As Resources.ResourceManager
    Dim resourceManagerTables As Resources.ResourceManager
    Dim connDefault As ReadWriteConnection

    Dim cmAccountSelect1 As ReadWriteCommand
    Dim AccountSelect1 As System.Data.IDataReader
    Dim cmAccountSelect3 As ReadWriteCommand
    Dim AccountSelect3 As System.Data.IDataReader
    ''' <summary>
    ''' Statement type of the current row, passed to AccountUpdating handlers.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType

    Dim sMode111 As System.Data.StatementType

    ''' <summary>
    ''' 1 when the current scan is on a row or a load found rows, otherwise 0.
    ''' </summary>
    Dim RcdFound111 As Short
    Dim IsModified As Short
    Dim recordCount As Integer
    Dim scmdbuf As String

    ''' <summary>
    ''' Pre-edit values of the current row, captured by ReadRowAccount.
    ''' </summary>
    Private m__AccountNameOriginal As Object 'SqlString
    Private m__AccountAbbreviationOriginal As Object 'SqlString
    Private m__AccountDescriptionOriginal As Object 'SqlString
    Private m__AccountTypeIDOriginal As Object 'SqlInt32
    Private m__AccountColourOriginal As Object 'SqlInt32

End Class
End Namespace
