' Loads and saves rows of the FoodCategory table in a SQL Server database through a typed
' FoodCategoryDataSet, implementing both IDataAdapter and IFoodCategoryDataAdapter. Every method
' that reaches the database first builds a fresh DataStore in InitializeMembers, takes a
' connection bound to the current transaction, and disposes the store in Cleanup at the end. Reads
' go through a Scan method that builds a plain, TOP n or ROW_NUMBER paged SELECT, then through
' LoadDataFoodcategory, which copies each reader row into the shared rowFoodCategory buffer and
' adds it to the table. Update walks the changed rows inside one transaction, checks updates and
' deletes against the stored values, runs INSERT, UPDATE or DELETE, and raises
' FoodCategoryUpdating before and FoodCategoryUpdated after each statement. Nested exception types
' give each failure its own class.
#Region "Namespaces import"
Imports System.Configuration
Imports System.Data.Common
Imports System.Globalization
Imports System.Reflection
Imports System.Resources
Imports System.Security.Permissions
Imports System.Text
Imports System.Threading
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF.SQL

#End Region

Namespace MPBF.SQL

  ''' <summary>
  ''' Per-call state lives in instance fields, so two calls running at once on one instance would
  ''' share rowFoodCategory, the readers and dsDefault.
  ''' </summary>
  Public Class FoodCategoryDataAdapter
    Implements IDataAdapter
    Implements IFoodCategoryDataAdapter

#Region "Members"

    ''' <summary>
    ''' Dataset the current call reads into or writes from. Each Fill and Update sets it to the
    ''' caller's dataset, replacing the empty one that InitializeMembers creates.
    ''' </summary>
    Private FoodCategorySet As FoodCategoryDataSet
    ''' <summary>
    ''' Transaction passed to GetReadWriteConnection. When it is Nothing, Initialize tries the
    ''' thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Current-row buffer shared by the scan, load and write methods. Scans write reader columns
    ''' into it, LoadRowFoodcategory adds it to the table, and Update points it at each changed row.
    ''' </summary>
    Private rowFoodCategory As FoodCategoryDataSet.FoodCategoryRow
    ''' <summary>
    ''' Created lazily by GetFillParameters. It holds the single FoodCategoryID parameter; when that
    ''' parameter's Value is set, Fill(FoodCategoryDataSet) loads only one row.
    ''' </summary>
    Private fillDataParameters As DbParameter()


    ''' <summary>
    ''' Must run before any database work. It resets the scratch fields and builds a new DataStore
    ''' for the SQL Server client provider, which Cleanup later disposes.
    ''' </summary>
    Private Sub InitializeMembers()

      FoodCategorySet = New FoodCategoryDataSet()
      Me.Initialize()
      ' The transaction slot name is also given to the store; Initialize reads the same slot to
      ' pick up an ambient transaction.
      Me.dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    End Sub

    ''' <summary>
    ''' Lets callers run this adapter's reads and writes on an existing transaction; set it before
    ''' calling Fill or Update.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
      Get
        Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
        daCurrentTransaction = Value
      End Set
    End Property

#End Region

#Region "IDataAdapter Implementation"

    ''' <summary>
    ''' Reports Passthrough whatever was assigned, because the adapter never consults table
    ''' mappings.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
        Return MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As MissingMappingAction)
        ''''Not used
      End Set
    End Property

    ''' <summary>
    ''' Reports Ignore whatever was assigned. Fill(DataSet) merges a typed dataset into untyped
    ''' targets instead.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
      Get
        Return MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As MissingSchemaAction)
        ''''Not used
      End Set
    End Property


    ''' <summary>
    ''' Returns a new empty collection on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
      Get
        Dim tables As New DataTableMappingCollection
        Return tables
      End Get
    End Property

#End Region

#Region "Additional Fill Methods"

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType. It returns the tables already in
    ''' the dataset.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
      ' The upper bound is Count - 1. An empty dataset gives New DataTable(-1) {}, an empty array,
      ' and three tables give an array of length 3.
      Dim dataTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
      dataSet.Tables.CopyTo(dataTables, 0)
      Return dataTables
    End Function


    ''' <param name="dataSet">Typed dataset to be filled. This dataset must belong to the same object space.</param>
    ''' <param name="dataRecord">Data reader object containing the data to be loaded.</param>
    ''' <returns>Always returns 0.</returns>
    Public Overridable Function Fill(ByVal dataSet As FoodCategoryDataSet, ByVal dataRecord As IDataRecord) As Integer
      ' The record must expose a FoodCategoryID column. CStr converts its value, so a DBNull value
      ' makes CStr throw before any query runs.
      Return Me.Fill(dataSet, CStr(dataRecord("FoodCategoryID")))
    End Function

    ''' <param name="dataSet">Typed dataset to be filled. This dataset must belong to the same object space.</param>
    ''' <param name="dataRecord">Data row that contains the key information.</param>
    ''' <returns>Always returns 0.</returns>
    Public Overridable Function Fill(ByVal dataSet As FoodCategoryDataSet, ByVal dataRecord As DataRow) As Integer
      ' Only the row's key column is used. Its other values are ignored, and the database values
      ' are loaded instead.
      Return Me.Fill(dataSet, CStr(dataRecord("FoodCategoryID")))
    End Function

    ''' <summary>
    ''' Turns a False result from FillByFoodCategoryID into FoodCategoryNotFoundException, so a
    ''' return of 0 here means the row was loaded.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As FoodCategoryDataSet, ByVal foodCategoryID As String) As Integer Implements IFoodCategoryDataAdapter.Fill
      If Not Me.FillByFoodCategoryID(dataSet, foodCategoryID) Then
        ' The message is the resource text under inex, formatted with the table name taken from
        ' the Tables resources.
        Throw New FoodCategoryNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("FoodCategory")))
      Else
        Return 0
      End If
    End Function

#End Region

#Region "Multiple rows Fill Methods"

    Public Overridable Function Fill(ByVal dataSet As FoodCategoryDataSet) As Integer Implements IFoodCategoryDataAdapter.Fill
      ' Once GetFillParameters has been called, this overload loads only the row whose key is in
      ' the first parameter's Value. It throws FoodCategoryNotFoundException when there is no such
      ' row. An unset Value loads every row.
      If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
        'users override the SelectCommand of this adapter
        Me.Fill(dataSet, fillDataParameters(0).Value.ToString)
      Else
        ' Loads every row of the table: startRow 0 with maxRows -1 selects the unpaged query.
        Try
          Me.InitializeMembers()

          connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

          FoodCategorySet = dataSet
          Me.LoadChildFoodcategory(0, -1)
          ' AcceptChanges makes the newly added rows Unchanged, so a later Update will not try to
          ' insert them again.
          DirectCast(dataSet, DataSet).AcceptChanges()
        Finally
          ' Runs even when the scan throws, disposing the DataStore created by InitializeMembers.
          Me.Cleanup()
        End Try
      End If
      Return 0
    End Function

