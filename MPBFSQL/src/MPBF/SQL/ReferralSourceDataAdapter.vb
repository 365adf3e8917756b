' Moves rows of the ReferralSource table between SQL Server and a typed ReferralSourceDataSet,
' through IDataAdapter and IReferralSourceDataAdapter. Each public fill, count or update call
' first resets the shared fields with InitializeMembers, then gets a connection from the DataStore
' for the current transaction, and finally disposes the store in Cleanup. Reads run a scan: a
' start method builds and runs the SELECT, ScanLoadReferralsource copies the reader's current
' record into rowReferralSource, and LoadDataReferralsource adds rows and advances until the
' reader is exhausted or the page limit is reached. Update walks the changed rows inside one
' transaction, compares each stored row with its original value before an update or delete, and
' raises the Updating and Updated events around each statement. RcdFound126, Gx_mode and the
' current row are shared fields, so the private methods depend on the order in which the public
' ones call them.
Option Strict On
Option Explicit On

#Region "Imports statements"

Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Globalization
Imports System.Reflection
imports Deklarit.Utils

Imports ArgumentException = System.ArgumentException
Imports StringUtil = Deklarit.Utils.StringUtil
Imports DataSetUtil = Deklarit.Utils.DataSetUtil
imports System.Resources
imports Deklarit.Data
Imports vellaLix.MPBF.SQL

#End Region

