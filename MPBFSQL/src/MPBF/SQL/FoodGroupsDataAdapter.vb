' Moves rows of the FoodGroups table between a SQL Server database and a typed FoodGroupsDataSet,
' covering loads, paging, counting and saving. Each public operation calls InitializeMembers to
' build a fresh DataStore and reset the per-call fields, then opens a connection bound to
' Transaction, and calls Cleanup in a Finally block to dispose the store. Reads build SQL in the
' Scan methods and copy each reader row into the shared rowFoodGroups field, with RcdFound34
' flagging whether a row was read. Update walks the changed rows inside one transaction: it checks
' each against its original value under an update lock, raises FoodGroupsUpdating before the SQL
' statement and FoodGroupsUpdated after it, and commits at the end.
Imports System
Imports DeKlaritLibrary
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils
Imports MPBF

Namespace MPBF.SQL

    Public Class FoodGroupsDataAdapter
        Implements IDataAdapter, IFoodGroupsDataAdapter

#Region " Declarations "

        ''' <summary>
        ''' Target set for the current operation; the Fill, FillPage and Update methods point it at
        ''' the caller's set before loading or saving.
        ''' </summary>
        Private FoodGroupsSet As FoodGroupsDataSet

        ''' <summary>
        ''' Transaction used for connections; when it is Nothing, Initialize takes it from the
        ''' thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Row that the scan, load and write helpers share; they read and write it instead of
        ''' passing rows as arguments, so calls that change it must keep this order.
        ''' </summary>
        Private rowFoodGroups As FoodGroupsDataSet.FoodGroupsRow

        ''' <summary>
        ''' Lazily built by GetFillParameters; when its value is set, the parameterless typed Fill
        ''' loads only that key.
        ''' </summary>
        Private fillDataParameters() As DbParameter

        ''' <summary>
        ''' Column list shared by every scan query; the column order must match the reader indexes 0
        ''' and 1 used in ScanLoadFoodGroups.
        ''' </summary>
        Private ReadOnly m_SelectString34 As String = "TM1.[FoodGroupID], TM1.[FoodGroup]"

        Public Event FoodGroupsUpdated As FoodGroupsUpdateEventHandler

        Public Event FoodGroupsUpdating As FoodGroupsUpdateEventHandler

        ''' <summary>
        ''' RcdFound34 is 1 after a row was read and 0 otherwise; FillByFoodGroupID returns its
        ''' final value as a Boolean.
        ''' </summary>
        Private RcdFound34 As Short, IsModified As Short
        Private recordCount As Integer, scmdbuf As String
        ''' <summary>
        ''' _Gxremove is True while the row being saved is a deleted row, which routes Update to
        ''' Delete.
        ''' </summary>
        Private m_WhereString As String, _Gxremove As Boolean

#End Region

#Region " Private methods "

        ''' <summary>
        ''' Created anew on each call to InitializeMembers and disposed by Cleanup, so it lives for
        ''' one public operation only.
        ''' </summary>
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmFoodGroupsSelect1 As ReadWriteCommand
        Private FoodGroupsSelect1 As IDataReader
        Private cmFoodGroupsSelect4 As ReadWriteCommand
        Private FoodGroupsSelect4 As IDataReader
        Private Gx_mode As StatementType
        Private sMode34 As StatementType
        ''' <summary>
        ''' FoodGroup value as it was when the row was loaded; CheckOptimisticConcurrencyFoodGroups
        ''' compares it with the database value.
        ''' </summary>
        Private m__FoodGroupOriginal As Object

        ''' <summary>
        ''' Resets all per-operation state, so every public entry point calls this before using
        ''' dsDefault or the other fields.
        ''' </summary>
        Private Sub InitializeMembers()
            FoodGroupsSet = New FoodGroupsDataSet
            Initialize()

            ' The slot name ties the store to the transaction kept in the thread's named data
            ' slot, the same slot Initialize reads.
            dsDefault = New DataStore(New SqlServer2005Handler, _
                                      "System.Data.SqlClient", _
                                      Configuration.ConnectionString, _
                                      DeklaritTransaction.TransactionSlotName)
        End Sub

#End Region

#Region " Properties "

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
                ' Reports Passthrough regardless of what was assigned.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)
            End Set
        End Property

        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)
            End Set
        End Property

        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                ' Returns a new empty collection on each call, so mappings added to it are not
                ' kept.
                Return New DataTableMappingCollection()
            End Get
        End Property

#End Region

#Region " Fill methods  "

        Public Overridable Function FillSchema(ByVal dataSet As DataSet, _
                                               ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

            ' Sized to the current table count; the tables already in the set are returned without
            ' querying the database.
            Dim dt(dataSet.Tables.Count - 1) As DataTable

            dataSet.Tables.CopyTo(dt, 0)

            Return dt

        End Function

        ''' <summary>
        ''' Fills the DataSet passed as parameter with the values from the dataRecord
        ''' </summary>
        ''' <param name="dataSet">Dataset to be filled</param>
        ''' <param name="dataRecord">Record from where the data is read</param>
        Public Overridable Overloads Function Fill(ByVal dataSet As FoodGroupsDataSet, ByVal dataRecord As IDataRecord) As Integer

            ' Reads only the key column and reloads the row from the database, throwing
            ' FoodGroupsNotFoundException if it is gone.
            Return Fill(dataSet, CStr(dataRecord("FoodGroupID")))

        End Function

        ''' <summary>
        ''' Fills the DataSet passed as parameter with the values from the DataRow passed
        ''' </summary>
        ''' <param name="dataSet">Dataset to be filled</param>
        ''' <param name="dataRecord">Record from where the data is read</param>
        Public Overridable Overloads Function Fill(ByVal dataSet As FoodGroupsDataSet, ByVal dataRecord As DataRow) As Integer

            Return Fill(dataSet, CStr(dataRecord("FoodGroupID")))

        End Function

        ''' <summary>
        ''' Fills the DataSet passed as parameter with the values from the key specified
        ''' </summary>
        ''' <param name="dataSet">Dataset to be filled</param>
        Public Overridable Overloads Function Fill(ByVal dataSet As FoodGroupsDataSet, ByVal foodGroupID As String) As Integer Implements IFoodGroupsDataAdapter.Fill

            If Not FillByFoodGroupID(dataSet, foodGroupID) Then

                ' Message text comes from the "inex" resource, formatted with the localized table
                ' name from the Tables resources.
                Throw New FoodGroupsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                                                                            resourceManager.GetString("inex"), _
                                                                            resourceManagerTables.GetString("FoodGroups")))

            End If

            Return 0

        End Function

        Public Overridable Overloads Function Fill(ByVal dataSet As FoodGroupsDataSet) As Integer Implements IFoodGroupsDataAdapter.Fill

            ' When a caller has set a value on the parameter from GetFillParameters, only that key
            ' is loaded, and a missing key throws.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, fillDataParameters(0).Value.ToString())
            Else
                Try
                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(Transaction)
                    FoodGroupsSet = dataSet

                    ' Passing startRow 0 and maxRows -1 selects every row, ordered by FoodGroupID,
                    ' with no TOP or paging clause.
                    LoadChildFoodGroups(0, -1)
                    ' Marks the loaded rows Unchanged, so a later Update does not try to insert
                    ' them again.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            Return 0

        End Function

        Public Overridable Overloads Function FillByFoodGroupID(ByVal dataSet As FoodGroupsDataSet, _
                                                                ByVal foodGroupID As String) As Boolean Implements IFoodGroupsDataAdapter.FillByFoodGroupID

            ' Called outside the Try, so a failure here skips Cleanup.
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(Transaction)
                FoodGroupsSet = dataSet

                ' Create a FoodGroupsDataSet.FoodGroupsRow 
                rowFoodGroups = FoodGroupsSet.FoodGroups.NewFoodGroupsRow()

                rowFoodGroups.FoodGroupID = foodGroupID


                LoadByFoodGroupID(0, -1)

                dataSet.AcceptChanges()

            Finally

                Cleanup()

            End Try

            ' RcdFound34 is 1 when at least one row was loaded, as set by LoadDataFoodGroups.
            Return Not (RcdFound34 = 0)

        End Function

        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IFoodGroupsDataAdapter.Fill

            ' A typed set is filled in place; any other DataSet receives the rows by merging a
            ' temporary typed set.
            FoodGroupsSet = TryCast(dataSet, FoodGroupsDataSet)

            If Not FoodGroupsSet Is Nothing Then
                Return Fill(FoodGroupsSet)
            Else
                FoodGroupsSet = New FoodGroupsDataSet

                Fill(FoodGroupsSet)
                dataSet.Merge(FoodGroupsSet)

                Return 0
            End If
        End Function

#End Region

#Region " Fill Page "

        ''' <summary>
        ''' startRow counts from 0, and a negative maxRows loads every row and ignores startRow; for
        ''' example startRow 20 and maxRows 10 loads the 21st to the 30th rows by FoodGroupID.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As FoodGroupsDataSet, _
                                                      ByVal startRow As Integer, _
                                                      ByVal maxRows As Integer) As Integer Implements IFoodGroupsDataAdapter.FillPage
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(Transaction)
                FoodGroupsSet = dataSet

                LoadChildFoodGroups(startRow, maxRows)

                dataSet.AcceptChanges()

            Finally

                Cleanup()

            End Try

            Return 0

        End Function