#End Region

#Region "GetBY_..... methods"

    ''' <summary>
    ''' Returns True when the key exists and the row was loaded into the dataset. RcdFound38 carries
    ''' the result out of the scan.
    ''' </summary>
    Public Overridable Function FillByFoodCategoryID(ByVal dataSet As FoodCategoryDataSet, ByVal foodCategoryID As String) As Boolean Implements IFoodCategoryDataAdapter.FillByFoodCategoryID


      Me.InitializeMembers()


      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        FoodCategorySet = dataSet
        ' A detached row serves as the parameter holder. The scan reads the key from it, then
        ' overwrites its columns with the fetched values before adding it.
        rowFoodCategory = FoodCategorySet.FoodCategory.NewFoodCategoryRow()



        rowFoodCategory.FoodCategoryID = foodCategoryID

        Me.LoadByFoodCategoryID(0, -1)
        DirectCast(dataSet, DataSet).AcceptChanges()
      Finally
        Me.Cleanup()
      End Try
      ' After LoadDataFoodcategory, RcdFound38 is 1 when at least one row was added and 0 when the
      ' query returned nothing.
      If RcdFound38 = 0 Then
        Return False
      End If
      Return True
    End Function

#End Region

#Region "vellaLix.MPBF.SQL"

    ''' <summary>
    ''' Loads all categories whose FoodGroupID equals the argument. It does not throw when nothing
    ''' matches and always returns 0.
    ''' </summary>
    Public Overridable Function FillByFoodGroupID(ByVal dataSet As FoodCategoryDataSet, ByVal foodGroupID As String) As Integer Implements IFoodCategoryDataAdapter.FillByFoodGroupID

      Me.InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        FoodCategorySet = dataSet

        rowFoodCategory = FoodCategorySet.FoodCategory.NewFoodCategoryRow()
        ' Only FoodGroupID is set on the detached row, because ScanByFoodGroupID reads just that
        ' column for its parameter.
        rowFoodCategory.FoodGroupID = foodGroupID
        Me.LoadByFoodGroupID(0, -1)
        DirectCast(dataSet, DataSet).AcceptChanges()
      Finally
        Me.Cleanup()
      End Try
      Return 0
    End Function

    ''' <summary>
    ''' Paged variant: startRow is the zero-based number of rows to skip and maxRows is the page
    ''' size. For example, startRow 20 with maxRows 10 loads rows 21 to 30 in FoodCategoryID order.
    ''' </summary>
    Public Overridable Function FillPageByFoodGroupID(ByVal dataSet As FoodCategoryDataSet, ByVal foodGroupID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodCategoryDataAdapter.FillPageByFoodGroupID

      Me.InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        FoodCategorySet = dataSet

        rowFoodCategory = FoodCategorySet.FoodCategory.NewFoodCategoryRow()
        rowFoodCategory.FoodGroupID = foodGroupID
        Me.LoadByFoodGroupID(startRow, maxRows)
        DirectCast(dataSet, DataSet).AcceptChanges()
      Finally
        Me.Cleanup()
      End Try
      Return 0
    End Function

    ''' <summary>
    ''' Counts the rows of one food group without loading them into any dataset.
    ''' </summary>
    Public Overridable Function GetRecordCountByFoodGroupID(ByVal foodGroupID As String) As Integer Implements IFoodCategoryDataAdapter.GetRecordCountByFoodGroupID

      Try
        Me.InitializeMembers()
        Return Me.GetInternalRecordCountByFoodGroupID(foodGroupID)
      Finally
        Me.Cleanup()
      End Try
    End Function

    ''' <summary>
    ''' Relies on InitializeMembers having run, since it uses dsDefault. The result is also left in
    ''' recordCount.
    ''' </summary>
    Private Function GetInternalRecordCountByFoodGroupID(ByVal foodGroupID As String) As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ' NOLOCK reads without waiting on other transactions' locks, so the count can include
      ' uncommitted rows.
      cmFoodCategorySelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [FoodCategory] WITH (NOLOCK) WHERE [FoodGroupID] = @FoodGroupID ", False)
      If cmFoodCategorySelect1.IDbCommand.Parameters.Count = 0 Then
        ' The guard stops a second @FoodGroupID parameter being added if the command already has
        ' one. The parameter is fixed-length ANSI of size 2.
        cmFoodCategorySelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
      End If

      cmFoodCategorySelect1.SetParameter(0, foodGroupID)
      FoodCategorySelect1 = cmFoodCategorySelect1.FetchData()
      ' A DBNull result from COUNT is read as 0.
      If FoodCategorySelect1.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = FoodCategorySelect1.GetInt32(0)
      End If

      FoodCategorySelect1.Close()
      Return recordCount
    End Function

#End Region

#Region "IDataAdapter Overrides"
    ''' <param name="dataSet">Dataset to be filled. This dataset must be of type FoodCategoryDataSet or a combination of tables that includes the FoodCategory table.</param>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IFoodCategoryDataAdapter.Fill
      FoodCategorySet = TryCast(dataSet, FoodCategoryDataSet)
      If Not FoodCategorySet Is Nothing Then
        'typed overload
        Return Me.Fill(FoodCategorySet)
      Else
        'generic multitable dataset support
        FoodCategorySet = New FoodCategoryDataSet()
        Me.Fill(FoodCategorySet)
        ' Merge matches the FoodCategory table by name and adds it to the caller's dataset when it
        ' is missing.
        dataSet.Merge(FoodCategorySet)
        Return 0
      End If
    End Function

#End Region

#Region "Fill By Page"

    ''' <summary>
    ''' Paged read over the whole table in FoodCategoryID order. A negative maxRows loads every row
    ''' and ignores startRow.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As FoodCategoryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodCategoryDataAdapter.FillPage

      Me.InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        FoodCategorySet = dataSet
        Me.LoadChildFoodcategory(startRow, maxRows)
        DirectCast(dataSet, DataSet).AcceptChanges()
      Finally
        Me.Cleanup()
      End Try
      Return 0
    End Function

#End Region

#Region "Get Rows Count"

    ''' <summary>
    ''' Counts all rows of the table.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IFoodCategoryDataAdapter.GetRecordCount

      Try
        Me.InitializeMembers()
        Return Me.GetInternalRecordCount()
      Finally
        Me.Cleanup()
      End Try
    End Function

    Private Function GetInternalRecordCount() As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ' The query takes no parameters, so unlike the group count it needs no Parameters.Count
      ' guard.
      cmFoodCategorySelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [FoodCategory] WITH (NOLOCK) ", False)
      FoodCategorySelect2 = cmFoodCategorySelect2.FetchData()

      If FoodCategorySelect2.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = FoodCategorySelect2.GetInt32(0)
      End If

      FoodCategorySelect2.Close()
      Return recordCount
    End Function

#End Region

#Region "GetFillParameters()"

    ''' <summary>
    ''' Builds the parameter array once and returns the same array on later calls. A caller can set
    ''' its Value and then call Fill to load a single row.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
      If fillDataParameters Is Nothing Then
        ' Uses the provider factory registered for System.Data.SqlClient. The parameter has no
        ' Value until the caller sets one.
        Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
        Dim prmFoodCategoryID As DbParameter = factory.CreateParameter()
        prmFoodCategoryID.ParameterName = "FoodCategoryID"
        prmFoodCategoryID.DbType = System.Data.DbType.AnsiStringFixedLength
        fillDataParameters = New DbParameter() {prmFoodCategoryID}

      End If

      Return fillDataParameters
    End Function


#End Region

#Region "Update Method"

    ''' <param name="dataSet">Dataset containing the changes to be propagated to the database. This dataset must be of type FoodCategoryDataSet.</param>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IFoodCategoryDataAdapter.Update
      ' InitializeMembers runs before the type check, so the ArgumentException path still needs
      ' the Cleanup call below.
      Me.InitializeMembers()

      ' A DataSet of another type gives Nothing here and, like Nothing, reaches the
      ' ArgumentException below.
      FoodCategorySet = TryCast(dataSet, FoodCategoryDataSet)

      ' The connection is obtained before the check. With a typed dataset, all statements then run
      ' on it inside the transaction begun below.
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      If Not FoodCategorySet Is Nothing Then

        Try
          ' One local transaction wraps every row of this call. A failure on any row rolls back
          ' the rows already written.
          connDefault.BeginTransaction()

          ' For Each assigns each row to the shared rowFoodCategory field, which the insert,
          ' update and delete helpers read.
          For Each rowFoodCategory In FoodCategorySet.FoodCategory
            ' Helpers.IsRowChanged decides which rows count as changed; the others are skipped.
            If Helpers.IsRowChanged(rowFoodCategory) Then
              Me.ReadRowFoodcategory()
              ' Added rows are inserted, rows that ReadRowFoodcategory flagged as removed are
              ' deleted, and the rest are updated.
              If rowFoodCategory.RowState = DataRowState.Added Then
                Me.InsertFoodcategory()
              ElseIf Me._Gxremove Then
                Me.Delete()
              Else
                Me.UpdateFoodcategory()
              End If
            End If
          Next

          'Clear the index recently made up by BO to fix the new object's index
          connDefault.Commit()
          ' Runs only after Commit succeeds. If an update fails, the dataset's row states are left
          ' as they were, so the same changes can be sent again.
          dataSet.AcceptChanges()
        Catch ex As Exception
          ' Undoes every statement of this call before passing the exception on.
          connDefault.Rollback()
          Throw ex
        Finally
          Me.Cleanup()
        End Try
      Else
        ' Disposes the store created above before reporting the unusable argument.
        Me.Cleanup()
        Throw New ArgumentException(resourceManager.GetString("nulldset"))
      End If
      Return 0
    End Function
#End Region

    ''' <summary>
    ''' Recreated by each InitializeMembers and disposed by each Cleanup. It supplies connections,
    ''' parameters and column readers.
    ''' </summary>
    Private dsDefault As DataStore
    ''' <summary>
    ''' Shared library resources supply the message formats. resourceManagerTables looks up table
    ''' names in this assembly's Tables resources.
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

#Region "Loops Declaration"

    ''' <summary>
    ''' Connection for the current call, fetched from dsDefault using daCurrentTransaction.
    ''' </summary>
    Private connDefault As ReadWriteConnection

#Region "Level Methods Declaration"

    ''' <summary>
    ''' Command and reader pairs: Select1 counts by group, Select2 counts all rows, and Select5 is
    ''' the scan used by every load path.
    ''' </summary>
    Private cmFoodCategorySelect1 As ReadWriteCommand
    Private FoodCategorySelect1 As IDataReader
    Private cmFoodCategorySelect2 As ReadWriteCommand
    Private FoodCategorySelect2 As IDataReader
    Private cmFoodCategorySelect5 As ReadWriteCommand
    Private FoodCategorySelect5 As IDataReader

#End Region

#End Region

#Region "Loop : FoodCategory Methods Implementation"

    ''' <summary>
    ''' 1 when the last scan step or key lookup found a row, 0 otherwise. FillByFoodCategoryID turns
    ''' its final value into its Boolean result.
    ''' </summary>
    Private RcdFound38 As Short
    ''' <summary>
    ''' Reset to 0 by Initialize and by EndLevelFoodcategory after each write.
    ''' </summary>
    Private IsModified As Short
#Region "Read Record Method"

    ''' <summary>
    ''' Prepares the current row for a write. It sets Gx_mode from the row state, records the
    ''' original FoodCategory and FoodGroupID for the concurrency check, and flags deleted rows.
    ''' </summary>
    Private Sub ReadRowFoodcategory()
      Me.Gx_mode = Utils.Mode.FromRowState(rowFoodCategory.RowState)
      ' Added rows have no Original version, so their current values act as the originals. Every
      ' other state reads the Original version.
      If rowFoodCategory.RowState <> DataRowState.Added Then
        Me.m__FoodCategoryOriginal = rowFoodCategory("FoodCategory", DataRowVersion.Original)
        Me.m__FoodGroupIDOriginal = rowFoodCategory("FoodGroupID", DataRowVersion.Original)
      Else
        Me.m__FoodCategoryOriginal = rowFoodCategory("FoodCategory")
        Me.m__FoodGroupIDOriginal = rowFoodCategory("FoodGroupID")
      End If
      Me._Gxremove = (rowFoodCategory.RowState = DataRowState.Deleted)
      If Me._Gxremove Then
        ' A Deleted row's current values cannot be read, so the buffer is replaced by a copy
        ' holding the original values. The delete then takes its key from that copy.
        rowFoodCategory = DirectCast(DataSetUtil.CloneOriginalDataRow(rowFoodCategory), FoodCategoryDataSet.FoodCategoryRow)
      End If
    End Sub


    ''' <summary>
    ''' Called only after a statement reports a foreign-key error. It looks up the row's FoodGroupID
    ''' in FoodGroups to choose which exception to throw.
    ''' </summary>
    Private Sub CheckIntegrityErrorsFoodcategory()

      Dim cmBuffer As ReadWriteCommand = connDefault.GetCommand("SELECT [FoodGroupID] FROM [FoodGroups] WITH (NOLOCK)" & " WHERE [FoodGroupID] = @FoodGroupID ", False)

      If cmBuffer.IDbCommand.Parameters.Count = 0 Then
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
      End If
      cmBuffer.SetParameter(0, rowFoodCategory("FoodGroupID"))
      Dim IDR1 As IDataReader = cmBuffer.FetchData()
      ' No matching group gives FoodGroupsForeignKeyNotFoundException.
      If Not cmBuffer.HasMoreRows Then
        IDR1.Close()
        Throw New FoodGroupsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("FoodGroups")))
      Else
        IDR1.Close()
      End If
      ' When the group exists, the nested ForeignKeyNotFoundException with the refinterror message
      ' is thrown instead, so every path out of this method is an exception.
      Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

