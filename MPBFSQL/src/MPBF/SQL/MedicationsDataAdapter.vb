' Maps the Medications table of a SQL Server database to and from a typed MedicationsDataSet
' behind the IDataAdapter interface. Each public operation calls InitializeMembers to build a
' fresh DataStore, opens a connection tied to the current transaction, works through shared fields
' such as rowMedications, RcdFound110 and the open scan reader, and disposes the store in Cleanup.
' Loads run ScanStart or ScanByMedicationGUID, then LoadDataMedications, which adds one table row
' per record and closes the reader. Update walks the changed rows inside one database transaction
' and picks insert, delete or update from each row's state. Around every write it checks the
' stored Medication value against the original and raises MedicationsUpdating before and
' MedicationsUpdated after.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF.Tables

Namespace MPBF.SQL
Public Class MedicationsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IMedicationsDataAdapter


    ''' <summary>
    ''' Working typed dataset for the current operation; InitializeMembers replaces it, so callers
    ''' assign the caller's dataset only after that call.
    ''' </summary>
    Private MedicationsSet As MedicationsDataSet
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection; when Nothing, Initialize fills it from the
    ''' thread data slot named by DeklaritTransaction.TransactionSlotName.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' The single row every private step reads from or writes into: the row being saved, the row
    ''' receiving scanned values, or a detached row that only carries the key for a lookup.
    ''' </summary>
    Private rowMedications As MedicationsDataSet.MedicationsRow
    ''' <summary>
    ''' Cached by GetFillParameters so that the Value a caller sets on the returned parameter is
    ''' still there when Fill(MedicationsDataSet) reads it.
    ''' </summary>
    Private fillDataParameters As Common.DbParameter()

#Region " Public Properties"

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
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
            ' do nothing
        End Set
    End Property


    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' do nothing
        End Set
    End Property


    ''' <summary>
    ''' Each call returns a new, empty collection, so mappings added to it are not kept by the
    ''' adapter.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

