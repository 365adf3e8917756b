' Connects the CreditCardTypes table of a SQL Server Compact database to a typed dataset through
' the IDataAdapter contract. Each public operation calls InitializeMembers to build a fresh data
' store and opens a connection bound to the current transaction. It then works through shared
' fields (the current row, the scan command and reader, the found flag) and disposes the store in
' Cleanup. Fills run a scan: ScanStart or ScanBy opens a reader and copies the first row, LoadData
' skips rows and adds them page by page, and ScanEnd closes the reader. Update walks the changed
' rows inside one transaction and sends each to insert, update or delete, raising Updating before
' each write and Updated after it.
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Data.SqlServer
Imports vellaLix.MPBF.SQLCE

Namespace MPBF.SQLCE
Public Partial Class CreditCardTypesDataAdapter
    Implements System.Data.IDataAdapter, ICreditCardTypesDataAdapter

#Region " Member Variables "
    ''' <summary>
    ''' Typed dataset that the current operation reads into or writes from; each fill or update
    ''' replaces it with the caller's dataset, and every helper works against it.
    ''' </summary>
    Private CreditCardTypesSet As CreditCardTypesDataSet
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Current row shared by the scan, load and write helpers: the scan copies reader values into
    ''' it and the load step adds it to the table, so it must be a fresh row before each scan step.
    ''' </summary>
    Private rowCreditCardTypes As CreditCardTypesDataSet.CreditCardTypesRow
    ''' <summary>
    ''' Created on first use by GetFillParameters; when its single value is set, the parameterless
    ''' typed Fill loads only that key.
    ''' </summary>
    Private fillDataParameters As System.Data.SqlServerCe.SqlCeParameter()
#End Region
    
#Region " Class Level Variables "
    ''' <summary>
    ''' 1 when the last scan step or key lookup found a row, 0 otherwise; LoadDataCreditcardtypes
    ''' and FillByCreditCardTypeID decide on it.
    ''' </summary>
    Private RcdFound29 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    ''' <summary>
    ''' Captured by ReadRowCreditcardtypes before each write: the original version for modified or
    ''' deleted rows, the current value for added rows.
    ''' </summary>
    Private m__CreditCardOriginal As Object
    Private m__CreditCard_CardPrefixOriginal As Object
    Private m__MerchantIDOriginal As Object
    Private m_WhereString As String