#End Region

#Region "Get Record / SDT Method"

    ''' <summary>
    ''' Looks up the current row's FoodCategoryID. When the row is found, it copies the stored
    ''' columns into rowFoodCategory and sets RcdFound38 to 1.
    ''' </summary>
    Private Sub GetByPrimaryKey()

      Dim cmBuffer As ReadWriteCommand = connDefault.GetCommand("SELECT [FoodCategoryID], [FoodCategory], [FoodGroupID] FROM [FoodCategory] WITH (NOLOCK)" & " WHERE [FoodCategoryID] = @FoodCategoryID ", False)

      If cmBuffer.IDbCommand.Parameters.Count = 0 Then
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", System.Data.DbType.AnsiStringFixedLength, 4))
      End If

      cmBuffer.SetParameter(0, rowFoodCategory("FoodCategoryID"))

      Dim IDR2 As IDataReader = cmBuffer.FetchData()

      If cmBuffer.HasMoreRows Then
        RcdFound38 = 1
        rowFoodCategory("FoodCategoryID") = dsDefault.Db.GetString(IDR2, 0)
        rowFoodCategory("FoodCategory") = dsDefault.Db.GetString(IDR2, 1)
        rowFoodCategory("FoodGroupID") = dsDefault.Db.GetString(IDR2, 2)


        ' Gx_mode is set to Select only briefly and then restored, so it is unchanged on return.
        sMode38 = Me.Gx_mode
        Me.Gx_mode = StatementType.Select
        Me.Gx_mode = sMode38
      Else
        RcdFound38 = 0

      End If

      IDR2.Close()
    End Sub

    ''' <summary>
    ''' For any mode other than Insert, rereads the stored row under UPDLOCK and compares it with
    ''' the values captured by ReadRowFoodcategory. UPDLOCK holds an update lock until the
    ''' transaction ends.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyFoodcategory()
      If Me.Gx_mode <> StatementType.Insert Then


        Dim cmBuffer As ReadWriteCommand = connDefault.GetCommand("SELECT [FoodCategoryID], [FoodCategory], [FoodGroupID] FROM [FoodCategory] WITH (UPDLOCK)" & " WHERE [FoodCategoryID] = @FoodCategoryID ", False)


        If cmBuffer.IDbCommand.Parameters.Count = 0 Then
          cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", System.Data.DbType.AnsiStringFixedLength, 4))
        End If

        cmBuffer.SetParameter(0, rowFoodCategory("FoodCategoryID"))

        Dim IDR3 As IDataReader = cmBuffer.FetchData()

        ' A locked row becomes FoodCategoryDataLockedException, naming the table.
        If cmBuffer.Locked Then
          IDR3.Close()
          Throw New FoodCategoryDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("FoodCategory")))
        End If


        ' A missing row, or a FoodCategory or FoodGroupID that differs from the captured original,
        ' throws FoodCategoryDataChangedException. OrElse stops at the missing-row test, so
        ' columns are read only when a row exists.
        If Not cmBuffer.HasMoreRows OrElse Not Utils.StringUtil.ObjectStringEquals(Me.m__FoodCategoryOriginal, dsDefault.Db.GetString(IDR3, 1)) OrElse Not Utils.StringUtil.ObjectStringEquals(Me.m__FoodGroupIDOriginal, dsDefault.Db.GetString(IDR3, 2)) Then
          IDR3.Close()
          Throw New FoodCategoryDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("FoodCategory")))

        End If
        IDR3.Close()
      End If


    End Sub