#End Region

#Region " GetRecordCount "

        Public Overridable Function GetRecordCount() As Integer Implements IFoodGroupsDataAdapter.GetRecordCount

            Try
                InitializeMembers()

                Return GetInternalRecordCount()

            Finally
                Cleanup()

            End Try

        End Function

        Private Function GetInternalRecordCount() As Integer


            connDefault = dsDefault.GetReadWriteConnection(Transaction)

            ' Reads the table without taking shared locks, so the count is not held consistent
            ' with concurrent writers.
            cmFoodGroupsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [FoodGroups] WITH (NOLOCK) ", _
                                           False)

            FoodGroupsSelect1 = cmFoodGroupsSelect1.FetchData()

            ' A NULL result is reported as a count of 0.
            If FoodGroupsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = FoodGroupsSelect1.GetInt32(0)
            End If


            FoodGroupsSelect1.Close()
            Return recordCount

        End Function

#End Region

#Region " Get Fill Parameters "
        ''' <summary>
        ''' Builds the single FoodGroupID parameter once and then returns the same array, so a value
        ''' set on it persists for later Fill calls on this adapter.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

            If fillDataParameters Is Nothing Then
                Dim dbProviderFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim dbParameter As DbParameter = dbProviderFactory.CreateParameter()

                dbParameter.ParameterName = "FoodGroupID"
                dbParameter.DbType = DbType.AnsiStringFixedLength

                fillDataParameters = New DbParameter() {dbParameter}

            End If

            Return fillDataParameters
        End Function
#End Region

#Region " Update methods "

        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IFoodGroupsDataAdapter.Update

            ' DirectCast throws for a set that is not a FoodGroupsDataSet, so untyped sets cannot
            ' be saved here, unlike Fill.
            Dim typedSet As FoodGroupsDataSet = DirectCast(dataSet, FoodGroupsDataSet)
            InitializeMembers()
            FoodGroupsSet = typedSet

            connDefault = dsDefault.GetReadWriteConnection(Transaction)
            If Not FoodGroupsSet Is Nothing Then
                Try
                    ' All inserts, updates and deletes in this call share one transaction, so a
                    ' failure on any row rolls back the rows already written.
                    connDefault.BeginTransaction()

                    ' The loop variable is the shared rowFoodGroups field, which is how the
                    ' helpers below see the current row; iterating the table also visits rows in
                    ' the Deleted state.
                    For Each rowFoodGroups In FoodGroupsSet.FoodGroups

                        If Helpers.IsRowChanged(rowFoodGroups) Then

                            ' Must run before the branch below, because it sets Gx_mode, the
                            ' original value used for concurrency checks, and _Gxremove.
                            ReadRowFoodGroups()

                            If rowFoodGroups.RowState = DataRowState.Added Then


                                InsertFoodGroups()

                            Else

                                If _Gxremove Then

                                    [Delete]()

                                Else

                                    UpdateFoodGroups()

                                End If
                            End If
                        End If
                    Next

                    ' Changes are accepted only after the commit succeeds, so after a
                    ' failure the caller still holds the pending changes.
                    connDefault.Commit()
                    dataSet.AcceptChanges()

                Catch ex As Exception
                    ' Undoes every row written so far and rethrows, leaving the DataSet's pending
                    ' changes in place.
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                Cleanup()
                ' Raised when the given set is Nothing.
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0
        End Function
#End Region

#Region " LoadRow methods "

        Private Sub LoadRowFoodGroups()
            AddRowFoodGroups()
        End Sub

#End Region

#Region " ReadRow methods "

        Private Sub ReadRowFoodGroups()
            ' Gx_mode follows from the row state and is passed to the FoodGroupsUpdating event and
            ' the concurrency check.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowFoodGroups.RowState)
            If Not (rowFoodGroups.RowState = DataRowState.Added) Then

                ' An added row has no Original version, so the current value is used for it
                ' instead.
                m__FoodGroupOriginal = rowFoodGroups.Item("FoodGroup", DataRowVersion.Original)
            Else
                m__FoodGroupOriginal = rowFoodGroups.Item("FoodGroup")
            End If


            _Gxremove = (rowFoodGroups.RowState = DataRowState.Deleted)

            If _Gxremove Then

                ' A deleted row's current values cannot be read, so the rest of the save works on
                ' a row built from its Original version, which still holds the key.
                rowFoodGroups = DirectCast(DataSetUtil.CloneOriginalDataRow(rowFoodGroups), FoodGroupsDataSet.FoodGroupsRow)
            End If
        End Sub
#End Region

#Region " GetByPrimaryKey methods "

        Private Sub GetByPrimaryKey()
            Dim command As ReadWriteCommand

            command = connDefault.GetCommand("SELECT [FoodGroupID], [FoodGroup] " _
                                  + "FROM [FoodGroups] WITH (NOLOCK) " _
                                  + "WHERE [FoodGroupID] = @FoodGroupID ", _
                                   False)

            ' Parameters are added only when the command has none, so a command that already
            ' carries them is not given a second set.
            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))

            End If


            ' Parameters are bound by position, so index 0 must stay the first parameter added.
            command.SetParameter(0, rowFoodGroups("FoodGroupID"))
            Dim reader As IDataReader = command.FetchData()

            ' On a hit the row is overwritten with the stored values and RcdFound34 becomes 1;
            ' otherwise RcdFound34 becomes 0 and the row is left as it was.
            If command.HasMoreRows Then
                RcdFound34 = 1


                rowFoodGroups("FoodGroupID") = dsDefault.Db.GetString(reader, 0)


                rowFoodGroups("FoodGroup") = dsDefault.Db.GetString(reader, 1)


                sMode34 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode34
            Else
                RcdFound34 = 0

            End If
            reader.Close()

        End Sub

#End Region

#Region " CheckOptimisticConcurrency "

        Private Sub CheckOptimisticConcurrencyFoodGroups()

            ' Inserted rows have nothing in the database to compare with, so only updates and
            ' deletes are checked.
            If (Gx_mode <> StatementType.Insert) Then
                Dim command As ReadWriteCommand
                ' UPDLOCK keeps an update lock on the row until the transaction ends, so it cannot
                ' change between this check and the following write.
                command = connDefault.GetCommand("SELECT [FoodGroupID], [FoodGroup] " _
                                                  + "FROM [FoodGroups] WITH (UPDLOCK) " _
                                                  + "WHERE [FoodGroupID] = @FoodGroupID ", False)

                If command.IDbCommand.Parameters.Count = 0 Then

                    command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))

                End If


                command.SetParameter(0, rowFoodGroups("FoodGroupID"))
                Dim reader As IDataReader = command.FetchData()

                ' If the row is locked by another transaction, the save stops with
                ' FoodGroupsDataLockedException.
                If command.Locked Then

                    reader.Close()
                    Throw New FoodGroupsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                                                                             resourceManager.GetString("lock"), _
                                                                             resourceManagerTables.GetString("FoodGroups")))

                End If


                ' A missing row or a stored FoodGroup that differs from the value loaded earlier
                ' means someone else changed it since, and the save stops.
                If Not command.HasMoreRows OrElse (Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__FoodGroupOriginal, dsDefault.Db.GetString(reader, 1))) Then
                    reader.Close()
                    Throw New FoodGroupsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                                                                           resourceManager.GetString("waschg"), _
                                                                           resourceManagerTables.GetString("FoodGroups")))

                End If
                reader.Close()

            End If

        End Sub

#End Region

#Region " Insert, Update, Delete methods "

#Region " Insert methods "

        Private Sub InsertFoodGroups()
            CheckOptimisticConcurrencyFoodGroups()

            ' Raises FoodGroupsUpdating before the parameters are read from the row, so values a
            ' handler changes on the row are the ones written.
            AfterConfirmFoodGroups()

            Dim command As ReadWriteCommand
            command = connDefault.GetCommand("INSERT INTO [FoodGroups] ([FoodGroupID], " _
                        + "[FoodGroup]) " _
                        + "VALUES (@FoodGroupID, @FoodGroup)", False)

            If command.IDbCommand.Parameters.Count = 0 Then


                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))


                ' Parameter sizes follow the column widths: 2 for the fixed-length key and 350 for
                ' the name.
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroup", System.Data.DbType.AnsiString, 350))
            End If


            ' With DuplicateKey in the error mask, the code reads the outcome of a key clash from
            ' command.DupKey afterwards.
            command.ErrorMask = command.ErrorMask Or Deklarit.Data.ErrorMask.Insert
            command.ErrorMask = command.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
            command.SetParameter(0, rowFoodGroups("FoodGroupID"))
            command.SetParameter(1, rowFoodGroups("FoodGroup"))


            command.ExecuteStmt()

            If command.DupKey Then

                ' Thrown inside Update's Try, so the whole transaction is rolled back.
                Throw New FoodGroupsDuplicateKeyException(resourceManager.GetString("noupdate"))

            End If
            OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Insert))

            EndLevelFoodGroups()

        End Sub

#End Region

#Region " Update methods "

        Private Sub UpdateFoodGroups()
            CheckOptimisticConcurrencyFoodGroups()

            AfterConfirmFoodGroups()

            Dim command As ReadWriteCommand
            command = connDefault.GetCommand("UPDATE [FoodGroups] SET [FoodGroup]=@FoodGroup " _
                        + " WHERE [FoodGroupID] = @FoodGroupID", False)

            If command.IDbCommand.Parameters.Count = 0 Then

                ' Here the name parameter is added first, matching SetParameter index 0 below; the
                ' order must stay in step with the SetParameter calls.
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroup", System.Data.DbType.AnsiString, 350))


                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
            End If


            command.SetParameter(0, rowFoodGroups("FoodGroup"))
            command.SetParameter(1, rowFoodGroups("FoodGroupID"))
            command.ExecuteStmt()

            OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Update))

            EndLevelFoodGroups()


        End Sub

#End Region

#Region " Delete methods "

        Private Sub [Delete]()
            Dim command As ReadWriteCommand
            ' Set here because the concurrency check and the Updating event use Gx_mode.
            Gx_mode = StatementType.Delete

            CheckOptimisticConcurrencyFoodGroups()

            AfterConfirmFoodGroups()

            command = connDefault.GetCommand("DELETE FROM [FoodGroups]  WHERE [FoodGroupID]" _
                                           + " = @FoodGroupID", False)

            If command.IDbCommand.Parameters.Count = 0 Then

                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
            End If

            command.ErrorMask = command.ErrorMask Or Deklarit.Data.ErrorMask.Delete
            ' With ForeignKey in the mask, a reference violation is read from
            ' command.ForeignKeyError instead of ending the call here.
            command.ErrorMask = command.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
            command.SetParameter(0, rowFoodGroups("FoodGroupID"))
            command.ExecuteStmt()


            If command.ForeignKeyError Then
                ' Looks for a referencing FoodCategory row and throws if it finds one; if none is
                ' found the delete carries on.
                CheckDeleteErrorsFoodGroups()

            End If
            OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Delete))

            ' Marks the row built by ReadRowFoodGroups as deleted.
            rowFoodGroups.Delete()
            ' Gx_mode is saved and restored around EndLevelFoodGroups, so the caller sees the same
            ' mode afterwards.
            sMode34 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelFoodGroups()
            Gx_mode = sMode34
        End Sub

        Private Sub CheckDeleteErrorsFoodGroups()

            Dim command As ReadWriteCommand
            ' TOP 1 is enough because a single referencing FoodCategory row blocks the delete.
            command = connDefault.GetCommand( _
                                 "SELECT TOP 1 [FoodCategoryID] " + _
                                          "FROM [FoodCategory] WITH (NOLOCK) " + _
                                          "WHERE [FoodGroupID] = @FoodGroupID " _
                                                  , False)

            If command.IDbCommand.Parameters.Count = 0 Then

                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))

            End If

            command.SetParameter(0, rowFoodGroups("FoodGroupID"))

            Dim reader As IDataReader = command.FetchData()

            If command.HasMoreRows Then

                reader.Close()

                ' The message uses the "del" resource with the literal table name FoodCategory.
                Throw New FoodCategoryInvalidDeleteException(String.Format( _
                                                                    resourceManager.GetString("del"), _
                                                                    "FoodCategory"))

            Else

                reader.Close()

            End If

        End Sub

#End Region

#End Region

        Private Sub EndLevelFoodGroups()

            ' Clears the modified flag once a row has been written.
            IsModified = 0

        End Sub

#Region " Scan FoodGroups methods "

        Private Sub ScanByFoodGroupID(ByVal startRow As Integer, _
                                      ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[FoodGroupID] = @FoodGroupID"

            ' A negative maxRows means no limit; otherwise startRow 0 uses TOP, and a later page
            ' numbers the rows with ROW_NUMBER.
            If maxRows >= 0 Then
                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString34 + "  FROM [FoodGroups] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[FoodGroupID]"

                Else

                    ' Pages are one-based in DK_PAGENUM, so startRow 10 and maxRows 5 selects
                    ' numbers 11 to 15; ROW_NUMBER needs SQL Server 2005 or later, matching the
                    ' handler chosen in InitializeMembers.
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString34 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[FoodGroupID] ) AS DK_PAGENUM   FROM [FoodGroups] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If
            Else

                scmdbuf = "SELECT " + m_SelectString34 + " FROM [FoodGroups] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[FoodGroupID] "

            End If

            cmFoodGroupsSelect4 = connDefault.GetCommand(scmdbuf, False)

            If cmFoodGroupsSelect4.IDbCommand.Parameters.Count = 0 Then

                cmFoodGroupsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
            End If

            ' The key comes from rowFoodGroups, which FillByFoodGroupID set before the scan.
            cmFoodGroupsSelect4.SetParameter(0, rowFoodGroups("FoodGroupID"))
            FoodGroupsSelect4 = cmFoodGroupsSelect4.FetchData()
            ' Reset before ScanLoadFoodGroups so the flag reflects only whether this query
            ' returned a row.
            RcdFound34 = 0
            ScanLoadFoodGroups()
            LoadDataFoodGroups(maxRows)

        End Sub

        Private Sub ScanStartFoodGroups(ByVal startRow As Integer, _
                                        ByVal maxRows As Integer)

            ' An empty filter makes this the all-rows version of ScanByFoodGroupID's query.
            m_WhereString = ""

            If maxRows >= 0 Then
                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString34 + "  FROM [FoodGroups] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[FoodGroupID]"

                Else

                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString34 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[FoodGroupID] ) AS DK_PAGENUM   FROM [FoodGroups] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If
            Else

                scmdbuf = "SELECT " + m_SelectString34 + " FROM [FoodGroups] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[FoodGroupID] "

            End If

            ' This query has no parameters, so none are bound.
            cmFoodGroupsSelect4 = connDefault.GetCommand(scmdbuf, False)


            FoodGroupsSelect4 = cmFoodGroupsSelect4.FetchData()
            RcdFound34 = 0
            ScanLoadFoodGroups()
            LoadDataFoodGroups(maxRows)

        End Sub


        Private Sub ScanNextFoodGroups()

            ' Advances the reader and stores the result in HasMoreRows, which ScanLoadFoodGroups
            ' tests.
            cmFoodGroupsSelect4.HasMoreRows = FoodGroupsSelect4.Read()
            RcdFound34 = 0
            ScanLoadFoodGroups()

        End Sub

        Private Sub ScanLoadFoodGroups()

            Gx_mode = StatementType.Select
            ' Relies on HasMoreRows to tell whether the reader is positioned on a row; on false
            ' the row is left untouched.
            If cmFoodGroupsSelect4.HasMoreRows Then
                RcdFound34 = 1


                rowFoodGroups("FoodGroupID") = dsDefault.Db.GetString(FoodGroupsSelect4, 0)


                rowFoodGroups("FoodGroup") = dsDefault.Db.GetString(FoodGroupsSelect4, 1)
            End If

        End Sub

        Private Sub ScanEndFoodGroups()

            FoodGroupsSelect4.Close()

        End Sub

        Private Sub AfterConfirmFoodGroups()

            ' Handlers receive the shared row and the current mode before the SQL statement runs.
            OnFoodGroupsUpdating(New FoodGroupsEventArgs(rowFoodGroups, Gx_mode))


        End Sub
#End Region

#Region " Load FoodGroups methods "

        Private Sub CreateNewRowFoodGroups()

            rowFoodGroups = FoodGroupsSet.FoodGroups.NewFoodGroupsRow()

        End Sub

        Private Sub LoadChildFoodGroups(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowFoodGroups()

            ' The constraint setting is saved and restored around the bulk load, so the set keeps
            ' the caller's choice.
            Dim constraints As Boolean = FoodGroupsSet.EnforceConstraints
            FoodGroupsSet.FoodGroups.BeginLoadData()

            ScanStartFoodGroups(startRow, maxRows)


            FoodGroupsSet.FoodGroups.EndLoadData()
            FoodGroupsSet.EnforceConstraints = constraints

        End Sub

        ''' <summary>
        ''' Copies reader rows into the table until the reader runs out or maxRows rows are added; a
        ''' negative maxRows never equals rowCount, so it reads to the end. With three rows and
        ''' maxRows 2, A and B are added and C is read but not added.
        ''' </summary>
        Private Sub LoadDataFoodGroups(ByVal maxRows As Integer)

            Dim rowCount As Integer = 0
            If Not RcdFound34 = 0 Then
                ' Loads the current reader row again into the row created before the scan, which
                ' the loop then adds.
                ScanLoadFoodGroups()
                While Not (RcdFound34 = 0 OrElse rowCount = maxRows)

                    rowCount += 1

                    LoadRowFoodGroups()
                    ' After the last row is added, a fresh row is created for the next read; if
                    ' the reader is exhausted it is never added to the table.
                    CreateNewRowFoodGroups()
                    ScanNextFoodGroups()
                End While
            End If

            ' The loop ends with RcdFound34 at 0 when the reader runs out, so this restores 1 when
            ' anything was loaded.
            If rowCount > 0 Then RcdFound34 = 1

            ScanEndFoodGroups()

            ' Leaves rowFoodGroups pointing at the last row in the table instead of the unused row
            ' from the loop.
            If FoodGroupsSet.FoodGroups.Count > 0 Then
                rowFoodGroups = FoodGroupsSet.FoodGroups(FoodGroupsSet.FoodGroups.Count - 1)
            End If

        End Sub

        Private Sub LoadByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim Constraints As Boolean = FoodGroupsSet.EnforceConstraints
            FoodGroupsSet.FoodGroups.BeginLoadData()

            ScanByFoodGroupID(startRow, maxRows)


            FoodGroupsSet.FoodGroups.EndLoadData()
            FoodGroupsSet.EnforceConstraints = Constraints

            If FoodGroupsSet.FoodGroups.Count > 0 Then
                rowFoodGroups = FoodGroupsSet.FoodGroups(FoodGroupsSet.FoodGroups.Count - 1)
            End If

        End Sub

        Private Sub AddRowFoodGroups()

            ' Adds the shared row to the table, so a new row must be created before the next read.
            FoodGroupsSet.FoodGroups.AddFoodGroupsRow(rowFoodGroups)

        End Sub
