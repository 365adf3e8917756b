' Loads rows of the InsuranceType table into a typed InsuranceTypeDataSet and writes its changed
' rows back, using the DataStore, ReadWriteConnection and command classes of the Deklarit.Data
' library. The Fill overloads narrow down to two paths: a key lookup (FillByInsuranceTypeID into
' ScanByInsuranceTypeID) and a full or paged scan (LoadChildInsurancetype into
' ScanStartInsurancetype). Both paths feed LoadDataInsurancetype, which adds one table row per
' reader record. Update walks the table inside one transaction and sends each changed row to
' insert, update or delete. Each of these writes runs CheckOptimisticConcurrencyInsurancetype
' first and is bracketed by the Updating and Updated events. Per-call state lives in instance
' fields such as rowInsuranceType, Gx_mode and RcdFound41, so the loading, counting and updating
' methods begin with InitializeMembers, which builds a fresh DataStore, and end with Cleanup,
' which disposes it.
Imports System.Data.Common
Imports System.Globalization
Imports System.Reflection
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL
  ''' <summary>
  ''' Implements both the standard IDataAdapter and IInsuranceTypeDataAdapter, so callers can use it
  ''' through either interface; the IDataAdapter Fill and Update overloads accept a plain DataSet.
  ''' </summary>
  Public Class InsuranceTypeDataAdapter
      Implements IDataAdapter, IInsuranceTypeDataAdapter
    '
    ' Class which implements and exposes the IDataAdapter interface is a data adapter.
    ' It implements a bulk update and should be fully supported by the visual and code
    ' generators.
    '

    Private InsuranceTypeSet As InsuranceTypeDataSet 'The typed dataset object which holds the data.
    ''' <summary>
    ''' Transaction the connection joins; when it is still Nothing during Initialize, it is taken
    ''' from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ' Members used by the stand-alone part of the dataadapter
    Private rowInsuranceType As InsuranceTypeDataSet.InsuranceTypeRow            'Represents a row of data in the InsuranceType table.

    ''' <summary>
    ''' Created by GetFillParameters; a Value set on its single parameter switches
    ''' Fill(InsuranceTypeDataSet) to a single-key load.
    ''' </summary>
    Private fillDataParameters() As DbParameter
    ''' <summary>
    ''' Column list shared by all scan queries; its order fixes the reader indexes, 0 for
    ''' InsuranceTypeID and 1 for InsuranceType, that ScanLoadInsurancetype reads.
    ''' </summary>
    Private ReadOnly m_SelectString41 As String = "TM1.[InsuranceTypeID], TM1.[InsuranceType]"

    ''' <summary>
    ''' Set to 1 when the last fetch found a record and to 0 when it did not; FillByInsuranceTypeID
    ''' turns it into its Boolean result.
    ''' </summary>
    Private RcdFound41 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Created anew by InitializeMembers and disposed by Cleanup, so it lives for one public
    ''' operation only.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Used only by GetInternalRecordCount for the COUNT(*) query.
    ''' </summary>
    Private cmInsuranceTypeSelect1 As ReadWriteCommand
    Private InsuranceTypeSelect1 As IDataReader
    ''' <summary>
    ''' Shared by the scan methods in a fixed order: ScanStartInsurancetype or ScanByInsuranceTypeID
    ''' opens the reader, ScanNextInsurancetype advances it, and ScanEndInsurancetype closes it.
    ''' </summary>
    Private cmInsuranceTypeSelect4 As ReadWriteCommand
    Private InsuranceTypeSelect4 As IDataReader
    Private Gx_mode As StatementType
    Private sMode41 As StatementType
    ''' <summary>
    ''' InsuranceType value as it was when the row was read; CheckOptimisticConcurrencyInsurancetype
    ''' compares it with the value now in the database.
    ''' </summary>
    Private m__InsuranceTypeOriginal As Object

#Region " INITIALIZATION OF MEMBERS AND CREATION OF THE DATA STORE "

    ''' <summary>
    ''' Order matters here: Initialize fills Transaction from the thread slot before callers pass
    ''' daCurrentTransaction to GetReadWriteConnection. The empty set created here is then replaced
    ''' by the caller's set.
    ''' </summary>
    Private Sub InitializeMembers()
      InsuranceTypeSet = New InsuranceTypeDataSet()
      Initialize()
      dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Set this before calling Fill or Update to run them inside an existing transaction;
    ''' Initialize only fills it in while it is Nothing.
    ''' </summary>
    Property Transaction() As IDbTransaction
      Get
        Transaction = daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
        daCurrentTransaction = Value
      End Set
    End Property

    ''' <summary>
    ''' The setter ignores its value, so the getter returns Passthrough whatever a caller assigns.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
      Get
        Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)

      End Set
    End Property

    ''' <summary>
    ''' As with MissingMappingAction, the assigned value is dropped and Ignore is returned.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
      Get
        Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)

      End Set
    End Property

    ''' <summary>
    ''' A new, empty DataTableMappingCollection is built on every read, so mappings added to it are
    ''' not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
      Get
        Dim tables As New DataTableMappingCollection()
        TableMappings = tables
      End Get
    End Property

#End Region

    '
    ' Additional public methods available on a data adapter.
    '

#Region " FILL SECTION "

    ''' <summary>
    ''' Returns references to the data tables of the data set.
    ''' </summary>
    ''' <param name="dataSet">The typed data set.</param>
    ''' <param name="schemaType">The type of FillSchema.</param>
    ''' <returns>References to the data tables of the data set.</returns>

    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
      ' Nothing is read from the database and schemaType is not used. The array's upper bound is
      ' Count - 1, so its length equals the table count; for example, one table gives New
      ' DataTable(0) {}, which holds one element, and CopyTo fills it with the set's existing
      ' tables.
      Dim res As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
      dataSet.Tables.CopyTo(res, 0)
      Return res
    End Function

    ''' <summary>
    ''' Typed fill method which maps an incoming data record
    ''' to the InsuranceTypeDataSet structure by its key value.
    ''' </summary>
    ''' <param name="dataSet">The data set object with data in and out.</param>
    ''' <param name="dataRecord">The data record which holds the key of the record
    ''' to load into the data set object.</param>
    ''' <returns>0=OK.</returns>

    Public Overridable Overloads Function Fill(ByVal dataSet As InsuranceTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
      ' The key is read by column name and converted with CInt, so a DBNull or a missing column
      ' throws before any database work.
      Return Fill(dataSet, CInt(dataRecord.Item("InsuranceTypeID")))
    End Function

    ''' <summary>
    ''' Typed fill method which maps an incoming data row
    ''' to the InsuranceTypeDataSet structure by its key value.
    ''' </summary>
    ''' <param name="dataSet">The data set object with data in and out.</param>
    ''' <param name="dataRecord">The data row which holds the key of the record
    ''' to load into the data set object.</param>
    ''' <returns>0=OK.</returns>

    Public Overridable Overloads Function Fill(ByVal dataSet As InsuranceTypeDataSet, ByVal dataRecord As DataRow) As Integer
      ' Same conversion as the IDataRecord overload, applied to the row's current value.
      Return Fill(dataSet, CInt(dataRecord("InsuranceTypeID")))
    End Function

    ''' <summary>
    ''' Typed fill method which make the code generator receive the needed
    ''' simple or complex key value. The values are passed down to the FillBy[key]
    ''' method.
    ''' </summary>
    ''' <param name="dataSet">The data set object with data in and out.</param>
    ''' <param name="insuranceTypeID">See description.</param>
    ''' <returns>0=OK.</returns>

    Public Overridable Overloads Function Fill(ByVal dataSet As InsuranceTypeDataSet, _
         ByVal insuranceTypeID As Int32) As Integer Implements IInsuranceTypeDataAdapter.Fill

      ' FillByInsuranceTypeID returns False when no record matched. That becomes
      ' InsuranceTypeNotFoundException, with the "inex" resource formatted with the table name
      ' from the "Tables" resources.
      If Not FillByInsuranceTypeID(dataSet, insuranceTypeID) Then
        Throw New InsuranceTypeNotFoundException( _
            String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
            resourceManagerTables.GetString("InsuranceType")))
      End If
      Return 0
    End Function

    '
    ' Standard Fill overload which gets all records from the database
    '

    Public Overridable Overloads Function Fill( _
           ByVal dataSet As InsuranceTypeDataSet) As Integer Implements IInsuranceTypeDataAdapter.Fill

      ' The InsuranceTypeDataAdapter's parameters where specified by now
      ' Call GetFillParameters() to check.
      If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
        ' The single parameter's value goes through ToString and Integer.Parse, so 7 or "7" both
        ' load key 7, and a non-numeric value throws FormatException; an unknown key throws
        ' InsuranceTypeNotFoundException.
        Fill(dataSet, _
             Integer.Parse(fillDataParameters(0).Value.ToString()))
        Return 0
      End If

      Try
        ' Fill data with all records of the table.
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        InsuranceTypeSet = dataSet

        ' startRow 0 with maxRows -1 picks the unpaged query in ScanStartInsurancetype and never
        ' matches the loop's row count, so the whole table is loaded.
        LoadChildInsurancetype(0, -1)

        ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not write them
        ' back.
        dataSet.AcceptChanges()
      Finally
        ' Runs even when loading throws, so the DataStore is always disposed.
        Cleanup()
      End Try
      Return 0
    End Function

    '
    ' Fill overload which gets one record from the database by the primary key.
    '

    Public Overridable Overloads Function FillByInsuranceTypeID( _
           ByVal dataSet As InsuranceTypeDataSet, _
           ByVal insuranceTypeID As Int32) As Boolean Implements IInsuranceTypeDataAdapter.FillByInsuranceTypeID

      InitializeMembers()
      ' Fill data with the record found by the primary key value.
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        InsuranceTypeSet = dataSet
        ' This fresh row only carries the key that ScanByInsuranceTypeID binds as its query
        ' parameter. It joins the table only if a record is found.
        rowInsuranceType = InsuranceTypeSet.InsuranceType.NewInsuranceTypeRow()
        rowInsuranceType.InsuranceTypeID = insuranceTypeID
        LoadByInsuranceTypeID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      ' Cleanup only disposes the DataStore, so RcdFound41 still holds the value left by
      ' LoadDataInsurancetype.
      If RcdFound41 = 0 Then
        Return False
      Else
        Return True
      End If
    End Function

#End Region 'FILL SECTION

#Region " IDATAADAPTER FILL/UPDATE SECTION "

    '#########################################################################################
    'This Fill overload gets all records from the database. If the data set is a typed
    'InsuranceTypeDataSet it is filled directly, otherwise a new typed data set is filled
    'and merged into the given data set.
    '#########################################################################################

    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IInsuranceTypeDataAdapter.Fill
      ' A typed set is filled directly. Any other DataSet gets a temporary typed set that is
      ' filled and then merged in, so the merged tables and columns come from the typed schema.
      InsuranceTypeSet = TryCast(dataSet, InsuranceTypeDataSet)
      Dim result As Integer
      If Not InsuranceTypeSet Is Nothing Then
        result = Fill(InsuranceTypeSet)
      Else
        InsuranceTypeSet = New InsuranceTypeDataSet()
        Fill(InsuranceTypeSet)
        dataSet.Merge(InsuranceTypeSet)
        result = 0
      End If
      Return result
    End Function

    '
    ' Fill overload which gets one page of records from the database.
    '

    Public Overridable Function FillPage(ByVal dataSet As InsuranceTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInsuranceTypeDataAdapter.FillPage
      ' Skips startRow rows in key order and loads up to maxRows rows; for example, startRow 20
      ' and maxRows 10 load the rows numbered 21 to 30. A negative maxRows drops paging, startRow
      ' included, and loads the whole table.
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        InsuranceTypeSet = dataSet
        LoadChildInsurancetype(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    '
    ' Returns the number of records in the table.
    '

    Public Overridable Function GetRecordCount() As Integer Implements IInsuranceTypeDataAdapter.GetRecordCount
      Dim count As Integer
      Try
        InitializeMembers()
        ' Cleanup in the Finally block disposes the DataStore even if the count query throws.
        count = GetInternalRecordCount()
      Finally
        Cleanup()
      End Try
      Return count
    End Function

    Private Function GetInternalRecordCount() As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' NOLOCK reads without shared locks, so the count can include rows of transactions that are
      ' not yet committed.
      cmInsuranceTypeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [InsuranceType] WITH (NOLOCK) ", False)
      InsuranceTypeSelect1 = cmInsuranceTypeSelect1.FetchData()
      ' A DBNull first column is reported as 0.
      If InsuranceTypeSelect1.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = InsuranceTypeSelect1.GetInt32(0)
      End If
      InsuranceTypeSelect1.Close()
      Return recordCount
    End Function

    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
      ' The array is created once and kept, so a Value set on the returned parameter persists
      ' across calls to Fill.
      If fillDataParameters Is Nothing Then
        Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
        Dim parm As DbParameter = factory.CreateParameter()
        parm.ParameterName = "InsuranceTypeID"
        parm.DbType = DbType.Int32
        fillDataParameters = New DbParameter() {parm}
      End If
      Return fillDataParameters
    End Function


#Region " UPDATE METHOD"


    '
    ' Update method.
    ' Writes the changed rows of the data set to the database in one transaction.
    '
    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IInsuranceTypeDataAdapter.Update
      ' CType throws InvalidCastException for a DataSet that is not an InsuranceTypeDataSet; only
      ' Nothing reaches the ArgumentException branch below.
      Dim typedSet As InsuranceTypeDataSet = CType(dataSet, InsuranceTypeDataSet)
      InitializeMembers()
      InsuranceTypeSet = typedSet

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      If (Not InsuranceTypeSet Is Nothing) Then
        Try
          ' All rows share this transaction. A failure on any row rolls back the writes of the
          ' earlier rows, and because AcceptChanges is then skipped, the row states in the set
          ' stay as they were.
          connDefault.BeginTransaction()
          For Each rowInsuranceTypeLoopVariable As InsuranceTypeDataSet.InsuranceTypeRow In InsuranceTypeSet.InsuranceType
            rowInsuranceType = rowInsuranceTypeLoopVariable
            ' Rows that IsRowChanged does not report are skipped.
            If Deklarit.Data.Helpers.IsRowChanged(rowInsuranceType) Then
              ' Must run before the branch: it sets Gx_mode, m__InsuranceTypeOriginal and
              ' _Gxremove, and for deleted rows swaps in the readable clone. Added rows are tested
              ' first, so an added row never reaches Delete.
              ReadRowInsurancetype()
              If rowInsuranceType.RowState = DataRowState.Added Then
                InsertInsurancetype()
              ElseIf _Gxremove Then
                Delete()
              Else
                UpdateInsurancetype()
              End If
            End If
          Next
          connDefault.Commit()
          ' After the commit, AcceptChanges removes the deleted rows and marks the inserted and
          ' updated rows Unchanged, so a second Update does not repeat the writes.
          dataSet.AcceptChanges()
        Catch e As System.Exception
          ' The rollback comes before the rethrow, and Finally then disposes the DataStore.
          connDefault.Rollback()
          Throw e
        Finally
          Cleanup()
        End Try
      Else
        ' This branch has no Try, so Cleanup is called explicitly before throwing.
        Cleanup()
        Throw New ArgumentException(resourceManager.GetString("nulldset"))
      End If
      Return 0
    End Function

#End Region ' UPDATE METHOD

#End Region ' IDATAADAPTER FILL/UPDATE SECTION

#Region " UPDATE SUPPORT CODE "

    ''' <summary>
    ''' Called by LoadDataInsurancetype once per record read.
    ''' </summary>
    Private Sub LoadRowInsurancetype()
      AddRowInsurancetype()

    End Sub