#End Region

#Region "Insert Record Method"

    ''' <summary>
    ''' Order: concurrency call (which does nothing when Gx_mode is Insert), Updating event, INSERT,
    ''' error mapping, then the Updated event.
    ''' </summary>
    Private Sub InsertFoodcategory()
      Me.CheckOptimisticConcurrencyFoodcategory()
      Me.AfterConfirmFoodcategory()
      Dim cmBuffer As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [FoodCategory]" & " ([FoodCategoryID], [FoodCategory], [FoodGroupID])" & " VALUES" & " (@FoodCategoryID, @FoodCategory, @FoodGroupID)", False)

      If cmBuffer.IDbCommand.Parameters.Count = 0 Then
        ' Parameters are added in the same order as SetParameter indexes 0 to 2 below. Changing
        ' one order without the other binds values to the wrong columns.
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", System.Data.DbType.AnsiStringFixedLength, 4))
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategory", System.Data.DbType.AnsiString, 50))
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))

      End If
      ' ForeignKey and DupKey are added to ErrorMask; the DupKey and ForeignKeyError flags are
      ' then tested after ExecuteStmt.
      cmBuffer.ErrorMask = cmBuffer.ErrorMask Or ErrorMask.ForeignKey
      cmBuffer.ErrorMask = cmBuffer.ErrorMask Or ErrorMask.DupKey

      cmBuffer.SetParameter(0, rowFoodCategory("FoodCategoryID"))
      cmBuffer.SetParameter(1, rowFoodCategory("FoodCategory"))
      cmBuffer.SetParameter(2, rowFoodCategory("FoodGroupID"))
      cmBuffer.ExecuteStmt()

      ' An existing FoodCategoryID gives FoodCategoryDuplicateKeyException.
      If cmBuffer.DupKey Then

        Throw New FoodCategoryDuplicateKeyException(resourceManager.GetString("noupdate"))
      End If
      If cmBuffer.ForeignKeyError Then

        ' Picks a more specific foreign-key exception; this call always ends in a throw.
        Me.CheckIntegrityErrorsFoodcategory()
      End If
      ' Raised only after the statement and its checks pass. Any exception above skips it.
      Me.OnFoodCategoryUpdated(New FoodCategoryDataAdapter.FoodCategoryEventArgs(rowFoodCategory, StatementType.Insert))

      EndLevelFoodcategory()
    End Sub