#End Region

    ''' <summary>
    ''' Called at the start of each public operation; together with Cleanup it gives each call its
    ''' own data store.
    ''' </summary>
    Private Sub InitializeMembers()

        CreditCardTypesSet = New CreditCardTypesDataSet()

        Initialize()
        ' The store's connection is later taken with daCurrentTransaction, which Initialize has
        ' just read from the thread slot if it was unset.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    End Sub
    Public Property Transaction() As System.Data.IDbTransaction Implements ICreditCardTypesDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set

    End Property
    
    ''' <summary>
    ''' The setter discards its value, so this always reports Passthrough whatever a caller assigns;
    ''' MissingSchemaAction below behaves the same way with Ignore.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is built on every read, so any mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property
    
    ''' <summary>
    ''' Reads no schema from the database: it copies the tables the dataset already holds into an
    ''' array and returns it, ignoring schemaType. An empty dataset gives an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, _
                        ByVal schemaType As System.Data.SchemaType) _
                        As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim allTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(allTables, 0)
        Return allTables
    End Function

    ''' <summary>
    ''' Takes the key from the record's CreditCardTypeID column; a missing column or a value CInt
    ''' cannot convert throws before any query runs.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As CreditCardTypesDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        Return Me.Fill(dataSet, CInt(dataRecord("CreditCardTypeID")))
    End Function

    Public Overloads Overridable Function Fill(ByVal dataSet As CreditCardTypesDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        Return Me.Fill(dataSet, CInt(dataRecord("CreditCardTypeID")))
    End Function

    ''' <summary>
    ''' Returns 0, not a row count. A key with no matching row raises
    ''' CreditCardTypesNotFoundException, whose message is formatted from the not-found resource and
    ''' the table's display name.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As CreditCardTypesDataSet, ByVal creditCardTypeID As Integer) As Integer Implements ICreditCardTypesDataAdapter.Fill
        If Not FillByCreditCardTypeID(dataSet, CreditCardTypeID) Then
            Throw New CreditCardTypesDataAdapter.CreditCardTypesNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Credit Card Types")))
        Else
            Return 0
        End If
    End Function

    ' Multiple tables.
    Public Overloads Overridable Function Fill(ByVal dataSet As CreditCardTypesDataSet) As Integer Implements ICreditCardTypesDataAdapter.Fill
        ' When GetFillParameters has been called and its parameter given a value, only that key is
        ' loaded. For example, Value 7 becomes "7" and then 7 before the keyed Fill runs, which
        ' throws if the row is absent.
        If (Not (Me.fillDataParameters Is Nothing)) AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                CreditCardTypesSet = dataSet
                ' Start row 0 and maximum -1 load every row, because the row counter in
                ' LoadDataCreditcardtypes starts at 0 and never reaches -1.
                LoadChildCreditcardtypes(0, -1)
                ' Marks the loaded rows unchanged, so a later Update does not send them back as
                ' inserts.
                dataSet.AcceptChanges()

            Finally
                ' Close all data streams
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    Public Overloads Overridable Function FillByCreditCardTypeID(ByVal dataSet As CreditCardTypesDataSet, ByVal creditCardTypeID As Integer) As Boolean Implements ICreditCardTypesDataAdapter.FillByCreditCardTypeID

        ' This runs before the Try, so a failure here reaches the caller without Cleanup.
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            CreditCardTypesSet = DataSet

            ' Populate the key values of the row to look for
            rowCreditCardTypes = CreditCardTypesSet.CreditCardTypes.NewCreditCardTypesRow()
            ' The new row is not added to the table; it only carries the key into
            ' ScanByCreditCardTypeID, which overwrites it with the fetched values before it is
            ' added.
            rowCreditCardTypes.CreditCardTypeID = CreditCardTypeID

            LoadByCreditCardTypeID(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close all data streams
            Cleanup()
        End Try

        ' RcdFound29 is 1 here only because LoadDataCreditcardtypes sets it back after adding at
        ' least one row; with no limit, its loop always ends with the flag at 0.
        If RcdFound29 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Overloads Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ICreditCardTypesDataAdapter.Fill

        ' TryCast gives Nothing for any dataset that is not a CreditCardTypesDataSet, and that
        ' result picks the branch below.
        CreditCardTypesSet = TryCast(dataSet, CreditCardTypesDataSet)
        ' First ask if a typed dataset has been given
        If (Not (CreditCardTypesSet) Is Nothing) Then
            Return Fill(CreditCardTypesSet)
        Else
            ' Couldn't cast to CreditCardTypesDataSet so use different method
            CreditCardTypesSet = New CreditCardTypesDataSet()
            ' An untyped dataset is filled indirectly: every row goes into a new typed set, which
            ' is then merged into the caller's dataset.
            Fill(CreditCardTypesSet)
            dataSet.Merge(CreditCardTypesSet)
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Skips startRow rows, then adds up to maxRows. For example, startRow 2 and maxRows 3 over ten
    ''' rows adds the third, fourth and fifth. maxRows 0 adds none and -1 adds all that remain.
    ''' Returns 0, not the number of rows.
    ''' </summary>
    Public Overloads Overridable Function FillPage(ByVal dataSet As CreditCardTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICreditCardTypesDataAdapter.FillPage
        ' Multiple tables.
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            CreditCardTypesSet = dataSet


            LoadChildCreditcardtypes(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts rows with its own fresh store and disposes it afterwards, so it does not depend on
    ''' any earlier fill.
    ''' </summary>
    Public Overloads Overridable Function GetRecordCount() As Integer Implements ICreditCardTypesDataAdapter.GetRecordCount
        Dim internalRecordCount As Integer

        Try
            InitializeMembers()
            internalRecordCount = GetInternalRecordCount()
        Finally
            ' Close all data streams
            Cleanup()
        End Try
        Return internalRecordCount
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmCreditCardTypesSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [CreditCardTypes] ", False)
        CreditCardTypesSelect1 = cmCreditCardTypesSelect1.FetchData()
        ' A null first column is reported as 0.
        If CreditCardTypesSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CreditCardTypesSelect1.GetInt32(0)
        End If
        CreditCardTypesSelect1.Close()

        Return recordCount
    End Function

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' The array is built once and the same instance is returned on later calls, so a value set
        ' on it is what the parameterless Fill reads.
        If (Me.fillDataParameters Is Nothing) Then
            Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter(0) {}	' 1 additional parameters.
            Me.fillDataParameters(0) = New System.Data.SqlServerCe.SqlCeParameter("CreditCardTypeID", SqlDbType.Int) ' PK 1
        End If

        Return CType(Me.fillDataParameters, System.Data.IDataParameter())
    End Function

    Public Overloads Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, ICreditCardTypesDataAdapter.Update

        InitializeMembers()

        ' Anything but a CreditCardTypesDataSet gives Nothing here, as Nothing does, and is
        ' rejected below.
        CreditCardTypesSet = TryCast(dataSet, CreditCardTypesDataSet)
        ' The connection is taken before the type check, so the rejecting branch must also dispose
        ' the store through Cleanup.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        If Not (CreditCardTypesSet) Is Nothing Then
            Try
                ' Every row write shares this one transaction. Any exception rolls back all
                ' changes made in this call and is thrown again, and the row states stay as they
                ' were because AcceptChanges is not reached.
                connDefault.BeginTransaction()
                For Each rowCreditCardTypes In CreditCardTypesSet.CreditCardTypes
                    ' Unchanged rows are skipped. Each changed row is first read into the shared
                    ' fields, so the write helpers see its mode, its original values and, for a
                    ' deletion, a readable copy.
                    If Deklarit.Data.Helpers.IsRowChanged(rowCreditCardTypes) Then
                        ' begin: level Creditcardtypes
                        ReadRowCreditcardtypes()
                        If (rowCreditCardTypes.RowState = System.Data.DataRowState.Added) Then
                            InsertCreditcardtypes()
                        Else
                            ' _Gxremove was set from the Deleted state by ReadRowCreditcardtypes;
                            ' any other change to a row that was not added goes to
                            ' UpdateCreditcardtypes.
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateCreditcardtypes()
                            End If
                        End If
                        ' end: level Creditcardtypes
                    End If
                Next

                connDefault.Commit()
                ' Clears the row states so the same changes are not sent twice. This runs after
                ' Commit.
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

    Private Sub LoadRowCreditcardtypes()

        AddRowCreditcardtypes()

    End Sub

    ''' <summary>
    ''' Prepares the shared state for one write: Gx_mode from the row state, the original column
    ''' values and the delete flag.
    ''' </summary>
    Private Sub ReadRowCreditcardtypes()


        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowCreditCardTypes.RowState)
        ' An added row has no original version, so its current values are stored instead.
        If Not rowCreditCardTypes.RowState = DataRowState.Added Then
            m__CreditCardOriginal = rowCreditCardTypes.Item("CreditCard", DataRowVersion.Original)
            m__CreditCard_CardPrefixOriginal = rowCreditCardTypes.Item("CreditCard_CardPrefix", DataRowVersion.Original)
            m__MerchantIDOriginal = rowCreditCardTypes.Item("MerchantID", DataRowVersion.Original)
        Else
            m__CreditCardOriginal = rowCreditCardTypes.Item("CreditCard")
            m__CreditCard_CardPrefixOriginal = rowCreditCardTypes.Item("CreditCard_CardPrefix")
            m__MerchantIDOriginal = rowCreditCardTypes.Item("MerchantID")
        End If
        _Gxremove = (rowCreditCardTypes.RowState = DataRowState.Deleted)
        If _Gxremove Then
            ' The current values of a deleted DataRow cannot be read, so the row is replaced by a
            ' copy built from its original version; the delete command takes its key from that
            ' copy.
            rowCreditCardTypes = Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowCreditCardTypes)
        End If

    End Sub

    ''' <summary>
    ''' Looks up the current row's key. When it is found, the row's four fields are overwritten and
    ''' RcdFound29 is set to 1; otherwise the flag is set to 0 and the row is left as it was.
    ''' </summary>
    Private Sub GetByPrimaryKey()

        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = connDefault.GetNewCommand("SELECT [CreditCardTypeID], [CreditCard], [CreditCard_CardPrefix], [MerchantID] " & _
         "FROM [CreditCardTypes] " & _
         "WHERE [CreditCardTypeID] = ? ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a second one.
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCardTypeID", SqlDbType.Int)) ' PK 1
        End If
        cmd.SetParameter(0, rowCreditCardTypes("CreditCardTypeID"))
        Dim dataReader As System.Data.IDataReader = cmd.FetchData()

        ' HasMoreRows tells whether FetchData placed the reader on a row; the reader is closed on
        ' both paths.
        If cmd.HasMoreRows Then
            RcdFound29 = 1
            rowCreditCardTypes("CreditCardTypeID") = dsDefault.Db.GetInt32(dataReader, 0)
            rowCreditCardTypes("CreditCard") = dsDefault.Db.GetString(dataReader, 1)
            rowCreditCardTypes("CreditCard_CardPrefix") = dsDefault.Db.GetString(dataReader, 2)
            rowCreditCardTypes("MerchantID") = dsDefault.Db.GetString(dataReader, 3)
            sMode29 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode29
        Else
            RcdFound29 = 0
        End If
        dataReader.Close()

    End Sub

    ''' <summary>
    ''' Updating fires first, while the row has no database key yet; then the key is assigned, the
    ''' row is inserted, and Updated is raised with the final key.
    ''' </summary>
    Private Sub InsertCreditcardtypes()

        AfterConfirmCreditcardtypes()

        ' Insert Creditcardtypes Record
        ' Insert record
        Dim cmd As Deklarit.Data.ReadWriteCommand

        ' Increment the counter for CreditCardTypeID

        cmd = connDefault.GetNewCommand("SELECT  MAX(CreditCardTypeID) FROM [CreditCardTypes] ", True)

        Dim dataReader As System.Data.IDataReader
        dataReader = cmd.FetchData()
        ' MAX over an empty table gives NULL, so the first key is 1; otherwise the key is one past
        ' the largest, so a largest key of 7 gives 8. The new key is also written into the dataset
        ' row.
        If dataReader.IsDBNull(0) Then
            rowCreditCardTypes.CreditCardTypeID = 1
        Else
            rowCreditCardTypes.CreditCardTypeID = dataReader.GetInt64(0) + 1
        End If
        dataReader.Close()

        cmd = connDefault.GetNewCommand("INSERT INTO [CreditCardTypes] " & _
        "([CreditCardTypeID], [CreditCard], [CreditCard_CardPrefix], [MerchantID]) " & _
        "VALUES (?, ?, ?, ?)", False)
        ' Parameters are added in placeholder order and only when the command has none yet.
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCardTypeID", SqlDbType.Int)) ' PK 1
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCard", SqlDbType.NChar, 20)) ' Parameter 2
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCard_CardPrefix", SqlDbType.NChar, 20)) ' Parameter 3
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MerchantID", SqlDbType.NVarChar, 50)) ' Parameter 4
        End If
        cmd.ErrorMask = cmd.ErrorMask Or CType(16, Deklarit.Data.ErrorMask)


        cmd.SetParameter(0, rowCreditCardTypes("CreditCardTypeID"))
        cmd.SetParameter(1, rowCreditCardTypes("CreditCard"))
        cmd.SetParameter(2, rowCreditCardTypes("CreditCard_CardPrefix"))
        cmd.SetParameter(3, rowCreditCardTypes("MerchantID"))
        cmd.ExecuteStmt()
        ' A duplicate-key result becomes DuplicateKeyException, which makes the Update loop roll
        ' back.
        If cmd.DupKey Then
            Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
        End If



        OnCreditCardTypesUpdated(New CreditCardTypesEventArgs(rowCreditCardTypes, System.Data.StatementType.Insert))
        ' End of Update Level
        EndLevelCreditcardtypes()

    End Sub

    ''' <summary>
    ''' Writes the three non-key columns of the row found by its current key, raising Updating
    ''' before the statement and Updated after it.
    ''' </summary>
    Private Sub UpdateCreditcardtypes()

        ' begin declarative event AfterConfirm tag: Creditcardtypes
        AfterConfirmCreditcardtypes()
        ' end declarative event AfterConfirm tag: Creditcardtypes
        ' Update record Creditcardtypes


        ' Update record
        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = connDefault.GetNewCommand("UPDATE [CreditCardTypes] SET " & _
        "[CreditCard]=?, [CreditCard_CardPrefix]=?, [MerchantID]=?  " & _
        "WHERE [CreditCardTypeID] = ?", False)

        ' The key parameter is added last because its placeholder is the last one, in the WHERE
        ' clause.
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCard", SqlDbType.NChar, 20)) ' Parameter 1
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCard_CardPrefix", SqlDbType.NChar, 20)) ' Parameter 2
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MerchantID", SqlDbType.NVarChar, 50)) ' Parameter 3
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCardTypeID", SqlDbType.Int)) ' PK 4
        End If

        cmd.SetParameter(0, rowCreditCardTypes("CreditCard"))
        cmd.SetParameter(1, rowCreditCardTypes("CreditCard_CardPrefix"))
        cmd.SetParameter(2, rowCreditCardTypes("MerchantID"))
        cmd.SetParameter(3, rowCreditCardTypes("CreditCardTypeID"))
        cmd.ExecuteStmt()

        ' begin declarative event AfterUpdate tag: Creditcardtypes
        OnCreditCardTypesUpdated(New CreditCardTypesEventArgs(rowCreditCardTypes, System.Data.StatementType.Update))
        ' end declarative event AfterUpdate tag: Creditcardtypes

        ' End of Update Level
        EndLevelCreditcardtypes()

    End Sub

    Private Sub Delete()
        ' Set first, so the Updating event raised by AfterConfirmCreditcardtypes reports a
        ' deletion.
        Gx_mode = System.Data.StatementType.Delete
        ' begin declarative event AfterConfirm tag: Creditcardtypes
        AfterConfirmCreditcardtypes()
        ' end declarative event AfterConfirm tag: Creditcardtypes

        ' Delete record Creditcardtypes
        ' Delete record
        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = connDefault.GetNewCommand("DELETE FROM [CreditCardTypes]  WHERE [CreditCardTypeID] = ?", False)

        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCardTypeID", SqlDbType.Int)) ' PK 1
        End If
        cmd.ErrorMask = cmd.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)


        ' The key comes from the copy ReadRowCreditcardtypes made from the row's original version.
        cmd.SetParameter(0, rowCreditCardTypes("CreditCardTypeID"))
        cmd.ExecuteStmt()

        ' begin declarative event AfterDelete tag: Creditcardtypes
        OnCreditCardTypesUpdated(New CreditCardTypesEventArgs(rowCreditCardTypes, System.Data.StatementType.Delete))
        ' end declarative event AfterDelete tag: Creditcardtypes
        rowCreditCardTypes.Delete()

        ' End of Delete Level
        sMode29 = Gx_mode
        ' Gx_mode is held at Delete for EndLevelCreditcardtypes and then restored to the value
        ' saved just before.
        Gx_mode = System.Data.StatementType.Delete
        EndLevelCreditcardtypes()
        Gx_mode = sMode29

    End Sub

    Private Sub EndLevelCreditcardtypes()

        IsModified = 0

    End Sub

    ''' <summary>
    ''' Builds a query filtered on the key held by the current row, opens its reader and copies the
    ''' first match into that row; the caller's load step applies startRow and maxRows afterwards.
    ''' </summary>
    Private Sub ScanByCreditCardTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[CreditCardTypeID] = ?"
        scmdbuf = "SELECT " & m_SelectString29 & _
              "  FROM [CreditCardTypes] TM1" & _
              m_WhereString & _
              "  ORDER BY TM1.[CreditCardTypeID] "

        ' Optimistic approach, no optimistic lock

        cmCreditCardTypesSelect4 = connDefault.GetNewCommand(scmdbuf, False)
        If cmCreditCardTypesSelect4.IDbCommand.Parameters.Count = 0 Then

            cmCreditCardTypesSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("CreditCardTypeID", SqlDbType.Int)) ' PK 1
        End If

        cmCreditCardTypesSelect4.SetParameter(0, rowCreditCardTypes("CreditCardTypeID"))
        CreditCardTypesSelect4 = cmCreditCardTypesSelect4.FetchData()
        RcdFound29 = 0
        ScanLoadCreditcardtypes()
    End Sub


    ''' <summary>
    ''' Opens an unfiltered scan ordered by key and copies the first row, if there is one, into the
    ''' current row; the reader stays open in the shared field until ScanEndCreditcardtypes closes
    ''' it.
    ''' </summary>
    Private Sub ScanStartCreditcardtypes(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""
        scmdbuf = "SELECT " & m_SelectString29 & _
              "  FROM [CreditCardTypes] TM1" & _
              m_WhereString & _
              "  ORDER BY TM1.[CreditCardTypeID] "


        cmCreditCardTypesSelect4 = connDefault.GetNewCommand(scmdbuf, False)
        CreditCardTypesSelect4 = cmCreditCardTypesSelect4.FetchData()
        RcdFound29 = 0
        ScanLoadCreditcardtypes()
    End Sub

    ''' <summary>
    ''' Advances the reader and copies the next row into the current row, leaving RcdFound29 at 0
    ''' once the rows run out.
    ''' </summary>
    Private Sub ScanNextCreditcardtypes()

        cmCreditCardTypesSelect4.HasMoreRows = CreditCardTypesSelect4.Read()
        RcdFound29 = 0
        ScanLoadCreditcardtypes()

    End Sub

    ''' <summary>
    ''' Moves past a row without copying its values; used to pass over the rows before the start of
    ''' a page.
    ''' </summary>
    Private Sub SkipNextCreditcardtypes()

        cmCreditCardTypesSelect4.HasMoreRows = CreditCardTypesSelect4.Read()
        RcdFound29 = 0
        If cmCreditCardTypesSelect4.HasMoreRows Then
            RcdFound29 = 1
        End If

    End Sub

    ''' <summary>
    ''' Copies reader columns 0 to 3 into the current row, in the order of m_SelectString29. With no
    ''' row it leaves RcdFound29 untouched, so callers reset the flag first.
    ''' </summary>
    Private Sub ScanLoadCreditcardtypes()
        Gx_mode = System.Data.StatementType.Select
        If cmCreditCardTypesSelect4.HasMoreRows Then
            RcdFound29 = 1
            ' Low order detail lines
            rowCreditCardTypes("CreditCardTypeID") = dsDefault.Db.GetInt32(CreditCardTypesSelect4, 0)
            rowCreditCardTypes("CreditCard") = dsDefault.Db.GetString(CreditCardTypesSelect4, 1)
            rowCreditCardTypes("CreditCard_CardPrefix") = dsDefault.Db.GetString(CreditCardTypesSelect4, 2)
            rowCreditCardTypes("MerchantID") = dsDefault.Db.GetString(CreditCardTypesSelect4, 3)
        End If
    End Sub

    Private Sub ScanEndCreditcardtypes()

        CreditCardTypesSelect4.Close()

    End Sub

    ''' <summary>
    ''' Raises Updating with the current row and Gx_mode before each write, so handlers see the row
    ''' before it reaches the database.
    ''' </summary>
    Private Sub AfterConfirmCreditcardtypes()
        'Entity disabled
        OnCreditCardTypesUpdating(New CreditCardTypesEventArgs(rowCreditCardTypes, Gx_mode))

    End Sub

    Private Sub CreateNewRowCreditcardtypes()

        rowCreditCardTypes = CreditCardTypesSet.CreditCardTypes.NewCreditCardTypesRow()

    End Sub

    Private Sub LoadChildCreditcardtypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The row is created before the scan because the scan copies the first result straight
        ' into rowCreditCardTypes.
        CreateNewRowCreditcardtypes()

        Dim saveEnforceConstraints As Boolean = CreditCardTypesSet.EnforceConstraints
        ' Loading runs between BeginLoadData and EndLoadData, and afterwards the dataset's
        ' EnforceConstraints setting is put back to its earlier value.
        CreditCardTypesSet.CreditCardTypes.BeginLoadData()
        ' Multiple record Fill page 
        ScanStartCreditcardtypes(startRow, maxRows)

        LoadDataCreditcardtypes(startRow, maxRows)

        CreditCardTypesSet.CreditCardTypes.EndLoadData()
        CreditCardTypesSet.EnforceConstraints = saveEnforceConstraints


    End Sub


    Private Sub LoadDataCreditcardtypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' A negative startRow skips nothing. Each skip moves the reader one row, so startRow 2
        ' leaves the reader on the third row.
        While (RcdFound29 <> 0 AndAlso startRow > 0)
            SkipNextCreditcardtypes()
            startRow = startRow - 1
        End While

        Dim rows As Integer = 0
        If RcdFound29 <> 0 Then

            ' SkipNextCreditcardtypes only moves the reader, so the row it stopped on must be
            ' copied in here before the loop adds it.
            ScanLoadCreditcardtypes()
            ' rows starts at 0 and only grows, so a maxRows of -1 never matches and the loop runs
            ' until the rows run out.
            While (RcdFound29 <> 0 AndAlso rows <> maxRows)
                rows = rows + 1

                ' Low order detail lines

                LoadRowCreditcardtypes()

                ' A new row is needed each time because the one just added now belongs to the
                ' table, and the next scan step would otherwise overwrite it.
                CreateNewRowCreditcardtypes()

                ScanNextCreditcardtypes()

            End While


        End If
        ' When the loop runs out of rows it ends with RcdFound29 at 0, so this line restores 1
        ' whenever anything was added.
        If rows > 0 Then RcdFound29 = 1
        ScanEndCreditcardtypes()

    End Sub
    ''' <summary>
    ''' Follows the same load steps as LoadChildCreditcardtypes but with a key filter, and it
    ''' creates no row because FillByCreditCardTypeID has already made one holding the key.
    ''' </summary>
    Private Sub LoadByCreditCardTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim saveEnforceConstraints As Boolean = CreditCardTypesSet.EnforceConstraints
        CreditCardTypesSet.CreditCardTypes.BeginLoadData()
        ' Multiple record Fill page 
        ScanByCreditCardTypeID(startRow, maxRows)

        LoadDataCreditcardtypes(startRow, maxRows)

        CreditCardTypesSet.CreditCardTypes.EndLoadData()
        CreditCardTypesSet.EnforceConstraints = saveEnforceConstraints

    End Sub

    Private Sub AddRowCreditcardtypes()

        CreditCardTypesSet.CreditCardTypes.AddCreditCardTypesRow(rowCreditCardTypes)

    End Sub


End Class
End Namespace