Namespace MPBF.SQL
''' <summary>
''' Data adapter for ReferralSource table.
''' </summary>
Public Class ReferralSourceDataAdapter
    Implements IDataAdapter
    Implements IReferralSourceDataAdapter

    #region "Member Variables"
    ''' <summary>
    ''' The dataset the current call reads into or writes from. InitializeMembers gives it a fresh
    ''' instance, and each public method then points it at the caller's dataset.
    ''' </summary>
    Private ReferralSourceSet As ReferralSourceDataSet
    ''' <summary>
    ''' Passed to getReadWriteConnection. When it is Nothing, Initialize takes a transaction from
    ''' the named thread data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' The one row being worked on. During a scan it is a new row that receives the reader's values
    ''' before it is added. During Update it is the loop row, or, for a deleted row, the row
    ''' CloneOriginalDataRow returns.
    ''' </summary>
    Private rowReferralSource As ReferralSourceDataset.ReferralSourceRow
    ''' <summary>
    ''' Built on first use by GetFillParameters. Its single key parameter, once given a Value,
    ''' narrows Fill(ReferralSourceDataSet) to one row.
    ''' </summary>
    Dim fillDataParameters() As DbParameter
    ''' <summary>
    ''' Column list shared by every scan query, where TM1 is the alias of the ReferralSource table.
    ''' </summary>
    Private ReadOnly m_SelectString126 as String = "TM1.[ReferralSourceGUID], TM1.[ReferralSource]"   
    ''' <summary>
    ''' Set to 1 when the last lookup or scan step produced a record and 0 otherwise.
    ''' LoadDataReferralsource loops on it and FillByReferralSourceGUID turns it into its result.
    ''' </summary>
    private RcdFound126 as short
    private IsModified as Short
    private recordCount as Integer
    private scmdbuf as String
    ''' <summary>
    ''' Extra WHERE clause appended to the scan queries: empty for a full scan, a key filter for a
    ''' lookup by key.
    ''' </summary>
    Private m_WhereString as String 
    ''' <summary>
    ''' True while Update handles a row whose state is Deleted. ReadRowReferralsource sets it, and
    ''' it routes the row to Delete instead of UpdateReferralsource.
    ''' </summary>
    Private _Gxremove As Boolean 
    #end Region


    #Region "Local call to initialize the member variables."
    ''' <summary>
    ''' A new store is created by each InitializeMembers and disposed by Cleanup, so every public
    ''' call works with its own store.
    ''' </summary>
    Private dsDefault as DataStore
    Private resourceManager As System.Resources.ResourceManager
  	''' <summary>
  	''' Supplies table display names from the "Tables" resource of this assembly for exception
  	''' messages.
  	''' </summary>
  	private  resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection

    'Count Command and Reader
    Private cmReferralSourceSelect1 As ReadWriteCommand
    Private ReferralSourceSelect1 As IDataReader
    
    'Scan Command and Reader

    Private cmReferralSourceSelect4 As ReadWriteCommand
    ''' <summary>
    ''' Reader shared by the scan methods: a scan start opens it, ScanNextReferralsource advances it
    ''' and ScanEndReferralsource closes it.
    ''' </summary>
    Private ReferralSourceSelect4 As IDataReader

    ''' <summary>
    ''' Statement kind for the current row. ReadRowReferralsource derives it from the row state, the
    ''' Updating event reports it, and it decides whether the concurrency check runs.
    ''' </summary>
    Private Gx_mode as System.Data.StatementType
    ''' <summary>
    ''' Holds Gx_mode while the field is overwritten for a moment, so it can be restored afterwards.
    ''' </summary>
    Private sMode126 As System.Data.StatementType
    
    ''' <summary>
    ''' The ReferralSource value as the dataset last knew it.
    ''' CheckOptimisticConcurrencyReferralsource compares it with the value now stored in the
    ''' database.
    ''' </summary>
    Private m__ReferralSourceOriginal As Object
    ''' <summary>
    ''' Must run at the start of every public operation, because it resets the flags and creates the
    ''' DataStore that getReadWriteConnection and Cleanup use.
    ''' </summary>
    Private Sub InitializeMembers()
        ReferralSourceSet = new ReferralSourceDataSet()
        Initialize()

        ' The store is given the SQL Server handler, the connection string from Configuration and
        ' the name of the transaction thread slot.
        dsDefault = new DataStore(New Deklarit.Data.SqlServer2005Handler,"System.Data.SqlClient",Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub
    #End Region

    
    #region "Transaction Handling"
    ''' <summary>
    ''' Set this before a fill or update to run the adapter inside an existing transaction.
    ''' Initialize replaces it from the thread slot only while it is Nothing.
    ''' </summary>
    Public Property Transaction As IDbTransaction 
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction=value
        End Set
    End Property
    #end Region

    #region "Fill"
    ''' <summary>
    ''' Always reports Passthrough, and any value assigned is discarded.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
            ' Not implemented
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore, and any value assigned is discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
            ' Not Implemented
        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty collection on every read, so changes made to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType. It returns the tables already in
    ''' the dataset, in order: for a dataset with 2 tables the array bound is Count - 1 = 1, giving
    ''' two slots.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim arr As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(arr, 0)
        Return arr
    End Function 

    ''' <summary>
    ''' Fills a ReferralSourceDataSet with a row.
    ''' </summary>
    ''' <param name="dataSet">DataSet to fill.</param>
    ''' <param name="dataRecord">Values of the row.</param>
    ''' <returns>The number 0.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As ReferralSourceDataSet, ByVal dataRecord As IDataRecord) As Integer
        ' Only the ReferralSourceGUID column is used, and the row is reloaded from the database.
        ' The CType fails if that column does not hold a Guid.
        Return Fill(dataSet, CType(dataRecord("ReferralSourceGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Fills a ReferralSourceDataSet with a row.
    ''' </summary>
    ''' <param name="dataSet">DataSet to fill.</param>
    ''' <param name="dataRecord">Values of the row.</param>
    ''' <returns>The number 0.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As ReferralSourceDataSet, ByVal dataRecord As DataRow) As Integer
        ' Same as the IDataRecord overload: only the key column is read, and the rest of the row
        ' is fetched again.
        Return Fill(dataSet, CType(dataRecord("ReferralSourceGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Fills a ReferralSourceDataSet with a row.
    ''' </summary>
    ''' <param name="dataSet">DataSet to fill.</param>
    ''' <param name="referralSourceGUID">Key value.</param>
    ''' <returns>The number 0.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As ReferralSourceDataSet, ByVal referralSourceGUID As System.Guid) As Integer Implements IReferralSourceDataAdapter.Fill
        ' FillByReferralSourceGUID returns False when no record matched. This overload turns that
        ' into ReferralSourceNotFoundException, using the "inex" message and the table's display
        ' name.
        If Not FillByReferralSourceGUID(dataSet, referralSourceGUID) Then
            Throw New ReferralSourceNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ReferralSource")))
        End If
        Return 0
    End Function 

    ''' <summary>
    ''' Fills a ReferralSourceDataSet with rows.
    ''' </summary>
    ''' <param name="dataSet">DataSet to fill.</param>
    ''' <returns>The number 0.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As ReferralSourceDataSet) As Integer Implements IReferralSourceDataAdapter.Fill
        ' After GetFillParameters has been called and its Value set, this overload loads only the
        ' row whose key is in the first parameter. That value must be a GUID or its string form.
        ' A key that does not match raises ReferralSourceNotFoundException.
        If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' New Guid(String) throws FormatException when the value's text is not a GUID.
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
            Return 0
        End If

        ' With no key set, every row is loaded: start row 0 and maxRows -1 pick the unpaged query.
        Try   
            Me.InitializeMembers() 
            connDefault = dsDefault.getReadWriteConnection(daCurrentTransaction)
            Me.ReferralSourceSet = dataSet        
            Me.LoadChildReferralsource(0, -1)
            ' Marks the loaded rows Unchanged, so a later Update does not see them as Added and
            ' insert them again.
            dataSet.AcceptChanges()
        Finally
            ' Runs even when loading throws, so the store is always disposed.
            Me.Cleanup()
        End Try
        

        Return 0
        
    End Function    

    ''' <summary>
    ''' Fills a ReferralSourceDataSet with a row.
    ''' </summary>
    ''' <param name="dataSet">DataSet to fill.</param>
    ''' <param name="referralSourceGUID">Key value.</param>
    ''' <returns>The boolean true if successful.</returns>
    Public Overridable Overloads Function FillByReferralSourceGUID(ByVal dataSet As ReferralSourceDataSet, ByVal referralSourceGUID As System.Guid) As Boolean Implements IReferralSourceDataAdapter.FillByReferralSourceGUID

        Me.InitializeMembers() 
        connDefault = dsDefault.getReadWriteConnection(daCurrentTransaction)
            
        Me.ReferralSourceSet = dataSet        
        ' A new row, not added to the table, carries the key into ScanByReferralSourceGUID. That
        ' method reads the key as the query parameter and fills the same row with the result.
        Me.rowReferralSource = Me.ReferralSourceSet.ReferralSource.NewReferralSourceRow
            
        Me.rowReferralSource.ReferralSourceGUID = referralSourceGUID
        
        Try  
            Me.LoadByReferralSourceGUID(0, -1)
            Me.ReferralSourceSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
            

        ' LoadDataReferralsource leaves this at 1 when at least one row was added.
        If(RcdFound126 = 0) Then
            Return False
        Else
            Return True
        End If
        
        
    End Function    

    ''' <summary>
    ''' A typed dataset is filled directly. Any other DataSet gets a temporary
    ''' ReferralSourceDataSet, which is filled and then merged in, so Merge creates or extends its
    ''' ReferralSource table.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IReferralSourceDataAdapter.Fill
        Me.ReferralSourceSet = TryCast(dataSet, ReferralSourceDataSet)
        If Not Me.ReferralSourceSet Is Nothing Then
            Return Fill(Me.ReferralSourceSet)
        Else
            Me.ReferralSourceSet = new ReferralSourceDataSet
            Me.Fill(Me.ReferralSourceSet)
            dataSet.Merge(Me.ReferralSourceSet)
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Fills a ReferralSourceDataSet with a set of rows.
    ''' </summary>
    ''' <param name="dataSet">DataSet to fill.</param>
    ''' <param name="startRow">The start row number of the result set.</param>
    ''' <param name="maxRows">The number the rows in the current page.</param>
    ''' <returns>The number 0.</returns>
    Public Overridable Function FillPage(ByVal dataSet As ReferralSourceDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralSourceDataAdapter.FillPage

        ' startRow is the number of rows to skip, ordered by key, and a negative maxRows loads
        ' every row without paging. For example, startRow 20 with maxRows 10 loads rows 21 to 30,
        ' and maxRows 0 loads none.
        Me.InitializeMembers() 
        connDefault = dsDefault.getReadWriteConnection(daCurrentTransaction)

        Me.ReferralSourceSet = dataSet
                
        Try   
            Me.LoadChildReferralsource(startRow, maxRows)
            Me.ReferralSourceSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts every row of the table. Because the query uses NOLOCK, rows not yet committed by
    ''' other transactions can be included.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IReferralSourceDataAdapter.GetRecordCount
        
        Try  
            Me.InitializeMembers()
            Return  Me.GetInternalRecordCount()
        Finally
            Me.Cleanup()
        End Try
    End Function
          
    ''' <summary>
    ''' Relies on InitializeMembers having created dsDefault, which GetRecordCount does first.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.getReadWriteConnection(daCurrentTransaction)

        
        
        Me.cmReferralSourceSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ReferralSource] WITH (NOLOCK) ",false)


        Me.ReferralSourceSelect1 = Me.cmReferralSourceSelect1.FetchData()

        ' A null result is treated as zero.
        If (Me.ReferralSourceSelect1.IsDBNull(0)) Then
            recordCount=0
        Else
            recordCount=Me.ReferralSourceSelect1.GetInt32(0)
        End If        
            
        Me.ReferralSourceSelect1.Close() 

        

        Return recordCount
    End Function    

     
    ''' <summary>
    ''' The array is created once and cached, so a caller can set Value on the returned parameter
    ''' and the parameterless Fill later reads that same object.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        if fillDataParameters Is Nothing
            Dim dbProvider As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            
            Dim paramReferralSourceGUID As DbParameter = dbProvider.CreateParameter()
            paramReferralSourceGUID.ParameterName = "ReferralSourceGUID"
            paramReferralSourceGUID.DbType = DbType.Guid
            
            fillDataParameters = new DbParameter(0){paramReferralSourceGUID}
        End If
             
        Return fillDataParameters 
    End Function
    #end Region

    #region "Update"
    
    ''' <summary>
    ''' Returns 0 whatever number of rows was written.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet ) As Integer Implements IDataAdapter.Update, IReferralSourceDataAdapter.Update

        Me.InitializeMembers()

        ' A DataSet of another type gives Nothing here and, like Nothing, reaches the
        ' ArgumentException below.
        Me.ReferralSourceSet = TryCast(dataSet, ReferralSourceDataSet)
    
        connDefault = dsDefault.getReadWriteConnection(daCurrentTransaction)
        If(not me.ReferralSourceSet Is Nothing) Then
            Try
                ' All row statements run between BeginTransaction and Commit. Any exception
                ' triggers Rollback and is rethrown before AcceptChanges, so the caller's dataset
                ' keeps its pending changes.
                connDefault.BeginTransaction()
                
                
                ' The loop variable is the rowReferralSource field itself, so the private methods
                ' called in the body see the current row through it.
                For Each Me.rowReferralSource In Me.ReferralSourceSet.ReferralSource  

                    ' Rows without pending changes are skipped.
                    If Helpers.IsRowChanged(rowReferralSource)
                        ' Must run before the branch below, because it sets Gx_mode, _Gxremove and
                        ' the original value, and swaps a deleted row for its copy.
                        Me.ReadRowReferralsource()
                        If Me.rowReferralSource.RowState = DataRowState.Added
                            Me.InsertReferralsource()
                        else                
                            If Me._gxremove = True
                                Me.Delete()
                            else
                                Me.UpdateReferralsource()
                            End If
                        End If
                        
        
                    End If  

                Next

                connDefault.Commit()
                ' After the commit, this removes the deleted rows from the dataset and marks the
                ' other rows Unchanged.
                dataSet.AcceptChanges()
                
            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
              Me.CleanUp()
            End Try
        Else
            ' The store is disposed before the exception is thrown, because this branch is outside
            ' the Try block.
            Me.CleanUp()
            Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0
    End Function 

    #Region "Insert, Update, Delete"

    
    ''' <summary>
    ''' Adds the current scan row to the table. LoadDataReferralsource then creates a new row for
    ''' the next record.
    ''' </summary>
    Private  Sub LoadRowReferralsource ()
        Me.AddRowReferralsource()
        
    End Sub


    Private Sub ReadRowReferralsource()
        ' Derives the statement kind from the row state, so Added, Modified and Deleted rows each
        ' take their own path.
        Gx_mode  = [Deklarit].Utils.Mode.FromRowState(rowReferralSource.RowState)  
        If rowReferralSource.RowState = System.Data.DataRowState.Added Then
            ' An Added row has no Original version, so its current value is stored instead. The
            ' value is only compared when Gx_mode is not Insert.
            m__ReferralSourceOriginal = rowReferralSource.item("ReferralSource")
        Else
            ' For a changed or deleted row, the Original version holds the value the dataset last
            ' loaded or accepted, which is what the database is expected to still contain.
            m__ReferralSourceOriginal = rowReferralSource.item("ReferralSource", DataRowVersion.Original)
        End If
        
        _Gxremove = rowReferralSource.RowState = System.Data.DataRowState.Deleted
        If _Gxremove Then 
           ' Current values of a deleted DataRow cannot be read, so the row is replaced by the one
           ' CloneOriginalDataRow returns. Delete then reads the key from that row.
           rowReferralSource = CType(DataSetUtil.CloneOriginalDataRow(rowReferralSource), ReferralSourceDataSet.ReferralSourceRow)
        End If
        
    End Sub   

    Private Sub CheckExtendedTableReferralsource()
        ' An empty key is rejected before any SQL runs. Inserts and updates call this check, but
        ' Delete does not.
        If rowReferralSource.ReferralSourceGUID.Equals (System.Guid.Empty) 
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"),"Referral Source GUID"))
        End If
        
        
    End Sub


    ''' <summary>
    ''' Reads the stored record with the current row's key into that row, and sets RcdFound126 to 1
    ''' or 0.
    ''' </summary>
    private  Sub GetByPrimaryKey()

        Dim cmGetByPrimaryKey As ReadWriteCommand
        Dim reader As IDataReader

        cmGetByPrimaryKey = connDefault.GetCommand("SELECT [ReferralSourceGUID], [ReferralSource] " & _
            "FROM [ReferralSource] WITH (NOLOCK) " & _
            "WHERE [ReferralSourceGUID] = @ReferralSourceGUID ",False)

        ' Adding the parameter only when the command has none keeps the list at one entry, whether
        ' or not the command already carries parameters.
        If cmGetByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
            cmGetByPrimaryKey.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
        End If
        Dim lastParameterIndex as Integer
        lastParameterIndex = 0

        cmGetByPrimaryKey.SetParameterGuid(lastParameterIndex, rowReferralSource("ReferralSourceGUID"))
        reader = cmGetByPrimaryKey.FetchData()

        If cmGetByPrimaryKey.HasMoreRows Then
            RcdFound126 = 1
            rowReferralSource("ReferralSourceGUID") = dsDefault.Db.GetGuidNE(reader, 0)
            rowReferralSource("ReferralSource") = dsDefault.Db.GetString(reader, 1)
            ' Gx_mode is saved and restored around the Select mode, so the caller's mode survives
            ' the read.
            sMode126 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            
            
            Gx_mode = sMode126
            
        Else
            RcdFound126 = 0
        End If
        
        reader.Close()

    End Sub


    private Sub CheckOptimisticConcurrencyReferralsource()
                
        ' Inserts skip the check, since there is no stored row to compare with.
        If Gx_mode <> System.Data.StatementType.Insert Then

            
            Dim cmCheck As ReadWriteCommand
            Dim reader As IDataReader
            ' UPDLOCK takes an update lock on the row that lasts until the transaction ends, so
            ' the row cannot change between this check and the write that follows.
            cmCheck = connDefault.GetCommand("SELECT [ReferralSourceGUID], [ReferralSource] " & _
                "FROM [ReferralSource] WITH (UPDLOCK) " & _
                "WHERE [ReferralSourceGUID] = @ReferralSourceGUID ",False)
            If cmCheck.IDbCommand.Parameters.Count = 0 Then
                cmCheck.IDbCommand.Parameters.Add(dsDefault.GetDBParameter("@ReferralSourceGUID", DbType.Guid))
            End If
            Dim lastParameterIndex as Integer
            lastParameterIndex = 0            
            cmCheck.SetParameterGuid(lastParameterIndex, rowReferralSource("ReferralSourceGUID"))
            reader = cmCheck.FetchData()          
            ' When the command reports the row as locked, ReferralSourceDataLockedException is
            ' thrown with the "lock" message.
            If cmCheck.Locked
                reader.Close()
                Throw New ReferralSourceDataLockedException(String.format( CultureInfo.InvariantCulture,  resourceManager.GetString("lock"), resourceManagerTables.GetString("ReferralSource")))
            End If
    
            ' Fails when the row is gone or its ReferralSource differs from the original value.
            ' For example, if the value was loaded as "Web" and someone else stored "Radio", this
            ' throws, and Update rolls back every earlier row of the call.
            If not cmCheck.HasMoreRows OrElse Not StringUtil.ObjectStringEquals(m__ReferralSourceOriginal, dsDefault.Db.GetString (reader,1)) 
                reader.Close()
                Throw New ReferralSourceDataChangedException( String.format(  CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("ReferralSource")))
            End If
            reader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs in this order: concurrency check, empty-key check, Updating event, INSERT, Updated
    ''' event. Updating handlers therefore run before anything is written, and an exception they
    ''' throw stops the insert.
    ''' </summary>
    Private Sub InsertReferralsource()

        CheckOptimisticConcurrencyReferralsource()
        
        CheckExtendedTableReferralsource()
        AfterConfirmReferralsource()


        
        Dim cmInsert As ReadWriteCommand
        cmInsert = connDefault.GetCommand("INSERT INTO [ReferralSource] ([ReferralSourceGUID], [ReferralSource]) VALUES (@ReferralSourceGUID, @ReferralSource)", False)
        If cmInsert.IDbCommand.Parameters.Count = 0 Then
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
            ' ReferralSource is sent as a non-Unicode string parameter of size 50.
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSource", DbType.AnsiString, 50))
        End If   
        Dim lastParameterIndex as Integer
        lastParameterIndex = 0 
        ' Adding DupKey to the mask goes with the DupKey check after execution, which turns a
        ' duplicate key into ReferralSourceDuplicateKeyException.
        cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.DupKey
        cmInsert.SetParameterGuid(lastParameterIndex, rowReferralSource("ReferralSourceGUID"))
        cmInsert.SetParameter( 1, rowReferralSource("ReferralSource"))
        cmInsert.ExecuteStmt()

        If cmInsert.DupKey Then 
            Throw New ReferralSourceDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        
        OnReferralSourceUpdated(New ReferralSourceEventArgs(rowReferralSource, StatementType.Insert))
        EndLevelReferralsource()

    End Sub

    ''' <summary>
    ''' Only the ReferralSource column is written. The key is used only to find the row, so this
    ''' path cannot change a key.
    ''' </summary>
    Private Sub UpdateReferralsource()

        CheckOptimisticConcurrencyReferralsource()        
        
        CheckExtendedTableReferralsource()
        AfterConfirmReferralsource()

        
        Dim cmUpdate As ReadWriteCommand
        cmUpdate = connDefault.GetCommand("UPDATE [ReferralSource] SET [ReferralSource]=@ReferralSource " & _
            " WHERE [ReferralSourceGUID] = @ReferralSourceGUID", False)
        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSource", DbType.AnsiString, 50))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
        End If


        ' Indexes are positional, so they follow the order in which the parameters were added:
        ' ReferralSource at 0, then the key at 1.
        cmUpdate.SetParameter(0, rowReferralSource("ReferralSource"))   
        cmUpdate.SetParameterGuid(1, rowReferralSource("ReferralSourceGUID"))
        cmUpdate.ExecuteStmt()

        
        OnReferralSourceUpdated(New ReferralSourceEventArgs(rowReferralSource, StatementType.Update))
        EndLevelReferralsource()

    End Sub

    ''' <summary>
    ''' Gx_mode is forced to Delete, so the concurrency check runs and the Updating event reports a
    ''' delete. The empty-key check is not applied here.
    ''' </summary>
    Private Sub Delete()
    
        Gx_mode = System.Data.StatementType.Delete

        CheckOptimisticConcurrencyReferralsource()
        AfterConfirmReferralsource()


        
        Dim cmDelete As ReadWriteCommand
        cmDelete = connDefault.GetCommand("DELETE FROM [ReferralSource] " & _
                              " WHERE [ReferralSourceGUID] = @ReferralSourceGUID", False)
                              
        If cmDelete.IDbCommand.Parameters.Count = 0 Then
            cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
        End If

        Dim lastParameterIndex as Integer
        lastParameterIndex = 0

        ' Adding ForeignKey to the mask goes with the ForeignKeyError check after execution.
        cmDelete.ErrorMask = cmDelete.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmDelete.SetParameterGuid(lastParameterIndex, rowReferralSource("ReferralSourceGUID"))
        cmDelete.ExecuteStmt()

        If cmDelete.ForeignKeyError Then
            ' On a foreign key error, looks for a Referrers row that refers to this key, in order
            ' to raise ReferrersInvalidDeleteException.
            CheckDeleteErrorsReferralsource()
        End If

        ' The Updated event is raised before rowReferralSource.Delete(), so handlers receive the
        ' row while its values are still readable.
        OnReferralSourceUpdated(New ReferralSourceEventArgs(rowReferralSource, StatementType.Delete))
        rowReferralSource.Delete()
        sMode126 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelReferralsource()
        Gx_mode = sMode126
        
    End Sub
    
    Private Sub CheckDeleteErrorsReferralsource()


        Dim cmDeleteErrors As ReadWriteCommand
        Dim deleteErrors As IDataReader

      
        ' One referring row is enough to explain the failed delete, hence TOP 1.
        cmDeleteErrors = connDefault.GetCommand("SELECT TOP 1 [ReferrerGUID] FROM [Referrers] WITH (NOLOCK) " & _
                    "WHERE [ReferralSourceGUID] = @ReferralSourceGUID "  ,False)
        If cmDeleteErrors.IDbCommand.Parameters.Count = 0 Then
            cmDeleteErrors.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
        End If

        Dim lastParameterIndex as Integer
        lastParameterIndex = 0

        cmDeleteErrors.SetParameterGuid(lastParameterIndex, rowReferralSource("ReferralSourceGUID"))
        deleteErrors = cmDeleteErrors.FetchData()

        If cmDeleteErrors.HasMoreRows Then
           deleteErrors.Close()
           Throw New ReferrersInvalidDeleteException(String.format(resourceManager.GetString("del"),"Referrers"))
        End If
        ' If no Referrers row is found, nothing is thrown here and Delete carries on.
        deleteErrors.Close()

    End Sub


    private sub EndLevelReferralsource()
        
        IsModified = 0

        
    End sub
    

    ''' <summary>
    ''' Builds the same three query shapes as ScanStartReferralsource, plus a key filter. The key
    ''' comes from rowReferralSource, which FillByReferralSourceGUID set.
    ''' </summary>
    private sub ScanByReferralSourceGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ReferralSourceGUID] = @ReferralSourceGUID"

        ' A negative maxRows means no paging. With startRow 0 a TOP query is enough; for example,
        ' maxRows 5 gives SELECT TOP 5.
        If maxRows >=0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & [m_SelectString126] & _
                        "  " &  "FROM [ReferralSource] TM1 WITH (NOLOCK)" & _
                        m_WhereString & " ORDER BY TM1.[ReferralSourceGUID]"

            Else
                ' ROW_NUMBER counts from 1, so startRow is zero-based: startRow 10 with maxRows 5
                ' keeps DK_PAGENUM 11 through 15, ordered by key.
                scmdbuf = " SELECT * FROM " & _
                          "( SELECT  " & [m_SelectString126] & ", ROW_NUMBER() OVER " & _
                          " ( " & _
                           " ORDER BY TM1.[ReferralSourceGUID]" & _
                          " ) AS DK_PAGENUM" & _
                         "   FROM [ReferralSource] TM1 WITH (NOLOCK) " & _
                          m_WhereString & _
                          " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If   
        Else
            scmdbuf = "SELECT " & [m_SelectString126] & _
                        " " &  "FROM [ReferralSource] TM1 WITH (NOLOCK)" & _
                        m_WhereString  & " ORDER BY TM1.[ReferralSourceGUID] "
        End If

        cmReferralSourceSelect4 = connDefault.GetCommand(scmdbuf,False)
        If cmReferralSourceSelect4.IDbCommand.Parameters.Count = 0 Then
            cmReferralSourceSelect4.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
        End If
            
        Dim lastParameterIndex as Integer
        lastParameterIndex = 0

        cmReferralSourceSelect4.SetParameterGuid(lastParameterIndex, rowReferralSource("ReferralSourceGUID"))
        ReferralSourceSelect4 = cmReferralSourceSelect4.FetchData()
        ' Reset first, so that ScanLoadReferralsource alone decides whether a first record exists.
        RcdFound126 = 0
        Me.ScanLoadReferralsource()
        Me.LoadDataReferralsource(maxRows)
    End Sub  

    ''' <summary>
    ''' Scans the whole table with no WHERE clause, using the same paging rules as
    ''' ScanByReferralSourceGUID.
    ''' </summary>
    private sub ScanStartReferralsource(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = "" 
            If maxRows >= 0 Then

                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & [m_SelectString126] & _
                        "  " &  "FROM [ReferralSource] TM1 WITH (NOLOCK)" & _
                        m_WhereString & " ORDER BY TM1.[ReferralSourceGUID]"
                Else
                    scmdbuf = " SELECT * FROM " & _
                            "( SELECT  " & [m_SelectString126] & ", ROW_NUMBER() OVER " & _
                            " ( " & _
                            " ORDER BY TM1.[ReferralSourceGUID]" & _
                            " ) AS DK_PAGENUM" & _
                            "   FROM [ReferralSource] TM1 WITH (NOLOCK) " & _
                            m_WhereString & _
                            " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If      
            Else
                scmdbuf = "SELECT " & [m_SelectString126] & _
                        " " &  "FROM [ReferralSource] TM1 WITH (NOLOCK)" & _
                        m_WhereString  & " ORDER BY TM1.[ReferralSourceGUID] "
            End If
            ' This query has no parameters, so none are added.
            cmReferralSourceSelect4 = connDefault.GetCommand(scmdbuf,False)


        ReferralSourceSelect4 = cmReferralSourceSelect4.FetchData()
        RcdFound126 = 0
        Me.ScanLoadReferralsource ()
        LoadDataReferralsource(maxRows)
    End sub 

    

    private sub ScanNextReferralsource () 
        ' The result of Read becomes the command's HasMoreRows flag, which ScanLoadReferralsource
        ' checks.
        cmReferralSourceSelect4.HasMoreRows = ReferralSourceSelect4.Read()
        RcdFound126 = 0
        Me.ScanLoadReferralsource()    
    End sub

    ''' <summary>
    ''' Copies the reader's current record into rowReferralSource. When there is no record it leaves
    ''' RcdFound126 as it was, so callers reset it to 0 first.
    ''' </summary>
    private sub ScanLoadReferralsource() 
        Gx_mode = System.Data.StatementType.Select
        If cmReferralSourceSelect4.HasMoreRows Then
            RcdFound126 = 1
            rowReferralSource ("ReferralSourceGUID") = dsDefault.Db.GetGuidNE(ReferralSourceSelect4, 0)
            rowReferralSource ("ReferralSource") = dsDefault.Db.GetString(ReferralSourceSelect4, 1)
        End if
    End sub 

    private sub ScanEndReferralsource()             
        ReferralSourceSelect4.Close()
    End sub    
    
    ''' <summary>
    ''' Raises ReferralSourceUpdating with the current Gx_mode before the statement runs. An
    ''' exception from a handler reaches Update, which rolls back.
    ''' </summary>
    Private Sub AfterConfirmReferralsource()
    
        
        OnReferralSourceUpdating (New ReferralSourceEventArgs(rowReferralSource, Gx_mode))
        

    End Sub
    
    
    ''' <summary>
    ''' Each record needs its own row, because the previous row has already been added to the table.
    ''' </summary>
    Private Sub CreateNewRowReferralsource()
        rowReferralSource = Me.ReferralSourceSet.ReferralSource.NewReferralSourceRow
    End Sub   
    

    ''' <summary>
    ''' Saves the EnforceConstraints setting and restores it after loading. BeginLoadData turns off
    ''' notifications, index upkeep and constraints while rows are added, and EndLoadData turns them
    ''' back on.
    ''' </summary>
    Private Sub LoadChildReferralsource(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.CreateNewRowReferralsource()
        Dim enfConst As Boolean = Me.ReferralSourceSet.EnforceConstraints
        Me.ReferralSourceSet.ReferralSource.BeginLoadData()
        
        Me.ScanStartReferralsource(startRow, maxRows)
        
        
        Me.ReferralSourceSet.ReferralSource.EndLoadData()
        Me.ReferralSourceSet.EnforceConstraints = enfConst
    End Sub

    ''' <summary>
    ''' Adds rows until the reader runs out or maxRows rows are in. A negative maxRows never equals
    ''' nRows, so then every record loads. With maxRows 2 and three records, two rows are added and
    ''' the loop stops before adding the third.
    ''' </summary>
    Private Sub LoadDataReferralsource(ByVal maxRows As Integer)
        Dim nRows As Integer = 0 
        If Not RcdFound126 = 0 Then
        
            ' Copies the current record again into the new row that ScanStart or
            ' ScanByReferralSourceGUID already filled.
            Me.ScanLoadReferralsource()

            
            While Not RcdFound126 = 0
                If nRows = maxRows Then 
                    Exit While
                End If
            
                nRows = nRows+1 

                Me.LoadRowReferralsource()
                Me.CreateNewRowReferralsource()

                Me.ScanNextReferralsource()
            End While
        End If

        ' A loop that ends because the reader is exhausted leaves RcdFound126 at 0. This restores
        ' 1 when rows were added, which FillByReferralSourceGUID relies on.
        If nRows > 0 then
            RcdFound126 = 1
        End If
        Me.ScanEndReferralsource()

        
        ' Points the current row at the last row in the table, instead of the row created for a
        ' next record that did not exist.
        If Me.ReferralSourceSet.ReferralSource.Count > 0 Then
            rowReferralSource = Me.ReferralSourceSet.ReferralSource(Me.ReferralSourceSet.ReferralSource.Count - 1)
        End If
        
        
    End Sub

    
    ''' <summary>
    ''' Wraps the keyed scan the same way LoadChildReferralsource wraps the full scan, but it
    ''' creates no row: it uses the row FillByReferralSourceGUID prepared with the key.
    ''' </summary>
    Private Sub LoadByReferralSourceGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        

        Dim enfConst As Boolean = Me.ReferralSourceSet.EnforceConstraints
        Me.ReferralSourceSet.ReferralSource.BeginLoadData()
        
        Me.ScanByReferralSourceGUID(startRow, maxRows)
        
        
        Me.ReferralSourceSet.ReferralSource.EndLoadData()
        Me.ReferralSourceSet.EnforceConstraints = enfConst

        If Me.ReferralSourceSet.ReferralSource.Count > 0 Then
            rowReferralSource = Me.ReferralSourceSet.ReferralSource(Me.ReferralSourceSet.ReferralSource.Count - 1)
        End If
        
        
    End Sub    
    
    Private Sub AddRowReferralsource()
        Me.ReferralSourceSet.ReferralSource.AddReferralSourceRow(rowReferralSource)
    End Sub    
    
    ''' <summary>
    ''' Raised after each insert, update or delete statement has run, before the transaction is
    ''' committed.
    ''' </summary>
    Public Event ReferralSourceUpdated   As ReferralSourceUpdateEventHandler
    Private Sub OnReferralSourceUpdated(ByVal e As ReferralSourceEventArgs)
        If Not (ReferralSourceUpdatedEvent Is Nothing) Then
            RaiseEvent ReferralSourceUpdated (Me, e)
        End If
    End Sub
    
    ''' <summary>
    ''' Raised before each insert, update or delete statement, with the statement kind taken from
    ''' Gx_mode.
    ''' </summary>
    Public Event ReferralSourceUpdating  As ReferralSourceUpdateEventHandler
    Private Sub OnReferralSourceUpdating(ByVal e As ReferralSourceEventArgs)
        If Not (ReferralSourceUpdatingEvent Is Nothing) Then
            RaiseEvent ReferralSourceUpdating (Me, e)
        End If
    End Sub

    #End Region
        
    
    #End Region
    ''' <summary>
    ''' Disposes the store created by InitializeMembers. Every public method recreates it before
    ''' use.
    ''' </summary>
    Protected Sub Cleanup()
        
        dsDefault.Dispose()
    End Sub

        
    ''' <summary>
    ''' Resets the per-call fields, so that nothing left over from an earlier call affects the next
    ''' one.
    ''' </summary>
    Private Sub Initialize()
        
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance 
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        RcdFound126 = 0        
    scmdbuf = ""     
    
        recordCount = 0
        _Gxremove = False
        m__ReferralSourceOriginal = New System.Object

        IsModified = 0
        
        m_WhereString = ""

            ' A transaction already assigned through Transaction takes precedence. One found in
            ' the thread slot stays in the property for later calls.
            If Me.Transaction Is Nothing
        Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If


        
    End Sub
    
    ''' <summary>
    ''' Event data for both events: the row being written and the kind of statement.
    ''' </summary>
    Public Class ReferralSourceEventArgs
        Inherits System.EventArgs
        private m_statementType As System.Data.StatementType
        private m_dataRow As ReferralSourceDataSet.ReferralSourceRow        
        
        Public Sub New (ByVal row As ReferralSourceDataset.ReferralSourceRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property
        
        ''' <summary>
        ''' Assigning Row changes only this object, since the adapter keeps its own reference in
        ''' rowReferralSource.
        ''' </summary>
        public Property Row As ReferralSourceDataSet.ReferralSourceRow 
            
            Get
                return m_dataRow
            End Get
            Set
                m_dataRow = value
            End Set
        End Property

    End Class

    ''' <summary>Represents the exception thrown when ReferralSource is not found.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralSourceNotFoundException
        Inherits Deklarit.DataNotFoundException

        ''' <summary>
        ''' Thrown by Fill when no row has the requested key. All four constructors only pass their
        ''' arguments to the base exception.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Needed so that the exception can be rebuilt from serialized data.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

        ''' <summary>Represents the exception thrown when data is locked.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralSourceDataLockedException
        Inherits Deklarit.DataLockedException

        ''' <summary>
        ''' Thrown by the concurrency check when the command reports the row as locked.
        ''' </summary>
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

    ''' <summary>Represents the exception thrown when data is changed.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralSourceDataChangedException
        Inherits Deklarit.DataChangedException

        ''' <summary>
        ''' Thrown by the concurrency check when the stored row is missing or its ReferralSource no
        ''' longer matches the original value.
        ''' </summary>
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
    ''' Thrown by InsertReferralsource when the database reports a duplicate key.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralSourceDuplicateKeyException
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class


    ''' <summary>
    ''' Thrown by CheckDeleteErrorsReferralsource when a Referrers row still refers to the key being
    ''' deleted.
    ''' </summary>
    <Serializable()> _
    Public Class ReferrersInvalidDeleteException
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class


    ''' <summary>
    ''' Signature shared by the ReferralSourceUpdating and ReferralSourceUpdated events.
    ''' </summary>
    Public Delegate Sub ReferralSourceUpdateEventHandler(ByVal sender As Object, ByVal e As ReferralSourceEventArgs)


    
End Class
End Namespace