#End Region

#Region "Update Record Method"

    ''' <summary>
    ''' Writes FoodCategory and FoodGroupID for the row's key. The key column itself is not changed
    ''' by this statement.
    ''' </summary>
    Private Sub UpdateFoodcategory()
      Me.CheckOptimisticConcurrencyFoodcategory()

      Me.AfterConfirmFoodcategory()
      Dim cmBuffer As ReadWriteCommand = connDefault.GetCommand("UPDATE [FoodCategory] SET" & " [FoodCategory]=@FoodCategory," & " [FoodGroupID]=@FoodGroupID " & " WHERE [FoodCategoryID] = @FoodCategoryID", False)


      If cmBuffer.IDbCommand.Parameters.Count = 0 Then
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategory", System.Data.DbType.AnsiString, 50))
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
        ' Here the key parameter comes last, matching index 2, which feeds the WHERE clause.
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", System.Data.DbType.AnsiStringFixedLength, 4))
      End If
      ' Only ForeignKey is masked here, since the statement does not write FoodCategoryID.
      cmBuffer.ErrorMask = cmBuffer.ErrorMask Or ErrorMask.ForeignKey

      cmBuffer.SetParameter(0, rowFoodCategory("FoodCategory"))
      cmBuffer.SetParameter(1, rowFoodCategory("FoodGroupID"))
      cmBuffer.SetParameter(2, rowFoodCategory("FoodCategoryID"))
      cmBuffer.ExecuteStmt()

      If cmBuffer.ForeignKeyError Then

        Me.CheckIntegrityErrorsFoodcategory()
      End If
      Me.OnFoodCategoryUpdated(New FoodCategoryDataAdapter.FoodCategoryEventArgs(rowFoodCategory, StatementType.Update))

      EndLevelFoodcategory()
    End Sub


#End Region

#Region "Delete Record Methods"

    ''' <summary>
    ''' Deletes by key after the concurrency check. A foreign-key error is traced to rows in Food
    ''' that still use this category.
    ''' </summary>
    Private Sub Delete()
      Me.Gx_mode = StatementType.Delete
      Me.CheckOptimisticConcurrencyFoodcategory()
      Me.AfterConfirmFoodcategory()
      Dim cmBuffer As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [FoodCategory] " & " WHERE [FoodCategoryID] = @FoodCategoryID", False)


      If cmBuffer.IDbCommand.Parameters.Count = 0 Then

        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", System.Data.DbType.AnsiStringFixedLength, 4))
      End If


      cmBuffer.ErrorMask = cmBuffer.ErrorMask Or ErrorMask.ForeignKey
      cmBuffer.SetParameter(0, rowFoodCategory("FoodCategoryID"))
      cmBuffer.ExecuteStmt()

      If cmBuffer.ForeignKeyError Then

        Me.CheckDeleteErrorsFoodcategory()

      End If

      Me.OnFoodCategoryUpdated(New FoodCategoryDataAdapter.FoodCategoryEventArgs(rowFoodCategory, StatementType.Delete))
      rowFoodCategory.Delete()

      ' Gx_mode is saved, held at Delete while EndLevelFoodcategory runs, and restored afterwards.
      Me.sMode38 = Me.Gx_mode
      Me.Gx_mode = StatementType.Delete

      EndLevelFoodcategory()
      Me.Gx_mode = sMode38

    End Sub
    ''' <summary>
    ''' Runs only after a foreign-key error on delete. It looks for any Food row with this
    ''' FoodCategoryID and throws FoodInvalidDeleteException if one exists; otherwise it returns,
    ''' and the delete is reported as done.
    ''' </summary>
    Private Sub CheckDeleteErrorsFoodcategory()

      Dim cmBuffer As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [FoodID] FROM [Food] WITH (NOLOCK)" & " WHERE [FoodCategoryID] = @FoodCategoryID ", False)

      If cmBuffer.IDbCommand.Parameters.Count = 0 Then
        cmBuffer.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", System.Data.DbType.AnsiStringFixedLength, 4))
      End If
      cmBuffer.SetParameter(0, rowFoodCategory("FoodCategoryID"))
      Dim IDR4 As IDataReader = cmBuffer.FetchData()

      If cmBuffer.HasMoreRows Then
        IDR4.Close()
        ' Unlike the other messages, this format uses the current culture and the literal table
        ' name Food.
        Throw New FoodInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Food"))
      End If
      IDR4.Close()

    End Sub
#End Region

#Region "End Record Processing"

    ''' <summary>
    ''' Called at the end of every insert, update and delete.
    ''' </summary>
    Private Sub EndLevelFoodcategory()
      Me.IsModified = 0
    End Sub

#End Region

