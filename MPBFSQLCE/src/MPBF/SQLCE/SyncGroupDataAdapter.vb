' Moves rows of the SyncGroup table between a SQL Server Compact database and a typed
' SyncGroupDataSet, serving as an IDataAdapter. Each public call builds fresh state through
' InitializeMembers, opens a connection from a new data store, and disposes that store in Cleanup,
' so no connection outlives a call. Reads use one shared reader: a scan starts the query,
' LoadDataSyncgroup skips and copies rows into rowSyncGroup, and each copied row is added to the
' table before a fresh row is made. Update walks the changed rows inside one transaction, sending
' inserts, updates and deletes one at a time, with SyncGroupUpdating raised before and
' SyncGroupUpdated after each statement.
Option Strict Off
Imports System.Data.SqlServerCe
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Resources
Imports System.Data
Imports System.Reflection
Imports det = Deklarit.Data.Helpers
Imports System.Threading
Imports Deklarit

Namespace MPBF.SQLCE

    ''' <summary>
    ''' The fields below carry state from one private step to the next within a call, such as the
    ''' current row, the open reader and the found flag, and are reset by InitializeMembers at the
    ''' start of each public call.
    ''' </summary>
    Public Class SyncGroupDataAdapter
        Implements ISyncGroupDataAdapter, IDataAdapter

        Public Sub New()
        End Sub


        ' Attributes
        Private SyncGroupSet As SyncGroupDataSet
        ''' <summary>
        ''' Transaction that reads and writes join; when it is Nothing at Initialize time it is
        ''' taken from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Row the private steps work on: a detached row that scans fill in and AddRowSyncgroup
        ''' adds, or, during Update, the row being saved.
        ''' </summary>
        Private rowSyncGroup As SyncGroupDataSet.SyncGroupRow
        ''' <summary>
        ''' Created only by GetFillParameters; when its single value is set, the typed Fill loads
        ''' just the row with that key.
        ''' </summary>
        Private fillDataParameters() As SqlCeParameter

        ' Methods

        Private Sub InitializeMembers()
            ' Every caller except GetRecordCount assigns its own set afterwards, so this empty set
            ' is used only until then.
            SyncGroupSet = New SyncGroupDataSet
            Initialize()
            ' Each public call gets a new store here and Cleanup disposes it at the end of the
            ' call, so GetReadWriteConnection must come after this line.
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Set directly, or left Nothing so Initialize picks up the thread's transaction.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction Implements ISyncGroupDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Passthrough; the setter discards the value.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)

            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore; assigned values are discarded.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)

            End Set
        End Property

        ''' <summary>
        ''' Returns a new empty collection on each read, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection

            End Get

        End Property


        ''' <summary>
        ''' Changes no schema: it copies the set's existing tables into an array sized to the table
        ''' count, which is an empty array for a set with no tables.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema

            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)

            Return tables

        End Function

        ''' <summary>
        ''' Reads the key from the SyncGroupID column of the record and loads that one row; CInt
        ''' throws if the value can't convert to Integer.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As SyncGroupDataSet, ByVal dataRecord As IDataRecord) As Integer

            Return Fill(dataSet, CInt(dataRecord.Item("SyncGroupID")))

        End Function

        ''' <summary>
        ''' Same as the record overload, taking the key from a DataRow.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As SyncGroupDataSet, ByVal dataRecord As DataRow) As Integer

            Return Fill(dataSet, CInt(dataRecord("SyncGroupID")))

        End Function

        ''' <summary>
        ''' Loads one row by key. Unlike FillBySyncGroupID, a missing row raises
        ''' SyncGroupNotFoundException instead of returning False, and the result is always 0.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As SyncGroupDataSet, ByVal syncGroupID As Integer) As Integer Implements ISyncGroupDataAdapter.Fill
            If Not FillBySyncGroupID(dataSet, syncGroupID) Then

                ' The message formats the resource text "inex" with the localized table name from
                ' the Tables resources.
                Throw New SyncGroupNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("SyncGroup")))

            End If
            Return 0
        End Function


        ''' <summary>
        ''' With a fill parameter value set, loads one row by that key; otherwise loads every row of
        ''' the table.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As SyncGroupDataSet) As Integer Implements ISyncGroupDataAdapter.Fill

            ' The value goes through ToString and Integer.Parse, so a non-numeric value raises
            ' FormatException.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
            Else

                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    SyncGroupSet = dataSet
                    ' Start 0 and max -1 load all rows: the row count starts at 0 and only grows,
                    ' so it never equals -1.
                    LoadChildSyncgroup(0, -1)
                    ' AcceptChanges leaves the loaded rows Unchanged rather than Added, so a later
                    ' Update does not insert them again.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try

            End If
            Return 0
        End Function


        ''' <summary>
        ''' Returns True if the key exists and False if not. The key travels to the query inside a
        ''' detached row, which is then filled from the result and added to the set.
        ''' </summary>
        Public Overridable Function FillBySyncGroupID(ByVal dataSet As SyncGroupDataSet, ByVal syncGroupID As Integer) As Boolean Implements ISyncGroupDataAdapter.FillBySyncGroupID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                SyncGroupSet = dataSet
                ' The row stays detached here; ScanBySyncGroupID reads its SyncGroupID as the
                ' query parameter.
                rowSyncGroup = SyncGroupSet.SyncGroup.NewSyncGroupRow()
                rowSyncGroup.SyncGroupID = syncGroupID

                LoadBySyncGroupID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' LoadDataSyncgroup leaves RcdFound68 at 1 when it added any row, so 0 here means the
            ' key was not found.
            If RcdFound68 = 0 Then
                Return False
            End If
            Return True

        End Function


        ''' <summary>
        ''' Any other DataSet is filled through a new typed set, which is then merged into it.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ISyncGroupDataAdapter.Fill
            SyncGroupSet = TryCast(dataSet, SyncGroupDataSet)
            If Not SyncGroupSet Is Nothing Then
                Return Fill(SyncGroupSet)
            Else
                SyncGroupSet = New SyncGroupDataSet
                Fill(SyncGroupSet)
                dataSet.Merge(SyncGroupSet)
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Loads a page: skips startRow rows in key order, then adds at most maxRows. For startRow
        ''' 10 and maxRows 5 the set gets the 11th to 15th rows; a start past the end adds none, and
        ''' maxRows 0 adds none.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As SyncGroupDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISyncGroupDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                SyncGroupSet = dataSet
                LoadChildSyncgroup(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Counts rows with COUNT(*) on a fresh store, which is disposed even when the query fails.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements ISyncGroupDataAdapter.GetRecordCount

            Try
                InitializeMembers()
                GetRecordCount = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try

        End Function

        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmSyncGroupSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [SyncGroup] ", False)

            SyncGroupSelect1 = cmSyncGroupSelect1.FetchData()

            ' A NULL result counts as 0. The column is read right after FetchData with no Read
            ' call, so the reader is taken to be already on its first row.
            If SyncGroupSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = SyncGroupSelect1.GetInt32(0)
            End If

            SyncGroupSelect1.Close()

            Return recordCount

        End Function

        ''' <summary>
        ''' Creates the one-element parameter array on the first call and returns the same array
        ''' afterward, so a Value set on element 0 stays in force for each later Fill of a
        ''' SyncGroupDataSet.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

            If fillDataParameters Is Nothing Then
                fillDataParameters = New SqlCeParameter() {New SqlCeParameter("SyncGroupID", SqlDbType.Int)}
            End If

            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Saves every changed row of a SyncGroupDataSet in one transaction and always returns 0;
        ''' any failure rolls the whole batch back and is rethrown.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements ISyncGroupDataAdapter.Update, IDataAdapter.Update
            InitializeMembers()

            ' Nothing reaches the ArgumentException below, and so does any other DataSet type,
            ' which gives Nothing here.
            SyncGroupSet = TryCast(dataSet, SyncGroupDataSet)
            ' The connection is requested before the type check; the else branch below still calls
            ' Cleanup before throwing.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not SyncGroupSet Is Nothing Then

                Try
                    connDefault.BeginTransaction()

                    ' Rows are visited in table order and each write is sent as soon as its row is
                    ' reached, so a later row's failure also undoes earlier writes through the
                    ' rollback.
                    For Each r As SyncGroupDataSet.SyncGroupRow In SyncGroupSet.SyncGroup

                        rowSyncGroup = r
                        If det.IsRowChanged(rowSyncGroup) Then

                            ReadRowSyncgroup()

                            ' Choice per changed row: Added inserts, Deleted (flagged by
                            ' ReadRowSyncgroup) deletes, and any other changed state updates.
                            If rowSyncGroup.RowState = DataRowState.Added Then
                                InsertSyncgroup()
                            ElseIf _Gxremove Then

                                Delete()
                            Else
                                UpdateSyncgroup()
                            End If
                        End If

                    Next

                    connDefault.Commit()
                    ' Runs after the commit, so rows are accepted only once the transaction is saved.
                    dataSet.AcceptChanges()

                Catch e As Exception

                    ' Rollback runs before the Finally block's Cleanup disposes the store.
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
        ''' Adds the filled current row to the table.
        ''' </summary>
        Private Sub LoadRowSyncgroup()

            AddRowSyncgroup()

        End Sub


        ''' <summary>
        ''' Prepares the current row for saving: sets the statement mode from its state, records the
        ''' original SyncGroup value and flags deletions.
        ''' </summary>
        Private Sub ReadRowSyncgroup()

            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowSyncGroup.RowState)


            If rowSyncGroup.RowState <> DataRowState.Added Then
                ' Rows other than Added have an Original version; an Added row has none, so its
                ' current value is used.
                m__SyncGroupOriginal = rowSyncGroup.Item("SyncGroup", DataRowVersion.Original)
            Else
                m__SyncGroupOriginal = rowSyncGroup.Item("SyncGroup")
            End If

            _Gxremove = (rowSyncGroup.RowState = DataRowState.Deleted)

            If _Gxremove Then
                ' A Deleted row's current values can't be read, so later steps work on a copy
                ' built from its original values.
                rowSyncGroup = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowSyncGroup), SyncGroupDataSet.SyncGroupRow)
            End If

        End Sub


        ''' <summary>
        ''' Reads one row by key into rowSyncGroup and sets RcdFound68 to 1 or 0.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim cmSyncGroupGetByPrimaryKey As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [SyncGroupID], [SyncGroup] FROM [SyncGroup] WHERE [SyncGroupID] = ? ", False)

            With cmSyncGroupGetByPrimaryKey
                ' Parameters are added only when the command has none, the same guard every
                ' command here uses.
                If .IDbCommand.Parameters.Count = 0 Then
                    .IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
                End If
                cmSyncGroupGetByPrimaryKey.SetParameter(0, rowSyncGroup.Item("SyncGroupID"))
            End With

            Dim SyncGroupGetByPrimaryKey As IDataReader = cmSyncGroupGetByPrimaryKey.FetchData()
            If cmSyncGroupGetByPrimaryKey.HasMoreRows Then
                RcdFound68 = 1
                rowSyncGroup("SyncGroupID") = dsDefault.Db.GetInt32(SyncGroupGetByPrimaryKey, 0)
                rowSyncGroup("SyncGroup") = dsDefault.Db.GetString(SyncGroupGetByPrimaryKey, 1)
                sMode68 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode68
            Else
                RcdFound68 = 0
            End If
            SyncGroupGetByPrimaryKey.Close()

        End Sub


        ''' <summary>
        ''' Inserts the current row under a new key one above the table's largest, or 1 for an empty
        ''' table; for a largest key of 7 the row gets 8, replacing any key it held.
        ''' </summary>
        Private Sub InsertSyncgroup()

            AfterConfirmSyncgroup()

            Dim cmSyncGroupInsert As Deklarit.Data.ReadWriteCommand
            Dim TmpSyncGroupID As IDataReader
            Dim cmGetPrimaryKey As Deklarit.Data.ReadWriteCommand
            cmGetPrimaryKey = connDefault.GetNewCommand("SELECT  MAX(SyncGroupID) FROM [SyncGroup] ", True)
            TmpSyncGroupID = cmGetPrimaryKey.FetchData

            If (TmpSyncGroupID.IsDBNull(0)) Then
                rowSyncGroup.SyncGroupID = 1
            Else
                ' MAX is read as a 64-bit value before adding 1; CInt raises OverflowException if
                ' the result passes Integer.MaxValue.
                rowSyncGroup.SyncGroupID = CInt(TmpSyncGroupID.GetInt64(0) + 1)
            End If
            TmpSyncGroupID.Close()

            cmSyncGroupInsert = connDefault.GetNewCommand("INSERT INTO [SyncGroup] ([SyncGroupID], [SyncGroup]) VALUES (?, ?)", False)

            With cmSyncGroupInsert

                If .IDbCommand.Parameters.Count = 0 Then
                    .IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
                    .IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroup", SqlDbType.NVarChar, 50))
                End If

                .ErrorMask = .ErrorMask Or Deklarit.Data.ErrorMask.DuplicateOk

                ' Parameter positions follow the ? marks in the INSERT: key first, then name.
                cmSyncGroupInsert.SetParameter(0, rowSyncGroup.Item("SyncGroupID"))

                cmSyncGroupInsert.SetParameter(1, rowSyncGroup.Item("SyncGroup"))

            End With

            cmSyncGroupInsert.ExecuteStmt()
            ' The DuplicateOk mask set above lets a key clash come back through DupKey, which is
            ' turned into DuplicateKeyException here.
            If cmSyncGroupInsert.DupKey Then
                Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            ' Handlers see the row with its newly assigned key.
            OnSyncGroupUpdated(New SyncGroupEventArgs(rowSyncGroup, StatementType.Insert))


            EndLevelSyncgroup()

        End Sub


        ''' <summary>
        ''' Writes the SyncGroup value for the row's key; parameters follow the ? order, name first
        ''' and key second.
        ''' </summary>
        Private Sub UpdateSyncgroup()

            AfterConfirmSyncgroup()

            Dim cmSyncGroupUpdate As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("UPDATE [SyncGroup] SET [SyncGroup]=?  WHERE [SyncGroupID] = ?", False)

            With cmSyncGroupUpdate

                If .IDbCommand.Parameters.Count = 0 Then

                    .IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroup", SqlDbType.NVarChar, 50))

                    .IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))

                End If

                cmSyncGroupUpdate.SetParameter(0, rowSyncGroup.Item("SyncGroup"))

                cmSyncGroupUpdate.SetParameter(1, rowSyncGroup.Item("SyncGroupID"))

            End With

            cmSyncGroupUpdate.ExecuteStmt()

            OnSyncGroupUpdated(New SyncGroupEventArgs(rowSyncGroup, StatementType.Update))


            EndLevelSyncgroup()

        End Sub


        ''' <summary>
        ''' Deletes the row by key. A foreign-key failure is examined through
        ''' CheckDeleteErrorsSyncgroup before the Updated event and the local Delete run.
        ''' </summary>
        Private Sub Delete()

            ' Set before AfterConfirmSyncgroup so the Updating event reports Delete.
            Gx_mode = StatementType.Delete
            AfterConfirmSyncgroup()

            Dim cmSyncGroupDelete As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [SyncGroup]  WHERE [SyncGroupID] = ?", False)

            With cmSyncGroupDelete

                If .IDbCommand.Parameters.Count = 0 Then

                    .IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))

                End If

                ' Foreign-key failures are flagged on the command and read back through
                ' ForeignKeyError below.
                .ErrorMask = .ErrorMask Or Deklarit.Data.ErrorMask.DeleteOk Or Deklarit.Data.ErrorMask.ForeignKey

                cmSyncGroupDelete.SetParameter(0, rowSyncGroup.Item("SyncGroupID"))

                cmSyncGroupDelete.ExecuteStmt()
                If .ForeignKeyError Then
                    CheckDeleteErrorsSyncgroup()
                End If
                OnSyncGroupUpdated(New SyncGroupEventArgs(rowSyncGroup, StatementType.Delete))
                ' Called on the copy made by ReadRowSyncgroup, not on the row in the caller's set.
                rowSyncGroup.Delete()

            End With
            sMode68 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelSyncgroup()
            Gx_mode = sMode68

        End Sub

        ''' <summary>
        ''' Looks for SyncTable rows that still point at this group and throws
        ''' SyncTableInvalidDeleteException if any exists; with none found it returns and the delete
        ''' carries on.
        ''' </summary>
        Private Sub CheckDeleteErrorsSyncgroup()

            Dim cmSyncGroupCheckDeleteError1 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [SyncTableID] FROM [SyncTable] WHERE [SyncGroupID] = ? ", False)

            With cmSyncGroupCheckDeleteError1
                If .IDbCommand.Parameters.Count = 0 Then
                    .IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
                End If
                cmSyncGroupCheckDeleteError1.SetParameter(0, rowSyncGroup.Item("SyncGroupID"))
            End With

            Dim SyncGroupCheckDeleteError1 As IDataReader = cmSyncGroupCheckDeleteError1.FetchData()
            If cmSyncGroupCheckDeleteError1.HasMoreRows Then
                ' The reader is closed before throwing so it is not left open.
                SyncGroupCheckDeleteError1.Close()
                Throw New SyncTableInvalidDeleteException(String.Format(resourceManager.GetString("del"), "SyncTable"))
            End If
            SyncGroupCheckDeleteError1.Close()

        End Sub


        ''' <summary>
        ''' Resets IsModified once a row's statement is done.
        ''' </summary>
        Private Sub EndLevelSyncgroup()

            IsModified = 0

        End Sub

        Private Sub ScanBySyncGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' m_WhereString is a field, so each scan sets it again at its start.
            m_WhereString = " WHERE TM1.[SyncGroupID] = ?"

            ' The column list fixes ordinals 0 and 1, which ScanLoadSyncgroup reads.
            Dim sSelectString As String = "SELECT " + m_SelectString68 + "  FROM [SyncGroup] TM1" + m_WhereString + "  ORDER BY TM1.[SyncGroupID] "
            cmSyncGroupSelect4 = connDefault.GetNewCommand(sSelectString, False)

            With cmSyncGroupSelect4
                If .IDbCommand.Parameters.Count = 0 Then
                    .IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
                End If

                cmSyncGroupSelect4.SetParameter(0, rowSyncGroup.Item("SyncGroupID"))

            End With
            SyncGroupSelect4 = cmSyncGroupSelect4.FetchData()

            RcdFound68 = 0
            ScanLoadSyncgroup()

        End Sub


        ''' <summary>
        ''' Starts a query over the whole table in key order and loads the first row, if any, into
        ''' rowSyncGroup.
        ''' </summary>
        Private Sub ScanStartSyncgroup(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = ""

            Dim sSelectString As String = "SELECT " + m_SelectString68 + "  FROM [SyncGroup] TM1" + m_WhereString + "  ORDER BY TM1.[SyncGroupID] "
            cmSyncGroupSelect4 = connDefault.GetNewCommand(sSelectString, False)

            SyncGroupSelect4 = cmSyncGroupSelect4.FetchData()

            RcdFound68 = 0
            ScanLoadSyncgroup()

        End Sub


        ''' <summary>
        ''' Moves the reader on one row and copies it into rowSyncGroup; past the end RcdFound68
        ''' stays 0.
        ''' </summary>
        Private Sub ScanNextSyncgroup()

            cmSyncGroupSelect4.HasMoreRows = SyncGroupSelect4.Read()

            RcdFound68 = 0
            ScanLoadSyncgroup()

        End Sub


        ''' <summary>
        ''' Moves on one row without copying it, setting RcdFound68 to 1 while rows remain; used to
        ''' pass over rows before a page.
        ''' </summary>
        Private Sub SkipNextSyncgroup()

            cmSyncGroupSelect4.HasMoreRows = SyncGroupSelect4.Read()
            RcdFound68 = 0
            If cmSyncGroupSelect4.HasMoreRows Then
                RcdFound68 = 1
            End If
        End Sub

        ''' <summary>
        ''' Copies the reader's current row into rowSyncGroup when HasMoreRows is True; callers
        ''' clear RcdFound68 first, so it ends at 1 only when a row was read.
        ''' </summary>
        Private Sub ScanLoadSyncgroup()

            Gx_mode = StatementType.Select

            If cmSyncGroupSelect4.HasMoreRows Then
                RcdFound68 = 1
                rowSyncGroup("SyncGroupID") = dsDefault.Db.GetInt32(SyncGroupSelect4, 0)
                rowSyncGroup("SyncGroup") = dsDefault.Db.GetString(SyncGroupSelect4, 1)
            End If

        End Sub


        ''' <summary>
        ''' Both load paths end in LoadDataSyncgroup, which calls this, so the reader is closed
        ''' after every scan.
        ''' </summary>
        Private Sub ScanEndSyncgroup()

            SyncGroupSelect4.Close()

        End Sub

        ''' <summary>
        ''' Raises SyncGroupUpdating before each statement with the current row and mode.
        ''' </summary>
        Private Sub AfterConfirmSyncgroup()

            OnSyncGroupUpdating(New SyncGroupEventArgs(rowSyncGroup, Gx_mode))

        End Sub


        ''' <summary>
        ''' A fresh detached row is needed per result because a row already added to the table
        ''' cannot be added again.
        ''' </summary>
        Private Sub CreateNewRowSyncgroup()

            rowSyncGroup = SyncGroupSet.SyncGroup.NewSyncGroupRow()
        End Sub


        ''' <summary>
        ''' Loads a slice of the whole table; EnforceConstraints is saved first and restored after
        ''' the load.
        ''' </summary>
        Private Sub LoadChildSyncgroup(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowSyncgroup()

            Dim bEnforce As Boolean = SyncGroupSet.EnforceConstraints

            ' BeginLoadData turns off notifications, index upkeep and constraints until
            ' EndLoadData turns them back on.
            SyncGroupSet.SyncGroup.BeginLoadData()

            ScanStartSyncgroup(startRow, maxRows)
            LoadDataSyncgroup(startRow, maxRows)

            SyncGroupSet.SyncGroup.EndLoadData()
            SyncGroupSet.EnforceConstraints = bEnforce

        End Sub

        ''' <summary>
        ''' Skips startRow rows, then adds rows until maxRows are added or results run out. With
        ''' startRow 2 the reader moves from the first to the third row, which ScanLoadSyncgroup
        ''' copies again before the add loop; maxRows -1 never matches the count, so the loop reads
        ''' to the end.
        ''' </summary>
        Private Sub LoadDataSyncgroup(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' Stops early when results run out, leaving RcdFound68 at 0 and nothing to add.
            While RcdFound68 <> 0 AndAlso startRow > 0
                SkipNextSyncgroup()
                startRow = startRow - 1
            End While

            Dim SyncGroupNbrOfRows As Integer = 0
            If RcdFound68 <> 0 Then
                ScanLoadSyncgroup()
                While RcdFound68 <> 0 AndAlso SyncGroupNbrOfRows <> maxRows

                    SyncGroupNbrOfRows = SyncGroupNbrOfRows + 1
                    LoadRowSyncgroup()
                    ' The next row is created before the read so the row just added is not
                    ' overwritten.
                    CreateNewRowSyncgroup()
                    ScanNextSyncgroup()
                End While
            End If

            ' The last ScanNextSyncgroup leaves RcdFound68 at 0, so it is set back to 1 to report
            ' that rows were added.
            If SyncGroupNbrOfRows > 0 Then
                RcdFound68 = 1
            End If
            ScanEndSyncgroup()

        End Sub


        ''' <summary>
        ''' Same load as LoadChildSyncgroup but for one key, using rowSyncGroup as the caller
        ''' prepared it instead of a new row.
        ''' </summary>
        Private Sub LoadBySyncGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim bEnforce As Boolean = SyncGroupSet.EnforceConstraints

            SyncGroupSet.SyncGroup.BeginLoadData()

            ScanBySyncGroupID(startRow, maxRows)
            LoadDataSyncgroup(startRow, maxRows)

            SyncGroupSet.SyncGroup.EndLoadData()
            SyncGroupSet.EnforceConstraints = bEnforce

        End Sub

        ''' <summary>
        ''' Attaches the filled detached row to the typed table.
        ''' </summary>
        Private Sub AddRowSyncgroup()

            SyncGroupSet.SyncGroup.AddSyncGroupRow(rowSyncGroup)

        End Sub

        ''' <summary>
        ''' Column list shared by both scans.
        ''' </summary>
        Private ReadOnly m_SelectString68 As String = "TM1.[SyncGroupID], TM1.[SyncGroup]"
        ''' <summary>
        ''' Carries the row and statement type to the update event handlers. Updating is raised
        ''' before parameters are read from the row, so value changes a handler makes to the row go
        ''' into the statement.
        ''' </summary>
        Public Class SyncGroupEventArgs : Inherits EventArgs

            Public Sub New(ByVal row As SyncGroupDataSet.SyncGroupRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub


            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Replacing the row here changes only the args; this class does not read Row back
            ''' after raising an event.
            ''' </summary>
            Public Property Row() As SyncGroupDataSet.SyncGroupRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As SyncGroupDataSet.SyncGroupRow)
                    m_dataRow = Value
                End Set
            End Property


            Private m_statementType As StatementType
            Private m_dataRow As SyncGroupDataSet.SyncGroupRow
        End Class

        ''' <summary>
        ''' Raised by Fill for a key with no stored row.
        ''' </summary>
        <Serializable()> Public Class SyncGroupNotFoundException
            Inherits Deklarit.DataNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Serialization constructor, letting the exception be serialized and rebuilt.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Raised when a delete fails because SyncTable rows still reference the group.
        ''' </summary>
        <Serializable()> Public Class SyncTableInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class


        ''' <summary>
        ''' Raised after each insert, update or delete statement has run.
        ''' </summary>
        Public Event SyncGroupUpdated As SyncGroupUpdateEventHandler

        Private Sub OnSyncGroupUpdated(ByVal e As SyncGroupEventArgs)
            If Not (SyncGroupUpdatedEvent Is Nothing) Then
                RaiseEvent SyncGroupUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised before each statement, with the mode that statement uses.
        ''' </summary>
        Public Event SyncGroupUpdating As SyncGroupUpdateEventHandler

        Private Sub OnSyncGroupUpdating(ByVal e As SyncGroupEventArgs)
            If Not (SyncGroupUpdatingEvent Is Nothing) Then
                RaiseEvent SyncGroupUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Disposes this call's data store; InitializeMembers makes a new one on the next call.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets per-call fields and sets up the resource managers; InitializeMembers calls it
        ''' before the store exists.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly)


            RcdFound68 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__SyncGroupOriginal = New Object()
            IsModified = 0
            m_WhereString = ""


            ' Only fills an unset transaction, so one set through the property wins; an empty slot
            ' gives Nothing and leaves it unset.
            If Transaction Is Nothing Then
                Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If


        End Sub

        Public Delegate Sub SyncGroupUpdateEventHandler(ByVal sender As Object, ByVal e As SyncGroupEventArgs)



        ' Members
        Private RcdFound68 As Short ' block member
        ''' <summary>
        ''' Reset to 0 by Initialize and EndLevelSyncgroup.
        ''' </summary>
        Private IsModified As Short ' block member
        Private recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String ' block member
        ''' <summary>
        ''' True while the row being saved is a deletion; set by ReadRowSyncgroup and read by
        ''' Update.
        ''' </summary>
        Private _Gxremove As Boolean
        Private dsDefault As Deklarit.Data.DataStore

        Private resourceManager As ResourceManager

        Private resourceManagerTables As ResourceManager

        ''' <summary>
        ''' Connection for the current call, taken from dsDefault with the current transaction.
        ''' </summary>
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmSyncGroupSelect1 As Deklarit.Data.ReadWriteCommand ' block statement
        Private SyncGroupSelect1 As IDataReader ' block statement
        ''' <summary>
        ''' Command and reader shared by the scan steps, open from a scan start until
        ''' ScanEndSyncgroup.
        ''' </summary>
        Private cmSyncGroupSelect4 As Deklarit.Data.ReadWriteCommand ' block statement
        Private SyncGroupSelect4 As IDataReader ' block statement
        ''' <summary>
        ''' Statement mode for the current row, passed to the Updating event.
        ''' </summary>
        Private Gx_mode As StatementType
        Private sMode68 As StatementType ' block member
        ''' <summary>
        ''' Original SyncGroup value saved by ReadRowSyncgroup.
        ''' </summary>
        Private m__SyncGroupOriginal As Object

    End Class

End Namespace
