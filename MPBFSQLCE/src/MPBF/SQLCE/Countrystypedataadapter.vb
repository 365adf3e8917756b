' Loads rows of a Countries table from a SQL Server CE database into a typed CountriesDataSet,
' writes the set's pending changes back, and opens forward-only readers over a ContactTypes table.
' In CountriesDataAdapter, each public call builds a fresh DataStore through InitializeMembers,
' takes a connection, runs a scan or statement and disposes the store in Cleanup. The scan, load
' and write helpers take no row arguments; they pass the current row, cursor and found flag
' through instance fields, so one call on an instance should finish before the next begins. Update
' runs every insert, update and delete in one transaction and raises CountriesUpdating before and
' CountriesUpdated after each statement. ContactTypesDataReader hands its open reader to the
' caller, who closes it through Close or Dispose.
Option Explicit On

Imports MPLicense
Imports System.Data.SqlServerCe
Imports Deklarit.Utils
Imports Deklarit.Data

'------------------------------objects relationship - level 1---------------------------------------------
#Region "Generated SubType Data Adapter code: Version 4.6.0.8"

Namespace MPBF.SQLCE

''' <summary>
''' Adapter for the Countries table; Fill, FillPage and Update each set up their own DataStore and
''' connection, so no connection stays open between calls.
''' </summary>
Public Class CountriesDataAdapter
   Implements IDataAdapter, ICountriesDataAdapter

#Region "Declarations"

   ''' <summary>
   ''' Dataset being filled or saved; InitializeMembers replaces it with a new empty set, so each
   ''' public method points it at the caller's dataset after that call.
   ''' </summary>
   Private CountriesSet As CountriesDataSet
   Private daCurrentTransaction As IDbTransaction

   ''' <summary>
   ''' Row being read into or written from; scan helpers copy column values into it and Update's
   ''' loop assigns it row by row.
   ''' </summary>
   Private rowCountries As CountriesDataSet.CountriesRow
   Private fillDataParameters() As SqlCeParameter

   'select declarations
   Private ReadOnly m_SelectString28 As String = _
      "TM1.[CountryID], TM1.[Country], TM1.[CountryCode]"

   'write triggers
   Event CountriesUpdated As CountriesUpdateEventHandler
   Event CountriesUpdating As CountriesUpdateEventHandler

   'variables
   Private RcdFound28 As Short
   Private IsModified As Short
   Private recordCount As Integer
   Private scmdbuf As String
   Private m_WhereString As String
   Private _Gxremove As Boolean

   Private dsDefault As DataStore
   Private resourceManager As System.Resources.ResourceManager
   Private resourceManagerTables As System.Resources.ResourceManager
   Private connDefault As ReadWriteConnection
  
   'select commands
   Private cmCountriesSelect1 As ReadWriteCommand
   ''' <summary>
   ''' Reader for the COUNT(*) query in GetInternalRecordCount.
   ''' </summary>
   Private CountriesSelect1 As IDataReader
   ''' <summary>
   ''' Cursor command shared by ScanStart, ScanByCountryID, ScanNext and SkipNext; its HasMoreRows
   ''' tells ScanLoadCountries whether the cursor is on a row.
   ''' </summary>
   Private cmCountriesSelect4 As ReadWriteCommand
   Private CountriesSelect4 As IDataReader
   ''' <summary>
   ''' Statement type handed to CountriesUpdating handlers through AfterConfirmCountries.
   ''' </summary>
   Private Gx_mode As StatementType
   Private sMode28 As StatementType
   Private m__CountryOriginal As Object 
   Private m__CountryCodeOriginal As Object 
   
#End Region

#Region "Initialization"
   Private Sub InitializeMembers()
      CountriesSet = New CountriesDataSet()
      ' Initialize resets the work fields and may take a transaction from the thread slot, so it
      ' runs before the DataStore is created.
      Initialize()
      ' A new DataStore on each call; Cleanup disposes it, so InitializeMembers must run again
      ' before the next connection is taken.
      dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
   End Sub
#End Region

#Region "Properties"

   Property Transaction() As IDbTransaction Implements ICountriesDataAdapter.Transaction
      Get
         Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
         daCurrentTransaction = Value
      End Set
   End Property

   Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
         ' The getter always returns Passthrough and the setter discards its value.
         Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As MissingMappingAction)
      End Set
   End Property

   Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
      Get
         ' The getter always returns Ignore and the setter discards its value.
         Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As MissingSchemaAction)
      End Set
   End Property

    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' Returns a new empty collection on each call, so mappings added to it are not kept.
            Return DirectCast(New System.Data.Common.DataTableMappingCollection, ITableMappingCollection)
        End Get
    End Property