#Region "Scan Record Methods"

    ''' <summary>
    ''' Holds the SQL text built by the most recent scan.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Builds the key query in one of three shapes chosen by maxRows and startRow, binds the key
    ''' from rowFoodCategory, opens the reader and hands over to LoadDataFoodcategory.
    ''' </summary>
    Private Sub ScanByFoodCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Me.m_WhereString = " WHERE TM1.[FoodCategoryID] = @FoodCategoryID"

      ' A maxRows of 0 or more pages the result; a negative maxRows reads all matches.
      If maxRows >= 0 Then ''se usa maxrows en lugar de maxscanrecords
        If startRow = 0 Then 'estamos arrancando la paginación
          ' First page: startRow 0 with maxRows 10 gives SELECT TOP 10 ... ORDER BY
          ' FoodCategoryID.
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & Me.m_SelectString38 & "  FROM [FoodCategory] TM1 WITH (NOLOCK)" & Me.m_WhereString & " ORDER BY TM1.[FoodCategoryID]"
        Else
          ' Later pages number the rows with ROW_NUMBER in key order and keep an inclusive range.
          ' For example, startRow 20 with maxRows 10 gives BETWEEN 21 AND 30.
          scmdbuf = " SELECT * FROM ( SELECT  " & Me.m_SelectString38 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[FoodCategoryID] ) AS DK_PAGENUM  " & " FROM [FoodCategory] TM1 WITH (NOLOCK) " & Me.m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        'no se usa paginación
        scmdbuf = "SELECT " & Me.m_SelectString38 & " FROM [FoodCategory] TM1 WITH (NOLOCK)" & Me.m_WhereString & " ORDER BY TM1.[FoodCategoryID] "
      End If


      cmFoodCategorySelect5 = connDefault.GetCommand(scmdbuf, False)

      If cmFoodCategorySelect5.IDbCommand.Parameters.Count = 0 Then

        cmFoodCategorySelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", System.Data.DbType.AnsiStringFixedLength, 4))
      End If


      ' The key is read from the detached row set up by FillByFoodCategoryID.
      cmFoodCategorySelect5.SetParameter(0, rowFoodCategory("FoodCategoryID"))
      FoodCategorySelect5 = cmFoodCategorySelect5.FetchData()


      ' RcdFound38 is cleared; ScanLoadFoodcategory sets it to 1 if the reader is on a row.
      RcdFound38 = 0
      ScanLoadFoodcategory()

      LoadDataFoodcategory(maxRows)

    End Sub
    ''' <summary>
    ''' Uses the same three query shapes as the key scan, filtered on FoodGroupID and still ordered
    ''' by FoodCategoryID, so page boundaries follow the key.
    ''' </summary>
    Private Sub ScanByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Me.m_WhereString = " WHERE TM1.[FoodGroupID] = @FoodGroupID"

      If maxRows >= 0 Then ''se usa maxrows en lugar de maxscanrecords
        If startRow = 0 Then 'estamos arrancando la paginación
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & Me.m_SelectString38 & "  FROM [FoodCategory] TM1 WITH (NOLOCK)" & Me.m_WhereString & " ORDER BY TM1.[FoodCategoryID]"
        Else
          scmdbuf = " SELECT * FROM ( SELECT  " & Me.m_SelectString38 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[FoodCategoryID] ) AS DK_PAGENUM  " & " FROM [FoodCategory] TM1 WITH (NOLOCK) " & Me.m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        'no se usa paginación
        scmdbuf = "SELECT " & Me.m_SelectString38 & " FROM [FoodCategory] TM1 WITH (NOLOCK)" & Me.m_WhereString & " ORDER BY TM1.[FoodCategoryID] "
      End If


      cmFoodCategorySelect5 = connDefault.GetCommand(scmdbuf, False)

      If cmFoodCategorySelect5.IDbCommand.Parameters.Count = 0 Then

        cmFoodCategorySelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
      End If


      ' The group value comes from the detached row prepared by FillByFoodGroupID or
      ' FillPageByFoodGroupID.
      cmFoodCategorySelect5.SetParameter(0, rowFoodCategory("FoodGroupID"))
      FoodCategorySelect5 = cmFoodCategorySelect5.FetchData()


      RcdFound38 = 0
      ScanLoadFoodcategory()

      LoadDataFoodcategory(maxRows)

    End Sub

    ''' <summary>
    ''' Whole-table scan. With an empty where string, the same query shapes cover every row and no
    ''' parameter is bound.
    ''' </summary>
    Private Sub ScanStartFoodcategory(ByVal startRow As Integer, ByVal maxRows As Integer)
      Me.m_WhereString = ""

      If maxRows >= 0 Then ''se usa maxrows en lugar de maxscanrecords
        If startRow = 0 Then 'estamos arrancando la paginación
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & Me.m_SelectString38 & "  FROM [FoodCategory] TM1 WITH (NOLOCK)" & Me.m_WhereString & " ORDER BY TM1.[FoodCategoryID]"
        Else
          scmdbuf = " SELECT * FROM ( SELECT  " & Me.m_SelectString38 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[FoodCategoryID] ) AS DK_PAGENUM  " & " FROM [FoodCategory] TM1 WITH (NOLOCK) " & Me.m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        'no se usa paginación
        scmdbuf = "SELECT " & Me.m_SelectString38 & " FROM [FoodCategory] TM1 WITH (NOLOCK)" & Me.m_WhereString & " ORDER BY TM1.[FoodCategoryID] "
      End If
      cmFoodCategorySelect5 = connDefault.GetCommand(scmdbuf, False)

      FoodCategorySelect5 = cmFoodCategorySelect5.FetchData()


      RcdFound38 = 0
      ScanLoadFoodcategory()

      LoadDataFoodcategory(maxRows)

    End Sub
    ''' <summary>
    ''' Advances the reader and stores in HasMoreRows whether a row is now current, which
    ''' ScanLoadFoodcategory tests.
    ''' </summary>
    Private Sub ScanNextFoodcategory()
      cmFoodCategorySelect5.HasMoreRows = FoodCategorySelect5.Read()

      RcdFound38 = 0

      ScanLoadFoodcategory()
    End Sub
    ''' <summary>
    ''' When a row is current, copies the reader's three columns into rowFoodCategory by position,
    ''' in m_SelectString38 order. Otherwise the row is left alone and RcdFound38 stays 0.
    ''' </summary>
    Private Sub ScanLoadFoodcategory()
      ' Gx_mode is Select throughout loading.
      Me.Gx_mode = StatementType.Select
      If cmFoodCategorySelect5.HasMoreRows Then
        RcdFound38 = 1

        rowFoodCategory("FoodCategoryID") = dsDefault.Db.GetString(FoodCategorySelect5, 0)
        rowFoodCategory("FoodCategory") = dsDefault.Db.GetString(FoodCategorySelect5, 1)
        rowFoodCategory("FoodGroupID") = dsDefault.Db.GetString(FoodCategorySelect5, 2)
      End If


    End Sub
    ''' <summary>
    ''' Closes the scan reader; LoadDataFoodcategory calls it once its loop ends.
    ''' </summary>
    Private Sub ScanEndFoodcategory()
      FoodCategorySelect5.Close()
    End Sub
#End Region

#Region "AfterConfirm - BeforeValidate Gx_events"

    ''' <summary>
    ''' Raises FoodCategoryUpdating with the current row and mode, after the concurrency check and
    ''' just before each write statement.
    ''' </summary>
    Private Sub AfterConfirmFoodcategory()

      Me.OnFoodCategoryUpdating(New FoodCategoryDataAdapter.FoodCategoryEventArgs(rowFoodCategory, Me.Gx_mode))

    End Sub
#End Region

#Region "Load / Add Methods"

    Private Sub CreateNewRowFoodcategory()
      rowFoodCategory = FoodCategorySet.FoodCategory.NewFoodCategoryRow()
    End Sub
    ''' <summary>
    ''' Whole-table load used by Fill and FillPage. It prepares an empty row buffer, then scans with
    ''' the table in loading mode.
    ''' </summary>
    Private Sub LoadChildFoodcategory(ByVal startRow As Integer, ByVal maxRows As Integer)
      'Initializator for loops level
      Me.CreateNewRowFoodcategory()

      ' EnforceConstraints is captured before loading and written back after EndLoadData, so its
      ' value is the same on return.
      Dim enforceRelation As Boolean = FoodCategorySet.EnforceConstraints
      'constraints are disabled to be able to add child rows without a parent
      FoodCategorySet.FoodCategory.BeginLoadData()
      Me.ScanStartFoodcategory(startRow, maxRows)
      FoodCategorySet.FoodCategory.EndLoadData()
      FoodCategorySet.EnforceConstraints = enforceRelation


    End Sub

    ''' <summary>
    ''' Adds up to maxRows rows from the open reader. Each pass adds the filled rowFoodCategory,
    ''' creates a fresh buffer and reads the next row into it.
    ''' </summary>
    Private Sub LoadDataFoodcategory(ByVal maxRows As Integer)
      Dim ocurrences As Integer = 0
      If RcdFound38 <> 0 Then
        Me.ScanLoadFoodcategory()
        ' A maxRows of -1 never equals the counter, so the loop runs until the reader ends. A
        ' maxRows of 3 stops after 3 rows even if more were fetched.
        While RcdFound38 <> 0 AndAlso ocurrences <> maxRows
          ocurrences = ocurrences + 1
          Me.LoadRowFoodcategory()
          Me.CreateNewRowFoodcategory()
          Me.ScanNextFoodcategory()
        End While
      End If
      ' RcdFound38 ends at 0 after the last ScanNextFoodcategory, so it is set back to 1 when any
      ' row was added; with no rows it stays 0.
      If ocurrences > 0 Then
        RcdFound38 = 1
      End If
      Me.ScanEndFoodcategory()

      ' Leaves rowFoodCategory pointing at the table's last row, which can be a row that was in
      ' the dataset before this load.
      If FoodCategorySet.FoodCategory.Count > 0 Then
        rowFoodCategory = FoodCategorySet.FoodCategory(FoodCategorySet.FoodCategory.Count - 1)
      End If

    End Sub
    Private Sub LoadByFoodCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enforceRelation As Boolean = FoodCategorySet.EnforceConstraints
      'constraints are disabled to be able to add child rows without a parent
      FoodCategorySet.FoodCategory.BeginLoadData()
      Me.ScanByFoodCategoryID(startRow, maxRows)
      FoodCategorySet.FoodCategory.EndLoadData()
      FoodCategorySet.EnforceConstraints = enforceRelation

      If FoodCategorySet.FoodCategory.Count > 0 Then
        rowFoodCategory = FoodCategorySet.FoodCategory(FoodCategorySet.FoodCategory.Count - 1)
      End If

    End Sub

    Private Sub LoadByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enforceRelation As Boolean = FoodCategorySet.EnforceConstraints
      'constraints are disabled to be able to add child rows without a parent
      FoodCategorySet.FoodCategory.BeginLoadData()
      Me.ScanByFoodGroupID(startRow, maxRows)
      FoodCategorySet.FoodCategory.EndLoadData()
      FoodCategorySet.EnforceConstraints = enforceRelation

      If FoodCategorySet.FoodCategory.Count > 0 Then
        rowFoodCategory = FoodCategorySet.FoodCategory(FoodCategorySet.FoodCategory.Count - 1)
      End If
    End Sub

    Private Sub LoadRowFoodcategory()

      Me.AddRowFoodcategory()

    End Sub

    Private Sub AddRowFoodcategory()

      ' Attaches the detached buffer row to the table; a new buffer is created for the next row.
      FoodCategorySet.FoodCategory.AddFoodCategoryRow(rowFoodCategory)

    End Sub

#End Region


#End Region

#Region "Std Methods Declaration"

    ''' <summary>
    ''' Last count result, also returned by the count methods.
    ''' </summary>
    Private recordCount As Integer
    ''' <summary>
    ''' True while the current Update row is a deleted one; Update tests it to choose Delete.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Original values captured by ReadRowFoodcategory and compared with the stored values in the
    ''' concurrency check.
    ''' </summary>
    Private m__FoodCategoryOriginal As Object
    Private m__FoodGroupIDOriginal As Object
    Private sMode38 As StatementType
    ''' <summary>
    ''' Statement type of the current operation, passed to FoodCategoryUpdating handlers.
    ''' </summary>
    Private Gx_mode As StatementType
#Region "OnEvents"

    ''' <summary>
    ''' Handlers receive the adapter as sender, plus the row and its statement type.
    ''' </summary>
    Public Delegate Sub FoodCategoryUpdateEventHandler(ByVal sender As Object, ByVal e As FoodCategoryDataAdapter.FoodCategoryEventArgs)

    ''' <summary>
    ''' Raised after a row's INSERT, UPDATE or DELETE has run and its error checks passed, still
    ''' inside the uncommitted transaction; a failure on a later row rolls it back.
    ''' </summary>
    Public Event FoodCategoryUpdated As FoodCategoryUpdateEventHandler
    Private Sub OnFoodCategoryUpdated(ByVal e As FoodCategoryEventArgs)
      ' FoodCategoryUpdatedEvent is the backing delegate Visual Basic creates for the event;
      ' Nothing means there are no handlers.
      If Not FoodCategoryUpdatedEvent Is Nothing Then
        RaiseEvent FoodCategoryUpdated(Me, e)
      End If
    End Sub

    ''' <summary>
    ''' Raised before each write statement. An exception from a handler aborts Update and rolls back
    ''' the transaction.
    ''' </summary>
    Public Event FoodCategoryUpdating As FoodCategoryUpdateEventHandler
    Private Sub OnFoodCategoryUpdating(ByVal e As FoodCategoryEventArgs)
      If Not FoodCategoryUpdatingEvent Is Nothing Then
        RaiseEvent FoodCategoryUpdating(Me, e)
      End If
    End Sub