#End Region
#Region " FillSchema"

    ''' <summary>
    ''' Reads nothing from the database and ignores schemaType; it returns the tables already in
    ''' dataSet, for example a zero-length array (upper bound -1) when the set has no tables.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dtReturn(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dtReturn, 0)
        Return dtReturn
    End Function

#End Region
#Region " Fill"

    Public Overridable Overloads Function Fill(ByVal dataSet As MedicationsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        ' The record must hold a MedicationGUID value castable to Guid; the lookup and not-found
        ' rule are those of Fill(dataSet, medicationGUID).
        Return Fill(dataSet, CType(dataRecord("MedicationGUID"), System.Guid))
    End Function


    Public Overridable Overloads Function Fill(ByVal dataSet As MedicationsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("MedicationGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Returns 0 even when a row is loaded; success is signalled by not throwing
    ''' MedicationsNotFoundException.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As MedicationsDataSet, ByVal medicationGUID As System.Guid) As Integer Implements IMedicationsDataAdapter.Fill
        If Not FillByMedicationGUID(dataSet, medicationGUID) Then
            Throw New MedicationsNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, rmGlobal.GetString("inex"), rmTables.GetString("Medications")))
        End If
        Return 0
    End Function


    Public Overridable Overloads Function Fill(ByVal dataSet As MedicationsDataSet) As Integer Implements IMedicationsDataAdapter.Fill
        ' Once GetFillParameters has been called and its Value set, this overload loads the single
        ' row named by that parameter instead of the whole list. The Value must hold a GUID or its
        ' string form.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' The return value is dropped; a GUID with no matching row surfaces as
            ' MedicationsNotFoundException from the keyed overload.
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                MedicationsSet = dataSet
                ' startRow 0 with maxRows -1 builds a query with no TOP clause and a load loop
                ' with no row limit, so every row in the table is read.
                LoadChildMedications(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when at least one row with this key was added to dataSet, False otherwise; it
    ''' never throws for a missing row.
    ''' </summary>
    Public Overridable Function FillByMedicationGUID(ByVal dataSet As MedicationsDataSet, ByVal medicationGUID As System.Guid) As Boolean Implements IMedicationsDataAdapter.FillByMedicationGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            MedicationsSet = dataSet
            ' The new row is never added to the table here; it only carries the key that
            ' ScanByMedicationGUID binds to its parameter.
            rowMedications = MedicationsSet.Medications.NewMedicationsRow
            rowMedications.MedicationGUID = medicationGUID
            LoadByMedicationGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' After the load, RcdFound110 is 1 exactly when LoadDataMedications counted at least one
        ' added row.
        If RcdFound110 = 0 Then
            Return False
        End If
        Return True
    End Function


    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IMedicationsDataAdapter.Fill
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        ' A typed set is filled directly; any other DataSet receives the rows by Merge from a
        ' temporary typed set, and both paths return 0.
        MedicationsSet = TryCast(dataSet, MedicationsDataSet)
        If Not MedicationsSet Is Nothing Then
            Return Fill(MedicationsSet)
        Else
            MedicationsSet = New MedicationsDataset
            Fill(MedicationsSet)
            dataSet.Merge(MedicationsSet)
            Return 0
        End If
    End Function

#End Region
#Region " FillPage"

    ''' <summary>
    ''' Loads one page ordered by MedicationGUID: startRow is the number of rows to skip and maxRows
    ''' the page size, so (20, 10) loads rows 21 to 30 and a negative maxRows loads everything from
    ''' the start.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As MedicationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IMedicationsDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            MedicationsSet = dataSet
            LoadChildMedications(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function


#End Region
#Region " GetRecordCount"

    ''' <summary>
    ''' Cleanup runs even when the query throws, so the DataStore created by InitializeMembers is
    ''' always disposed.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IMedicationsDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function


    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Counts with NOLOCK, so the figure can include uncommitted rows and may differ from what
        ' a later Fill returns.
        cmMedicationsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Medications] WITH (NOLOCK) ", False)
        MedicationsSelect1 = cmMedicationsSelect1.FetchData()
        ' The value is read from column 0 of the fetched row directly; a DBNull count is reported
        ' as 0.
        If MedicationsSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = MedicationsSelect1.GetInt32(0)
        End If
        MedicationsSelect1.Close()
        Return recordCount
    End Function


#End Region
#Region " GetFillParameters"

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            ' The parameter is created from the SqlClient provider factory, matching the provider
            ' string given to the DataStore.
            Dim df As Common.DbProviderFactory = Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim p1 As Common.DbParameter = df.CreateParameter
            p1.ParameterName = "MedicationGUID"
            p1.DbType = DbType.Guid
            fillDataParameters = New Common.DbParameter() {p1}
        End If
        Return fillDataParameters
    End Function

#End Region
#Region " Update"
    ''' <summary>
    ''' Every change in the table is written in one transaction; any failure rolls all of it back
    ''' and rethrows, leaving row states unaccepted so the same dataset can be submitted again.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IMedicationsDataAdapter.Update
        InitializeMembers()
        ' InitializeMembers must come first because it overwrites MedicationsSet; a DataSet that
        ' is not a MedicationsDataSet leaves Nothing here and ends in ArgumentException.
        MedicationsSet = TryCast(dataSet, MedicationsDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not MedicationsSet Is Nothing Then
            Try
                connDefault.BeginTransaction()
                For Each changedRow As MedicationsDataSet.MedicationsRow In MedicationsSet.Medications
                    rowMedications = changedRow
                    ' Unchanged rows are skipped; only Added, Modified and Deleted rows reach a
                    ' SQL statement.
                    If Helpers.IsRowChanged(rowMedications) Then
                        ReadRowMedications()
                        ' Added rows are inserted, rows that ReadRowMedications marked as removed
                        ' are deleted, and every other changed row is updated.
                        If rowMedications.RowState = DataRowState.Added Then
                            InsertMedications()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdateMedications()
                        End If
                    End If
                Next
                ' Row states are reset after the commit.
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
            Throw New ArgumentException(rmGlobal.GetString("nulldset"))
        End If
        Return 0
    End Function

#End Region
#Region " Load, Check, Insert, Update, Delete"

    Private Sub LoadRowMedications()
        AddRowMedications()
    End Sub

    ''' <summary>
    ''' Captures the Medication value the row was loaded with, which the concurrency check compares
    ''' with the database; for an Added row the current value stands in, since there is no original
    ''' version.
    ''' </summary>
    Private Sub ReadRowMedications()
        Gx_mode = Mode.FromRowState(rowMedications.RowState)
        If rowMedications.RowState <> DataRowState.Added Then
            m__MedicationOriginal = rowMedications("Medication", DataRowVersion.Original)
        Else
            m__MedicationOriginal = rowMedications!Medication
        End If
        _Gxremove = (rowMedications.RowState = DataRowState.Deleted)
        If _Gxremove Then
            ' A deleted row's current values cannot be read, so later steps work on a copy built
            ' from its original version.
            rowMedications = DirectCast(DataSetUtil.CloneOriginalDataRow(rowMedications), MedicationsDataSet.MedicationsRow)
        End If
    End Sub

    ''' <summary>
    ''' A MedicationGUID equal to New Guid() is refused before any SQL runs, with an
    ''' EmptyNotAllowedException naming the field.
    ''' </summary>
    Private Sub CheckExtendedTableMedications()
        Dim empty As New System.Guid()
        If empty.Equals(rowMedications.MedicationGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(rmGlobal.GetString("notnullempty"), "Medication GUID"))
        End If
    End Sub

    Private Sub GetByPrimaryKey()
        Dim cmDefault As ReadWriteCommand = connDefault.GetCommand("SELECT [MedicationGUID], [Medication] FROM [Medications] WITH (NOLOCK) WHERE [MedicationGUID] = @MedicationGUID ", False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
        End If
        cmDefault.SetParameterGuid(0, rowMedications!MedicationGUID)
        Dim rdrDefault As IDataReader = cmDefault.FetchData
        If cmDefault.HasMoreRows Then
            RcdFound110 = 1
            rowMedications!MedicationGUID = dsDefault.Db.GetGuidNE(rdrDefault, 0)
            rowMedications!Medication = dsDefault.Db.GetString(rdrDefault, 1)
            sMode110 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode110
        Else
            RcdFound110 = 0
        End If
        rdrDefault.Close()
    End Sub

    ''' <summary>
    ''' Runs for update and delete only. UPDLOCK keeps the row locked for the rest of the
    ''' transaction, so no other writer can slip in between this check and the write that follows.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyMedications()
        If Gx_mode <> StatementType.Insert Then
            Dim cmDefault As ReadWriteCommand = connDefault.GetCommand("SELECT [MedicationGUID], [Medication] FROM [Medications] WITH (UPDLOCK) WHERE [MedicationGUID] = @MedicationGUID ", False)
            If cmDefault.IDbCommand.Parameters.Count = 0 Then
                cmDefault.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
            End If
            cmDefault.SetParameterGuid(0, rowMedications!MedicationGUID)
            Dim rdrDefault As IDataReader = cmDefault.FetchData
            If cmDefault.Locked Then
                rdrDefault.Close()
                Throw New MedicationsDataLockedException(String.Format(Globalization.CultureInfo.InvariantCulture, rmGlobal.GetString("lock"), rmTables.GetString("Medications")))
            End If
            ' A missing row or a differing Medication value both count as a conflict: a row loaded
            ' as "A" and since saved elsewhere as "B" makes this throw
            ' MedicationsDataChangedException.
            If Not cmDefault.HasMoreRows OrElse Not StringUtil.ObjectStringEquals(m__MedicationOriginal, dsDefault.Db.GetString(rdrDefault, 1)) Then
                ' record was previously deleted or changed
                rdrDefault.Close()
                Throw New MedicationsDataChangedException(String.Format(Globalization.CultureInfo.InvariantCulture, rmGlobal.GetString("waschg"), rmTables.GetString("Medications")))
            End If
            rdrDefault.Close()
        End If
    End Sub

    Private Sub InsertMedications()
        CheckOptimisticConcurrencyMedications()
        CheckExtendedTableMedications()
        ' MedicationsUpdating fires before the parameters are bound, so a handler that edits the
        ' fields of e.Row changes the values written; assigning a different row to e.Row has no
        ' effect.
        AfterConfirmMedications()
        Dim cmDefault As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Medications] ([MedicationGUID], [Medication]) VALUES (@MedicationGUID, @Medication)", False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
            cmDefault.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Medication", DbType.AnsiString, CType(100, Int32)))
        End If
        cmDefault.ErrorMask = CType((CType(cmDefault.ErrorMask, Integer) Or 16), ErrorMask)
        cmDefault.SetParameterGuid(0, rowMedications!MedicationGUID)
        cmDefault.SetParameter(1, rowMedications!Medication)
        cmDefault.ExecuteStmt()
        ' A key that already exists is reported through DupKey and turned into
        ' MedicationsDuplicateKeyException, which the transaction in Update then rolls back.
        If cmDefault.DupKey Then
            Throw New MedicationsDuplicateKeyException(rmGlobal.GetString("noupdate"))
        End If
        OnMedicationsUpdated(New MedicationsEventArgs(Me.rowMedications, StatementType.Insert))
        EndLevelMedications()
    End Sub

    Private Sub UpdateMedications()
        CheckOptimisticConcurrencyMedications()
        CheckExtendedTableMedications()
        AfterConfirmMedications()
        ' Only Medication is written; MedicationGUID is the key and is never changed by an update.
        Dim cmDefault As ReadWriteCommand = connDefault.GetCommand("UPDATE [Medications] SET [Medication]=@Medication  WHERE [MedicationGUID] = @MedicationGUID", False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            ' Parameters are added in the order they appear in the statement, so SetParameter
            ' index 0 is @Medication and index 1 is @MedicationGUID.
            cmDefault.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Medication", DbType.AnsiString, CType(100, Int32)))
            cmDefault.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
        End If
        cmDefault.SetParameter(0, rowMedications!Medication)
        cmDefault.SetParameterGuid(1, rowMedications!MedicationGUID)
        cmDefault.ExecuteStmt()
        OnMedicationsUpdated(New MedicationsEventArgs(Me.rowMedications, StatementType.Update))
        EndLevelMedications()
    End Sub

    Private Sub Delete()
        Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencyMedications()
        AfterConfirmMedications()
        Dim cmDefault As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Medications]  WHERE [MedicationGUID] = @MedicationGUID", False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
        End If
        cmDefault.ErrorMask = CType((CType(cmDefault.ErrorMask, Integer) Or 2), ErrorMask)
        cmDefault.SetParameterGuid(0, rowMedications!MedicationGUID)
        cmDefault.ExecuteStmt()
        ' When the delete hits a foreign key error, CheckDeleteErrorsMedications looks for a
        ' referencing ClientMedications row and reports it as
        ' ClientMedicationsInvalidDeleteException.
        If cmDefault.ForeignKeyError Then
            CheckDeleteErrorsMedications()
        End If
        OnMedicationsUpdated(New MedicationsEventArgs(Me.rowMedications, StatementType.Delete))
        ' Marks the working row deleted after the statement and the MedicationsUpdated event have
        ' run.
        rowMedications.Delete
        sMode110 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelMedications()
        Gx_mode = sMode110
    End Sub

    ''' <summary>
    ''' Looks for any one ClientMedications row that still points at this medication; finding one
    ''' means the delete is refused.
    ''' </summary>
    Private Sub CheckDeleteErrorsMedications()
        Dim rdrDefault As IDataReader
        Dim cmDefault As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [ClientMedicationGUID] FROM [ClientMedications] WITH (NOLOCK) WHERE [MedicationGUID] = @MedicationGUID ", False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
        End If
        cmDefault.SetParameterGuid(0, rowMedications!MedicationGUID)
        rdrDefault = cmDefault.FetchData
        If cmDefault.HasMoreRows Then
            rdrDefault.Close()
            Throw New ClientMedicationsInvalidDeleteException(String.Format(rmGlobal.GetString("del"), "ClientMedications"))
        End If
        rdrDefault.Close()
    End Sub

    Private Sub EndLevelMedications()
        IsModified = 0
    End Sub

#Region " Scan"


    ''' <summary>
    ''' Builds the same three query shapes as ScanStartMedications, narrowed to one key: TOP n for
    ''' the first page, a ROW_NUMBER window for later pages, or no limit when maxRows is negative.
    ''' </summary>
    Private Sub ScanByMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[MedicationGUID] = @MedicationGUID"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString110 & " " & _
                          " FROM [Medications] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MedicationGUID]"
            Else
                ' DK_PAGENUM is 1-based, so skipping startRow rows means starting at startRow + 1;
                ' for example startRow 5 and maxRows 3 select rows 6 to 8.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString110 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MedicationGUID] ) AS DK_PAGENUM  " & _
                           " FROM [Medications] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
                           (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString110 + " FROM [Medications] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MedicationGUID] "
        End If
        cmMedicationsSelect4 = connDefault.GetCommand(scmdbuf, False)
        If cmMedicationsSelect4.IDbCommand.Parameters.Count = 0 Then
            cmMedicationsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
        End If
        ' The key comes from the detached row that FillByMedicationGUID created.
        cmMedicationsSelect4.SetParameterGuid(0, rowMedications!MedicationGUID)
        ' The reader stays open in MedicationsSelect4 until ScanEndMedications closes it at the
        ' end of LoadDataMedications.
        MedicationsSelect4 = cmMedicationsSelect4.FetchData
        RcdFound110 = 0
        ScanLoadMedications()
        LoadDataMedications(maxRows)
    End Sub


    Private Sub ScanStartMedications(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString110 & " " & _
                          " FROM [Medications] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MedicationGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString110 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MedicationGUID] ) AS DK_PAGENUM  " & _
                           " FROM [Medications] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
                           (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString110 + " FROM [Medications] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MedicationGUID] "
        End If
        cmMedicationsSelect4 = connDefault.GetCommand(scmdbuf, False)
        MedicationsSelect4 = cmMedicationsSelect4.FetchData
        RcdFound110 = 0
        ScanLoadMedications()
        LoadDataMedications(maxRows)
    End Sub

    ''' <summary>
    ''' Advances the open reader and copies the next record into rowMedications; RcdFound110 drops
    ''' to 0 once the reader is exhausted.
    ''' </summary>
    Private Sub ScanNextMedications()
        cmMedicationsSelect4.HasMoreRows = MedicationsSelect4.Read()
        RcdFound110 = 0
        ScanLoadMedications()
    End Sub

    ''' <summary>
    ''' The values are read by ordinal, which relies on m_SelectString110 listing MedicationGUID
    ''' first and Medication second; the extra DK_PAGENUM column in paged queries is never read.
    ''' </summary>
    Private Sub ScanLoadMedications()
        Gx_mode = StatementType.Select
        If cmMedicationsSelect4.HasMoreRows Then
            RcdFound110 = 1
            rowMedications!MedicationGUID = dsDefault.Db.GetGuidNE(MedicationsSelect4, 0)
            rowMedications!Medication = dsDefault.Db.GetString(MedicationsSelect4, 1)
        End If
    End Sub

    Private Sub ScanEndMedications()
        MedicationsSelect4.Close()
    End Sub

    Private Sub AfterConfirmMedications()
        OnMedicationsUpdating(New MedicationsEventArgs(Me.rowMedications, Gx_mode))
    End Sub

#End Region
    Private Sub CreateNewRowMedications()
        rowMedications = MedicationsSet.Medications.NewMedicationsRow
    End Sub

    Private Sub LoadChildMedications(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowMedications()
        ' EnforceConstraints is saved before the bulk load and put back afterward, so the caller's
        ' setting is unchanged.
        Dim enforceRels As Boolean = MedicationsSet.EnforceConstraints
        MedicationsSet.Medications.BeginLoadData()
        ScanStartMedications(startRow, maxRows)
        MedicationsSet.Medications.EndLoadData()
        MedicationsSet.EnforceConstraints = enforceRels
    End Sub

    ''' <summary>
    ''' Adds the current row, makes a fresh row and reads the next record until the reader is empty
    ''' or maxRows rows were added. With maxRows 2 the loop stops after two rows; with -1 the count
    ''' never matches, so only the end of data stops it.
    ''' </summary>
    Private Sub LoadDataMedications(ByVal maxRows As Integer)
        Dim nInitial110 As Integer = 0
        If RcdFound110 <> 0 Then
            ScanLoadMedications()
            Do While RcdFound110 <> 0 AndAlso nInitial110 <> maxRows
                nInitial110 = nInitial110 + 1
                LoadRowMedications()
                CreateNewRowMedications()
                ScanNextMedications()
            Loop
        End If
        ' Reading past the last record leaves RcdFound110 at 0, so it is raised back to 1 when any
        ' row was added; callers test it to learn whether anything loaded.
        If nInitial110 > 0 Then
            RcdFound110 = 1
        End If
        ScanEndMedications()
        If MedicationsSet.Medications.Count > 0 Then
            ' Points rowMedications at the last loaded row instead of the spare row made at the
            ' end of the loop; with an empty table the spare row stays.
            rowMedications = MedicationsSet.Medications(MedicationsSet.Medications.Count - 1)
        End If
    End Sub

    Private Sub LoadByMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceRels As Boolean = MedicationsSet.EnforceConstraints
        MedicationsSet.Medications.BeginLoadData()
        ScanByMedicationGUID(startRow, maxRows)
        MedicationsSet.Medications.EndLoadData()
        MedicationsSet.EnforceConstraints = enforceRels
        If MedicationsSet.Medications.Count > 0 Then
            rowMedications = MedicationsSet.Medications(MedicationsSet.Medications.Count - 1)
        End If
    End Sub

    Private Sub AddRowMedications()
        MedicationsSet.Medications.AddMedicationsRow(rowMedications)
    End Sub

#End Region
#Region " Event Definitions"

    ''' <summary>
    ''' Passed to MedicationsUpdating and MedicationsUpdated; Row is the adapter's working row, and
    ''' StatementType is the statement about to run or just run.
    ''' </summary>
    Public Class MedicationsEventArgs
        Inherits EventArgs
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As MedicationsDataSet.MedicationsRow
        Sub New (ByVal row As MedicationsDataSet.MedicationsRow, ByVal statementType As System.Data.StatementType)
            MyBase.New
            m_dataRow = row
            m_statementType = statementType
        End Sub

        ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Property Row() As MedicationsDataSet.MedicationsRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As MedicationsDataSet.MedicationsRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Thrown by Fill(dataSet, medicationGUID) when no row with that key exists.
    ''' </summary>
    <Serializable()> _
    Public Class MedicationsNotFoundException
         Inherits Deklarit.DataNotFoundException

        Public Sub New()
             MyBase.new()
        End Sub
        Public Sub New(ByVal message As String)
             MyBase.new(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
             MyBase.new(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
             MyBase.new(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the command reports the row as locked.
    ''' </summary>
    <Serializable()> _
    Public Class MedicationsDataLockedException
         Inherits Deklarit.DataLockedException

        Public Sub New()
             MyBase.new()
        End Sub
        Public Sub New(ByVal message As String)
             MyBase.new(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
             MyBase.new(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
             MyBase.new(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the row is gone or its Medication value no longer
    ''' matches the original.
    ''' </summary>
    <Serializable()> _
    Public Class MedicationsDataChangedException
         Inherits Deklarit.DataChangedException

        Public Sub New()
             MyBase.new()
        End Sub
        Public Sub New(ByVal message As String)
             MyBase.new(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
             MyBase.new(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
             MyBase.new(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown when an insert reports a duplicate key.
    ''' </summary>
    <Serializable()> _
    Public Class MedicationsDuplicateKeyException
         Inherits Deklarit.DuplicateKeyException

        Public Sub New()
             MyBase.new()
        End Sub
        Public Sub New(ByVal message As String)
             MyBase.new(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
             MyBase.new(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
             MyBase.new(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown when a delete is refused because a ClientMedications row still refers to the
    ''' medication.
    ''' </summary>
    <Serializable()> _
    Public Class ClientMedicationsInvalidDeleteException
         Inherits Deklarit.InvalidDeleteException

        Public Sub New()
             MyBase.new()
        End Sub
        Public Sub New(ByVal message As String)
             MyBase.new(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
             MyBase.new(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
             MyBase.new(info, context)
        End Sub

    End Class

    Public Delegate Sub MedicationsUpdateEventHandler(ByVal sender As Object, ByVal e As MedicationsEventArgs)
    Public Event MedicationsUpdated As MedicationsUpdateEventHandler
    Private Sub OnMedicationsUpdated(ByVal e As MedicationsEventArgs)
        If Not (MedicationsUpdatedEvent Is Nothing) Then
            RaiseEvent MedicationsUpdated(Me, e)
        End If
    End Sub

    Public Event MedicationsUpdating As MedicationsUpdateEventHandler
    Private Sub OnMedicationsUpdating(ByVal e As MedicationsEventArgs)
        If Not (MedicationsUpdatingEvent Is Nothing) Then
            RaiseEvent MedicationsUpdating(Me, e)
        End If
    End Sub


#End Region
#Region " Destructors"


    ''' <summary>
    ''' Disposes the DataStore that InitializeMembers created; every public entry point reaches this
    ''' call, normally in a Finally block.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

#End Region
#Region " Global Variables "

    ''' <summary>
    ''' 1 when the last read or scan placed a record in rowMedications, 0 otherwise.
    ''' </summary>
    Dim RcdFound110 As Short
    ''' <summary>
    ''' Cleared by Initialize and EndLevelMedications; no code shown here sets it to anything else.
    ''' </summary>
    Dim IsModified As Short
    Dim scmdbuf As String
    Dim recordCount As Integer
    ''' <summary>
    ''' True while the row being saved was Deleted; Update reads it to choose Delete over
    ''' UpdateMedications.
    ''' </summary>
    Dim _Gxremove As Boolean
    Dim dsDefault As DataStore
    Dim rmGlobal As System.Resources.ResourceManager
    Dim rmTables As System.Resources.ResourceManager

    Dim connDefault As ReadWriteConnection

    Dim cmMedicationsSelect1 As ReadWriteCommand
    Dim MedicationsSelect1 As IDataReader
    ''' <summary>
    ''' Command and reader of the current scan; they are shared across ScanStart or
    ''' ScanByMedicationGUID, ScanNext and ScanEnd, so only one scan can run at a time per adapter.
    ''' </summary>
    Dim cmMedicationsSelect4 As ReadWriteCommand
    Dim MedicationsSelect4 As IDataReader


    ''' <summary>
    ''' Column list shared by every scan query; its order fixes the ordinals used in
    ''' ScanLoadMedications.
    ''' </summary>
    Private ReadOnly m_SelectString110 As String = "TM1.[MedicationGUID], TM1.[Medication]"
    ''' <summary>
    ''' Gx_mode is the statement type of the current step and is passed to events and the
    ''' concurrency check; sMode110 saves it while a step switches it temporarily.
    ''' </summary>
    Dim Gx_mode, sMode110 As StatementType
    ''' <summary>
    ''' Original Medication value of the row being saved, compared by
    ''' CheckOptimisticConcurrencyMedications with what the database now holds.
    ''' </summary>
    Dim m__MedicationOriginal As Object
    Dim m_WhereString As String

    ''' <summary>
    ''' Resets the working dataset and per-operation state, then builds a new DataStore for SQL
    ''' Server from Configuration.ConnectionString; each call replaces the previous store, which
    ''' Cleanup is expected to have disposed.
    ''' </summary>
    Private Sub InitializeMembers()
        MedicationsSet = New vellaLix.MPBF.MedicationsDataSet
        Me.Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    Private Sub Initialize()
        rmGlobal = Deklarit.Utils.ResourceManager.Instance
        rmTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        RcdFound110 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__MedicationOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        ' An explicitly set Transaction takes precedence; otherwise one stored in the thread's
        ' named data slot is used, so work on the same thread can join an ambient transaction.
        If Me.Transaction Is Nothing Then
            Me.Transaction = DirectCast(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

#End Region
End Class
End Namespace