#Region " RETRIEVE VALUES FROM THE ROW AND PREPARE DATA FOR THE CURRENT OPERATION "

    Private Sub ReadRowInsurancetype()
      Gx_mode = Deklarit.Utils.Mode.FromRowState(rowInsuranceType.RowState)

      If rowInsuranceType.RowState <> DataRowState.Added Then
        ' In ADO.NET an Added row has no Original version, so the current value stands in for it.
        m__InsuranceTypeOriginal = rowInsuranceType("InsuranceType", DataRowVersion.Original)

      Else
        m__InsuranceTypeOriginal = rowInsuranceType("InsuranceType")

      End If
      _Gxremove = rowInsuranceType.RowState = DataRowState.Deleted
      If _Gxremove Then

        ' A Deleted DataRow throws when its current values are read. The row is therefore replaced
        ' by the row CloneOriginalDataRow returns, and Delete and CheckDeleteErrorsInsurancetype
        ' read the key from that row.
        rowInsuranceType = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowInsuranceType), InsuranceTypeDataSet.InsuranceTypeRow)
      End If


    End Sub
    ''' <summary>
    ''' Reads the record with the key of rowInsuranceType into that row without locking, and sets
    ''' RcdFound41 to 1 or 0.
    ''' </summary>
    Private Sub GetByPrimaryKey()
      Dim cmInsuranceTypeSelect2 As ReadWriteCommand
      cmInsuranceTypeSelect2 = connDefault.GetCommand("SELECT [InsuranceTypeID], [InsuranceType] " & _
            "FROM [InsuranceType] WITH (NOLOCK) WHERE [InsuranceTypeID] = @InsuranceTypeID ", False)
      ' Parameters are added only when the command has none. If GetCommand hands back a command
      ' that already holds them, it is reused without duplicates; the insert, update, delete and
      ' scan commands follow the same pattern.
      If cmInsuranceTypeSelect2.IDbCommand.Parameters.Count = 0 Then

        cmInsuranceTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
      End If
      CType(cmInsuranceTypeSelect2, Command).SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))
      Dim InsuranceTypeSelect2 As IDataReader
      InsuranceTypeSelect2 = cmInsuranceTypeSelect2.FetchData()
      If CType(cmInsuranceTypeSelect2, Command).HasMoreRows Then
        RcdFound41 = 1
        rowInsuranceType.Item("InsuranceTypeID") = dsDefault.Db.GetInt32(InsuranceTypeSelect2, 0)
        rowInsuranceType.Item("InsuranceType") = dsDefault.Db.GetString(InsuranceTypeSelect2, 1)
        sMode41 = Gx_mode
        Gx_mode = StatementType.Select
        Gx_mode = sMode41
      Else
        RcdFound41 = 0
      End If
      InsuranceTypeSelect2.Close()
    End Sub