#End Region

#Region "Common Data"
    ''' <summary>
    ''' Disposes the current DataStore. Every database method calls it when done, so the adapter
    ''' holds no store between calls.
    ''' </summary>
    Protected Sub Cleanup()
      'cleanup function
      Me.dsDefault.Dispose()

    End Sub

    ''' <summary>
    ''' Resets the scratch state before each operation. When no Transaction was assigned, it binds
    ''' to one stored in the thread's named data slot.
    ''' </summary>
    Private Sub Initialize()
      Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
      Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
      Me.RcdFound38 = 0
      Me.scmdbuf = ""
      Me.recordCount = 0
      Me._Gxremove = False
      Me.m__FoodCategoryOriginal = New Object()
      Me.m__FoodGroupIDOriginal = New Object()
      Me.IsModified = 0
      Me.m_WhereString = ""

      If Me.Transaction Is Nothing Then
        ' An explicitly assigned Transaction takes precedence. The slot is read only when the
        ' property is Nothing, and the value found stays set for later calls.
        Me.Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
      End If
    End Sub

#End Region

#Region "GX_Select_Scan_Strings"

    ''' <summary>
    ''' Column list shared by all scan queries; ScanLoadFoodcategory reads the columns at positions
    ''' 0 to 2 in this order.
    ''' </summary>
    Private ReadOnly m_SelectString38 As String = "TM1.[FoodCategoryID], TM1.[FoodCategory], TM1.[FoodGroupID]"

