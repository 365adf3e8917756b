' Loads rows of the AccessLevels table from a SQL Server Compact database into a typed
' AccessLevelsDataSet, counts them, and writes added, changed and deleted rows back inside one
' transaction. Each public entry point calls InitializeMembers to build a new DataStore, opens a
' connection bound to the current transaction, and ends with Cleanup, which disposes that
' DataStore. Reads pass through ScanStart or ScanBy, then LoadDataAccesslevels, which skips and
' then copies rows from the shared reader into the rowAccessLevels field. Saves go Update, then
' ReadRowAccesslevels, then an insert, update or delete step, each raising AccessLevelsUpdating
' before its SQL and AccessLevelsUpdated after it. The private steps share instance fields, so
' they must run in the order the public methods call them.
Imports system
Imports system.data
Imports system.data.SqlServerCe
Imports system.data.OleDb
Imports system.diagnostics
Imports system.Resources
Imports System.Configuration
Imports System.Globalization
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils


Namespace MPBF.SQLCE
''' <summary>
''' Implements IDataAdapter, so it can be passed where a standard ADO.NET adapter is expected, with
''' Fill and Update routed to the typed AccessLevels logic.
''' </summary>
Public Class AccessLevelsDataAdapter
    Implements IDataAdapter, IAccessLevelsDataAdapter
    Private AccessLevelsSet As AccessLevelsDataSet
    ''' <summary>
    ''' Set by the caller or, when still Nothing, taken from the thread's named data slot in
    ''' Initialize; every connection in this class is opened against it.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' The row being read or written; the scan, insert, update and delete steps all read and write
    ''' through this field rather than through parameters.
    ''' </summary>
    Private rowAccessLevels As AccessLevelsDataSet.AccessLevelsRow
    ''' <summary>
    ''' Created once by GetFillParameters; when its value is set, Fill(dataSet) loads that single
    ''' key instead of the whole table.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Runs at the start of each public operation, so every call gets a fresh dataset, resource
    ''' managers and DataStore, which Cleanup disposes at the end.
    ''' </summary>
    Private Sub InitializeMembers()
     ' Call configuration to read initial default values from config file.
        AccessLevelsSet = New AccessLevelsDataSet()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub
    Property Transaction() As IDbTransaction Implements IAccessLevelsDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter discards the value, so the getter always returns Passthrough.
    ''' </summary>
    Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' By default, no action is taken on MissingMappingActions
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property
    ''' <summary>
    ''' The setter discards the value, so the getter always returns Ignore.
    ''' </summary>
    Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            ' By default, schema is not read in.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property
    ''' <summary>
    ''' A new empty collection is returned on each call, so mappings added to it are not kept.
    ''' </summary>
    ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property
    ''' <summary>
    ''' Returns the tables the dataset already holds; no schema is read from the database and
    ''' schemaType is not consulted.
    ''' </summary>
    Public Overridable Function FillSchema(dataSet As DataSet, schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim aryReturned(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(aryReturned, 0)
        Return aryReturned
    End Function
    ''' <summary>
    ''' Takes the key from the record's AccessLevelID column, converts it with CInt and delegates to
    ''' the key-based Fill, which throws when no row matches.
    ''' </summary>
    Public Overridable Overloads Function Fill(dataSet As AccessLevelsDataSet, dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CInt(dataRecord("AccessLevelID")))
    End Function
    Public Overridable Overloads Function Fill(dataSet As AccessLevelsDataSet, dataRecord As DataRow) As Integer
        Return Fill(dataSet, CInt(dataRecord("AccessLevelID")))
    End Function
    ''' <summary>
    ''' Unlike FillByAccessLevelID, a missing row is an error here: the message comes from the
    ''' "inex" resource string, formatted with the localized table name from the "Tables" resource.
    ''' </summary>
    Public Overridable Overloads Function Fill(dataSet As AccessLevelsDataSet, accessLevelID As Integer) As Integer Implements IAccessLevelsDataAdapter.Fill

        ' Obtain the row based on the primary key value
        If FillByAccessLevelID(dataSet, accessLevelID) = False Then
            ' No record was found, return an error to the caller
            Throw New AccessLevelsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Access Levels")))
        End If
       
        Return 0        ' Success
    End Function
    ''' <summary>
    ''' Loads every row with startRow 0 and maxRows -1; because the loaded counter starts at 0 and
    ''' only increases, it never equals -1, so the load stops only when the reader runs out.
    ''' </summary>
    Public Overridable Overloads Function Fill(dataSet As AccessLevelsDataSet) As Integer Implements IAccessLevelsDataAdapter.Fill

        ' GetFillParameters must have been called and its value set first; for example, a value of
        ' 3 loads only the row with AccessLevelID 3 and throws if none exists.
        If fillDataParameters IsNot Nothing AndAlso fillDataParameters(0).Value IsNot Nothing Then            
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
        Else

            Try
                ' Call configuration to read initial default values from config file.
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AccessLevelsSet = dataSet
                LoadChildAccesslevels(0, -1) ' Load all AccessLevels records                

                ' Accept changes
                dataSet.AcceptChanges()
            Finally
                ' close recordset.
                Cleanup()
            End Try

        End If
        Return 0    ' Success
    End Function
    ''' <summary>
    ''' Returns False rather than throwing when the key is absent, which lets callers test for
    ''' existence.
    ''' </summary>
    Public Overridable Function FillByAccessLevelID(dataSet As AccessLevelsDataSet, accessLevelID As Integer) As Boolean Implements IAccessLevelsDataAdapter.FillByAccessLevelID
       
       ' Call configuration to read initial default values from config file.
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            AccessLevelsSet = dataSet

            ' Create an empty AccessLevelsRow with the primary key set to the requested value.
            rowAccessLevels = AccessLevelsSet.AccessLevels.NewAccessLevelsRow()
            ' The key is placed on a detached row because ScanByAccessLevelID reads its query
            ' parameter from rowAccessLevels; the scan then overwrites the row with the stored
            ' values before it is added.
            rowAccessLevels.AccessLevelID = accessLevelID


            LoadByAccessLevelID(0, -1)

            ' Accept changes
            dataSet.AcceptChanges()

            
        Finally

            ' close recordset.
            Cleanup()

        End Try

        ' return found flag
        If RcdFound1 = 0 Then
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' A typed set is filled in place; any other DataSet receives a new typed set merged into it,
    ''' so its tables gain the AccessLevels rows.
    ''' </summary>
    Public Overridable Overloads Function Fill(dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IAccessLevelsDataAdapter.Fill

        ' Since we're only handling one table by default, try to cast 
        AccessLevelsSet = TryCast(dataSet, AccessLevelsDataSet)

        If AccessLevelsSet IsNot Nothing Then

            ' Handle typed dataset - table already available
            Return Fill(AccessLevelsSet)
        Else
            ' Handle untyped dataset
            AccessLevelsSet = New AccessLevelsDataSet()
            Fill(AccessLevelsSet)
            dataSet.Merge(AccessLevelsSet)
        End If
        Return 0    ' Success 
    End Function
    ''' <summary>
    ''' Skips startRow rows in AccessLevelID order and then loads at most maxRows. For example, with
    ''' IDs 1 to 10, startRow 2 and maxRows 3 load IDs 3, 4 and 5. A startRow past the end loads
    ''' nothing.
    ''' </summary>
    Public Overridable Function FillPage(dataSet As AccessLevelsDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IAccessLevelsDataAdapter.FillPage

        ' Call configuration to read initial default values from config file.
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            AccessLevelsSet = dataSet


            LoadChildAccesslevels(startRow, maxRows) ' Load some AccessLevels records                

            ' Accept changes
            dataSet.AcceptChanges()

        Finally

            ' close recordset.
            Cleanup()

        End Try

        Return 0        ' Success
    End Function
    Public Overridable Function GetRecordCount() As Integer Implements IAccessLevelsDataAdapter.GetRecordCount
        Try
            ' Call configuration to read initial default values from config file.
            InitializeMembers()

            Return GetInternalRecordCount()
        Finally
            '  close recordset.
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Runs on the connection of the current transaction, so rows written earlier in that
    ''' transaction are counted.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmAccessLevelsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [AccessLevels] ", False)
        AccessLevelsSelect1 = cmAccessLevelsSelect1.FetchData()
        ' Guards against a null aggregate by treating it as 0 rather than reading it as an
        ' integer.
        If AccessLevelsSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AccessLevelsSelect1.GetInt32(0)
        End If
        AccessLevelsSelect1.Close()
        Return recordCount

    End Function
    ''' <summary>
    ''' The same array is returned on later calls, so a value set on its first parameter persists
    ''' for later Fill(dataSet) calls on this instance.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IAccessLevelsDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim Parameter1 As New SqlCeParameter("AccessLevelID", System.Data.SqlDbType.Int)
            fillDataParameters = New SqlCeParameter() {Parameter1}
        End If
        Return fillDataParameters
    End Function
    ''' <summary>
    ''' Only typed AccessLevelsDataSet arguments are accepted; anything else throws
    ''' ArgumentException. All changed rows go through one transaction, and an exception from any
    ''' row, or from an event handler, rolls back every row.
    ''' </summary>
    Public Overridable Overloads Function Update(dataSet As DataSet) As Integer Implements IDataAdapter.Update, IAccessLevelsDataAdapter.Update
        InitializeMembers()

        ' Since we're only handling one table by default, try to cast 
        AccessLevelsSet = TryCast(dataSet, AccessLevelsDataSet)

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If AccessLevelsSet IsNot Nothing Then

                ' We have been given a typed dataset - table already available

                Try

                    ' At this point we need to start the transaction.
                    connDefault.BeginTransaction()

                    ' The loop variable is the rowAccessLevels field itself, so the insert, update
                    ' and delete steps act on the current row without it being passed to them.
                    For Each rowAccessLevels In AccessLevelsSet.AccessLevels

                        If Helpers.IsRowChanged(rowAccessLevels) Then
                            ReadRowAccesslevels()
                            ' Added rows are inserted; other changed rows are deleted when
                            ' ReadRowAccesslevels flagged them as Deleted, or updated otherwise.
                            If rowAccessLevels.RowState = System.Data.DataRowState.Added Then
                                InsertAccesslevels()
                            Else
                                If _Gxremove Then
                                    Me.Delete()
                                Else
                                    UpdateAccesslevels()
                                End If
                            End If
                        End If
                    Next rowAccessLevels

                    ' Commit changes
                    connDefault.Commit()
                    ' Accept changes after committing, otherwise a failed commit
                    ' leaves all RowStates reset
                    dataSet.AcceptChanges()

                Catch ex As Exception

                    ' Roll back the transaction.
                    connDefault.Rollback()
                    Throw ex

                Finally

                    ' close recordset.
                    Cleanup()

                End Try

            Else
                ' Handle invalid data set argument
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

        Return 0    ' Success
    End Function
    Private Sub LoadRowAccesslevels() 
         AddRowAccesslevels() 
    End Sub
    ''' <summary>
    ''' Prepares the current row for writing: it sets Gx_mode from the RowState, keeps the original
    ''' AccessLevel value, and flags deletions.
    ''' </summary>
    Private Sub ReadRowAccesslevels() 
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowAccessLevels.RowState)
        ' An Added row has no Original version to read, so its current value stands in as the
        ' original.
        If rowAccessLevels.RowState <> System.Data.DataRowState.Added Then           
            
            m__AccessLevelOriginal = rowAccessLevels("AccessLevel", System.Data.DataRowVersion.Original)
 
        Else
            
            m__AccessLevelOriginal = rowAccessLevels("AccessLevel")
 
        End If
        _Gxremove = (rowAccessLevels.RowState = System.Data.DataRowState.Deleted)
        If _Gxremove Then
            ' A Deleted row's current values can no longer be read, so a copy holding the original
            ' values replaces it; the delete step reads AccessLevelID from that copy.
            rowAccessLevels = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowAccessLevels), AccessLevelsDataSet.AccessLevelsRow)
        End If
    End Sub
    Private Sub GetByPrimaryKey() 

        Dim dataReader As System.Data.IDataReader
        Dim cmAccessLevelsSelect2 as Deklarit.Data.ReadWriteCommand

        cmAccessLevelsSelect2 = connDefault.GetNewCommand("SELECT [AccessLevelID], [AccessLevel] FROM [AccessLevels] WHERE [AccessLevelID] = ? ", False)


        If cmAccessLevelsSelect2.IDbCommand.Parameters.Count() = 0 Then
            cmAccessLevelsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevelID", System.Data.SqlDbType.Int))
        End If

        cmAccessLevelsSelect2.SetParameter(0, rowAccessLevels("AccessLevelID"))

        dataReader = cmAccessLevelsSelect2.FetchData()

        If cmAccessLevelsSelect2.HasMoreRows Then

            RcdFound1 = 1
            rowAccessLevels.Item("AccessLevelID") = dsDefault.Db.GetInt32(dataReader, 0)
            rowAccessLevels.Item("AccessLevel") = dsDefault.Db.GetString(dataReader, 1)

            sMode1 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode1

        Else

            RcdFound1 = 0

        End If

        dataReader.Close()
    End Sub
    ''' <summary>
    ''' Raises AccessLevelsUpdating before the key is assigned, then sets AccessLevelID on the row
    ''' itself, so the caller's row holds the generated key after Update.
    ''' </summary>
    Private Sub InsertAccesslevels() 

        Dim dataReader as system.data.idatareader
        Dim cm2 as Deklarit.Data.ReadWriteCommand
        Dim cmInsert As Deklarit.Data.ReadWriteCommand

        AfterConfirmAccesslevels()
        
        ' The new key is one more than the highest stored key. An empty table gives a null MAX, so
        ' the first key is 1; a highest key of 7 gives 8. CType throws OverflowException when the
        ' highest key is already Integer.MaxValue.
        cm2 = connDefault.GetNewCommand("SELECT  MAX(AccessLevelID) FROM [AccessLevels] ", true)
        dataReader = cm2.FetchData()
            If dataReader.IsDBNull(0) Then
                rowAccessLevels.AccessLevelID = 1
            Else
                rowAccessLevels.AccessLevelID = CType(dataReader.GetInt64(0) + 1, Integer)

            End If
        dataReader.Close()


            cmInsert = connDefault.GetNewCommand("INSERT INTO [AccessLevels] ([AccessLevelID], [AccessLevel]) VALUES (?, ?)", False)

            ' Execute insert.
            ' Parameters are not returned as references.
            ' Must set parameter values before calling Update.
            If cmInsert.IDbCommand.Parameters.Count() = 0 Then
                cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevelID", System.Data.SqlDbType.Int))
                cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevel", System.Data.SqlDbType.NVarChar, 50))
            End If
            ' With the DuplicatePrimaryKey bit set, a key clash is detected through DupKey below
            ' and turned into DuplicateKeyException, which Update's catch rolls back.
            cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.DuplicatePrimaryKey
            cmInsert.SetParameter(0, rowAccessLevels("AccessLevelID"))
            cmInsert.SetParameter(1, rowAccessLevels("AccessLevel"))
            cmInsert.ExecuteStmt()
            If cmInsert.DupKey Then
                Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

           
            ' Raise event so that the user can override insert error behavior, 
            ' or audit the changes.

                OnAccessLevelsUpdated(New AccessLevelsEventArgs(rowAccessLevels, System.Data.StatementType.Insert))

            EndLevelAccesslevels()
    End Sub
    ''' <summary>
    ''' AccessLevelsUpdating runs before the parameters are read from the row, so a handler's
    ''' changes to AccessLevel are the values written.
    ''' </summary>
    Private Sub UpdateAccesslevels() 

            AfterConfirmAccesslevels()

            Dim cmUpdate As Deklarit.Data.ReadWriteCommand

                        ' Execute update.
                        ' Parameters are not returned as references.
                        ' Must set parameter values before calling Update.
                        cmUpdate = connDefault.GetNewCommand("UPDATE [AccessLevels] SET [AccessLevel]=?  WHERE [AccessLevelID] = ?", False)

                          If cmUpdate.IDbCommand.Parameters.Count() = 0 Then
                            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevel", System.Data.SqlDbType.NVarChar, 50))
                            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevelID", System.Data.SqlDbType.Int))
                        end If
                        ' The placeholders are positional, so the parameters follow the SQL order:
                        ' the new AccessLevel first, then the key in the WHERE clause.
                        cmUpdate.SetParameter(0, rowAccessLevels("AccessLevel"))
                        cmUpdate.SetParameter(1, rowAccessLevels("AccessLevelID"))
                        cmUpdate.ExecuteStmt()

                        
            ' Raise event so that the user can override update error behavior, 
            ' or audit the changes.

                    OnAccessLevelsUpdated(New AccessLevelsEventArgs(rowAccessLevels, System.Data.StatementType.Update))

            EndLevelAccesslevels()
       
    End Sub
    ''' <summary>
    ''' Deletes by key only; the row is also marked deleted in the DataSet after the
    ''' AccessLevelsUpdated event.
    ''' </summary>
    Private Sub Delete() 
        Gx_mode = System.Data.StatementType.Delete

        AfterConfirmAccesslevels()

            Dim cmDelete As Deklarit.Data.ReadWriteCommand

                ' Execute delete.
                ' Parameters are not returned as references.
                ' Must set parameter values before calling Update.
                cmDelete = connDefault.GetNewCommand("DELETE FROM [AccessLevels]  WHERE [AccessLevelID] = ?", False)

                  If cmDelete.IDbCommand.Parameters.Count() = 0 Then                    
                    cmDelete.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevelID", System.Data.SqlDbType.Int))
                End If
                ' Do not raise exception in case of a foreign key violation
                cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.IgnoreForeignKey
                cmDelete.SetParameter(0, rowAccessLevels("AccessLevelID"))

                cmDelete.ExecuteStmt()

                If cmDelete.ForeignKeyError Then
                    CheckDeleteErrorsAccesslevels() ' Try to explain the failure
                End If

               

        ' Raise event so that the user can override update error behavior, 
        ' or audit the changes.

            OnAccessLevelsUpdated(New AccessLevelsEventArgs(rowAccessLevels, System.Data.StatementType.Delete))

            'Delete row from the DataSet
            rowAccessLevels.Delete()

      
            sMode1 = Gx_mode
            Gx_mode = System.Data.StatementType.Delete


            EndLevelAccesslevels()
            Gx_mode = sMode1
 
    End Sub
    ''' <summary>
    ''' Runs after a foreign key failure on delete. If any Users row still refers to the level, it
    ''' throws UsersInvalidDeleteException naming Users; if none does, no exception is raised and
    ''' the delete step continues.
    ''' </summary>
    Private Sub CheckDeleteErrorsAccesslevels()

        Dim dataReader As System.Data.IDataReader
        Dim cmUsersCheck As Deklarit.Data.ReadWriteCommand

        cmUsersCheck = connDefault.GetNewCommand("SELECT [UserID] FROM [Users] WHERE [AccessLevelID] = ? ", False)
        If cmUsersCheck.IDbCommand.Parameters.Count() = 0 Then
            cmUsersCheck.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevelID", System.Data.SqlDbType.Int))
        End If
        cmUsersCheck.SetParameter(0, rowAccessLevels("AccessLevelID"))

        dataReader = cmUsersCheck.FetchData()

        If cmUsersCheck.HasMoreRows Then

            ' The reader is closed before throwing, because the exception skips the Close call at
            ' the end.
            dataReader.Close()

            Throw New UsersInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Users"))

        End If

        dataReader.Close()


    End Sub

    Private Sub EndLevelAccesslevels() 
         IsModified = 0
    End Sub
    Private sMode1 As System.Data.StatementType
    Private m_WhereString As String 
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Column list using the TM1 alias, shared by both scan queries so they return AccessLevelID at
    ''' ordinal 0 and AccessLevel at ordinal 1.
    ''' </summary>
    Private ReadOnly m_SelectString1 As String = "TM1.[AccessLevelID], TM1.[AccessLevel]" 
    Private cmAccessLevelsSelect1 As Deklarit.Data.ReadWriteCommand
    Private AccessLevelsSelect1 As System.Data.IDataReader
    ''' <summary>
    ''' Shared cursor for the row scans: opened by ScanStart or ScanBy, advanced by ScanNext and
    ''' SkipNext, and closed by ScanEndAccesslevels.
    ''' </summary>
    Private cmAccessLevelsSelect4 As Deklarit.Data.ReadWriteCommand
    Private AccessLevelsSelect4 As System.Data.IDataReader
    Private Gx_mode As System.Data.StatementType
    ''' <summary>
    ''' 1 while the cursor is on a row and 0 after it runs out; it ends the skip and load loops.
    ''' </summary>
    Private RcdFound1 As Short 
    Private IsModified As Short 
    Private recordCount As Integer 
    Private scmdbuf As String 
    Private _Gxremove As Boolean 
    Private m__AccessLevelOriginal as object 
    ''' <summary>
    ''' Filters the ordered scan to the key already placed on rowAccessLevels; startRow and maxRows
    ''' are accepted but not used to build the query.
    ''' </summary>
    Private Sub ScanByAccessLevelID(startRow As Integer, maxRows As Integer)
        m_WhereString = " WHERE TM1.[AccessLevelID] = ?"


        Dim commandBuilder As String = "SELECT " & m_SelectString1 & "  FROM [AccessLevels] TM1" & m_WhereString & "  ORDER BY TM1.[AccessLevelID] "
        cmAccessLevelsSelect4 = connDefault.GetNewCommand(commandBuilder, False)

        If cmAccessLevelsSelect4.IDbCommand.Parameters.Count() = 0 Then
            cmAccessLevelsSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevelID", System.Data.SqlDbType.Int))
        End If

        cmAccessLevelsSelect4.SetParameter(0, rowAccessLevels("AccessLevelID"))
        AccessLevelsSelect4 = cmAccessLevelsSelect4.FetchData()
        ' The flag is cleared and then set again by ScanLoadAccesslevels if the reader is on a
        ' row, so a key with no match leaves it at 0.
        RcdFound1 = 0

            Call ScanLoadAccesslevels()
          

    End Sub
    ''' <summary>
    ''' An empty WHERE clause makes this scan return every row in AccessLevelID order, the order on
    ''' which paging depends.
    ''' </summary>
    Private Sub ScanStartAccesslevels(startRow As Integer, maxRows As Integer) 

        m_WhereString = ""

        Dim commandBuilder As String = "SELECT " & m_SelectString1 & "  FROM [AccessLevels] TM1" & m_WhereString & "  ORDER BY TM1.[AccessLevelID] "
        
        cmAccessLevelsSelect4 = connDefault.GetNewCommand(commandBuilder, False)

        AccessLevelsSelect4 = cmAccessLevelsSelect4.FetchData() 
        RcdFound1 = 0 
        ScanLoadAccesslevels() 
    End Sub

    ''' <summary>
    ''' Advances the reader and, through ScanLoadAccesslevels, copies the next row into
    ''' rowAccessLevels, which must already be a fresh row.
    ''' </summary>
    Private Sub ScanNextAccesslevels() 
    
            cmAccessLevelsSelect4.HasMoreRows = AccessLevelsSelect4.Read()
            RcdFound1 = 0
            ScanLoadAccesslevels()
          
    End Sub

    ''' <summary>
    ''' Advances the reader without copying values, which is how LoadDataAccesslevels passes over
    ''' the first startRow rows cheaply.
    ''' </summary>
    Private Sub SkipNextAccesslevels() 
        
            cmAccessLevelsSelect4.HasMoreRows = AccessLevelsSelect4.Read()
            RcdFound1 = 0
            If cmAccessLevelsSelect4.HasMoreRows Then
                RcdFound1 = 1
            End If
        
    End Sub
    ''' <summary>
    ''' HasMoreRows is checked straight after FetchData or Read, so the reader must already be on
    ''' the row whose values are copied here.
    ''' </summary>
    Private Sub ScanLoadAccesslevels() 
        Gx_mode = System.Data.StatementType.Select
        If cmAccessLevelsSelect4.HasMoreRows Then
            RcdFound1 = 1
            rowAccessLevels.Item("AccessLevelID") = dsDefault.Db.GetInt32(AccessLevelsSelect4, 0)
            rowAccessLevels.Item("AccessLevel") = dsDefault.Db.GetString(AccessLevelsSelect4, 1)
        End If
    End Sub 
 
    Private Sub ScanEndAccesslevels() 

       AccessLevelsSelect4.Close() 
    End Sub 
    Private Sub AfterConfirmAccesslevels()

        ' After Confirm Rules
        OnAccessLevelsUpdating(New AccessLevelsEventArgs(rowAccessLevels, Gx_mode))
    End Sub

     
    Private Sub CreateNewRowAccesslevels()
        rowAccessLevels = AccessLevelsSet.AccessLevels.NewAccessLevelsRow()
    End Sub
    ''' <summary>
    ''' Creates the first detached row before the scan, because the scan writes the first record
    ''' into it at once.
    ''' </summary>
    Private Sub LoadChildAccesslevels(startRow As Integer, maxRows As Integer)

        CreateNewRowAccesslevels() ' Create new AccessLevels object instance
        ' Scan records.

        Dim oldEnforceConstraints As Boolean = AccessLevelsSet.EnforceConstraints

        ' BeginLoadData suspends notifications, index maintenance and constraints while rows are
        ' added; EndLoadData restores them, and EnforceConstraints is then set back to the value
        ' saved before loading.
        AccessLevelsSet.AccessLevels.BeginLoadData()
        ScanStartAccesslevels(startRow, maxRows)
        LoadDataAccesslevels(startRow, maxRows)
        AccessLevelsSet.AccessLevels.EndLoadData()
        AccessLevelsSet.EnforceConstraints = oldEnforceConstraints

    End Sub
    ''' <summary>
    ''' Skips startRow rows and then loads rows until the reader ends or maxRows rows are added.
    ''' Each loaded row is attached, a new detached row is created, and the reader moves on. It
    ''' closes the reader when done.
    ''' </summary>
    Private Sub LoadDataAccesslevels(startRow As Integer, maxRows As Integer) 
        While (RcdFound1 <> 0 AndAlso (startRow > 0))
            SkipNextAccesslevels()
            startRow = startRow - 1
        End While
        
            Dim loaded As Integer
            loaded = 0
            ' The copy is repeated here because SkipNextAccesslevels moved the reader without
            ' loading values into the row.
            If RcdFound1 <> 0 Then
                Call ScanLoadAccesslevels()
                While RcdFound1 <> 0 AndAlso loaded <> maxRows
                    loaded = loaded + 1
    
                    LoadRowAccesslevels()
                    CreateNewRowAccesslevels()
                    ScanNextAccesslevels()

                End While
            End If


            ' The last ScanNext leaves the flag at 0 once the reader runs out. Setting it back
            ' after a load keeps FillByAccessLevelID reporting a found row; for example, one
            ' matching row gives loaded 1 and a result of True.
            If loaded > 0 Then
                RcdFound1 = 1
            End If

            ScanEndAccesslevels()

    End Sub
    ''' <summary>
    ''' The same loading path as LoadChildAccesslevels, except the detached row already carries the
    ''' key that the filtered scan reads.
    ''' </summary>
    Private Sub LoadByAccessLevelID(startRow As Integer, maxRows As Integer)

        ' Call ScanByAccessLevelID rather than ScanStartAccesslevels
        Dim oldEnforceConstraints As Boolean = AccessLevelsSet.EnforceConstraints

        AccessLevelsSet.AccessLevels.BeginLoadData()
        ScanByAccessLevelID(startRow, maxRows)
        LoadDataAccesslevels(startRow, maxRows)
        AccessLevelsSet.AccessLevels.EndLoadData()
        AccessLevelsSet.EnforceConstraints = oldEnforceConstraints

    End Sub
    Private Sub AddRowAccesslevels()
        AccessLevelsSet.AccessLevels.AddAccessLevelsRow(rowAccessLevels)
    End Sub

    ''' <summary>
    ''' Raised after each INSERT, UPDATE or DELETE has run, with the row and the statement type.
    ''' </summary>
    Public Event AccessLevelsUpdated As AccessLevelsUpdateEventHandler
    Private Sub OnAccessLevelsUpdated(e As AccessLevelsEventArgs)
        If AccessLevelsUpdatedEvent IsNot Nothing Then
            RaiseEvent AccessLevelsUpdated(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' Raised before each write with the row and Gx_mode; an exception thrown by a handler aborts
    ''' Update and rolls back the transaction.
    ''' </summary>
    Public Event AccessLevelsUpdating As AccessLevelsUpdateEventHandler
    Private Sub OnAccessLevelsUpdating(e As AccessLevelsEventArgs)
        If AccessLevelsUpdatingEvent IsNot Nothing Then
            RaiseEvent AccessLevelsUpdating(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' Disposes the DataStore created by InitializeMembers; a later public call builds a new one.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()

    End Sub
    ''' <summary>
    ''' Carries the row being written and the kind of statement to the AccessLevelsUpdating and
    ''' AccessLevelsUpdated handlers; Row is settable, StatementType is fixed at construction.
    ''' </summary>
    Public Class AccessLevelsEventArgs
        Inherits EventArgs

        Private m_dataRow As AccessLevelsDataSet.AccessLevelsRow
        Private m_statementType As StatementType

        Public Sub New(row As AccessLevelsDataSet.AccessLevelsRow, statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As AccessLevelsDataSet.AccessLevelsRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As AccessLevelsDataSet.AccessLevelsRow)
                m_dataRow = Value
            End Set
        End Property
    End Class
    Public Delegate Sub AccessLevelsUpdateEventHandler(sender As Object, e As AccessLevelsEventArgs)
    Private Sub Initialize 
         
         resourceManager = Deklarit.Utils.ResourceManager.Instance 
         resourceManagerTables = new System.Resources.ResourceManager("Tables",System.Reflection.Assembly.GetExecutingAssembly())
                  
        
         RcdFound1 = 0 
         scmdbuf = "" 
         recordCount = 0 
         _Gxremove = false 
         m__AccessLevelOriginal = new Object()
         
         IsModified = 0 
         m_WhereString = "" 
        
        
        
        ' An explicitly set Transaction takes precedence; only when it is Nothing is the
        ' transaction stored in the thread's named slot used, the same slot name given to the
        ' DataStore.
        If (Transaction Is Nothing) Then
            Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub 

    ''' <summary>
    ''' Thrown by the key-based Fill when no row matches; the protected constructor supports
    ''' deserialization of the serializable exception.
    ''' </summary>
    <Serializable> _
Public Class AccessLevelsNotFoundException
    Inherits Deklarit.DataNotFoundException
    Public Sub New()
    End Sub
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(message As String, inner As Exception)
        MyBase.New(message, inner)
    End Sub
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class
''' <summary>
''' Thrown by CheckDeleteErrorsAccesslevels when Users rows still refer to the access level being
''' deleted.
''' </summary>
<Serializable> _
Public Class UsersInvalidDeleteException
    Inherits Deklarit.InvalidDeleteException
    Public Sub New()
    End Sub
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(message As String, inner As Exception)
        MyBase.New(message, inner)
    End Sub
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

End Class
End Namespace