#End Region

#Region " CHECK OPTIMISTIC CONCURRENCY "
    ''' <summary>
    ''' Does nothing when Gx_mode is Insert. Otherwise it re-reads the row WITH (UPDLOCK), which
    ''' inside the Update transaction holds the row until commit, so no other writer can change it
    ''' between this check and the write that follows.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyInsurancetype()
      ' Check Optimistic Concurrency according to selected protection level.
      If Gx_mode <> StatementType.Insert Then
        '
        ' SELECT statement.
        '
        Dim cmInsuranceTypeSelect2 As ReadWriteCommand
        cmInsuranceTypeSelect2 = connDefault.GetCommand("SELECT [InsuranceTypeID], [InsuranceType] " & _
              "FROM [InsuranceType] WITH (UPDLOCK) WHERE [InsuranceTypeID] = @InsuranceTypeID ", False)
        If cmInsuranceTypeSelect2.IDbCommand.Parameters.Count = 0 Then

          cmInsuranceTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
        End If
        CType(cmInsuranceTypeSelect2, Command).SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))
        Dim InsuranceTypeSelect2 As IDataReader
        InsuranceTypeSelect2 = cmInsuranceTypeSelect2.FetchData()
        If CType(cmInsuranceTypeSelect2, Command).Locked Then
          ' The reader is closed before throwing, so the connection can still run the rollback in
          ' Update.
          InsuranceTypeSelect2.Close()

          Throw New InsuranceTypeDataLockedException( _
         String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("InsuranceType")))

        End If
        ' A missing record, or an InsuranceType value that differs from the original, means
        ' another writer changed or deleted the row since it was read. Only this column is
        ' compared; for example, an original "Basic" against a stored "Plus" throws
        ' DataChangedException.
        If Not CType(cmInsuranceTypeSelect2, Command).HasMoreRows OrElse _
          Not StringUtil.ObjectStringEquals(m__InsuranceTypeOriginal, dsDefault.Db.GetString(InsuranceTypeSelect2, 1)) Then
          InsuranceTypeSelect2.Close()

          Throw New InsuranceTypeDataChangedException( _
         String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("InsuranceType")))

        End If
        InsuranceTypeSelect2.Close()
      End If
    End Sub