#End Region

#End Region

#Region "Events classes"

    ''' <summary>
    ''' Carries the row and statement type to event handlers. The adapter builds a new instance for
    ''' each event and never reads Row back, so assigning Row in a handler does not change what is
    ''' written.
    ''' </summary>
    Public Class FoodCategoryEventArgs
      Inherits EventArgs

      Sub New(ByVal row As FoodCategoryDataSet.FoodCategoryRow, ByVal rowStatementType As StatementType)
        m_dataRow = row
        m_statementType = rowStatementType
      End Sub

      Private m_statementType As StatementType
      Private m_dataRow As FoodCategoryDataSet.FoodCategoryRow
      Public ReadOnly Property StatementType() As StatementType
        Get
          Return m_statementType
        End Get
      End Property

      Public Property Row() As FoodCategoryDataSet.FoodCategoryRow
        Get
          Return m_dataRow
        End Get
        Set(ByVal value As FoodCategoryDataSet.FoodCategoryRow)
          m_dataRow = value
        End Set
      End Property

    End Class

#End Region

#Region "Exceptions classes"

    ''' <summary>
    ''' Thrown by Fill with a key when no row has that FoodCategoryID.
    ''' </summary>
    <Serializable()> _
    Public Class FoodCategoryNotFoundException
      Inherits Deklarit.DataNotFoundException

#Region "Serialization"

      ''' <summary>
      ''' Each constructor only forwards to its base class.
      ''' </summary>
      Public Sub New()
        MyBase.new()
      End Sub
      Public Sub New(ByVal message As System.String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As System.String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub
      'Required for serialization
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.new(info, context)
      End Sub

#End Region

    End Class

    ''' <summary>
    ''' Thrown when a write fails on a foreign key and the row's FoodGroupID is not in FoodGroups.
    ''' </summary>
    <Serializable()> _
    Public Class FoodGroupsForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

#Region "Serialization"

      Public Sub New()
        MyBase.new()
      End Sub
      Public Sub New(ByVal message As System.String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As System.String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub
      'Required for serialization
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.new(info, context)
      End Sub

#End Region

    End Class

    ''' <summary>
    ''' Shares its name with its Deklarit base. Inside this adapter the short name resolves to this
    ''' nested class, which is thrown when the FoodGroups lookup finds the group.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

#Region "Serialization"

      Public Sub New()
        MyBase.new()
      End Sub
      Public Sub New(ByVal message As System.String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As System.String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub
      'Required for serialization
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.new(info, context)
      End Sub

#End Region

    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the command reports the row as locked.
    ''' </summary>
    <Serializable()> _
    Public Class FoodCategoryDataLockedException
      Inherits Deklarit.DataLockedException

#Region "Serialization"

      Public Sub New()
        MyBase.new()
      End Sub
      Public Sub New(ByVal message As System.String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As System.String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub
      'Required for serialization
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.new(info, context)
      End Sub

#End Region

    End Class

    ''' <summary>
    ''' Thrown when the stored row is gone or its values differ from the originals the dataset
    ''' holds.
    ''' </summary>
    <Serializable()> _
    Public Class FoodCategoryDataChangedException
      Inherits Deklarit.DataChangedException

#Region "Serialization"

      Public Sub New()
        MyBase.new()
      End Sub
      Public Sub New(ByVal message As System.String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As System.String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub
      'Required for serialization
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.new(info, context)
      End Sub

#End Region

    End Class

    ''' <summary>
    ''' Thrown when an insert hits an existing FoodCategoryID.
    ''' </summary>
    <Serializable()> _
    Public Class FoodCategoryDuplicateKeyException
      Inherits Deklarit.DuplicateKeyException

#Region "Serialization"

      Public Sub New()
        MyBase.new()
      End Sub
      Public Sub New(ByVal message As System.String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As System.String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub
      'Required for serialization
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.new(info, context)
      End Sub

#End Region

    End Class

    ''' <summary>
    ''' Thrown when a delete fails because Food rows still refer to the category.
    ''' </summary>
    <Serializable()> _
    Public Class FoodInvalidDeleteException
      Inherits Deklarit.InvalidDeleteException

#Region "Serialization"

      Public Sub New()
        MyBase.new()
      End Sub
      Public Sub New(ByVal message As System.String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As System.String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub
      'Required for serialization
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.new(info, context)
      End Sub

#End Region

    End Class

#End Region

  End Class
End Namespace
