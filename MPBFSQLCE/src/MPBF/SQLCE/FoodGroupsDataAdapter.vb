' Loads rows of the FoodGroups table from a SQL Server Compact database into a typed
' FoodGroupsDataSet and writes changed rows back, behind the IDataAdapter contract. The filling,
' counting and updating methods first run InitializeMembers to reset state and build a new
' DataStore, take a connection bound to the current transaction, and call Cleanup in a Finally
' block to dispose that store. Reads go through one scan command and reader held in fields, and a
' shared working row rowFoodGroups that the Scan helpers fill; RcdFound34 tells each step whether
' the reader is on a row. Update walks the changed rows, sends each to insert, update or delete by
' its row state, raises FoodGroupsUpdating before and FoodGroupsUpdated after each statement, and
' commits or rolls back everything as one transaction.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe
Imports System.Environment
Imports System.Globalization
Imports System.Reflection
Imports System.Resources
Imports System.Threading

Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.DefnImportUtils
Imports Deklarit.Utils.DataSetUtil
Imports vellaLix.MPBF.IDL


Namespace MPBF.SQLCE
Public Class FoodGroupsDataAdapter
   Implements IDataAdapter
   Implements IFoodGroupsDataAdapter


   ''' <summary>
   ''' The typed dataset of the current call; every Fill, FillPage and Update replaces it, so the
   ''' adapter works on one caller's dataset at a time.
   ''' </summary>
   Private FoodGroupsSet As FoodGroupsDataSet

   ''' <summary>
   ''' Passed to GetReadWriteConnection on every call; when it is still Nothing, Initialize takes it
   ''' from the thread's named data slot.
   ''' </summary>
   Private daCurrentTransaction As IDbTransaction

   ''' <summary>
   ''' Working row shared by the helpers: on reads it is a detached new row that ScanLoadFoodgroups
   ''' fills and AddRowFoodgroups adds; in Update it is the For Each loop variable itself.
   ''' </summary>
   Private rowFoodGroups As FoodGroupsDataSet.FoodGroupsRow

   ''' <summary>
   ''' Built lazily by GetFillParameters; once a caller sets the first parameter's Value,
   ''' Fill(FoodGroupsDataSet) loads only that FoodGroupID instead of the whole table.
   ''' </summary>
   Private fillDataParameters As SqlCeParameter()
   ''' <summary>
   ''' Column order here fixes the reader ordinals 0 and 1 that ScanLoadFoodgroups reads.
   ''' </summary>
   Private ReadOnly m_SelectString34 As String = "TM1.[FoodGroupID], TM1.[FoodGroup]"

   ' Events --------------------------------------------
   Public Delegate Sub FoodGroupsUpdateEventHandler(ByVal sender As Object, ByVal e As FoodGroupsEventArgs)
   ''' <summary>
   ''' Raised after each insert, update or delete statement has executed, carrying the row and its
   ''' statement type.
   ''' </summary>
   Public Event FoodGroupsUpdated As FoodGroupsUpdateEventHandler
   ''' <summary>
   ''' Raised before each statement runs, with the statement type taken from Gx_mode, so handlers
   ''' see the row before it reaches the database.
   ''' </summary>
   Public Event FoodGroupsUpdating As FoodGroupsUpdateEventHandler

   ' Declarations --------------------------------------
   Private RcdFound34 As Short
   Private IsModified As Short
   Private recordCount As Integer
   Private scmdbuf As String
   Private m_WhereString As String

   ' Fields --------------------------------------------
   Private _Gxremove As Boolean


   ''' <summary>
   ''' Created anew by InitializeMembers on each call and disposed by Cleanup; the connection and
   ''' the Db value readers come from it.
   ''' </summary>
   Private dsDefault As DataStore

   Private resourceManager As System.Resources.ResourceManager
   Private resourceManagerTables As System.Resources.ResourceManager
   ' Methods -------------------------------------------
   Private Sub InitializeMembers()
      FoodGroupsSet = New FoodGroupsDataSet
      Initialize()
      ' Initialize runs before the store is built so the resource managers and the transaction
      ' from the thread slot are in place first.
      dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
   End Sub

   Private connDefault As ReadWriteConnection
   Private cmFoodGroupsSelect1 As ReadWriteCommand
   Private FoodGroupsSelect1 As IDataReader
   ''' <summary>
   ''' Scan command and its open reader, shared by the Scan and Skip helpers; ScanEndFoodgroups must
   ''' close the reader once loading ends.
   ''' </summary>
   Private cmFoodGroupsSelect3 As ReadWriteCommand
   Private FoodGroupsSelect3 As IDataReader
   Private Gx_mode As StatementType
   Private sMode34 As StatementType
   Private m__FoodGroupOriginal As Object

   Public Property Transaction() As IDbTransaction
      Get
         Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
         daCurrentTransaction = Value
      End Set
   End Property

   ''' <summary>
   ''' Always reports Passthrough; any value assigned is discarded.
   ''' </summary>
   Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
      Get
         Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)
      End Set
   End Property

   ''' <summary>
   ''' Always reports Ignore; any value assigned is discarded.
   ''' </summary>
   Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
      Get
         Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)
      End Set
   End Property

   ''' <summary>
   ''' Returns a new empty collection on each read, so mappings added to it are lost.
   ''' </summary>
   ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
      Get
         Return New System.Data.Common.DataTableMappingCollection()
      End Get
   End Property

   ''' <summary>
   ''' Reads no schema from the database and ignores schemaType: it copies the dataset's existing
   ''' tables into an array, and a dataset with no tables gives an upper bound of -1, so an empty
   ''' array.
   ''' </summary>
   Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
      Dim dt(dataSet.Tables.Count - 1) As DataTable
      dataSet.Tables.CopyTo(dt, 0)
      Return dt
   End Function


   Public Overridable Function Fill(ByVal dataSet As FoodGroupsDataSet, ByVal dataRecord As IDataRecord) As Integer
      ' The FoodGroupID value is cast to String; a DBNull key fails the cast.
      Return Fill(dataSet, CType(dataRecord.Item("FoodGroupID"), String))
   End Function

   Public Overridable Function Fill(ByVal dataSet As FoodGroupsDataSet, ByVal dataRecord As DataRow) As Integer
      Return Fill(dataSet, CType(dataRecord.Item("FoodGroupID"), String))
   End Function

   ''' <summary>
   ''' Returns 0, not a row count; a missing key raises FoodGroupsNotFoundException whose message
   ''' comes from the "inex" resource with the table name from the Tables resources.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As FoodGroupsDataSet, ByVal foodGroupID As String) As Integer Implements IFoodGroupsDataAdapter.Fill
      If Not FillByFoodGroupID(dataSet, foodGroupID) Then
         Throw New FoodGroupsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("FoodGroups")))
      End If
      Return 0
   End Function
   Public Overridable Function Fill(ByVal dataSet As FoodGroupsDataSet) As Integer Implements IFoodGroupsDataAdapter.Fill
      ' A filter value set through GetFillParameters turns this into a single-key fill; otherwise
      ' all rows load, since startRow 0 skips none and maxRows -1 is never equal to the scanned
      ' count.
      If fillDataParameters IsNot Nothing AndAlso fillDataParameters(0).Value IsNot Nothing Then
         Fill(dataSet, fillDataParameters(0).Value.ToString())

      Else
         Try

            InitializeMembers()
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            FoodGroupsSet = dataSet
            LoadChildFoodgroups(0, -1)
            ' Marks the loaded rows Unchanged so a later Update does not write them back.
            dataSet.AcceptChanges()

         Finally
            Cleanup()
         End Try
      End If
      Return 0
   End Function
   ''' <summary>
   ''' A detached row carrying only the key serves as the parameter source for ScanByFoodGroupID;
   ''' RcdFound34 is still read after Cleanup and is nonzero only when a row was loaded.
   ''' </summary>
   Public Overridable Function FillByFoodGroupID(ByVal dataSet As FoodGroupsDataSet, ByVal foodGroupID As String) As Boolean Implements IFoodGroupsDataAdapter.FillByFoodGroupID
      InitializeMembers()
      Try
         connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
         FoodGroupsSet = dataSet
         rowFoodGroups = FoodGroupsSet.FoodGroups.NewFoodGroupsRow()
         rowFoodGroups.FoodGroupID = foodGroupID
         LoadByFoodGroupID(0, -1)
         dataSet.AcceptChanges()
      Finally
         Cleanup()
      End Try
      If (RcdFound34 = 0) Then
         Return False
      End If
      Return True
   End Function

   Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IFoodGroupsDataAdapter.Fill
      ' A typed dataset is filled directly; any other DataSet gets a new typed set filled and then
      ' merged into it.
      FoodGroupsSet = TryCast(dataSet, FoodGroupsDataSet)
      If FoodGroupsSet IsNot Nothing Then
         Return Fill(FoodGroupsSet)
      Else
         FoodGroupsSet = New FoodGroupsDataSet
         Fill(FoodGroupsSet)
         dataSet.Merge(FoodGroupsSet)
         Return 0
      End If

   End Function

   ''' <summary>
   ''' Skips startRow rows in FoodGroupID order and loads at most maxRows; for example startRow 10
   ''' and maxRows 5 load the 11th to 15th rows, maxRows 0 loads none and a negative maxRows has no
   ''' limit.
   ''' </summary>
   Public Overridable Function FillPage(ByVal dataSet As FoodGroupsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodGroupsDataAdapter.FillPage
      InitializeMembers()
      Try
         connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
         FoodGroupsSet = dataSet
         LoadChildFoodgroups(startRow, maxRows)
         dataSet.AcceptChanges()
      Finally
         Cleanup()
      End Try
      Return 0
   End Function


   ''' <summary>
   ''' Counts every row in the table, ignoring any filter value in the fill parameters.
   ''' </summary>
   Public Overridable Function GetRecordCount() As Integer Implements IFoodGroupsDataAdapter.GetRecordCount
      Dim result As Integer
      Try
         InitializeMembers()
         result = GetInternalRecordCount()
      Finally
         Cleanup()
      End Try
      Return result
   End Function

   Private Function GetInternalRecordCount() As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      cmFoodGroupsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [FoodGroups] ", False)
      FoodGroupsSelect1 = cmFoodGroupsSelect1.FetchData()
      ' COUNT(*) yields one value; a null there is treated as zero.
      If FoodGroupsSelect1.IsDBNull(0) Then
         recordCount = 0
      Else
         recordCount = FoodGroupsSelect1.GetInt32(0)
      End If
      FoodGroupsSelect1.Close()
      Return recordCount
   End Function

   ''' <summary>
   ''' The same array is returned on each call, so a Value set on its element is what the next
   ''' Fill(FoodGroupsDataSet) reads.
   ''' </summary>
   Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
      If fillDataParameters Is Nothing Then
         Dim param1 As New SqlCeParameter("FoodGroupID", SqlDbType.NChar)
         fillDataParameters = New SqlCeParameter() {param1}

      End If
      Return fillDataParameters
   End Function

   Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IFoodGroupsDataAdapter.Update
      InitializeMembers()
      FoodGroupsSet = TryCast(dataSet, FoodGroupsDataSet)
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      If FoodGroupsSet IsNot Nothing Then
         Try
            ' All statements of one Update share this transaction, so a failure on any row undoes
            ' the rows already written.
            connDefault.BeginTransaction()

            ' The loop variable is the shared field, which is how ReadRowFoodgroups and the
            ' insert, update and delete helpers see the current row.
            For Each rowFoodGroups In FoodGroupsSet.FoodGroups
               If Not Helpers.IsRowChanged(rowFoodGroups) Then
                  Continue For
               End If
               ReadRowFoodgroups()
               ' Added rows are inserted; of the rest, rows ReadRowFoodgroups flagged as deleted
               ' are removed and the remaining modified rows are updated.
               If rowFoodGroups.RowState = DataRowState.Added Then
                  InsertFoodgroups()
               ElseIf _Gxremove Then
                  Delete()
               Else
                  UpdateFoodgroups()
               End If
            Next
            connDefault.Commit()
            ' Row states are reset only after the commit succeeds; on failure the dataset keeps
            ' its pending changes.
            dataSet.AcceptChanges()
         Catch ex As Exception
            ' Covers duplicate keys, foreign key refusals and handler exceptions from the events
            ' alike.
            connDefault.Rollback()
            Throw ex
         Finally
            Cleanup()
         End Try
      Else
         Cleanup()
         ' Only a typed FoodGroupsDataSet can be saved; the store is disposed before the argument
         ' error is raised.
         Throw New ArgumentException(resourceManager.GetString("nulldset"))
      End If
      Return 0
   End Function

   Private Sub LoadRowFoodgroups()
      AddRowFoodgroups()
   End Sub

   ''' <summary>
   ''' Sets Gx_mode from the row state and the flag for deleted rows, and swaps a deleted row for a
   ''' copy of its original values, since the current values of a deleted DataRow cannot be read and
   ''' Delete still needs the key.
   ''' </summary>
   Private Sub ReadRowFoodgroups()
      Gx_mode = Mode.FromRowState(rowFoodGroups.RowState)
      If Not (rowFoodGroups.RowState = DataRowState.Added) Then
         m__FoodGroupOriginal = rowFoodGroups.Item("FoodGroup", DataRowVersion.Original)
      Else
         m__FoodGroupOriginal = rowFoodGroups("FoodGroup")
      End If
      _Gxremove = (rowFoodGroups.RowState = DataRowState.Deleted)
      If _Gxremove Then
         rowFoodGroups = CType(CloneOriginalDataRow(rowFoodGroups), FoodGroupsDataSet.FoodGroupsRow)
      End If
   End Sub

   Private Sub GetByPrimaryKey()
      Dim cmd As ReadWriteCommand
      cmd = connDefault.GetNewCommand("SELECT [FoodGroupID], [FoodGroup] FROM [FoodGroups] WHERE [FoodGroupID] = ? ", False)
      If cmd.IDbCommand.Parameters.Count = 0 Then
         cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
      End If
      cmd.SetParameter(0, rowFoodGroups("FoodGroupID"))

      Dim fetchDataReader34 As IDataReader
      fetchDataReader34 = cmd.FetchData()

      If cmd.HasMoreRows Then
         RcdFound34 = 1
         rowFoodGroups("FoodGroupID") = dsDefault.Db.GetString(fetchDataReader34, 0)
         rowFoodGroups("FoodGroup") = dsDefault.Db.GetString(fetchDataReader34, 1)
         sMode34 = Gx_mode
         Gx_mode = StatementType.Select
         Gx_mode = sMode34
      Else
         RcdFound34 = 0
      End If
      fetchDataReader34.Close()

   End Sub
   Private Sub InsertFoodgroups()
      Dim cmd As ReadWriteCommand
      AfterConfirmFoodgroups()
      cmd = connDefault.GetNewCommand("INSERT INTO [FoodGroups] ([FoodGroupID], [FoodGroup]) VALUES (?, ?)", False)
      ' Parameters are added only when the command has none, so a command that already carries
      ' them does not get duplicates.
      If cmd.IDbCommand.Parameters.Count = 0 Then
         cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
         cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroup", SqlDbType.NVarChar, 350))
      End If
      ' With the duplicate bit in the mask a key clash is reported through DupKey, which is turned
      ' into FoodGroupsDuplicateKeyException and so rolls back the whole Update.
      cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.Duplicate
      cmd.SetParameter(0, rowFoodGroups("FoodGroupID"))
      cmd.SetParameter(1, rowFoodGroups("FoodGroup"))

      cmd.ExecuteStmt()
      If cmd.DupKey Then
         Throw New FoodGroupsDuplicateKeyException(resourceManager.GetString("noupdate"))
      End If
      OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Insert))
      EndLevelFoodgroups()
   End Sub

   ''' <summary>
   ''' The parameter order follows the placeholders, name first and key second; the key column
   ''' itself is never set, and the WHERE uses the row's current FoodGroupID.
   ''' </summary>
   Private Sub UpdateFoodgroups()
      Dim cmd As ReadWriteCommand
      AfterConfirmFoodgroups()
      cmd = connDefault.GetNewCommand("UPDATE [FoodGroups] SET [FoodGroup]=?  WHERE [FoodGroupID] = ?", False)
      If cmd.IDbCommand.Parameters.Count = 0 Then
         cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroup", SqlDbType.NVarChar, 350))
         cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
      End If
      cmd.SetParameter(0, rowFoodGroups("FoodGroup"))
      cmd.SetParameter(1, rowFoodGroups("FoodGroupID"))
      cmd.ExecuteStmt()
      OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Update))
      EndLevelFoodgroups()
   End Sub

   Private Sub Delete()
      Dim cmd As ReadWriteCommand
      Gx_mode = StatementType.Delete
      AfterConfirmFoodgroups()
      cmd = connDefault.GetNewCommand("DELETE FROM [FoodGroups]  WHERE [FoodGroupID] = ?", False)
      If cmd.IDbCommand.Parameters.Count = 0 Then
         cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
      End If
      ' With the foreign key bit in the mask a refused delete sets ForeignKeyError instead of
      ' failing at once, letting CheckDeleteErrorsFoodgroups name the referencing table.
      cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
      cmd.SetParameter(0, rowFoodGroups("FoodGroupID"))

      cmd.ExecuteStmt()
      If cmd.ForeignKeyError Then
         CheckDeleteErrorsFoodgroups()
      End If
      OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Delete))
      ' Acts on the working row, which for deleted rows is the copy made by ReadRowFoodgroups.
      rowFoodGroups.Delete()
      sMode34 = Gx_mode
      Gx_mode = StatementType.Delete
      EndLevelFoodgroups()
      Gx_mode = sMode34
   End Sub
   ''' <summary>
   ''' Throws only when a FoodCategory row still points at this FoodGroupID, closing the reader
   ''' first; when none is found it returns without raising anything.
   ''' </summary>
   Private Sub CheckDeleteErrorsFoodgroups()
      Dim cmd As ReadWriteCommand
      cmd = connDefault.GetNewCommand("SELECT [FoodCategoryID] FROM [FoodCategory] WHERE [FoodGroupID] = ? ", False)
      If cmd.IDbCommand.Parameters.Count = 0 Then
         cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
      End If
      cmd.SetParameter(0, rowFoodGroups("FoodGroupID"))
      Dim deleteErrorsDataReader As IDataReader
      deleteErrorsDataReader = cmd.FetchData()
      If cmd.HasMoreRows Then
         deleteErrorsDataReader.Close()
         Throw New FoodCategoryInvalidDeleteException(String.Format(resourceManager.GetString("del"), "FoodCategory"))
      End If
      deleteErrorsDataReader.Close()
   End Sub

   Private Sub EndLevelFoodgroups()
      IsModified = 0
   End Sub

   ''' <summary>
   ''' startRow and maxRows are not applied here; LoadDataFoodgroups applies them. The key comes
   ''' from the working row the caller set up.
   ''' </summary>
   Private Sub ScanByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
      m_WhereString = " WHERE TM1.[FoodGroupID] = ?"

      Dim sqlString As String
      sqlString = "SELECT " + m_SelectString34 + "  FROM [FoodGroups] TM1" + m_WhereString + "  ORDER BY TM1.[FoodGroupID] "
      cmFoodGroupsSelect3 = connDefault.GetNewCommand(sqlString, False)
      If cmFoodGroupsSelect3.IDbCommand.Parameters.Count = 0 Then
         cmFoodGroupsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
      End If
      cmFoodGroupsSelect3.SetParameter(0, rowFoodGroups("FoodGroupID"))
      FoodGroupsSelect3 = cmFoodGroupsSelect3.FetchData()
      ' Cleared so ScanLoadFoodgroups sets it only when the reader actually has a row.
      RcdFound34 = 0
      ScanLoadFoodgroups()
   End Sub
   Private Sub ScanStartFoodgroups(ByVal startRow As Integer, ByVal maxRows As Integer)
      m_WhereString = ""

      Dim sqlString As String
      sqlString = "SELECT " + m_SelectString34 + "  FROM [FoodGroups] TM1" + m_WhereString + "  ORDER BY TM1.[FoodGroupID] "
      cmFoodGroupsSelect3 = connDefault.GetNewCommand(sqlString, False)
      FoodGroupsSelect3 = cmFoodGroupsSelect3.FetchData()
      RcdFound34 = 0
      ScanLoadFoodgroups()
   End Sub
   ''' <summary>
   ''' Advances the reader and copies the new current row into the fresh working row created just
   ''' before.
   ''' </summary>
   Private Sub ScanNextFoodgroups()
      cmFoodGroupsSelect3.HasMoreRows = FoodGroupsSelect3.Read()
      RcdFound34 = 0
      ScanLoadFoodgroups()
   End Sub
   ''' <summary>
   ''' Advances without copying, which is how paging passes over the first startRow rows cheaply.
   ''' </summary>
   Private Sub SkipNextFoodgroups()
      cmFoodGroupsSelect3.HasMoreRows = FoodGroupsSelect3.Read()
      RcdFound34 = 0
      If cmFoodGroupsSelect3.HasMoreRows Then
         RcdFound34 = 1
      End If
   End Sub
   ''' <summary>
   ''' Copies reader ordinals 0 and 1 into the working row; when the reader is exhausted RcdFound34
   ''' stays 0, which ends the loading loops.
   ''' </summary>
   Private Sub ScanLoadFoodgroups()
      Gx_mode = StatementType.Select
      If cmFoodGroupsSelect3.HasMoreRows Then
         RcdFound34 = 1
         rowFoodGroups("FoodGroupID") = dsDefault.Db.GetString(FoodGroupsSelect3, 0)
         rowFoodGroups("FoodGroup") = dsDefault.Db.GetString(FoodGroupsSelect3, 1)
      End If
   End Sub
   Private Sub ScanEndFoodgroups()
      FoodGroupsSelect3.Close()
   End Sub

   Private Sub AfterConfirmFoodgroups()
      OnFoodGroupsUpdating(New FoodGroupsEventArgs(rowFoodGroups, Gx_mode))
   End Sub

   Private Sub CreateNewRowFoodgroups()
      rowFoodGroups = FoodGroupsSet.FoodGroups.NewFoodGroupsRow()
   End Sub
   Private Sub LoadChildFoodgroups(ByVal startRow As Integer, ByVal maxRows As Integer)
      CreateNewRowFoodgroups()
      Dim enforcedConstraints As Boolean
      enforcedConstraints = FoodGroupsSet.EnforceConstraints
      ' BeginLoadData turns off notifications, index upkeep and constraints during the load; the
      ' saved EnforceConstraints value is written back afterwards.
      FoodGroupsSet.FoodGroups.BeginLoadData()
      ScanStartFoodgroups(startRow, maxRows)
      LoadDataFoodgroups(startRow, maxRows)
      FoodGroupsSet.FoodGroups.EndLoadData()
      FoodGroupsSet.EnforceConstraints = enforcedConstraints
   End Sub

   ''' <summary>
   ''' With rows A, B, C, startRow 1 and maxRows 1: the scan starts on A, the skip loop moves to B,
   ''' B is copied and added, C is read into a new working row, and the count reaching 1 stops the
   ''' loop, so only B is added.
   ''' </summary>
   Private Sub LoadDataFoodgroups(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Skipping past the end leaves RcdFound34 at 0, so nothing is loaded.
      While RcdFound34 <> 0 AndAlso startRow > 0
         SkipNextFoodgroups()
         startRow -= 1
      End While
      Dim RowsScanned As Integer = 0
      If RcdFound34 <> 0 Then
         ' Skipping moves the reader without copying, so the current reader row is copied again
         ' before loading begins.
         ScanLoadFoodgroups()
         Do While (RcdFound34 <> 0 AndAlso (RowsScanned <> maxRows))
            RowsScanned += 1
            LoadRowFoodgroups()
            CreateNewRowFoodgroups()
            ScanNextFoodgroups()
         Loop
      End If
      ' The loop usually ends with RcdFound34 at 0 as the reader runs out, so it is set back to 1
      ' to report that rows were loaded.
      If RowsScanned > 0 Then
         RcdFound34 = 1
      End If
      ScanEndFoodgroups()
   End Sub
   ''' <summary>
   ''' Unlike LoadChildFoodgroups it does not create a working row, because FillByFoodGroupID has
   ''' already made one holding the key to search for.
   ''' </summary>
   Private Sub LoadByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim enforcedConstraints As Boolean
      enforcedConstraints = FoodGroupsSet.EnforceConstraints
      FoodGroupsSet.FoodGroups.BeginLoadData()
      ScanByFoodGroupID(startRow, maxRows)
      LoadDataFoodgroups(startRow, maxRows)
      FoodGroupsSet.FoodGroups.EndLoadData()
      FoodGroupsSet.EnforceConstraints = enforcedConstraints
   End Sub

   Private Sub AddRowFoodgroups()
      FoodGroupsSet.FoodGroups.AddFoodGroupsRow(rowFoodGroups)
   End Sub

   ' Events --------------------------------------------

   Private Sub OnFoodGroupsUpdated(ByVal e As FoodGroupsEventArgs)
      If Not FoodGroupsUpdatedEvent Is Nothing Then
         RaiseEvent FoodGroupsUpdated(Me, e)
      End If
   End Sub

   Private Sub OnFoodGroupsUpdating(ByVal e As FoodGroupsEventArgs)
      If Not FoodGroupsUpdatingEvent Is Nothing Then
         RaiseEvent FoodGroupsUpdating(Me, e)
      End If
   End Sub

   ' Other Methods ----------------------------------------
   Protected Sub Cleanup()
      ' After this the store is gone, so each public method must run InitializeMembers again
      ' before using the connection.
      dsDefault.Dispose()
   End Sub

   ' Private Methods --------------------------------------
   Private Sub Initialize()

      resourceManager = Deklarit.Utils.ResourceManager.Instance
      ' General messages come from the shared Deklarit resource manager; table names come from the
      ' Tables resources of this assembly.
      resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
      RcdFound34 = 0
      scmdbuf = ""
      recordCount = 0


      _Gxremove = False
      m__FoodGroupOriginal = New Object
      IsModified = 0

      m_WhereString = ""
      ' An explicitly set Transaction wins; the one from the thread slot is taken only when none
      ' is set, and it stays in the field for later calls.
      If Transaction Is Nothing Then
         Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If

   End Sub


   ' Inner Classes -----------------------------------------

   Public Class FoodGroupsEventArgs
      Inherits System.EventArgs

      Private m_statementType As StatementType
      ''' <summary>
      ''' The adapter never reads Row back after raising an event, so replacing it in a handler does
      ''' not change what is written.
      ''' </summary>
      Private m_dataRow As FoodGroupsDataSet.FoodGroupsRow

      Public Sub New(ByVal row As FoodGroupsDataSet.FoodGroupsRow, ByVal statementType As StatementType)
         m_dataRow = row
         m_statementType = statementType
      End Sub

      Public ReadOnly Property StatementType() As StatementType
         Get
            Return m_statementType
         End Get
      End Property

      Public Property Row() As FoodGroupsDataSet.FoodGroupsRow
         Get
            Return m_dataRow
         End Get
         Set(ByVal Value As FoodGroupsDataSet.FoodGroupsRow)
            m_dataRow = Value
         End Set
      End Property

   End Class ' EventArgs Class
   ''' <summary>
   ''' Thrown by Fill(dataSet, foodGroupID) when the key matches no row.
   ''' </summary>
   <Serializable()> Public Class FoodGroupsNotFoundException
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
      ''' <summary>
      ''' Serialization constructor, used when a Serializable exception is rebuilt from serialized
      ''' data.
      ''' </summary>
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
         MyBase.New(info, context)
      End Sub
   End Class
   ''' <summary>
   ''' Thrown by InsertFoodgroups when the database reports a duplicate key.
   ''' </summary>
   <Serializable()> Public Class FoodGroupsDuplicateKeyException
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
   ''' Thrown by CheckDeleteErrorsFoodgroups when FoodCategory rows still reference the group being
   ''' deleted.
   ''' </summary>
   <Serializable()> Public Class FoodCategoryInvalidDeleteException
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


End Class
End Namespace