#End Region

#Region " Events FoodGroups "

        Private Sub OnFoodGroupsUpdated(ByVal e As FoodGroupsEventArgs)

            RaiseEvent FoodGroupsUpdated(Me, e)

        End Sub

        Private Sub OnFoodGroupsUpdating(ByVal e As FoodGroupsEventArgs)

            RaiseEvent FoodGroupsUpdating(Me, e)

        End Sub

        ''' <summary>
        ''' Carries the row and statement type to FoodGroupsUpdating and FoodGroupsUpdated handlers.
        ''' </summary>
        Public Class FoodGroupsEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As FoodGroupsDataSet.FoodGroupsRow

            Public Sub New(ByVal row As FoodGroupsDataSet.FoodGroupsRow, ByVal statementType As StatementType)

                Me.m_dataRow = row
                Me.m_statementType = statementType

            End Sub

            Public ReadOnly Property StatementType() As StatementType

                Get

                    Return Me.m_statementType

                End Get

            End Property

            ''' <summary>
            ''' The setter lets a handler replace the row in the arguments; the adapter's own shared
            ''' row is unchanged by this.
            ''' </summary>
            Public Property Row() As FoodGroupsDataSet.FoodGroupsRow

                Get

                    Return Me.m_dataRow

                End Get

                Set(ByVal Value As FoodGroupsDataSet.FoodGroupsRow)

                    Me.m_dataRow = Value

                End Set

            End Property

        End Class

        ''' <summary>
        ''' Raised by the keyed Fill when no row has the given FoodGroupID.
        ''' </summary>
        <System.Serializable()> Public Class FoodGroupsNotFoundException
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
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Raised when the concurrency check finds the row locked by another transaction.
        ''' </summary>
        <System.Serializable()> Public Class FoodGroupsDataLockedException
            Inherits Deklarit.DataLockedException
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
        ''' Raised when the row is gone or its FoodGroup differs from the value loaded earlier.
        ''' </summary>
        <System.Serializable()> Public Class FoodGroupsDataChangedException
            Inherits Deklarit.DataChangedException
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
        ''' Raised when an insert hits an existing FoodGroupID.
        ''' </summary>
        <System.Serializable()> Public Class FoodGroupsDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException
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
        ''' Raised when a FoodGroups row is deleted while a FoodCategory row still refers to it.
        ''' </summary>
        <System.Serializable()> Public Class FoodCategoryInvalidDeleteException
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
        ''' Signature shared by the FoodGroupsUpdating and FoodGroupsUpdated events.
        ''' </summary>
        Public Delegate Sub FoodGroupsUpdateEventHandler(ByVal sender As Object, ByVal e As FoodGroupsEventArgs)
#End Region

#Region " Cleanup "

        Protected Sub Cleanup()

            ' Disposes the store built by InitializeMembers, which ends its connections for this
            ' operation.
            dsDefault.Dispose()

        End Sub


        Private Sub Initialize()


            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Holds the localized table names used in exception messages.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound34 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' A fresh Object matches no string, so a check before ReadRowFoodGroups sets the real
            ' value would report a change.
            m__FoodGroupOriginal = New Object
            IsModified = 0
            m_WhereString = ""

            ' A transaction assigned by the caller takes precedence over the one stored in the
            ' thread slot.
            If (Transaction Is Nothing) Then
                Transaction = (CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction))
            End If

        End Sub
#End Region

    End Class

End Namespace