#End Region

#Region " UPDATE OF RECORDS, RECORD BY RECORD "

#Region " BATCH INSERT DECLARATIONS "
    ''' <summary>
    ''' Order of steps: concurrency check, which is skipped in Insert mode; Updating event; INSERT;
    ''' Updated event.
    ''' </summary>
    Private Sub InsertInsurancetype()
      CheckOptimisticConcurrencyInsurancetype()
      ' Start confirming data.
      AfterConfirmInsurancetype()
      Dim cmInsuranceTypeInsert As ReadWriteCommand
      ' SCOPE_IDENTITY() returns the identity value created by this INSERT in the current scope,
      ' so identity values created by triggers in other tables do not take its place.
      cmInsuranceTypeInsert = connDefault.GetCommand("INSERT INTO [InsuranceType] " & _
                                                      "([InsuranceType]) VALUES (@InsuranceType); SELECT SCOPE_IDENTITY()", False)
      If cmInsuranceTypeInsert.IDbCommand.Parameters.Count = 0 Then
        cmInsuranceTypeInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceType", DbType.AnsiString, 50))
      End If
      ' Adds the DuplicateKeyError flag to the command's ErrorMask bits before the statement runs.
      CType(cmInsuranceTypeInsert, Command).ErrorMask = CType(cmInsuranceTypeInsert, Command).ErrorMask Or ErrorMask.DuplicateKeyError
      CType(cmInsuranceTypeInsert, Command).SetParameter(0, rowInsuranceType.Item("InsuranceType"))

      '
      ' Do the actual INSERT operation.
      '
      Dim intKey As IDataReader = cmInsuranceTypeInsert.FetchData()
      ' SQL Server returns SCOPE_IDENTITY() as a decimal, so it is read with GetDecimal and
      ' converted to Int32. Writing it into the row gives the set the key the database assigned,
      ' so the Updated handlers see the real key.
      rowInsuranceType.InsuranceTypeID = System.Convert.ToInt32(intKey.GetDecimal(0))
      intKey.Close()
      OnInsuranceTypeUpdated(New InsuranceTypeEventArgs(rowInsuranceType, StatementType.Insert))

      EndLevelInsurancetype()
    End Sub
