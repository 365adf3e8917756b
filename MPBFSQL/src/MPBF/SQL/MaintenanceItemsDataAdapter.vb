' Loads rows of the MaintenanceItems table into a typed dataset and writes the dataset's changes
' back to SQL Server. Each public entry point that opens a connection first calls
' InitializeMembers, which builds a fresh DataStore and resets the shared fields, and ends with
' Cleanup, which disposes that store. Reads go through LoadChild or LoadBy, then a Scan method
' that builds the SQL, then LoadDataMaintenanceitems, which walks the reader using the shared
' rowMaintenanceItems field and adds each row to the table. Update writes every changed row inside
' one transaction, checks each update or delete against the values captured from the row's
' original version, and raises Updating before and Updated after each statement.
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Globalization
Imports System.Text
Imports System.Resources
Imports System.Reflection
Imports System.Threading
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.CompilerServices
Imports Deklarit.Data
Imports Deklarit.Utils


Namespace MPBF.SQL
  Partial Public Class MaintenanceItemsDataAdapter
     Implements IDataAdapter
     Implements IMaintenanceItemsDataAdapter

    ''' <summary>
    ''' InitializeMembers replaces this with an empty set, so each entry point assigns the caller's
    ''' set only after that call.
    ''' </summary>
    Private MaintenanceItemsSet As MaintenanceItemsDataSet
    ''' <summary>
    ''' When this is left as Nothing, Initialize fills it from the thread's named data slot before
    ''' the connection is obtained.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Cursor row shared by the load, scan and write methods: each step reads from, or writes into,
    ''' whichever row this field holds at that moment.
    ''' </summary>
    Private rowMaintenanceItems As MaintenanceItemsDataSet.MaintenanceItemsRow
    ''' <summary>
    ''' GetFillParameters creates this array once and hands back the same array each time, so a
    ''' Value the caller sets on it is what Fill(MaintenanceItemsDataSet) reads.
    ''' </summary>
    Private fillDataParameters As DbParameter()
    ''' <summary>
    ''' Column list shared by every scan query; its order matches ordinals 0 to 3, which
    ''' ScanLoadMaintenanceitems reads by position.
    ''' </summary>
    Private ReadOnly m_SelectString47 As String = "TM1.[MaintenanceItemID], TM1.[MaintenanceItemDescription], TM1.[AppComponent], TM1.[MaintenanceItemDescriptionLong]"


    ''' <summary>
    ''' The order here matters: the empty set and Initialize's reset come before the DataStore is
    ''' built, and callers must assign their own set afterwards, as every public method does.
    ''' </summary>
    Private Sub InitializeMembers()
      MaintenanceItemsSet = New MaintenanceItemsDataSet()
      Initialize()
      dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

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
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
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

    ''' <summary>
    ''' A new, empty collection is returned on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
      Get
        Dim dmc As ITableMappingCollection
        Dim dtmc As New DataTableMappingCollection
        dmc = dtmc
        Return dmc
      End Get
    End Property


    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
      ' At this time we don't have any schema other than the dataset structure provided, so exit with a no-op
      Dim tables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}

      ' A set with zero tables gives an array of length 0, and nothing is copied into it.
      dataSet.Tables.CopyTo(tables, 0)

      Return tables
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As MaintenanceItemsDataSet, ByVal dataRecord As IDataRecord) As Integer
      ' The MaintenanceItemID column must hold a value that CInt can convert; a DBNull or a
      ' non-numeric value throws before any database work is done.
      Return Fill(dataSet, CInt(dataRecord("MaintenanceItemID")))
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As MaintenanceItemsDataSet, ByVal dataRecord As DataRow) As Integer
      Return Fill(dataSet, CInt(dataRecord("MaintenanceItemID")))
    End Function

    ''' <summary>
    ''' Unlike FillByMaintenanceItemID, which reports a missing row by returning False, this
    ''' overload throws MaintenanceItemsNotFoundException. On success it returns 0, not a row count.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As MaintenanceItemsDataSet, ByVal maintenanceItemID As Integer) As Integer Implements IMaintenanceItemsDataAdapter.Fill
      If Not FillByMaintenanceItemID(dataSet, maintenanceItemID) Then
        Throw New MaintenanceItemsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MaintenanceItems")))
      End If
      Return 0
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As MaintenanceItemsDataSet) As Integer Implements IMaintenanceItemsDataAdapter.Fill
      ' Once GetFillParameters has been called and its Value set, this loads only the row whose ID
      ' is in the first parameter. The Value must parse as an integer.
      If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
        ' This goes through Fill(dataSet, Integer), so an ID with no matching row throws the
        ' not-found exception; a Value of 12 loads only row 12.
        Fill(dataSet, Integer.Parse(Me.fillDataParameters(0).Value.ToString()))
      Else
        Try
          InitializeMembers()
          connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
          MaintenanceItemsSet = dataSet


          ' A start of 0 with maxRows -1 selects every row, ordered by MaintenanceItemID, with no
          ' TOP or paging clause.
          LoadChildMaintenanceitems(0, -1)
          ' AcceptChanges marks the loaded rows Unchanged, so a later Update skips them until they
          ' are edited.
          dataSet.AcceptChanges()
        Finally
          Cleanup()
        End Try
      End If
      Return 0
    End Function

    ' FillByMaintenanceItemID
    Public Overridable Overloads Function FillByMaintenanceItemID(ByVal dataSet As MaintenanceItemsDataSet, ByVal maintenanceItemID As Integer) As Boolean Implements IMaintenanceItemsDataAdapter.FillByMaintenanceItemID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        MaintenanceItemsSet = dataSet


        ' This detached row carries only the key. ScanByMaintenanceItemID reads the query
        ' parameter from it, and LoadDataMaintenanceitems adds it to the table only when the query
        ' returns the row.
        rowMaintenanceItems = MaintenanceItemsSet.MaintenanceItems.NewMaintenanceItemsRow

        rowMaintenanceItems.MaintenanceItemID = maintenanceItemID

        LoadByMaintenanceItemID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try

      ' RcdFound47 ends at 1 when LoadDataMaintenanceitems added at least one row and at 0
      ' otherwise; this turns it into the Boolean result.
      If RcdFound47 = 0 Then
        Return False
      Else
        Return True
      End If

    End Function

    ''' <summary>
    ''' A typed MaintenanceItemsDataSet is filled directly. Any other dataset gets a temporary typed
    ''' set, which is filled and then merged in, and the MaintenanceItemsSet field is left pointing
    ''' at that temporary set.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IMaintenanceItemsDataAdapter.Fill
      If dataSet Is Nothing Then
        Throw New ArgumentNullException("dataSet")
      End If
      MaintenanceItemsSet = TryCast(dataSet, MaintenanceItemsDataSet)

      If (Not MaintenanceItemsSet Is Nothing) Then
        Return Fill(MaintenanceItemsSet)
      Else
        MaintenanceItemsSet = New MaintenanceItemsDataSet()
        Fill(MaintenanceItemsSet)
        dataSet.Merge(MaintenanceItemsSet)
        Return 0
      End If
    End Function

    ''' <summary>
    ''' startRow is zero-based: startRow 20 with maxRows 10 loads the rows numbered 21 to 30 in
    ''' MaintenanceItemID order. A negative maxRows loads all rows and ignores startRow. The method
    ''' returns 0 rather than the number of rows loaded.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As MaintenanceItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IMaintenanceItemsDataAdapter.FillPage
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        MaintenanceItemsSet = dataSet
        LoadChildMaintenanceitems(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    ''' <summary>
    ''' Cleanup in the Finally block disposes the store even when the count query throws.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IMaintenanceItemsDataAdapter.GetRecordCount
      Dim rc As Integer
      Try
        InitializeMembers()
        rc = GetInternalRecordCount()
      Finally
        Cleanup()
      End Try
      Return rc
    End Function

    Private Function GetInternalRecordCount() As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' The NOLOCK hint reads without taking shared locks, so the count can include rows from
      ' transactions that have not committed.
      cmMaintenanceItemsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [MaintenanceItems] WITH (NOLOCK) ", False)

      MaintenanceItemsSelect1 = cmMaintenanceItemsSelect1.FetchData()
      ' A DBNull first column is reported as a count of 0.
      If (MaintenanceItemsSelect1.IsDBNull(0) = True) Then
        recordCount = 0
      Else
        recordCount = MaintenanceItemsSelect1.GetInt32(0)
      End If

      MaintenanceItemsSelect1.Close()
      Return recordCount
    End Function

    ''' <summary>
    ''' The single Int32 parameter is built only on the first call, and the same array is returned
    ''' afterwards. Its Value starts as Nothing, which keeps Fill(MaintenanceItemsDataSet) loading
    ''' all rows until the caller sets it.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
      If Me.fillDataParameters Is Nothing Then
        Dim dbFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
        Dim fillParam0 As DbParameter = dbFactory.CreateParameter()
        fillParam0.ParameterName = "MaintenanceItemID"
        fillParam0.DbType = DbType.Int32
        MyClass.fillDataParameters = New DbParameter() {fillParam0}

      End If
      Return fillDataParameters
    End Function

    ''' <summary>
    ''' All changed rows are written inside one transaction. The first exception on any row, such as
    ''' a lock or concurrency failure, rolls back every statement already run and is rethrown, and
    ''' AcceptChanges runs only after Commit. A set that is not the typed class throws
    ''' ArgumentException after Cleanup. The method returns 0, not a count.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IMaintenanceItemsDataAdapter.Update
      InitializeMembers()
      MaintenanceItemsSet = TryCast(dataSet, MaintenanceItemsDataSet)
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      If Not MaintenanceItemsSet Is Nothing Then
        Try
          connDefault.BeginTransaction()


          For Each rowMaintenanceItems In MaintenanceItemsSet.MaintenanceItems
            ' Unchanged rows are skipped. ReadRowMaintenanceitems must run first because it sets
            ' Gx_mode, the captured originals and the delete flag, which together decide which
            ' write runs.
            If Helpers.IsRowChanged(rowMaintenanceItems) Then
              ReadRowMaintenanceitems()
              If (rowMaintenanceItems.RowState = DataRowState.Added) Then
                InsertMaintenanceitems()
              Else
                If _Gxremove Then
                  [Delete]()
                Else
                  UpdateMaintenanceitems()
                End If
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
        Cleanup()
        Throw New ArgumentException(resourceManager.GetString("nulldset"))
      End If
      Return 0
    End Function
    Private Sub LoadRowMaintenanceitems()
      AddRowMaintenanceitems()
    End Sub

    Private Sub ReadRowMaintenanceitems()
      Gx_mode = Mode.FromRowState(rowMaintenanceItems.RowState)


      ' An Added row has no Original version in ADO.NET, so its current values are captured
      ' instead.
      If rowMaintenanceItems.RowState <> DataRowState.Added Then
        m__MaintenanceItemDescriptionOriginal = rowMaintenanceItems("MaintenanceItemDescription", DataRowVersion.Original)
        m__AppComponentOriginal = rowMaintenanceItems("AppComponent", DataRowVersion.Original)
        m__MaintenanceItemDescriptionLongOriginal = rowMaintenanceItems("MaintenanceItemDescriptionLong", DataRowVersion.Original)
      Else
        m__MaintenanceItemDescriptionOriginal = rowMaintenanceItems("MaintenanceItemDescription")
        m__AppComponentOriginal = rowMaintenanceItems("AppComponent")
        m__MaintenanceItemDescriptionLongOriginal = rowMaintenanceItems("MaintenanceItemDescriptionLong")
      End If

      ' A Deleted row's current values can no longer be read, so the field is switched to a row
      ' cloned from its original version; the delete path takes the key from that clone.
      _Gxremove = (rowMaintenanceItems.RowState = DataRowState.Deleted)

      If (_Gxremove = True) Then
        rowMaintenanceItems = Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowMaintenanceItems)
      End If
    End Sub

    ''' <summary>
    ''' Looks up the row whose key is in rowMaintenanceItems. When the row is found, it overwrites
    ''' that row's columns from the database and sets RcdFound47 to 1; otherwise it sets RcdFound47
    ''' to 0.
    ''' </summary>
    Private Sub GetByPrimaryKey()
      Dim cmSelect As ReadWriteCommand

      cmSelect = connDefault.GetCommand("SELECT [MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong] FROM [MaintenanceItems] WITH (NOLOCK) WHERE [MaintenanceItemID] = @MaintenanceItemID ", False)

      ' Parameters are added only when the command has none, so a command that already carries
      ' them does not get a second set; their values are then set by position.
      If cmSelect.IDbCommand.Parameters.Count = 0 Then
        cmSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemID", DbType.Int32))
      End If
      cmSelect.SetParameter(0, rowMaintenanceItems("MaintenanceItemID"))


      Dim maintenanceItems As IDataReader
      maintenanceItems = cmSelect.FetchData()
      If cmSelect.HasMoreRows Then
        RcdFound47 = 1
        rowMaintenanceItems("MaintenanceItemID") = dsDefault.Db.GetInt32(maintenanceItems, 0)
        rowMaintenanceItems("MaintenanceItemDescription") = dsDefault.Db.GetString(maintenanceItems, 1)
        rowMaintenanceItems("AppComponent") = dsDefault.Db.GetString(maintenanceItems, 2)
        rowMaintenanceItems("MaintenanceItemDescriptionLong") = dsDefault.Db.GetString(maintenanceItems, 3)
        sMode47 = Gx_mode
        Gx_mode = StatementType.Select
        Gx_mode = sMode47
      Else
        RcdFound47 = 0
      End If
      maintenanceItems.Close()
    End Sub

    ''' <summary>
    ''' Runs for updates and deletes. It rereads the stored row under UPDLOCK, which holds an update
    ''' lock until the transaction ends, and compares the three non-key columns with the values
    ''' ReadRowMaintenanceitems captured. For example, a captured description "Pump" against a
    ''' stored "Pump seal" throws MaintenanceItemsDataChangedException, and Update then rolls back.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyMaintenanceitems()
      Dim cmSelect As ReadWriteCommand

      If Gx_mode <> StatementType.Insert Then
        cmSelect = connDefault.GetCommand("SELECT [MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong] FROM [MaintenanceItems] WITH (UPDLOCK) WHERE [MaintenanceItemID] = @MaintenanceItemID ", False)

        If cmSelect.IDbCommand.Parameters.Count = 0 Then
          cmSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemID", DbType.Int32))
        End If
        cmSelect.SetParameter(0, rowMaintenanceItems("MaintenanceItemID"))


        Dim maintenanceItems As IDataReader
        maintenanceItems = cmSelect.FetchData()


        ' The lock is checked before the columns are compared, so a locked row raises the locked
        ' exception rather than the changed one.
        If cmSelect.Locked Then
          maintenanceItems.Close()
          Throw New MaintenanceItemsDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("MaintenanceItems")))
        End If

        ' A row that no longer exists also counts as changed. Each column is compared with
        ' ObjectStringEquals on the captured object and the stored string.
        If (cmSelect.HasMoreRows = False OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__MaintenanceItemDescriptionOriginal, dsDefault.Db.GetString(maintenanceItems, 1))) OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__AppComponentOriginal, dsDefault.Db.GetString(maintenanceItems, 2)) OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__MaintenanceItemDescriptionLongOriginal, dsDefault.Db.GetString(maintenanceItems, 3)) Then
          maintenanceItems.Close()
          Throw New MaintenanceItemsDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("MaintenanceItems")))
        End If
        maintenanceItems.Close()
      End If
    End Sub

    Private Sub InsertMaintenanceitems()


      Dim cmInsert As ReadWriteCommand
      ' The Updating event, raised by AfterConfirmMaintenanceitems, comes before the parameters
      ' are set, so values a handler writes into the row are the ones inserted.
      CheckOptimisticConcurrencyMaintenanceitems()
      AfterConfirmMaintenanceitems()
      ' MaintenanceItemID is left out of the column list and read back from SCOPE_IDENTITY. SQL
      ' Server returns that value as a decimal, hence GetDecimal followed by Convert.ToInt32 into
      ' the row.
      cmInsert = connDefault.GetCommand("INSERT INTO [MaintenanceItems] ([MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (@MaintenanceItemDescription, @AppComponent, @MaintenanceItemDescriptionLong); SELECT SCOPE_IDENTITY()", False)

      If cmInsert.IDbCommand.Parameters.Count = 0 Then
        cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemDescription", DbType.AnsiString, 50))
        cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppComponent", DbType.AnsiString, 50))
        cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemDescriptionLong", DbType.AnsiString, 200))
      End If
      cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.KeepCurrentRow
      cmInsert.SetParameter(0, rowMaintenanceItems("MaintenanceItemDescription"))
      cmInsert.SetParameter(1, rowMaintenanceItems("AppComponent"))
      cmInsert.SetParameter(2, rowMaintenanceItems("MaintenanceItemDescriptionLong"))

      Dim ADOResultsMaintenanceitems As IDataReader
      ADOResultsMaintenanceitems = cmInsert.FetchData()
      rowMaintenanceItems.MaintenanceItemID = Convert.ToInt32(ADOResultsMaintenanceitems.GetDecimal(0))
      ADOResultsMaintenanceitems.Close()
      ' Updated is raised after the new key is stored, so handlers see the generated
      ' MaintenanceItemID.
      OnMaintenanceItemsUpdated(New MaintenanceItemsEventArgs(rowMaintenanceItems, StatementType.Insert))
      EndLevelMaintenanceitems()
    End Sub

    Private Sub UpdateMaintenanceitems()


      Dim cmUpdate As ReadWriteCommand
      CheckOptimisticConcurrencyMaintenanceitems()
      AfterConfirmMaintenanceitems()
      ' Every non-key column is written from the row's current values and matched on
      ' MaintenanceItemID; parameters 0 to 3 follow the order in which they are added below.
      cmUpdate = connDefault.GetCommand("UPDATE [MaintenanceItems] SET [MaintenanceItemDescription]=@MaintenanceItemDescription, [AppComponent]=@AppComponent, [MaintenanceItemDescriptionLong]=@MaintenanceItemDescriptionLong  WHERE [MaintenanceItemID] = @MaintenanceItemID", False)

      If cmUpdate.IDbCommand.Parameters.Count = 0 Then
        cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemDescription", DbType.AnsiString, 50))
        cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppComponent", DbType.AnsiString, 50))
        cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemDescriptionLong", DbType.AnsiString, 200))
        cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemID", DbType.Int32))
      End If
      cmUpdate.SetParameter(0, rowMaintenanceItems("MaintenanceItemDescription"))
      cmUpdate.SetParameter(1, rowMaintenanceItems("AppComponent"))
      cmUpdate.SetParameter(2, rowMaintenanceItems("MaintenanceItemDescriptionLong"))
      cmUpdate.SetParameter(3, rowMaintenanceItems("MaintenanceItemID"))

      cmUpdate.ExecuteStmt()
      OnMaintenanceItemsUpdated(New MaintenanceItemsEventArgs(rowMaintenanceItems, StatementType.Update))
      EndLevelMaintenanceitems()
    End Sub

    Private Sub [Delete]()
      ' Gx_mode is forced to Delete, so the concurrency check runs and the Updating event reports
      ' Delete.
      Gx_mode = StatementType.Delete
      Dim cmDelete As ReadWriteCommand
      CheckOptimisticConcurrencyMaintenanceitems()
      AfterConfirmMaintenanceitems()
      cmDelete = connDefault.GetCommand("DELETE FROM [MaintenanceItems]  WHERE [MaintenanceItemID] = @MaintenanceItemID", False)

      If cmDelete.IDbCommand.Parameters.Count = 0 Then
        cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemID", DbType.Int32))
      End If
      cmDelete.ErrorMask = cmDelete.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
      cmDelete.SetParameter(0, rowMaintenanceItems("MaintenanceItemID"))

      cmDelete.ExecuteStmt()
      OnMaintenanceItemsUpdated(New MaintenanceItemsEventArgs(rowMaintenanceItems, StatementType.Delete))
      ' The cloned row is deleted only after the Updated event, so handlers still see its values.
      ' Gx_mode is saved before EndLevelMaintenanceitems and restored after it.
      rowMaintenanceItems.Delete()
      sMode47 = Gx_mode
      Gx_mode = StatementType.Delete
      EndLevelMaintenanceitems()
      Gx_mode = sMode47
    End Sub

    Private Sub EndLevelMaintenanceitems()
      IsModified = 0
    End Sub


    ''' <summary>
    ''' Builds the same three query shapes as ScanStartMaintenanceitems, but filtered to one key
    ''' whose value comes from rowMaintenanceItems. With FillByMaintenanceItemID's start of 0 and
    ''' maxRows of -1, the result is the plain ordered select.
    ''' </summary>
    Private Sub ScanByMaintenanceItemID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Me.m_WhereString = " WHERE TM1.[MaintenanceItemID] = @MaintenanceItemID"

      If maxRows >= 0 Then
        If startRow = 0 Then
          Me.scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString47 & "  FROM [MaintenanceItems] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MaintenanceItemID]"
        Else
          Me.scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString47 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MaintenanceItemID] ) AS DK_PAGENUM   FROM [MaintenanceItems] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        Me.scmdbuf = "SELECT " & m_SelectString47 & " FROM [MaintenanceItems] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MaintenanceItemID] "

      End If
      cmMaintenanceItemsSelect4 = connDefault.GetCommand(scmdbuf, False)
      If cmMaintenanceItemsSelect4.IDbCommand.Parameters.Count = 0 Then
        cmMaintenanceItemsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemID", DbType.Int32))
      End If
      cmMaintenanceItemsSelect4.SetParameter(0, rowMaintenanceItems("MaintenanceItemID"))

      MaintenanceItemsSelect4 = cmMaintenanceItemsSelect4.FetchData()
      ' RcdFound47 is cleared before ScanLoadMaintenanceitems, so it reflects only this query's
      ' first row.
      RcdFound47 = 0
      ScanLoadMaintenanceitems()
      LoadDataMaintenanceitems(maxRows)
    End Sub

    Private Sub ScanStartMaintenanceitems(ByVal startRow As Integer, ByVal maxRows As Integer)
      Me.m_WhereString = ""

      ' maxRows 10 at start 0 becomes SELECT TOP 10. A start of 20 with maxRows 10 wraps the query
      ' in ROW_NUMBER and keeps DK_PAGENUM values 21 to 30. A negative maxRows drops both limits.
      If maxRows >= 0 Then
        If startRow = 0 Then
          Me.scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString47 & "  FROM [MaintenanceItems] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MaintenanceItemID]"
        Else
          Me.scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString47 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MaintenanceItemID] ) AS DK_PAGENUM   FROM [MaintenanceItems] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        Me.scmdbuf = "SELECT " & m_SelectString47 & " FROM [MaintenanceItems] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MaintenanceItemID] "

      End If
      cmMaintenanceItemsSelect4 = connDefault.GetCommand(scmdbuf, False)
      MaintenanceItemsSelect4 = cmMaintenanceItemsSelect4.FetchData()
      RcdFound47 = 0
      ScanLoadMaintenanceitems()
      LoadDataMaintenanceitems(maxRows)
    End Sub


    ''' <summary>
    ''' Advances the shared reader, stores whether a record was read in HasMoreRows, and loads that
    ''' record; RcdFound47 stays at 0 once the reader is exhausted.
    ''' </summary>
    Private Sub ScanNextMaintenanceitems()
      cmMaintenanceItemsSelect4.HasMoreRows = MaintenanceItemsSelect4.Read()
      RcdFound47 = 0
      ScanLoadMaintenanceitems()
    End Sub


    ''' <summary>
    ''' Copies the reader's current record, by ordinals 0 to 3 in m_SelectString47 order, into
    ''' whichever row rowMaintenanceItems holds, and sets RcdFound47 to 1. When there is no current
    ''' record, nothing in the row changes.
    ''' </summary>
    Private Sub ScanLoadMaintenanceitems()
      Gx_mode = StatementType.Select
      If cmMaintenanceItemsSelect4.HasMoreRows Then
        RcdFound47 = 1
        rowMaintenanceItems("MaintenanceItemID") = dsDefault.Db.GetInt32(MaintenanceItemsSelect4, 0)
        rowMaintenanceItems("MaintenanceItemDescription") = dsDefault.Db.GetString(MaintenanceItemsSelect4, 1)
        rowMaintenanceItems("AppComponent") = dsDefault.Db.GetString(MaintenanceItemsSelect4, 2)
        rowMaintenanceItems("MaintenanceItemDescriptionLong") = dsDefault.Db.GetString(MaintenanceItemsSelect4, 3)
      End If
    End Sub

    ''' <summary>
    ''' Closes the scan reader; LoadDataMaintenanceitems calls this once its loop ends.
    ''' </summary>
    Private Sub ScanEndMaintenanceitems()
      MaintenanceItemsSelect4.Close()
    End Sub
    Private Sub AfterConfirmMaintenanceitems()

      ' The row and the current Gx_mode go to Updating handlers before the insert, update or
      ' delete statement is built.
      OnMaintenanceItemsUpdating(New MaintenanceItemsEventArgs(rowMaintenanceItems, Gx_mode))
    End Sub

    Private Sub CreateNewRowMaintenanceitems()
      rowMaintenanceItems = MaintenanceItemsSet.MaintenanceItems.NewMaintenanceItemsRow()
    End Sub
    ''' <summary>
    ''' BeginLoadData suspends notifications, index maintenance and constraint checks while rows are
    ''' added. The EnforceConstraints value saved beforehand is restored after EndLoadData.
    ''' </summary>
    Private Sub LoadChildMaintenanceitems(ByVal startRow As Integer, ByVal maxRows As Integer)
      CreateNewRowMaintenanceitems()
      Dim original As Boolean = MaintenanceItemsSet.EnforceConstraints
      MaintenanceItemsSet.MaintenanceItems.BeginLoadData()
      ScanStartMaintenanceitems(startRow, maxRows)
      MaintenanceItemsSet.MaintenanceItems.EndLoadData()
      MaintenanceItemsSet.EnforceConstraints = original

    End Sub

    ''' <summary>
    ''' ScanLoadMaintenanceitems first reloads the already-read first record into the current row.
    ''' Each pass then adds that row, creates a fresh detached row and reads the next record into
    ''' it, so the row left after the last pass is never added. maxRows -1 never equals the
    ''' non-negative nRows, so that case reads until the reader ends, while maxRows 10 stops after
    ''' 10 rows.
    ''' </summary>
    Private Sub LoadDataMaintenanceitems(ByVal maxRows As Integer)
      Dim nRows As Integer = 0
      If RcdFound47 <> 0 Then
        ScanLoadMaintenanceitems()
        Do While RcdFound47 <> 0 AndAlso nRows <> maxRows
          nRows = nRows + 1
          LoadRowMaintenanceitems()
          CreateNewRowMaintenanceitems()
          ScanNextMaintenanceitems()
        Loop
      End If
      ' The loop leaves RcdFound47 at 0 once the reader runs out, so it is set back to 1 whenever
      ' any row was added; callers read it as "found".
      If nRows > 0 Then
        RcdFound47 = 1
      End If
      ScanEndMaintenanceitems()
      ' Points the shared field at the last row in the table rather than at the leftover detached
      ' row.
      If MaintenanceItemsSet.MaintenanceItems.Count > 0 Then
        rowMaintenanceItems = MaintenanceItemsSet.MaintenanceItems(MaintenanceItemsSet.MaintenanceItems.Count - 1)
      End If
    End Sub

    Private Sub LoadByMaintenanceItemID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim original As Boolean = MaintenanceItemsSet.EnforceConstraints
      MaintenanceItemsSet.MaintenanceItems.BeginLoadData()
      ScanByMaintenanceItemID(startRow, maxRows)
      MaintenanceItemsSet.MaintenanceItems.EndLoadData()
      MaintenanceItemsSet.EnforceConstraints = original

      If MaintenanceItemsSet.MaintenanceItems.Count > 0 Then
        ' As in LoadDataMaintenanceitems, this leaves the shared field on the table's last row
        ' whenever the table has any rows.
        rowMaintenanceItems = MaintenanceItemsSet.MaintenanceItems(MaintenanceItemsSet.MaintenanceItems.Count - 1)
      End If
    End Sub
    Private Sub AddRowMaintenanceitems()
      MaintenanceItemsSet.MaintenanceItems.AddMaintenanceItemsRow(rowMaintenanceItems)
    End Sub

    ''' <summary>
    ''' Handlers of both events below receive the adapter, the row being written and the statement
    ''' type.
    ''' </summary>
    Public Delegate Sub MaintenanceItemsUpdateEventHandler(ByVal sender As Object, ByVal e As MaintenanceItemsEventArgs)

    Public Event MaintenanceItemsUpdated As MaintenanceItemsUpdateEventHandler
    ''' <summary>
    ''' Raised after each insert, update or delete statement has run, inside the still-open
    ''' transaction.
    ''' </summary>
    Private Sub OnMaintenanceItemsUpdated(ByVal e As MaintenanceItemsEventArgs)
      If (Not MaintenanceItemsUpdatedEvent Is Nothing) Then
        RaiseEvent MaintenanceItemsUpdated(Me, e)
      End If
    End Sub

    Public Event MaintenanceItemsUpdating As MaintenanceItemsUpdateEventHandler
    ''' <summary>
    ''' Raised through AfterConfirmMaintenanceitems before each write statement and after the
    ''' concurrency check.
    ''' </summary>
    Private Sub OnMaintenanceItemsUpdating(ByVal e As MaintenanceItemsEventArgs)
      If (Not MaintenanceItemsUpdatingEvent Is Nothing) Then
        RaiseEvent MaintenanceItemsUpdating(Me, e)
      End If
    End Sub


    ''' <summary>
    ''' Disposes the DataStore that InitializeMembers created; the next public call builds a new
    ''' one.
    ''' </summary>
    Protected Sub Cleanup()
      dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets per-call state before each public operation. The three Original fields start as new
    ''' Objects until ReadRowMaintenanceitems replaces them.
    ''' </summary>
    Private Sub Initialize()
      resourceManager = Deklarit.Utils.ResourceManager.Instance
      resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())


      RcdFound47 = 0
      scmdbuf = ""
      recordCount = 0
      _Gxremove = False

      m__MaintenanceItemDescriptionOriginal = New Object
      m__AppComponentOriginal = New Object
      m__MaintenanceItemDescriptionLongOriginal = New Object
      IsModified = 0
      m_WhereString = ""


      ' An explicitly set Transaction is kept. Otherwise the transaction stored in the thread's
      ' named data slot, if any, is used, so work started elsewhere on the same thread joins it.
      If Transaction Is Nothing Then
        Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
    End Sub

    ' ------------------------------------------------------
    ' The following code implements a MaintenanceItemsEventArgs class to be passed on the
    ' events generated by MaintenanceItemsDataAdapter
    ' ------------------------------------------------------
    Public Class MaintenanceItemsEventArgs
      Inherits EventArgs

      Public ReadOnly Property StatementType() As StatementType
        Get
          Return m_statementType
        End Get
      End Property

      ''' <summary>
      ''' Row has a setter, so a handler can swap the row object in the arguments; the adapter does
      ''' not read the row back after raising an event.
      ''' </summary>
      Public Sub New(ByVal row As MaintenanceItemsDataSet.MaintenanceItemsRow, ByVal statementType As StatementType)
        m_dataRow = row
        m_statementType = statementType
      End Sub

      Public Property Row() As MaintenanceItemsDataSet.MaintenanceItemsRow
        Get
          Return m_dataRow
        End Get
        Set(ByVal Value As MaintenanceItemsDataSet.MaintenanceItemsRow)
          m_dataRow = Value
        End Set
      End Property

      Private m_statementType As StatementType
      Private m_dataRow As MaintenanceItemsDataSet.MaintenanceItemsRow
    End Class

    ' ------------------------------------------------------
    ' The following code implements a set of MaintenanceItemsDataAdapter exception
    ' classes. The exceptions can be thrown by the MaintenanceItemsDataAdapter methods.
    ' ------------------------------------------------------
    <Serializable()>
    Public Class MaintenanceItemsNotFoundException
      Inherits Deklarit.DataNotFoundException
      ''' <summary>
      ''' Each of the three exception classes offers the same four constructors, each of which
      ''' passes its arguments straight to the base exception.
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
      ''' This protected constructor rebuilds the exception during deserialization, as the
      ''' Serializable attribute expects.
      ''' </summary>
      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class
    <Serializable()>
    Public Class MaintenanceItemsDataLockedException
      Inherits Deklarit.DataLockedException
      ''' <summary>
      ''' Thrown by the concurrency check when the command reports the stored row as locked.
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
      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class
    <Serializable()>
    Public Class MaintenanceItemsDataChangedException
      Inherits Deklarit.DataChangedException
      ''' <summary>
      ''' Thrown by the concurrency check when the stored row is missing or differs from the
      ''' captured originals.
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
      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class

  End Class
End Namespace