#End Region

#Region "Public Interface"

   Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
      ' Copies the tables already in the dataset; schemaType is not used and nothing is read from
      ' the database. A dataset with no tables gives Dim dataTables(-1), an empty array.
      Dim dataTables(dataSet.Tables.Count - 1) As DataTable
      dataSet.Tables.CopyTo(dataTables, 0)
      Return dataTables
   End Function

   Overridable Function Fill(ByVal dataSet As CountriesDataSet, ByVal dataRecord As IDataRecord) As Integer
      ' The record must hold a CountryID convertible by CInt; a DBNull value makes CInt throw.
      Return Fill(dataSet, CInt(dataRecord("CountryID")))
   End Function

   Overridable Function Fill(ByVal dataSet As CountriesDataSet, ByVal dataRecord As DataRow) As Integer

      Return Fill(dataSet, CInt(dataRecord("CountryID")))
   End Function

   Overridable Function Fill(ByVal dataSet As CountriesDataSet, ByVal countryID As Integer) As Integer Implements ICountriesDataAdapter.Fill
      If Not FillByCountryID(dataSet, countryID) Then
         ' No row with that key: the message is the "inex" resource formatted with the table name
         ' taken from the Tables resources.
         Throw New CountriesNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Countries")))
      End If
      Return 0
   End Function

    Overridable Function Fill(ByVal dataSet As CountriesDataSet) As Integer Implements ICountriesDataAdapter.Fill
	   ' A value set on the parameter returned by GetFillParameters switches this method to a
	   ' single-row fill by that key.
	   If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' The value is parsed from its string form, so a non-numeric value throws a
                ' FormatException, and a missing key throws CountriesNotFoundException.
                Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
      Else
         Try
            InitializeMembers()
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Must follow InitializeMembers, which would otherwise leave CountriesSet pointing at
            ' a new empty set.
            CountriesSet = dataSet
            ' maxRows -1 means no limit: rowsRead counts up from 1 and never equals -1, so every
            ' row is loaded.
            LoadChildCountries(0, -1)
            ' Loaded rows leave the Added state, so a later Update does not try to insert them.
            dataSet.AcceptChanges()
         Finally
            Cleanup()
         End Try
      End If
      Return 0
   End Function

   Overridable Function FillByCountryID(ByVal dataSet As CountriesDataSet, ByVal countryID As Integer) As Boolean Implements ICountriesDataAdapter.FillByCountryID
      InitializeMembers()
      Try
         connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

         CountriesSet = dataSet
         ' A detached row holding only the key; ScanByCountryID reads the key from it and
         ' LoadDataCountries adds it to the table if a match is found.
         rowCountries = CountriesSet.Countries.NewCountriesRow()
         rowCountries.CountryID = countryID

         LoadByCountryID(0, -1)
         dataSet.AcceptChanges()
      Finally
         Cleanup()
      End Try

      ' LoadDataCountries leaves RcdFound28 at 1 when it loaded a row and 0 when the key matched
      ' nothing.
      If RcdFound28 = 0 Then
         Return False
      End If
      Return True
   End Function

   Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, ICountriesDataAdapter.Fill
      ' A typed set is filled in place; any other DataSet gets a new CountriesDataSet filled and
      ' merged into it.
      CountriesSet = TryCast(dataSet, CountriesDataSet)
      If Not CountriesSet Is Nothing Then
         Return Fill(CountriesSet)
      Else
         CountriesSet = New CountriesDataSet()
         Fill(CountriesSet)
         dataSet.Merge(CountriesSet)
         Return 0
      End If
   End Function

   Overridable Function FillPage(ByVal dataSet As CountriesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICountriesDataAdapter.FillPage
      InitializeMembers()
      Try
         connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

         CountriesSet = dataSet
         ' Example: startRow 10 and maxRows 5 skip the first ten rows in CountryID order and load
         ' the next five.
         LoadChildCountries(startRow, maxRows)
         dataSet.AcceptChanges()
      Finally
         Cleanup()
      End Try
      Return 0
   End Function

   Overridable Function GetRecordCount() As Integer Implements ICountriesDataAdapter.GetRecordCount
      Dim recordCount As Integer
      Try
         Initializemembers()
         ' The local recordCount hides the field of the same name; the field is the one
         ' GetInternalRecordCount sets.
         recordCount = GetInternalRecordCount()
      Finally
         Cleanup()
      End Try

      Return recordCount
   End Function

   ''' <summary>
   ''' Expects InitializeMembers to have run, since it uses dsDefault without creating it.
   ''' </summary>
   Private Function GetInternalRecordCount() As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      cmCountriesSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Countries] ", False)
      CountriesSelect1 = cmCountriesSelect1.FetchData()
      ' The count is read as Int32, with a null result taken as 0.
      If CountriesSelect1.IsDBNull(0) Then
         recordCount = 0
      Else
         recordCount = CountriesSelect1.GetInt32(0)
      End If
      CountriesSelect1.Close()
      Return recordCount
   End Function

   Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
      If fillDataParameters Is Nothing Then
         ' One CountryID parameter with no value; a caller who sets its Value makes
         ' Fill(CountriesDataSet) load just that key.
         Dim dummyIdParam As SqlCeParameter = New SqlCeParameter("CountryID", SqlDbType.Int)
                fillDataParameters = New SqlCeParameter() {dummyIdParam}
      End If
      Return fillDataParameters
   End Function

   Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, ICountriesDataAdapter.Update
      InitializeMembers()
      CountriesSet = TryCast(dataSet, CountriesDataSet)
      ' The connection is taken before the type check, so Cleanup also runs on the rejected path
      ' below.
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      If Not CountriesSet Is Nothing Then
         Try
            ' All rows share one transaction; any exception, including one thrown by an event
            ' handler, rolls back every statement of this pass.
            connDefault.BeginTransaction()

            ' The loop variable is the rowCountries field, so the helpers called below work on the
            ' current row.
            For Each rowCountries In CountriesSet.Countries
               If Helpers.IsRowChanged(rowCountries) Then
                  ReadRowCountries()
                  If rowCountries.RowState = DataRowState.Added Then
                     InsertCountries()
                  Else
                     ' A non-added changed row is either deleted or modified; ReadRowCountries has
                     ' set _Gxremove from its RowState.
                     If _Gxremove Then
                        Delete()
                     Else
                        UpdateCountries()
                     End If
                  End If
               End If
            Next

            connDefault.Commit()
            ' Rows are marked unchanged only after the commit, so a failed pass leaves them
            ' pending for a retry.
            dataSet.AcceptChanges()
         Catch ex As Exception
            connDefault.Rollback()
            Throw ex
         Finally
            Cleanup()
         End Try
      Else
       	Cleanup()
       	' Reached for Nothing or any DataSet that is not a CountriesDataSet; Update does not merge
       	' like Fill does.
       	Throw New ArgumentException(resourceManager.GetString("nulldset"))
   End If
      Return 0
   End Function

#End Region

#Region "Select and Load processing"

   Private Sub LoadRowCountries()

      AddRowCountries()

   End Sub

   Private Sub ReadRowCountries()

      Gx_mode = Mode.FromRowState(rowCountries.RowState)

      If rowCountries.RowState <> DataRowState.Added Then
         ' An existing row's values before its edits are captured; an added row has no original
         ' version, so its current values are used.
         m__CountryOriginal = rowCountries.Item("Country", DataRowVersion.Original)
         m__CountryCodeOriginal = rowCountries.Item("CountryCode", DataRowVersion.Original)

      Else
         m__CountryOriginal = rowCountries.Item("Country")
         m__CountryCodeOriginal = rowCountries.Item("CountryCode")

      End If

      _Gxremove = rowCountries.RowState = DataRowState.Deleted
      If _Gxremove Then
         ' Current values of a deleted row cannot be read, so Delete works on this copy of its
         ' original values, which still holds CountryID.
         rowCountries = DirectCast(DataSetUtil.CloneOriginalDataRow(rowCountries), CountriesDataSet.CountriesRow) 'clone it.
      End If

   End Sub

   Private Sub GetByPrimaryKey()
      Dim cmSelect As ReadWriteCommand
      Dim dataReader As IDataReader

      ' Looks one row up by rowCountries' CountryID and, when found, overwrites the row's columns
      ' with the stored values.
      cmSelect = connDefault.GetNewCommand("SELECT [CountryID], [Country], [CountryCode] FROM [Countries] WHERE [CountryID] = ? ", False)
      ' Parameters are added only when the command has none, so a command that already has them is
      ' used as is; the same pattern recurs below.
      If cmSelect.IDbCommand.Parameters.Count = 0 Then cmSelect.IDbCommand.Parameters.Add(New SqlCeParameter("CountryID", SqlDbType.Int))
      cmSelect.SetParameter(0, rowCountries.Item("CountryID"))
      dataReader = cmSelect.FetchData()

      If cmSelect.HasMoreRows Then
         RcdFound28 = 1

			rowCountries.Item("CountryID") = dsDefault.Db.GetInt32(dataReader, 0) 
			rowCountries.Item("Country") = dsDefault.Db.GetString(dataReader, 1) 
			rowCountries.Item("CountryCode") = dsDefault.Db.GetInt32(dataReader, 2) 

         sMode28 = Gx_mode
         'Use Load op
         Gx_mode = StatementType.Select
         Gx_mode = sMode28

      Else
         RcdFound28 = 0

      End If
      dataReader.Close()

   End Sub

   Private Sub InsertCountries()

      'local variables and work variables
      Dim cmdInsertOrUpdate As ReadWriteCommand
      Dim cmCountriesUpdate1 As ReadWriteCommand

      Dim dataReader As IDataReader
      ' CountriesUpdating fires before the key is assigned, so handlers still see the CountryID
      ' the caller set; column values they change on e.Row are the ones written.
      AfterConfirmCountries()

      ' The new key is MAX(CountryID) + 1: a table whose highest key is 7 gives 8, and an empty
      ' table returns NULL, giving 1. Any key set on the added row is replaced.
      cmCountriesUpdate1 = connDefault.GetNewCommand("SELECT  MAX(CountryID) FROM [Countries] ", True)
      dataReader = cmCountriesUpdate1.FetchData()
      If dataReader.IsDBNull(0) Then
         rowCountries.CountryID = 1
      Else
         ' A maximum of Integer.MaxValue makes the CInt conversion overflow and throw, rolling
         ' back the pass. Each insert in one pass queries MAX after the previous insert, so added
         ' rows get consecutive keys.
         rowCountries.CountryID = CInt(dataReader.GetInt64(0) + 1)
      End If
      dataReader.Close()

      'Create the insert command
      cmdInsertOrUpdate = connDefault.GetNewCommand("INSERT INTO [Countries] ([CountryID], [Country], [CountryCode]) VALUES (?, ?, ?)", False)
      If cmdInsertOrUpdate.IDbCommand.Parameters.Count = 0 Then
         cmdInsertOrUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("CountryID", SqlDbType.Int))
         ' Country is sent as NChar of length 20.
         cmdInsertOrUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("Country", SqlDbType.NChar, 20))
         cmdInsertOrUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("CountryCode", SqlDbType.Int))
      End If
      ' With DuplicateKey in the mask, a duplicate is checked through DupKey below and turned into
      ' DuplicateKeyException.
      cmdInsertOrUpdate.ErrorMask = cmdInsertOrUpdate.ErrorMask Or ErrorMask.DuplicateKey

      cmdInsertOrUpdate.SetParameter(0, rowCountries.Item("CountryID"))
      cmdInsertOrUpdate.SetParameter(1, rowCountries.Item("Country"))
      cmdInsertOrUpdate.SetParameter(2, rowCountries.Item("CountryCode"))
      cmdInsertOrUpdate.ExecuteStmt()
      If cmdInsertOrUpdate.DupKey Then
         Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
      End If

      ' Raised inside the open transaction, before the commit in Update.
      OnCountriesUpdated(New CountriesEventArgs(rowCountries, StatementType.Insert))

      EndLevelCountries()
   End Sub

   Private Sub UpdateCountries()

      Dim cmAdp As ReadWriteCommand

      AfterConfirmCountries()

      ' Parameter order follows the placeholders: Country, CountryCode, then the CountryID key.
      cmAdp = connDefault.GetNewCommand("UPDATE [Countries] SET [Country]=?, [CountryCode]=?  WHERE [CountryID] = ?", False)
      If cmAdp.IDbCommand.Parameters.Count = 0 Then
         cmAdp.IDbCommand.Parameters.Add(New SqlCeParameter("Country", SqlDbType.NChar, 20))
         cmAdp.IDbCommand.Parameters.Add(New SqlCeParameter("CountryCode", SqlDbType.Int))
         cmAdp.IDbCommand.Parameters.Add(New SqlCeParameter("CountryID", SqlDbType.Int))
      End If
      cmAdp.SetParameter(0, rowCountries.Item("Country"))
      cmAdp.SetParameter(1, rowCountries.Item("CountryCode"))
      cmAdp.SetParameter(2, rowCountries.Item("CountryID"))
      cmAdp.ExecuteStmt()

      OnCountriesUpdated(New CountriesEventArgs(rowCountries, StatementType.Update))

      EndLevelCountries()

   End Sub

   Private Sub Delete()

      Dim cmAdp As ReadWriteCommand

      ' Before Delete Rules
      Gx_mode = StatementType.Delete
      AfterConfirmCountries()
      cmAdp = connDefault.GetNewCommand("DELETE FROM [Countries]  WHERE [CountryID] = ?", False)
      If cmAdp.IDbCommand.Parameters.Count = 0 Then cmAdp.IDbCommand.Parameters.Add(New SqlCeParameter("CountryID", SqlDbType.Int))
      ' NotFound is added to the error mask for a delete of a key with no row.
      cmAdp.ErrorMask = cmAdp.ErrorMask Or ErrorMask.NotFound

      cmAdp.SetParameter(0, rowCountries.Item("CountryID"))
      cmAdp.ExecuteStmt()

      OnCountriesUpdated(New CountriesEventArgs(rowCountries, StatementType.Delete))

      rowCountries.Delete()
      ' The mode is saved and put back around EndLevelCountries.
      sMode28 = Gx_mode
      Gx_mode = StatementType.Delete
      EndLevelCountries()
      Gx_mode = sMode28
   End Sub

   Private Sub EndLevelCountries()
      IsModified = 0
   End Sub
 
   Private Sub ScanByCountryID(ByVal startRow As Integer, ByVal maxRows As Integer)

      ' Using cursor CountriesSelect4
      m_WhereString = " WHERE TM1.[CountryID] = ?"

      ' Key lookup on the shared cursor; sorting by CountryID gives the same row order as the full
      ' scan.
      scmdbuf = "SELECT " & m_SelectString28 & "  FROM [Countries] TM1" & m_WhereString & "  ORDER BY TM1.[CountryID] "
      cmCountriesSelect4 = connDefault.GetNewCommand(scmdbuf, False)
      If cmCountriesSelect4.IDbCommand.Parameters.Count = 0 Then cmCountriesSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("CountryID", SqlDbType.Int))
      cmCountriesSelect4.SetParameter(0, rowCountries.Item("CountryID"))
      CountriesSelect4 = cmCountriesSelect4.FetchData()

      RcdFound28 = 0
      ScanLoadCountries()

   End Sub

   Private Sub ScanStartCountries(ByVal startRow As Integer, ByVal maxRows As Integer)

      ' Using cursor CountriesSelect4
      m_WhereString = ""
      ' All rows in CountryID order; FillPage's startRow and maxRows count positions in this
      ' order.
      scmdbuf = "SELECT " & m_SelectString28 & "  FROM [Countries] TM1" & m_WhereString & "  ORDER BY TM1.[CountryID] "
      cmCountriesSelect4 = connDefault.GetNewCommand(scmdbuf, False)

      CountriesSelect4 = cmCountriesSelect4.FetchData()
      RcdFound28 = 0
      ScanLoadCountries()

   End Sub

   Private Sub ScanNextCountries()

      ' Stores the Read result on the command, since ScanLoadCountries tests HasMoreRows rather
      ' than the reader.
      cmCountriesSelect4.HasMoreRows = CountriesSelect4.Read()
      RcdFound28 = 0
      ScanLoadCountries()

   End Sub

   Private Sub SkipNextCountries()

      ' Moves past a row without copying its values; used only to skip rows before a page starts.
      cmCountriesSelect4.HasMoreRows = CountriesSelect4.Read()
      RcdFound28 = 0
      If cmCountriesSelect4.HasMoreRows Then RcdFound28 = 1

   End Sub

   Private Sub ScanLoadCountries()

      ' Copies the cursor's current row into rowCountries, which stays detached until
      ' AddRowCountries adds it.
      Gx_mode = StatementType.Select
      'ScanLoadKeyCountries
      If cmCountriesSelect4.HasMoreRows Then

			If cmCountriesSelect4.HasMoreRows Then
				RcdFound28 = 1

				rowCountries.Item("CountryID") = dsDefault.Db.GetInt32(CountriesSelect4, 0)
				rowCountries.Item("Country") = dsDefault.Db.GetString(CountriesSelect4, 1)
				rowCountries.Item("CountryCode") = dsDefault.Db.GetInt32(CountriesSelect4, 2)

			End If
      End If
   End Sub

   Private Sub ScanEndCountries()
      CountriesSelect4.Close()
   End Sub

   Private Sub AfterConfirmCountries()

      OnCountriesUpdating(New CountriesEventArgs(rowCountries, Gx_mode))

   End Sub

   Private Sub CreateNewRowCountries()
      rowCountries = CountriesSet.Countries.NewCountriesRow()
   End Sub
   Private Sub LoadChildCountries(ByVal startRow As Integer, ByVal maxRows As Integer)

      CreateNewRowCountries()

      ' EnforceConstraints is saved here and restored after EndLoadData, around the bulk load.
      Dim Constraints As Boolean = CountriesSet.EnforceConstraints

      ' BeginLoadData suspends notifications, index upkeep and constraints until EndLoadData,
      ' which can throw if a loaded row breaks a constraint such as a key already in the table.
      CountriesSet.Countries.BeginLoadData()
      ScanStartCountries(startRow, maxRows)
      LoadDataCountries(startRow, maxRows)
      CountriesSet.Countries.EndLoadData()

      CountriesSet.EnforceConstraints = Constraints

   End Sub

   Private Sub LoadDataCountries(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim rowsRead As Integer
      ' Example with startRow 2, maxRows 3: the cursor starts on row 1, two skips leave it on row
      ' 3, and the loop below adds rows 3, 4 and 5. Past the last row RcdFound28 becomes 0 and
      ' nothing loads.
      While RcdFound28 <> 0 AndAlso startRow > 0
         SkipNextCountries()
         startRow = startRow - 1
      End While

      rowsRead = 0
      If RcdFound28 <> 0 Then
         ' SkipNext copied no values, so the row the cursor now rests on is copied here before the
         ' first add.
         ScanLoadCountries()

         While RcdFound28 <> 0 AndAlso rowsRead <> maxRows
            rowsRead = rowsRead + 1
            LoadRowCountries()
            ' The added row now belongs to the table, so the next read needs a fresh row; the row
            ' read after the page's last one stays detached.
            CreateNewRowCountries()
            ScanNextCountries()
         End While

      End If

      If rowsRead > 0 Then
         ' The loop always ends with RcdFound28 at 0 or the page full, so a nonzero rowsRead sets
         ' it back to 1 for FillByCountryID.
         RcdFound28 = 1
      End If

      ScanEndCountries()

   End Sub

   Private Sub LoadByCountryID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim Constraints As Boolean = CountriesSet.EnforceConstraints

      CountriesSet.Countries.BeginLoadData()
      ScanByCountryID(startRow, maxRows)
      LoadDataCountries(startRow, maxRows)
      CountriesSet.Countries.EndLoadData()

      CountriesSet.EnforceConstraints = Constraints

   End Sub

#End Region

#Region "Add rows Processing"

   Private Sub AddRowCountries()

      CountriesSet.Countries.AddCountriesRow(rowCountries)

   End Sub

#End Region

#Region "EventArgs classes"

   ''' <summary>
   ''' Event data for CountriesUpdating and CountriesUpdated: the row being written and its
   ''' statement type. For deletes Row is the copy made in ReadRowCountries.
   ''' </summary>
   Public Class CountriesEventArgs
      Inherits EventArgs

      Private m_dataRow As CountriesDataSet.CountriesRow
      Private m_statementType As StatementType

      Public Sub New(ByVal row As CountriesDataSet.CountriesRow, ByVal statementType As StatementType)
         Me.m_dataRow = row
         Me.m_statementType = statementType
      End Sub

      <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
      Public ReadOnly Property StatementType() As StatementType
         Get
            Return m_statementType
         End Get
      End Property

      Public Property Row() As CountriesDataSet.CountriesRow
         Get
            Return m_dataRow
         End Get
         Set(ByVal Value As CountriesDataSet.CountriesRow)
            m_dataRow = Value
         End Set
      End Property

   End Class

   ''' <summary>
   ''' Handler signature shared by both write events.
   ''' </summary>
   Public Delegate Sub CountriesUpdateEventHandler(ByVal sender As Object, ByVal e As CountriesEventArgs)

#End Region

#Region "Helper methods"

   Private Sub OnCountriesUpdated(ByVal e As CountriesEventArgs)
      RaiseEvent CountriesUpdated(Me, e)
   End Sub

   Private Sub OnCountriesUpdating(ByVal e As CountriesEventArgs)
      RaiseEvent CountriesUpdating(Me, e)
   End Sub

   ''' <summary>
   ''' Disposes only the DataStore made by InitializeMembers.
   ''' </summary>
   Protected Sub Cleanup()

      dsDefault.Dispose()

   End Sub

	<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		RcdFound28 = 0
      scmdbuf = ""
      recordCount = 0
      _Gxremove = False
      m__CountryOriginal = New Object()
      m__CountryCodeOriginal = New Object()
      Me.IsModified = 0

      Me.m_WhereString = ""

      ' A transaction from the thread's named slot is taken only when none is set; it stays in the
      ' field for later calls on this instance.
      If Me.Transaction Is Nothing Then Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)

   End Sub

#End Region

   <System.Serializable()> _
   Public Class CountriesNotFoundException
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
End Class

''' <summary>
''' Opens forward-only readers over ContactTypes in ContactTypeID order; the caller reads the
''' returned reader and then calls Close or Dispose.
''' </summary>
Public Class ContactTypesDataReader
   Implements IDisposable

#Region "Declarations"

   Private scmdbuf As String
   Private m_Disposed As Boolean

   Private dsDefault As DataStore
   Private connDefault As ReadWriteConnection
  
   Private cmContactTypesSelect5 As ReadWriteCommand
   Private ContactTypesSelect5 As IDataReader
#End Region

#Region "Initialization"
   Private Sub init_reader()
      Initialize()
      ' m_Disposed is reset, so an instance can be opened again after Dispose.
      dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      m_Disposed = False
   End Sub
#End Region

#Region "Properties"

#End Region

#Region "Public Interface"

   Public Function Open() As IDataReader
      init_reader()
      ' No transaction is passed here, unlike the adapter's calls.
      connDefault = dsDefault.GetReadWriteConnection()
      cmContactTypesSelect5 = connDefault.GetNewCommand("SELECT TM1.[ContactTypeID], TM1.[ContactType] FROM [ContactTypes] TM1 ORDER BY TM1.[ContactTypeID] ", False)
      ' CloseConnection makes closing the reader close its connection too.
      ContactTypesSelect5 = cmContactTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
      Return ContactTypesSelect5
   End Function

   Public Function OpenByContactTypeID(ByVal contactTypeID As Integer) As IDataReader
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      cmContactTypesSelect5 = connDefault.GetNewCommand("SELECT TM1.[ContactTypeID], TM1.[ContactType] FROM [ContactTypes] TM1 WHERE TM1.[ContactTypeID] = ? ORDER BY TM1.[ContactTypeID] ", False)
      If cmContactTypesSelect5.IDbCommand.Parameters.Count = 0 Then cmContactTypesSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
      ' Only the ContactTypeID row matches, so the reader yields one row or none.
      cmContactTypesSelect5.SetParameter(0, contactTypeID)
      ContactTypesSelect5 = cmContactTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
      Return ContactTypesSelect5
   End Function

#End Region

#Region "Select and Load processing"

#End Region

#Region "Add rows Processing"

#End Region

#Region "Helper methods"

   Protected Sub Cleanup()

      dsDefault.Dispose()

   End Sub

	<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
Private Sub Initialize()

      m_Disposed = False
      scmdbuf = ""

   End Sub

#End Region

   Public Sub Dispose() Implements IDisposable.Dispose
      ' The flag makes further Dispose calls do nothing until Open runs again. Open or
      ' OpenByContactTypeID must have run first, since the reader and connection fields are set
      ' there.
      If Not m_Disposed Then
         m_Disposed = True
         Try
            ContactTypesSelect5.Close()
         Finally
            ' The nested Finally blocks close the connection and dispose the store even when
            ' closing the reader throws.
            Try
               connDefault.Close()
            Finally
               Cleanup()
            End Try
         End Try
      End If
   End Sub

   ''' <summary>
   ''' Same as Dispose.
   ''' </summary>
   Public Sub Close()
      Dispose()
   End Sub

End Class

End Namespace

#End Region