#End Region ' BATCH INSERT DECLARATIONS

#Region " BATCH UPDATE DECLARATIONS "
    ''' <summary>
    ''' Same sequence as the insert. The WHERE clause uses the row's InsuranceTypeID, and the
    ''' UPDLOCK check has already confirmed that the row exists and still holds its original value.
    ''' </summary>
    Private Sub UpdateInsurancetype()
      CheckOptimisticConcurrencyInsurancetype()
      ' Start confirming data.
      AfterConfirmInsurancetype()

      Dim cmInsuranceTypeUpdate As ReadWriteCommand
      cmInsuranceTypeUpdate = connDefault.GetCommand("UPDATE [InsuranceType] SET [InsuranceType]=@InsuranceType " & _
                                     " WHERE [InsuranceTypeID] = @InsuranceTypeID", False)
      If cmInsuranceTypeUpdate.IDbCommand.Parameters.Count = 0 Then
        cmInsuranceTypeUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceType", DbType.AnsiString, 50))
        cmInsuranceTypeUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
      End If
      CType(cmInsuranceTypeUpdate, Command).SetParameter(0, rowInsuranceType.Item("InsuranceType"))
      CType(cmInsuranceTypeUpdate, Command).SetParameter(1, rowInsuranceType.Item("InsuranceTypeID"))
      ' Runs without reading back a row count; a concurrent delete or change has already been
      ' excluded by the locked check above.
      cmInsuranceTypeUpdate.ExecuteStmt()
      OnInsuranceTypeUpdated(New InsuranceTypeEventArgs(rowInsuranceType, StatementType.Update))

      EndLevelInsurancetype()
    End Sub
#End Region ' BATCH UPDATE DECLARATIONS

#Region " BATCH DELETE DECLARATIONS "
    Private Sub Delete()
      ' Forced to Delete so the concurrency check runs its locked re-read and the Updating event
      ' reports a delete.
      Gx_mode = StatementType.Delete

      ' Check Optimistic Concurrency according to selected protection level.
      CheckOptimisticConcurrencyInsurancetype()

      ' Start confirming data.
      AfterConfirmInsurancetype()

      Dim cmInsuranceTypeDelete As ReadWriteCommand
      cmInsuranceTypeDelete = connDefault.GetCommand("DELETE FROM [InsuranceType] " & _
                                 " WHERE [InsuranceTypeID] = @InsuranceTypeID", False)
      If cmInsuranceTypeDelete.IDbCommand.Parameters.Count = 0 Then
        cmInsuranceTypeDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
      End If
      ' Adds ForeignKeyError to the ErrorMask bits; the command's ForeignKeyError property is
      ' tested after the statement runs.
      CType(cmInsuranceTypeDelete, Command).ErrorMask = CType(cmInsuranceTypeDelete, Command).ErrorMask Or ErrorMask.ForeignKeyError
      CType(cmInsuranceTypeDelete, Command).SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))

      '
      '  Do the DELETE operation
      '
      cmInsuranceTypeDelete.ExecuteStmt()
      If cmInsuranceTypeDelete.ForeignKeyError Then
        ' Throws ReferralInvalidDeleteException if a Referral row still refers to this key; if
        ' none is found, execution continues to the event and the row deletion.
        CheckDeleteErrorsInsurancetype()
      End If
      '
      '  Raise the deleted-event, and delete the row.
      '
      OnInsuranceTypeUpdated(New InsuranceTypeEventArgs(rowInsuranceType, StatementType.Delete))
      ' Deletes the row object set by ReadRowInsurancetype, that is, the clone of the original
      ' row.
      rowInsuranceType.Delete()
      ' Gx_mode is saved in sMode41 around EndLevelInsurancetype and restored afterwards.
      sMode41 = Gx_mode
      Gx_mode = StatementType.Delete
      EndLevelInsurancetype()

      Gx_mode = sMode41

    End Sub

    Private Sub CheckDeleteErrorsInsurancetype()
      '
      ' The DELETE is a denied operation according to the defined cascading
      ' rules. Make an information SELECT to get more information about the
      ' reasons behind the foreign key update error.
      '

      Dim cmInsuranceTypeSelect3 As ReadWriteCommand
      ' TOP 1 is enough, since only the existence of a referring Referral row matters.
      cmInsuranceTypeSelect3 = connDefault.GetCommand("SELECT TOP 1 [ReferralGUID] " & _
            "FROM [Referral] WITH (NOLOCK) WHERE [InsuranceTypeID] = @InsuranceTypeID ", False)
      If cmInsuranceTypeSelect3.IDbCommand.Parameters.Count = 0 Then

        cmInsuranceTypeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
      End If
      CType(cmInsuranceTypeSelect3, Command).SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))
      Dim InsuranceTypeSelect3 As IDataReader
      InsuranceTypeSelect3 = cmInsuranceTypeSelect3.FetchData()
      If CType(cmInsuranceTypeSelect3, Command).HasMoreRows Then
        InsuranceTypeSelect3.Close()

        ' The message is the "del" resource formatted with the literal table name "Referral", not
        ' a value from the "Tables" resources.
        Throw New ReferralInvalidDeleteException( _
           String.Format(resourceManager.GetString("del"), "Referral"))
      End If
      InsuranceTypeSelect3.Close()
    End Sub
#End Region ' BATCH DELETE DECLARATIONS

    ''' <summary>
    ''' Resets IsModified to 0 after each insert, update or delete.
    ''' </summary>
    Private Sub EndLevelInsurancetype()
      IsModified = 0

    End Sub
#End Region ' UPDATE OF RECORDS, RECORD BY RECORD

#End Region ' UPDATE SUPPORT CODE

#Region " FILL SUPPORT CODE "
    ' Optimized select statements which only select specified key fields.

    Private Sub ScanByInsuranceTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' @InsuranceTypeID is bound below from the key that FillByInsuranceTypeID put into
      ' rowInsuranceType.
      m_WhereString = " WHERE TM1.[InsuranceTypeID] = @InsuranceTypeID"
      '
      ' Scan records.
      '
      ' Build statement - PRIMARY.
      '
      If maxRows >= 0 Then
        If startRow = 0 Then

          ' With startRow 0, TOP caps the result; for example, maxRows 5 builds SELECT TOP 5 ...
          ' ORDER BY TM1.[InsuranceTypeID].
          scmdbuf = "SELECT TOP " & maxRows.ToString() & " " & " " & m_SelectString41 & " " & " FROM [InsuranceType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[InsuranceTypeID]"
        Else

          ' ROW_NUMBER numbers the rows by key, and the outer query keeps numbers startRow+1 to
          ' startRow+maxRows; startRow 10 with maxRows 5 keeps rows 11 to 15.
          scmdbuf = " SELECT * FROM ( SELECT " & " " & m_SelectString41 & ", ROW_NUMBER() OVER" & " " & " ( " & " ORDER BY TM1.[InsuranceTypeID] ) AS DK_PAGENUM  " & " FROM [InsuranceType] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

        End If
      Else

        ' A negative maxRows, such as the -1 passed by the key and full-table loads, builds the
        ' plain ordered query and ignores startRow.
        scmdbuf = "SELECT " & m_SelectString41 & " FROM [InsuranceType] TM1 WITH (NOLOCK)" & _
                                 m_WhereString & " ORDER BY TM1.[InsuranceTypeID] "


      End If
      cmInsuranceTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
      If cmInsuranceTypeSelect4.IDbCommand.Parameters.Count = 0 Then

        cmInsuranceTypeSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
      End If

      CType(cmInsuranceTypeSelect4, Command).SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))

      InsuranceTypeSelect4 = cmInsuranceTypeSelect4.FetchData()

      ' Reset before ScanLoadInsurancetype, which sets it back to 1 only if the command reports a
      ' row.
      RcdFound41 = 0

      ScanLoadInsurancetype()
      ' LoadDataInsurancetype adds the rows and then calls ScanEndInsurancetype to close the
      ' reader.
      LoadDataInsurancetype(maxRows)
    End Sub

    Private Sub ScanStartInsurancetype(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' The empty WHERE lets the same three statement shapes cover the whole table.
      m_WhereString = ""
      '
      ' Scan records.
      '
      ' Build statement - PRIMARY.
      '
      If maxRows >= 0 Then
        If startRow = 0 Then

          scmdbuf = "SELECT TOP " & maxRows.ToString() & " " & " " & m_SelectString41 & " " & " FROM [InsuranceType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[InsuranceTypeID]"
        Else

          scmdbuf = " SELECT * FROM ( SELECT " & " " & m_SelectString41 & ", ROW_NUMBER() OVER" & " " & " ( " & " ORDER BY TM1.[InsuranceTypeID] ) AS DK_PAGENUM  " & " FROM [InsuranceType] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

        End If
      Else

        scmdbuf = "SELECT " & m_SelectString41 & " FROM [InsuranceType] TM1 WITH (NOLOCK)" & _
                                 m_WhereString & " ORDER BY TM1.[InsuranceTypeID] "


      End If
      cmInsuranceTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
      ' No parameters are bound, since this statement has no WHERE clause.
      InsuranceTypeSelect4 = cmInsuranceTypeSelect4.FetchData()

      RcdFound41 = 0

      ScanLoadInsurancetype()
      LoadDataInsurancetype(maxRows)
    End Sub

    Private Sub ScanNextInsurancetype()
      ' Read advances the reader, and its result is stored in HasMoreRows, which
      ' ScanLoadInsurancetype tests next.
      CType(cmInsuranceTypeSelect4, Command).HasMoreRows = InsuranceTypeSelect4.Read()
      RcdFound41 = 0

      ScanLoadInsurancetype()
    End Sub

    ''' <summary>
    ''' Copies the reader's current record into rowInsuranceType and sets RcdFound41 to 1. When no
    ''' record remains, RcdFound41 keeps the 0 its caller set.
    ''' </summary>
    Private Sub ScanLoadInsurancetype()
      Gx_mode = StatementType.Select
      If CType(cmInsuranceTypeSelect4, Command).HasMoreRows Then
        RcdFound41 = 1
        rowInsuranceType.Item("InsuranceTypeID") = dsDefault.Db.GetInt32(InsuranceTypeSelect4, 0)
        rowInsuranceType.Item("InsuranceType") = dsDefault.Db.GetString(InsuranceTypeSelect4, 1)
      End If
    End Sub

    Private Sub ScanEndInsurancetype()
      ' Must run after the row loop so the reader is released before the connection runs another
      ' command.
      InsuranceTypeSelect4.Close()

    End Sub

#End Region ' FILL SUPPORT CODE

#Region " CONFIRM SUPPORT CODE "


    ' This confirms the values received
    Private Sub AfterConfirmInsurancetype()
      ' Raised before the statement runs, with the row and Gx_mode. It fires inside the Update
      ' transaction, so an exception from a handler makes Update roll back.
      OnInsuranceTypeUpdating(New InsuranceTypeEventArgs(rowInsuranceType, Gx_mode))
    End Sub


#End Region ' CONFIRM SUPPORT CODE

#Region " Create fresh row "

    Private Sub CreateNewRowInsurancetype()
      ' The new row has the table's schema but is not in its Rows until AddRowInsurancetype adds
      ' it.
      rowInsuranceType = InsuranceTypeSet.InsuranceType.NewInsuranceTypeRow()

    End Sub
#End Region ' Create fresh row

#Region " LOAD METHODS FOR CHILD TABLES "
    Private Sub LoadChildInsurancetype(ByVal startRow As Integer, ByVal maxRows As Integer)
      CreateNewRowInsurancetype()
      ' The EnforceConstraints value is captured before BeginLoadData, which suspends
      ' notifications, index maintenance and constraints during the bulk add. It is restored after
      ' EndLoadData.
      Dim isEnforcing As Boolean = InsuranceTypeSet.EnforceConstraints
      InsuranceTypeSet.InsuranceType.BeginLoadData()
      ScanStartInsurancetype(startRow, maxRows)

      InsuranceTypeSet.InsuranceType.EndLoadData()
      InsuranceTypeSet.EnforceConstraints = isEnforcing
    End Sub
#End Region ' LOAD METHODS FOR CHILD TABLES

#Region " LOAD METHODS FOR LOAD DATA AND EXTENDED ROLES AND ROW MANAGEMENT "
    Private Sub LoadDataInsurancetype(ByVal maxRows As Integer)

      Dim row As Integer
      row = 0
      ' RcdFound41 is nonzero only when the scan's first fetch returned a record; otherwise no row
      ' is added.
      If RcdFound41 <> 0 Then
        ScanLoadInsurancetype()

        ' The loop stops when the reader runs out or row reaches maxRows. With maxRows -1 the
        ' count never matches, so only the reader ends it; maxRows 10 with three records gives
        ' three passes and leaves row at 3.
        While (RcdFound41 <> 0 AndAlso row <> maxRows)
          row = row + 1
          LoadRowInsurancetype()
          ' A new detached row is created after each add, so the next record is not written over
          ' the row just added.
          CreateNewRowInsurancetype()
          ScanNextInsurancetype()
        End While
      End If
      ' At least 1 row has been read, record found...
      If row > 0 Then
        ' Any added row makes the load count as found, whatever the last ScanLoadInsurancetype
        ' call left.
        RcdFound41 = 1
      End If
      ScanEndInsurancetype()
      If InsuranceTypeSet.InsuranceType.Count > 0 Then
        ' After the loop rowInsuranceType is the unattached spare row, so it is pointed back at
        ' the last row in the table.
        rowInsuranceType = InsuranceTypeSet.InsuranceType.Item(InsuranceTypeSet.InsuranceType.Count - 1)
      End If

    End Sub

#End Region ' LOAD METHODS FOR LOAD DATA AND EXTENDED ROLES AND ROW MANAGEMENT

#Region " LOAD BY PRIMARY KEY METHODS"
    ''' <summary>
    ''' Same load bracket as LoadChildInsurancetype, but it keeps the row that already holds the key
    ''' instead of creating one, because ScanByInsuranceTypeID binds that key as its parameter.
    ''' </summary>
    Private Sub LoadByInsuranceTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim isEnforcing As Boolean = InsuranceTypeSet.EnforceConstraints
      InsuranceTypeSet.InsuranceType.BeginLoadData()
      ScanByInsuranceTypeID(startRow, maxRows)
      InsuranceTypeSet.InsuranceType.EndLoadData()
      InsuranceTypeSet.EnforceConstraints = isEnforcing
      If InsuranceTypeSet.InsuranceType.Count > 0 Then
        rowInsuranceType = InsuranceTypeSet.InsuranceType.Item(InsuranceTypeSet.InsuranceType.Count - 1)
      End If
    End Sub
#End Region ' LOAD BY PRIMARY KEY METHODS

#Region " AddRow FOR ALL TABLES "
    Private Sub AddRowInsurancetype()
      ' The typed add method puts the filled row into the InsuranceType table.
      InsuranceTypeSet.InsuranceType.AddInsuranceTypeRow(rowInsuranceType)
    End Sub
#End Region ' AddRow FOR ALL TABLES

#Region " OnUpdated "
    Public Event InsuranceTypeUpdated As InsuranceTypeUpdateEventHandler

    Private Sub OnInsuranceTypeUpdated(ByVal e As InsuranceTypeEventArgs)
      ' InsuranceTypeUpdatedEvent is the backing delegate VB declares for the event; it is Nothing
      ' while no handler is attached.
      If Not (InsuranceTypeUpdatedEvent Is Nothing) Then
        RaiseEvent InsuranceTypeUpdated(Me, e)
      End If
    End Sub
#End Region ' OnUpdated

#Region " OnUpdating "
    ''' <summary>
    ''' Raised before each insert, update or delete; InsuranceTypeUpdated follows once the statement
    ''' has run.
    ''' </summary>
    Public Event InsuranceTypeUpdating As InsuranceTypeUpdateEventHandler

    Private Sub OnInsuranceTypeUpdating(ByVal e As InsuranceTypeEventArgs)
      If Not (InsuranceTypeUpdatingEvent Is Nothing) Then
        RaiseEvent InsuranceTypeUpdating(Me, e)
      End If
    End Sub
#End Region ' OnUpdating

#Region " CONSTRUCTOR, INITIALIZE AND CLEANUP "

#Region " CLEANUP "

    ' Releases the data store used by the last operation.

    Protected Sub Cleanup()
      ' Disposes the DataStore of the current operation; the next operation gets a new one from
      ' InitializeMembers.
      dsDefault.Dispose()
    End Sub
#End Region ' CLEANUP

#Region " INITIALIZE "

    Private Sub Initialize()
      resourceManager = Deklarit.Utils.ResourceManager.Instance
      ' Resources named "Tables" in this assembly supply the table name used in the exception
      ' messages.
      resourceManagerTables = New System.Resources.ResourceManager("Tables", [Assembly].GetExecutingAssembly())

      '
      ' Variable initialization
      '

      RcdFound41 = 0
      scmdbuf = ""
      recordCount = 0
      _Gxremove = False
      ' A fresh object stands in until ReadRowInsurancetype stores the row's original value.
      m__InsuranceTypeOriginal = New Object()
      IsModified = 0
      m_WhereString = ""

      If Transaction Is Nothing Then
        ' A transaction that other code stored in the thread's named data slot is used when none
        ' was set explicitly. The slot name matches the one given to the DataStore in
        ' InitializeMembers.
        Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
    End Sub
#End Region ' INITIALIZE

#End Region ' CONSTRUCTOR, INITIALIZE AND CLEANUP

#Region " EVENT ARGUMENTS "
    ''' <summary>
    ''' Carries the row being written and the statement type to both events; the Row setter lets a
    ''' handler replace the row reference held by this argument object.
    ''' </summary>
    Public Class InsuranceTypeEventArgs
      Inherits EventArgs
      Private m_statementType As System.Data.StatementType
      Private m_dataRow As InsuranceTypeDataSet.InsuranceTypeRow

      Public Sub New(ByVal row As InsuranceTypeDataSet.InsuranceTypeRow, ByVal statementType As System.Data.StatementType)
        m_dataRow = row
        m_statementType = statementType
      End Sub

      Public ReadOnly Property StatementType() As System.Data.StatementType
        Get
          StatementType = m_statementType
        End Get
      End Property
      Public Property Row() As InsuranceTypeDataSet.InsuranceTypeRow
        Get
          Row = m_dataRow
        End Get
        Set(ByVal value As InsuranceTypeDataSet.InsuranceTypeRow)
          m_dataRow = value
        End Set
      End Property

    End Class
#End Region ' EVENT ARGUMENTS

#Region " EXCEPTION HANDLING "
    ''' <summary>
    ''' Thrown by Fill(dataSet, insuranceTypeID) when no record has the key; the protected
    ''' constructor supports deserialization.
    ''' </summary>
    <Serializable()> Public Class InsuranceTypeNotFoundException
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
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class
    ''' <summary>
    ''' Thrown when the locking re-read reports the row as locked by another transaction.
    ''' </summary>
    <Serializable()> Public Class InsuranceTypeDataLockedException
      Inherits Deklarit.DataLockedException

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
    ''' Thrown when the re-read finds the row missing or finds its InsuranceType value changed.
    ''' </summary>
    <Serializable()> Public Class InsuranceTypeDataChangedException
      Inherits Deklarit.DataChangedException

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
    ''' Thrown when a delete is refused because a Referral row still refers to the key.
    ''' </summary>
    <Serializable()> Public Class ReferralInvalidDeleteException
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
#End Region ' EXCEPTION HANDLING

    ''' <summary>
    ''' Signature shared by the InsuranceTypeUpdating and InsuranceTypeUpdated events.
    ''' </summary>
    Public Delegate Sub InsuranceTypeUpdateEventHandler(ByVal sender As Object, ByVal e As InsuranceTypeEventArgs)

  End Class
End Namespace
