' Reads and writes rows of the ProviderDetails table in a SQL Server Compact database, filling a
' typed ProviderDetailsDataSet and writing its changes back through the IDataAdapter and
' IProviderDetailsDataAdapter interfaces. Every public fill, count and update call first builds a
' fresh data store and resource managers. It then opens a connection bound to the current
' transaction and disposes the store in Cleanup when done. Between those steps it works through
' one shared current row and one shared scan reader. Fills call a Scan method to open a filtered
' reader ordered by ProviderDetailsGUID, then LoadDataProviderdetails to skip rows and copy the
' rest into the table. Update walks the changed rows inside one transaction and sends each to
' insert, update or delete, which raise the Updating and Updated events around their SQL.
Imports System.Reflection

Namespace MPBF.SQLCE
  Public Class ProviderDetailsDataAdapter
    'ProviderDetailsDataAdapter extension class
    Implements System.Data.IDataAdapter        'specialized
    Implements IProviderDetailsDataAdapter  'basic
#Region "Custom Properties and Methods: Add your own members here !"
#End Region

#Region "Generated Declarations"
#Region "Local variables"
#Region "Provider Properties"
#End Region
    ''' <summary>
    ''' Typed dataset being filled or updated; each public method replaces the instance made by
    ''' InitializeMembers with the caller's dataset before loading or writing.
    ''' </summary>
    Private ProviderDetailsSet As ProviderDetailsDataSet
    ''' <summary>
    ''' Transaction the connection joins; when it is left Nothing, Initialize takes it from the
    ''' thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Shared current row. Fill methods seed it with the filter value, scans overwrite its columns
    ''' from the reader, and Update points it at each changed row in turn.
    ''' </summary>
    Private rowProviderDetails As ProviderDetailsDataSet.ProviderDetailsRow
    ''' <summary>
    ''' Created once by GetFillParameters; the Value of its only element decides whether
    ''' Fill(ProviderDetailsDataSet) loads one record or the whole table.
    ''' </summary>
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
    ''' <summary>
    ''' Column list shared by every scan query; its order fixes the reader indices 0 to 4 that
    ''' ScanLoadProviderdetails and GetByPrimaryKey read.
    ''' </summary>
    Private ReadOnly m_SelectString130 As String = "TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID]"
    ''' <summary>
    ''' Found flag: 1 while the scan reader sits on a row or rows were loaded, 0 otherwise;
    ''' FillByProviderDetailsGUID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound130 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' True when the row Update is processing was deleted, which routes that row to Delete instead
    ''' of UpdateProviderdetails.
    ''' </summary>
    Private _Gxremove As Boolean

    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As Resources.ResourceManager
    Private resourceManagerTables As Resources.ResourceManager

    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmProviderDetailsSelect1 As Deklarit.Data.ReadWriteCommand
    Private ProviderDetailsSelect1 As System.Data.IDataReader
    Private cmProviderDetailsSelect2 As Deklarit.Data.ReadWriteCommand
    Private ProviderDetailsSelect2 As System.Data.IDataReader
    Private cmProviderDetailsSelect3 As Deklarit.Data.ReadWriteCommand
    Private ProviderDetailsSelect3 As System.Data.IDataReader
    Private cmProviderDetailsSelect4 As Deklarit.Data.ReadWriteCommand
    Private ProviderDetailsSelect4 As System.Data.IDataReader
    ''' <summary>
    ''' Command and reader shared by the Scan, ScanNext, SkipNext and ScanEnd methods; one scan must
    ''' be ended by ScanEndProviderdetails before another opens a new reader on them.
    ''' </summary>
    Private cmProviderDetailsSelect6 As Deklarit.Data.ReadWriteCommand
    Private ProviderDetailsSelect6 As System.Data.IDataReader
    ''' <summary>
    ''' Statement kind of the current row, passed with the Updating event; sMode130 holds it while
    ''' it is temporarily overwritten.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Private sMode130 As System.Data.StatementType
    ''' <summary>
    ''' Values of the row before its edits, or the current values for an added row, captured by
    ''' ReadRowProviderdetails.
    ''' </summary>
    Private m__ProviderNumberOriginal As Object
    Private m__UserIDOriginal As Object
    Private m__LocationIDOriginal As Object
    Private m__HealthFundGUIDOriginal As Object

#End Region
    ''' <summary>
    ''' Resets per-call state and creates a new data store from the configured connection string and
    ''' the transaction slot name. It runs at the start of each public operation because Cleanup
    ''' disposes the store the previous operation used.
    ''' </summary>
    Private Sub InitializeMembers()
      ProviderDetailsSet = New ProviderDetailsDataSet()

      Initialize()
      dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


    End Sub

#Region "Events: ADO.NET Compliance"
    ''' <summary>
    ''' Not part of IDataAdapter; every operation passes this transaction to GetReadWriteConnection,
    ''' so the adapter's SQL runs inside it when it is set.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction
      Get
        Return daCurrentTransaction
      End Get
      Set(ByVal Value As System.Data.IDbTransaction)
        daCurrentTransaction = Value
      End Set
    End Property
    ''' <summary>
    ''' The getter always returns Passthrough and the setter discards its value, so callers cannot
    ''' change this setting.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
      Get
        Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)
      End Set
    End Property
    ''' <summary>
    ''' The getter always returns Ignore and the setter discards its value; this setting has no
    ''' effect on Fill.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
      Get
        Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)
      End Set
    End Property
    ''' <summary>
    ''' Returns a new, empty collection on each read, so mappings a caller adds are not kept and
    ''' fills never consult them.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection _
        Implements System.Data.IDataAdapter.TableMappings
      Get
        Dim colTableMappings As New _
          System.Data.Common.DataTableMappingCollection()
        Return colTableMappings
      End Get
    End Property

    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, _
                                           ByVal schemaType As System.Data.SchemaType) _
        As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
      ' Returns the tables already in the given dataset, in order, and reads no schema from the
      ' database; schemaType is not used. An empty dataset gives an empty array, since the upper
      ' bound is Count - 1 = -1.
      Dim tableArray(dataSet.Tables.Count - 1) As System.Data.DataTable
      dataSet.Tables.CopyTo(tableArray, 0)
      Return tableArray
    End Function
#End Region

#Region "Methods: Provides filling methods."

    ''' <summary>
    ''' Fill the dataset with the values from a given master record.
    ''' </summary>
    ''' <param name="dataSet">Dataset to fill.</param>
    ''' <param name="dataRecord">Recordset.</param>
    ''' <returns>The number of rows affected.</returns>
    ''' <remarks>Throws ProviderDetailsNotFoundException if not found.</remarks>
    Public Overridable Overloads Function Fill(ByVal dataSet As ProviderDetailsDataSet, _
        ByVal dataRecord As System.Data.IDataRecord) As Integer
      ' Reads the key column from the record and hands it to the Guid overload. A missing column
      ' or a value that is not a Guid, DBNull included, throws before any database work.
      Return Fill(dataSet, _
        CType(dataRecord.Item("ProviderDetailsGUID"), Guid))
    End Function

    ''' <summary>
    ''' Fill the dataset with the values from a given master record.
    ''' </summary>
    ''' <param name="dataSet">Dataset to fill.</param>
    ''' <param name="dataRecord">Recordset.</param>
    ''' <returns>The number of rows affected.</returns>
    ''' <remarks>Throws ProviderDetailsNotFoundException if not found.</remarks>
    Public Overridable Overloads Function Fill(ByVal dataSet As ProviderDetailsDataSet, _
        ByVal dataRecord As System.Data.DataRow) As Integer
      ' Same as the IDataRecord overload but reads the key from a DataRow's current values.
      Return Fill(dataSet, _
        CType(dataRecord.Item("ProviderDetailsGUID"), Guid))
    End Function

    ''' <summary>
    ''' Fill the dataset with the values from a given master record.
    ''' </summary>
    ''' <param name="dataSet">Dataset to fill.</param>
    ''' <param name="providerDetailsGUID">ProviderDetailsGUID.</param>
    ''' <returns>The number of rows affected.</returns>
    ''' <remarks>Throws ProviderDetailsNotFoundException if not found.</remarks>
    Public Overridable Overloads Function Fill(ByVal dataSet As ProviderDetailsDataSet, _
        ByVal providerDetailsGUID As Guid) As Integer Implements IProviderDetailsDataAdapter.Fill
      ' The result comes from RcdFound130 after the load. A missing record becomes
      ' ProviderDetailsNotFoundException, whose message puts the table's display name into the
      ' resource string keyed inex.
      If Not FillByProviderDetailsGUID(dataSet, providerDetailsGUID) Then
        Throw New ProviderDetailsDataAdapter.ProviderDetailsNotFoundException( _
          String.Format(Globalization.CultureInfo.InvariantCulture, _
             resourceManager.GetString("inex"), _
             resourceManagerTables.GetString("ProviderDetails")))
      End If
      ' Returns 0 on success rather than a row count, as do the other fill methods.
      Return 0
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As ProviderDetailsDataSet) _
    As Integer Implements IProviderDetailsDataAdapter.Fill
      ' With no fill parameter array yet, or with a Nothing Value on its element, the whole table
      ' is loaded; any other value is treated as a single key.
      If fillDataParameters Is Nothing OrElse fillDataParameters(0).Value Is Nothing Then
        Try
          InitializeMembers()

          connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
          ProviderDetailsSet = dataSet
          ' Arguments 0 and -1 mean start at the first row with no limit, because countRows in
          ' LoadDataProviderdetails starts at 0 and only counts up, so it never equals -1.
          LoadChildProviderdetails(0, -1)
          ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not send them
          ' back as inserts.
          dataSet.AcceptChanges()
        Finally
          Cleanup()
        End Try
      Else
        ' Value must be a Guid or a GUID string (a Nothing Value loads the whole table above), and
        ' any other text throws FormatException.
        Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
      End If
      Return 0
    End Function

    Public Overridable Function FillByProviderDetailsGUID(ByVal dataSet As _
        ProviderDetailsDataSet, _
        ByVal providerDetailsGUID As Guid) As Boolean Implements IProviderDetailsDataAdapter.FillByProviderDetailsGUID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ProviderDetailsSet = dataSet
        ' This row only carries the key to ScanByProviderDetailsGUID. It receives the fetched
        ' columns and is added to the table only if a match exists; otherwise it stays detached.
        rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
        rowProviderDetails.ProviderDetailsGUID = providerDetailsGUID
        LoadByProviderDetailsGUID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      ' LoadDataProviderdetails sets RcdFound130 back to 1 whenever a row was loaded, so True
      ' means the key exists in the table.
      If RcdFound130 = 0 Then
        Return False
      Else
        Return True
      End If
    End Function

    Public Overridable Function FillByUserID(ByVal dataSet As ProviderDetailsDataSet, _
        ByVal userID As Integer) As Integer Implements IProviderDetailsDataAdapter.FillByUserID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ProviderDetailsSet = dataSet
        ' Seeds the shared row with the filter value; ScanByUserID reads UserID from this row as
        ' its query parameter.
        rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
        rowProviderDetails.UserID = userID
        LoadByUserID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    Public Overridable Function FillPageByUserID(ByVal dataSet As ProviderDetailsDataSet, _
            ByVal userID As Integer, _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer) As Integer Implements IProviderDetailsDataAdapter.FillPageByUserID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ProviderDetailsSet = dataSet
        rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
        rowProviderDetails.UserID = userID
        ' Example: startRow 20 and maxRows 10 skip the first 20 matches in ProviderDetailsGUID
        ' order and load the next 10, or fewer if the matches run out.
        LoadByUserID(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    Public Overridable Function GetRecordCountByUserID(ByVal userID As Integer) As Integer Implements IProviderDetailsDataAdapter.GetRecordCountByUserID
      ' The count runs in its own data store lifetime; Finally disposes that store even when the
      ' query throws.
      Try
        InitializeMembers()
        Return GetInternalRecordCountByUserID(userID)
      Finally
        Cleanup()
      End Try
    End Function

    Private Function GetInternalRecordCountByUserID(ByVal userID As Integer) As Integer
      connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
      'PROV: Prepare Command ProviderDetailsSelect1
      cmProviderDetailsSelect1 = connDefault.GetNewCommand( _
        "SELECT COUNT(*) FROM [ProviderDetails] WHERE [UserID] = ? ", False)
      ' The parameter is added only when the command has none yet, which keeps exactly one
      ' positional parameter for the single ? placeholder.
      If cmProviderDetailsSelect1.IDbCommand.Parameters.Count = 0 Then
        cmProviderDetailsSelect1.IDbCommand.Parameters.Add( _
        New System.Data.SqlServerCe.SqlCeParameter("UserID", System.Data.SqlDbType.Int))
      End If
      cmProviderDetailsSelect1.SetParameter(0, userID)
      ProviderDetailsSelect1 = cmProviderDetailsSelect1.FetchData
      ' A NULL aggregate becomes 0; otherwise the count is read from column 0 as a 32-bit integer.
      If ProviderDetailsSelect1.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = ProviderDetailsSelect1.GetInt32(0)
      End If
      ' The reader is closed before returning, so the connection is free for later commands on the
      ' same store.
      ProviderDetailsSelect1.Close()
      Return recordCount
    End Function


    Public Overridable Function FillByLocationID(ByVal dataSet As ProviderDetailsDataSet, _
        ByVal locationID As Integer) As Integer Implements IProviderDetailsDataAdapter.FillByLocationID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ProviderDetailsSet = dataSet
        rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
        rowProviderDetails.LocationID = locationID
        ' Same pattern as FillByUserID; the seeded LocationID is the value ScanByLocationID binds.
        LoadByLocationID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    Public Overridable Function FillPageByLocationID(ByVal dataSet As ProviderDetailsDataSet, _
            ByVal locationID As Integer, _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer) As Integer Implements IProviderDetailsDataAdapter.FillPageByLocationID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ProviderDetailsSet = dataSet
        rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
        rowProviderDetails.LocationID = locationID
        ' Paging works as in FillPageByUserID: skip startRow matches, then load at most maxRows,
        ' with -1 meaning no limit.
        LoadByLocationID(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    Public Overridable Function GetRecordCountByLocationID(ByVal locationID As Integer) As Integer Implements IProviderDetailsDataAdapter.GetRecordCountByLocationID
      Try
        InitializeMembers()
        ' Same lifetime pattern as GetRecordCountByUserID: a fresh store for the query, disposed
        ' in Finally.
        Return GetInternalRecordCountByLocationID(locationID)
      Finally
        Cleanup()
      End Try
    End Function

    Private Function GetInternalRecordCountByLocationID(ByVal locationID As Integer) As Integer
      connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
      'PROV: Prepare Command ProviderDetailsSelect2
      cmProviderDetailsSelect2 = connDefault.GetNewCommand( _
        "SELECT COUNT(*) FROM [ProviderDetails] WHERE [LocationID] = ? ", False)
      ' Same one-parameter setup as the UserID count, here an Int for LocationID.
      If cmProviderDetailsSelect2.IDbCommand.Parameters.Count = 0 Then
        cmProviderDetailsSelect2.IDbCommand.Parameters.Add( _
        New System.Data.SqlServerCe.SqlCeParameter("LocationID", System.Data.SqlDbType.Int))
      End If
      cmProviderDetailsSelect2.SetParameter(0, locationID)
      ProviderDetailsSelect2 = cmProviderDetailsSelect2.FetchData
      If ProviderDetailsSelect2.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = ProviderDetailsSelect2.GetInt32(0)
      End If
      ProviderDetailsSelect2.Close()
      Return recordCount
    End Function


    Public Overridable Function FillByHealthFundGUID(ByVal dataSet As ProviderDetailsDataSet, _
        ByVal healthFundGUID As Guid) As Integer Implements IProviderDetailsDataAdapter.FillByHealthFundGUID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ProviderDetailsSet = dataSet
        rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
        rowProviderDetails.HealthFundGUID = healthFundGUID
        ' The seeded HealthFundGUID is read by ScanByHealthFundGUID through SetParameterGuid.
        LoadByHealthFundGUID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    Public Overridable Function FillPageByHealthFundGUID(ByVal dataSet As ProviderDetailsDataSet, _
            ByVal healthFundGUID As Guid, _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer) As Integer Implements IProviderDetailsDataAdapter.FillPageByHealthFundGUID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ProviderDetailsSet = dataSet
        rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
        rowProviderDetails.HealthFundGUID = healthFundGUID
        ' Paging as in the other FillPage methods, here over rows with the given HealthFundGUID.
        LoadByHealthFundGUID(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    Public Overridable Function GetRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer Implements IProviderDetailsDataAdapter.GetRecordCountByHealthFundGUID
      Try
        InitializeMembers()
        ' Fresh store per count call, disposed in Finally whether or not the query succeeds.
        Return GetInternalRecordCountByHealthFundGUID(healthFundGUID)
      Finally
        Cleanup()
      End Try
    End Function

    Private Function GetInternalRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer
      connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
      'PROV: Prepare Command ProviderDetailsSelect3
      cmProviderDetailsSelect3 = connDefault.GetNewCommand( _
        "SELECT COUNT(*) FROM [ProviderDetails] WHERE [HealthFundGUID] = ? ", False)
      If cmProviderDetailsSelect3.IDbCommand.Parameters.Count = 0 Then
        cmProviderDetailsSelect3.IDbCommand.Parameters.Add( _
        New System.Data.SqlServerCe.SqlCeParameter("HealthFundGUID", System.Data.SqlDbType.UniqueIdentifier))
      End If
      ' GUID filters go through SetParameterGuid, matching the UniqueIdentifier type of the
      ' parameter added above.
      cmProviderDetailsSelect3.SetParameterGuid(0, healthFundGUID)
      ProviderDetailsSelect3 = cmProviderDetailsSelect3.FetchData
      If ProviderDetailsSelect3.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = ProviderDetailsSelect3.GetInt32(0)
      End If
      ProviderDetailsSelect3.Close()
      Return recordCount
    End Function


    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) _
    As Integer Implements System.Data.IDataAdapter.Fill, IProviderDetailsDataAdapter.Fill
      ' A typed dataset is filled in place through the parameter-driven overload.
      ProviderDetailsSet = TryCast(dataSet, ProviderDetailsDataSet)
      If Not ProviderDetailsSet Is Nothing Then
        Return Fill(ProviderDetailsSet)
      End If

      ' Any other dataset gets the rows by Merge from a fresh typed dataset, so it receives the
      ' typed table and its columns along with the data.
      ProviderDetailsSet = New ProviderDetailsDataSet()
      Fill(ProviderDetailsSet)
      dataSet.Merge(ProviderDetailsSet)
      Return 0
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As ProviderDetailsDataSet, _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer) As Integer Implements IProviderDetailsDataAdapter.FillPage
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ProviderDetailsSet = dataSet
        ' Unfiltered paging: LoadChildProviderdetails skips startRow rows of the whole table in
        ' ProviderDetailsGUID order, then loads up to maxRows.
        LoadChildProviderdetails(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IProviderDetailsDataAdapter.GetRecordCount
      Try
        InitializeMembers()
        ' Whole-table count, run in its own store lifetime like the filtered counts.
        Return GetInternalRecordCount()
      Finally
        Cleanup()
      End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
      connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
      'PROV: Prepare Command ProviderDetailsSelect4
      cmProviderDetailsSelect4 = connDefault.GetNewCommand( _
        "SELECT COUNT(*) FROM [ProviderDetails] ", False)
      ' The query has no WHERE clause, so no parameter is set before fetching.
      ProviderDetailsSelect4 = cmProviderDetailsSelect4.FetchData
      If ProviderDetailsSelect4.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = ProviderDetailsSelect4.GetInt32(0)
      End If
      ProviderDetailsSelect4.Close()
      Return recordCount
    End Function


    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() _
        Implements System.Data.IDataAdapter.GetFillParameters
      ' Creates the array once and returns the same instance on later calls. A caller sets Value
      ' on its single element to make Fill(ProviderDetailsDataSet) load just that key.
      If fillDataParameters Is Nothing Then
        fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() _
          {New System.Data.SqlServerCe.SqlCeParameter("ProviderDetailsGUID", System.Data.SqlDbType.UniqueIdentifier)}
      End If
      Return fillDataParameters
    End Function
#End Region

#Region "Events: ADO.NET Compliance"
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) _
    As Integer Implements System.Data.IDataAdapter.Update, IProviderDetailsDataAdapter.Update
      InitializeMembers()
      ' A dataset that is not a ProviderDetailsDataSet yields Nothing here and is rejected with
      ' ArgumentException below.
      ProviderDetailsSet = TryCast(dataSet, ProviderDetailsDataSet)
      connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
      If Not ProviderDetailsSet Is Nothing Then
        Try
          ' All row writes share one transaction, so a failure on any row also undoes the rows
          ' written before it.
          connDefault.BeginTransaction()
          For Each rowProviderDetails In ProviderDetailsSet.ProviderDetails
            ' Unchanged rows are skipped; added, modified and deleted rows go on to the branch
            ' below.
            If Deklarit.Data.Helpers.IsRowChanged(rowProviderDetails) Then
              ' Must run before the branch, because it sets _Gxremove and Gx_mode and, for a
              ' deleted row, swaps in a clone that holds the original values.
              ReadRowProviderdetails()
              If rowProviderDetails.RowState = System.Data.DataRowState.Added Then
                InsertProviderdetails()
              Else
                If _Gxremove Then
                  Delete()
                Else
                  UpdateProviderdetails()
                End If
              End If
            End If
          Next rowProviderDetails
          ' AcceptChanges runs only after the commit, so on failure the dataset keeps its pending
          ' changes and the same call can be repeated.
          connDefault.Commit()
          dataSet.AcceptChanges()
        Catch e As Exception
          ' Any exception, including the adapter's own key exceptions, rolls back every row of
          ' this call before it reaches the caller.
          connDefault.Rollback()
          Throw e
        Finally
          Cleanup()
        End Try
      Else
        ' The store is disposed here because the Try whose Finally would dispose it is never
        ' entered on this path.
        Cleanup()
        Throw New ArgumentException(resourceManager.GetString("nulldset"))
      End If
      Return 0
    End Function

#End Region

#Region "Methods: Manipulates the data rows."
    Private Sub LoadRowProviderdetails()
      ' Adds the filled current row to the table; LoadDataProviderdetails then creates a new row
      ' for the next read.
      AddRowProviderdetails()
    End Sub

    Private Sub ReadRowProviderdetails()
      ' The statement kind comes from the row state and is the mode reported with the Updating
      ' event for inserts and updates.
      Gx_mode = Deklarit.Utils.Mode.FromRowState(rowProviderDetails.RowState)
      ' Added rows have no Original version, so their current values are captured. Other rows use
      ' the Original version, which deleted rows need because their current values can no longer
      ' be read.
      If rowProviderDetails.RowState <> DataRowState.Added Then
        m__ProviderNumberOriginal = rowProviderDetails("ProviderNumber", DataRowVersion.Original)
        m__UserIDOriginal = rowProviderDetails("UserID", DataRowVersion.Original)
        m__LocationIDOriginal = rowProviderDetails("LocationID", DataRowVersion.Original)
        m__HealthFundGUIDOriginal = rowProviderDetails("HealthFundGUID", DataRowVersion.Original)
      Else
        m__ProviderNumberOriginal = rowProviderDetails("ProviderNumber")
        m__UserIDOriginal = rowProviderDetails("UserID")
        m__LocationIDOriginal = rowProviderDetails("LocationID")
        m__HealthFundGUIDOriginal = rowProviderDetails("HealthFundGUID")
      End If
      _Gxremove = (rowProviderDetails.RowState = DataRowState.Deleted)
      If _Gxremove = True Then
        ' A deleted row is replaced by a clone carrying its original values, so Delete can still
        ' read ProviderDetailsGUID from it.
        rowProviderDetails = Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowProviderDetails)
      End If
    End Sub

    Private Sub CheckExtendedTableProviderdetails()
      ' Rejects Guid.Empty in the key and in the health fund reference before any SQL runs, naming
      ' the field in the notnullempty resource text.
      If Guid.Empty.Equals(rowProviderDetails.ProviderDetailsGUID) Then
        Throw New Deklarit.EmptyNotAllowedException( _
          String.Format(resourceManager.GetString("notnullempty"), _
            "Practitioner Provider GUID"))
      End If
      If Guid.Empty.Equals(rowProviderDetails.HealthFundGUID) Then
        Throw New Deklarit.EmptyNotAllowedException( _
          String.Format(resourceManager.GetString("notnullempty"), _
            "Health Fund GUID"))
      End If
    End Sub


    Private Sub CheckIntegrityErrorsProviderdetails()
      'PROV: Prepare Command foreignKeyCommand
      Dim foreignKeyCommand1, foreignKeyCommand2, _
                foreignKeyCommand3 As Deklarit.Data.ReadWriteCommand

      'Only reached by using explicit error handling in DAO (see ErrorMask in cm.ExecuteStmt or ForeignKeyError property of the command object
      'PROV: Prepare Foreign Key Command 1 for Users
      foreignKeyCommand1 = _
      connDefault.GetNewCommand( _
      "SELECT [UserID] FROM [Users] WHERE [UserID] = ? ", False)
      ' Called only after the database reports a foreign key error. It checks Users, Locations and
      ' HealthFund in that order with the row's current values and throws the exception for the
      ' first reference that has no match.
      If foreignKeyCommand1.IDbCommand.Parameters.Count = 0 Then
        foreignKeyCommand1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", System.Data.SqlDbType.Int))
      End If
      foreignKeyCommand1.SetParameter(0, rowProviderDetails("UserID"))
      'PROV: After executing the foreign key command, check and raise exception if no records are found
      Dim ProviderDetailsForeignKeyReader1 As System.Data.IDataReader = foreignKeyCommand1.FetchData
      ' HasMoreRows false after FetchData means no Users row has this UserID.
      If Not foreignKeyCommand1.HasMoreRows Then
        ' The reader is closed before throwing, so it does not stay open once the exception leaves
        ' the method.
        ProviderDetailsForeignKeyReader1.Close()
        Throw New ProviderDetailsDataAdapter.UsersForeignKeyNotFoundException( _
            String.Format(Globalization.CultureInfo.InvariantCulture, _
             resourceManager.GetString("inex"), _
             resourceManagerTables.GetString("Users")))
      End If
      ProviderDetailsForeignKeyReader1.Close()
      'PROV: Prepare Foreign Key Command 2 for Locations
      foreignKeyCommand2 = _
      connDefault.GetNewCommand( _
      "SELECT [LocationID] FROM [Locations] WHERE [LocationID] = ? ", False)
      If foreignKeyCommand2.IDbCommand.Parameters.Count = 0 Then
        foreignKeyCommand2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("LocationID", System.Data.SqlDbType.Int))
      End If
      foreignKeyCommand2.SetParameter(0, rowProviderDetails("LocationID"))
      'PROV: After executing the foreign key command, check and raise exception if no records are found
      Dim ProviderDetailsForeignKeyReader2 As System.Data.IDataReader = foreignKeyCommand2.FetchData
      ' Same check for Locations, reached only when the Users reference exists.
      If Not foreignKeyCommand2.HasMoreRows Then
        ProviderDetailsForeignKeyReader2.Close()
        Throw New ProviderDetailsDataAdapter.LocationsForeignKeyNotFoundException( _
            String.Format(Globalization.CultureInfo.InvariantCulture, _
             resourceManager.GetString("inex"), _
             resourceManagerTables.GetString("Location")))
      End If
      ProviderDetailsForeignKeyReader2.Close()
      'PROV: Prepare Foreign Key Command 3 for HealthFund
      foreignKeyCommand3 = _
      connDefault.GetNewCommand( _
      "SELECT [HealthFundGUID] FROM [HealthFund] WHERE [HealthFundGUID] = ? ", False)
      If foreignKeyCommand3.IDbCommand.Parameters.Count = 0 Then
        foreignKeyCommand3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("HealthFundGUID", System.Data.SqlDbType.UniqueIdentifier))
      End If
      foreignKeyCommand3.SetParameterGuid(0, rowProviderDetails("HealthFundGUID"))
      'PROV: After executing the foreign key command, check and raise exception if no records are found
      Dim ProviderDetailsForeignKeyReader3 As System.Data.IDataReader = foreignKeyCommand3.FetchData
      ' Same check for HealthFund, reached only when both earlier references exist.
      If Not foreignKeyCommand3.HasMoreRows Then
        ProviderDetailsForeignKeyReader3.Close()
        Throw New ProviderDetailsDataAdapter.HealthFundForeignKeyNotFoundException( _
            String.Format(Globalization.CultureInfo.InvariantCulture, _
             resourceManager.GetString("inex"), _
             resourceManagerTables.GetString("Health Fund")))
      End If
      ' If all three references exist, the generic ForeignKeyNotFoundException with the
      ' refinterror text is thrown instead, so this method never returns normally.
      ProviderDetailsForeignKeyReader3.Close()
      'If here, then raise generic ForeignKeyNotFoundException
      Throw New ProviderDetailsDataAdapter.ForeignKeyNotFoundException( _
        resourceManager.GetString("refinterror"))
    End Sub

    Private Sub GetByPrimaryKey()
      ' Looks up the current row's key and copies the five stored columns into it with RcdFound130
      ' set to 1, or sets RcdFound130 to 0 when no row has that key.
      Dim ProviderDetailsCommand As Deklarit.Data.ReadWriteCommand
      ProviderDetailsCommand = _
      connDefault.GetNewCommand( _
      "SELECT [ProviderDetailsGUID], [ProviderNumber], [UserID], [LocationID], [HealthFundGUID] FROM [ProviderDetails] WHERE [ProviderDetailsGUID] = ? ", False)
      If ProviderDetailsCommand.IDbCommand.Parameters.Count = 0 Then
        ProviderDetailsCommand.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("ProviderDetailsGUID", System.Data.SqlDbType.UniqueIdentifier))
      End If
      ProviderDetailsCommand.SetParameterGuid(0, _
        rowProviderDetails("ProviderDetailsGUID"))
      'PROV: Fill data reader
      Dim ProviderDetailsReader As System.Data.IDataReader = ProviderDetailsCommand.FetchData
      'PROV: Set RcdFound and load data into fields
      If ProviderDetailsCommand.HasMoreRows Then
        RcdFound130 = 1
        'PROV: Set RowFields columns from record

        rowProviderDetails("ProviderDetailsGUID") = dsDefault.Db.GetGuidNE(ProviderDetailsReader, 0)
        rowProviderDetails("ProviderNumber") = dsDefault.Db.GetString(ProviderDetailsReader, 1)
        rowProviderDetails("UserID") = dsDefault.Db.GetInt32(ProviderDetailsReader, 2)
        rowProviderDetails("LocationID") = dsDefault.Db.GetInt32(ProviderDetailsReader, 3)
        rowProviderDetails("HealthFundGUID") = dsDefault.Db.GetGuidNE(ProviderDetailsReader, 4)

        ' Gx_mode is saved, overwritten and restored, so it ends with the value it had on entry.
        sMode130 = Gx_mode
        Gx_mode = System.Data.StatementType.Select
        Gx_mode = sMode130
      Else
        'PROV: Record with Primary Key not found
        RcdFound130 = 0
      End If
      'PROV: Close associated reader
      ProviderDetailsReader.Close()
    End Sub

    Private Sub InsertProviderdetails()
      ' Order matters. Validation runs first, then the Updating event, so a handler sees only rows
      ' with non-empty GUIDs and can still change values before they are bound below.
      CheckExtendedTableProviderdetails()
      AfterConfirmProviderdetails()
      'PROV: Insert command declaration
      Dim cm As Deklarit.Data.ReadWriteCommand
      cm = connDefault.GetNewCommand( _
        "INSERT INTO [ProviderDetails] ([ProviderDetailsGUID], [ProviderNumber], [UserID], [LocationID], [HealthFundGUID]) VALUES (?, ?, ?, ?, ?)", False)
      If cm.IDbCommand.Parameters.Count = 0 Then

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("ProviderDetailsGUID", System.Data.SqlDbType.UniqueIdentifier))

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("ProviderNumber", System.Data.SqlDbType.NVarChar, 50))

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("UserID", System.Data.SqlDbType.Int))

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("LocationID", System.Data.SqlDbType.Int))

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("HealthFundGUID", System.Data.SqlDbType.UniqueIdentifier))
      End If

      'PROV: Configure command to return and handle errors
      cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyViolation
      ' Both mask bits go with the DupKey and ForeignKeyError checks after ExecuteStmt, which turn
      ' a reported violation into this adapter's own exceptions.
      cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey

      ' Positions 0 to 4 follow the column order of the INSERT; GUID columns go through
      ' SetParameterGuid and the others through SetParameter.
      cm.SetParameterGuid(0, rowProviderDetails("ProviderDetailsGUID"))
      cm.SetParameter(1, rowProviderDetails("ProviderNumber"))
      cm.SetParameter(2, rowProviderDetails("UserID"))
      cm.SetParameter(3, rowProviderDetails("LocationID"))
      cm.SetParameterGuid(4, rowProviderDetails("HealthFundGUID"))
      'PROV: Execute the command
      cm.ExecuteStmt()
      'PROV: Handle possible duplicate key exception
      If cm.DupKey Then
        ' A second row with the same ProviderDetailsGUID is reported with the noupdate resource
        ' text, and Update rolls back.
        Throw New ProviderDetailsDataAdapter.ProviderDetailsDuplicateKeyException( _
          resourceManager.GetString("noupdate"))
      End If
      'PROV: Handle possible foreign key exception
      If cm.ForeignKeyError Then
        ' Reaching this call always ends in an exception, because
        ' CheckIntegrityErrorsProviderdetails never returns normally.
        CheckIntegrityErrorsProviderdetails()
      End If
      ' Updated is raised only after the statement has run and both violation checks have passed.
      OnProviderDetailsUpdated(New ProviderDetailsEventArgs(rowProviderDetails, System.Data.StatementType.Insert))
      EndLevelProviderdetails()
    End Sub

    Private Sub UpdateProviderdetails()
      ' Validation and the Updating event come first, as in InsertProviderdetails.
      CheckExtendedTableProviderdetails()
      AfterConfirmProviderdetails()
      'PROV: Update command declaration
      Dim cm As Deklarit.Data.ReadWriteCommand
      cm = connDefault.GetNewCommand( _
        "UPDATE [ProviderDetails] SET [ProviderNumber]=?, [UserID]=?, [LocationID]=?, [HealthFundGUID]=?  WHERE [ProviderDetailsGUID] = ?", False)
      ' Only the foreign key bit is set below. The key column appears only in the WHERE clause, so
      ' this statement cannot create a duplicate key.
      If cm.IDbCommand.Parameters.Count = 0 Then

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("ProviderNumber", System.Data.SqlDbType.NVarChar, 50))

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("UserID", System.Data.SqlDbType.Int))

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("LocationID", System.Data.SqlDbType.Int))

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("HealthFundGUID", System.Data.SqlDbType.UniqueIdentifier))

        cm.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("ProviderDetailsGUID", System.Data.SqlDbType.UniqueIdentifier))
      End If
      'PROV: Configure command to return and handle errors
      cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyViolation
      ' Parameter order follows the SQL: the four SET values, then the key for the WHERE clause at
      ' position 4.
      cm.SetParameter(0, rowProviderDetails("ProviderNumber"))
      cm.SetParameter(1, rowProviderDetails("UserID"))
      cm.SetParameter(2, rowProviderDetails("LocationID"))
      cm.SetParameterGuid(3, rowProviderDetails("HealthFundGUID"))
      cm.SetParameterGuid(4, rowProviderDetails("ProviderDetailsGUID"))
      'PROV: Execute the command
      cm.ExecuteStmt()
      'PROV: Handle possible foreign key exception
      If cm.ForeignKeyError Then
        CheckIntegrityErrorsProviderdetails()
      End If
      OnProviderDetailsUpdated(New ProviderDetailsEventArgs(rowProviderDetails, System.Data.StatementType.Update))
      EndLevelProviderdetails()
    End Sub

    Private Sub Delete()
      ' The mode is set to Delete before Updating is raised, so handlers see a delete even though
      ' the clone's row state may differ.
      Gx_mode = System.Data.StatementType.Delete
      AfterConfirmProviderdetails()
      Dim cm As Deklarit.Data.ReadWriteCommand
      cm = connDefault.GetNewCommand( _
        "DELETE FROM [ProviderDetails]  WHERE [ProviderDetailsGUID] = ?", False)
      If cm.IDbCommand.Parameters.Count = 0 Then
        cm.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ProviderDetailsGUID", System.Data.SqlDbType.UniqueIdentifier))
      End If
      'PROV: Configure command to return and handle errors
      cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyViolation
      ' The key comes from the clone made in ReadRowProviderdetails, which holds the row's
      ' original values.
      cm.SetParameterGuid(0, rowProviderDetails("ProviderDetailsGUID"))
      cm.ExecuteStmt()
      ' Updated is raised before rowProviderDetails.Delete marks the row, so handlers still see it
      ' with readable values.
      OnProviderDetailsUpdated(New ProviderDetailsEventArgs(rowProviderDetails, System.Data.StatementType.Delete))
      rowProviderDetails.Delete()
      ' Gx_mode is saved and restored around EndLevelProviderdetails and ends as Delete.
      sMode130 = Gx_mode
      Gx_mode = System.Data.StatementType.Delete
      EndLevelProviderdetails()
      Gx_mode = sMode130
    End Sub

    Private Sub EndLevelProviderdetails()
      ' Only clears IsModified; no other state changes here.
      IsModified = 0
    End Sub

    Private Sub ScanByProviderDetailsGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Opens the shared scan reader on rows matching the current row's key, then loads the first
      ' match into the current row. startRow and maxRows are not read here, because
      ' LoadDataProviderdetails applies paging while reading.
      m_WhereString = " WHERE TM1.[ProviderDetailsGUID] = ?"
      Dim sSelectString As String = "SELECT " & m_SelectString130 & _
      "  FROM [ProviderDetails] TM1" & m_WhereString & _
      "  ORDER BY TM1.[ProviderDetailsGUID] "

      cmProviderDetailsSelect6 = connDefault.GetNewCommand( _
        sSelectString, False)
      If cmProviderDetailsSelect6.IDbCommand.Parameters.Count = 0 Then
        cmProviderDetailsSelect6.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter( _
          "ProviderDetailsGUID", System.Data.SqlDbType.UniqueIdentifier))
      End If
      cmProviderDetailsSelect6.SetParameterGuid(0, _
        rowProviderDetails("ProviderDetailsGUID"))
      ProviderDetailsSelect6 = cmProviderDetailsSelect6.FetchData
      ' RcdFound130 is cleared so that ScanLoadProviderdetails alone decides, from HasMoreRows,
      ' whether a first row exists.
      RcdFound130 = 0
      ScanLoadProviderdetails()
    End Sub

    Private Sub ScanByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Same as ScanByProviderDetailsGUID but filters on UserID, binding an Int read from the
      ' current row.
      m_WhereString = " WHERE TM1.[UserID] = ?"
      Dim sSelectString As String = "SELECT " & m_SelectString130 & _
      "  FROM [ProviderDetails] TM1" & m_WhereString & _
      "  ORDER BY TM1.[ProviderDetailsGUID] "

      cmProviderDetailsSelect6 = connDefault.GetNewCommand( _
        sSelectString, False)
      If cmProviderDetailsSelect6.IDbCommand.Parameters.Count = 0 Then
        cmProviderDetailsSelect6.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter( _
          "UserID", System.Data.SqlDbType.Int))
      End If
      cmProviderDetailsSelect6.SetParameter(0, _
        rowProviderDetails("UserID"))
      ProviderDetailsSelect6 = cmProviderDetailsSelect6.FetchData
      RcdFound130 = 0
      ScanLoadProviderdetails()
    End Sub

    Private Sub ScanByLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Same as ScanByUserID but filters on LocationID.
      m_WhereString = " WHERE TM1.[LocationID] = ?"
      Dim sSelectString As String = "SELECT " & m_SelectString130 & _
      "  FROM [ProviderDetails] TM1" & m_WhereString & _
      "  ORDER BY TM1.[ProviderDetailsGUID] "

      cmProviderDetailsSelect6 = connDefault.GetNewCommand( _
        sSelectString, False)
      If cmProviderDetailsSelect6.IDbCommand.Parameters.Count = 0 Then
        cmProviderDetailsSelect6.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter( _
          "LocationID", System.Data.SqlDbType.Int))
      End If
      cmProviderDetailsSelect6.SetParameter(0, _
        rowProviderDetails("LocationID"))
      ProviderDetailsSelect6 = cmProviderDetailsSelect6.FetchData
      RcdFound130 = 0
      ScanLoadProviderdetails()
    End Sub

    Private Sub ScanByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Same scan shape, filtering on HealthFundGUID with a UniqueIdentifier parameter.
      m_WhereString = " WHERE TM1.[HealthFundGUID] = ?"
      Dim sSelectString As String = "SELECT " & m_SelectString130 & _
      "  FROM [ProviderDetails] TM1" & m_WhereString & _
      "  ORDER BY TM1.[ProviderDetailsGUID] "

      cmProviderDetailsSelect6 = connDefault.GetNewCommand( _
        sSelectString, False)
      If cmProviderDetailsSelect6.IDbCommand.Parameters.Count = 0 Then
        cmProviderDetailsSelect6.IDbCommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter( _
          "HealthFundGUID", System.Data.SqlDbType.UniqueIdentifier))
      End If
      cmProviderDetailsSelect6.SetParameterGuid(0, _
        rowProviderDetails("HealthFundGUID"))
      ProviderDetailsSelect6 = cmProviderDetailsSelect6.FetchData
      RcdFound130 = 0
      ScanLoadProviderdetails()
    End Sub

    Private Sub ScanStartProviderdetails(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' The empty WHERE string gives the unfiltered query, so no parameter is added before
      ' fetching.
      m_WhereString = ""
      Dim sSelectString As String = "SELECT " & m_SelectString130 & _
      "  FROM [ProviderDetails] TM1" & m_WhereString & _
      "  ORDER BY TM1.[ProviderDetailsGUID] "

      cmProviderDetailsSelect6 = connDefault.GetNewCommand( _
        sSelectString, False)
      ProviderDetailsSelect6 = cmProviderDetailsSelect6.FetchData
      RcdFound130 = 0
      ScanLoadProviderdetails()
    End Sub

    Private Sub ScanNextProviderdetails()
      ' Advances the reader, stores whether it is on a row in HasMoreRows, and copies that row
      ' into the current row through ScanLoadProviderdetails.
      cmProviderDetailsSelect6.HasMoreRows = ProviderDetailsSelect6.Read()
      RcdFound130 = 0
      ScanLoadProviderdetails()
    End Sub

    Private Sub SkipNextProviderdetails()
      ' Advances like ScanNextProviderdetails but copies no columns, so LoadDataProviderdetails
      ' can pass over rows before startRow without touching the current row.
      cmProviderDetailsSelect6.HasMoreRows = ProviderDetailsSelect6.Read()
      RcdFound130 = 0
      If cmProviderDetailsSelect6.HasMoreRows = True Then
        RcdFound130 = 1
      End If
    End Sub
    Private Sub ScanLoadProviderdetails()
      ' Sets the mode to Select. When the reader has no row, RcdFound130 and the current row are
      ' left as they were, and every caller has cleared RcdFound130 or knows a row is present.
      Gx_mode = System.Data.StatementType.Select
      If cmProviderDetailsSelect6.HasMoreRows = True Then
        RcdFound130 = 1
        'Set RowFields columns from record

        rowProviderDetails("ProviderDetailsGUID") = dsDefault.Db.GetGuidNE(ProviderDetailsSelect6, 0)
        ' Reads go through the data store's Db helper; indices 0 to 4 match the column order in
        ' m_SelectString130.
        rowProviderDetails("ProviderNumber") = dsDefault.Db.GetString(ProviderDetailsSelect6, 1)
        rowProviderDetails("UserID") = dsDefault.Db.GetInt32(ProviderDetailsSelect6, 2)
        rowProviderDetails("LocationID") = dsDefault.Db.GetInt32(ProviderDetailsSelect6, 3)
        rowProviderDetails("HealthFundGUID") = dsDefault.Db.GetGuidNE(ProviderDetailsSelect6, 4)
      End If
    End Sub
    Private Sub ScanEndProviderdetails()
      ' Closes the scan reader; LoadDataProviderdetails calls this once after its loops.
      ProviderDetailsSelect6.Close()
    End Sub

    Private Sub AfterConfirmProviderdetails()
      ' Raises Updating with the current row and Gx_mode. Insert, update and delete call it before
      ' their SQL, so handlers can inspect or change the row first.
      OnProviderDetailsUpdating(New ProviderDetailsEventArgs(rowProviderDetails, Gx_mode))
    End Sub

    Private Sub CreateNewRowProviderdetails()
      ' A fresh detached row is needed for each load, because a row already added to the table
      ' cannot be added again.
      rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
    End Sub

#End Region

#Region "Methods: Load statement."
    Private Sub LoadChildProviderdetails(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Unfiltered load; it creates its own target row because no caller seeded one.
      CreateNewRowProviderdetails()
      ' BeginLoadData suspends notifications, index upkeep and constraints during the bulk add.
      ' EnforceConstraints is read first and written back after EndLoadData, so it ends as it
      ' began.
      Dim sGX_Save129 As Boolean = ProviderDetailsSet.EnforceConstraints
      ProviderDetailsSet.ProviderDetails.BeginLoadData()
      ScanStartProviderdetails(startRow, maxRows)
      LoadDataProviderdetails(startRow, maxRows)
      ProviderDetailsSet.ProviderDetails.EndLoadData()
      ProviderDetailsSet.EnforceConstraints = sGX_Save129
    End Sub

    Private Sub LoadDataProviderdetails(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim countRows As Integer
      'Skip rows
      While RcdFound130 <> 0 AndAlso startRow > 0
        SkipNextProviderdetails()
        startRow -= 1
      End While
      'Read rows
      countRows = 0
      If RcdFound130 <> 0 Then
        ' Run again because the skip loop advanced the reader without copying columns; with
        ' startRow 0 it simply recopies the first row.
        ScanLoadProviderdetails()
        ' Continuing the example, matches 3, 4 and 5 are added and the loop stops when countRows
        ' reaches 3. With maxRows -1, countRows never equals it, so every remaining row loads.
        While RcdFound130 <> 0 AndAlso countRows <> maxRows
          countRows += 1
          ' The filled row is added first, then a new row is created, so the next read does not
          ' overwrite the row just added.
          LoadRowProviderdetails()
          CreateNewRowProviderdetails()
          ScanNextProviderdetails()
        End While
      End If
      ' The loop exits with RcdFound130 at 0 once the reader runs out, so it is set back to 1 when
      ' rows were loaded; FillByProviderDetailsGUID relies on this.
      If countRows > 0 Then
        RcdFound130 = 1
      End If
      ScanEndProviderdetails()
    End Sub

    Private Sub LoadByProviderDetailsGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Same frame as LoadChildProviderdetails, but the target row comes from the caller with the
      ' key already set.
      Dim sGX_Save131 As Boolean = ProviderDetailsSet.EnforceConstraints
      ProviderDetailsSet.ProviderDetails.BeginLoadData()
      ScanByProviderDetailsGUID(startRow, maxRows)
      LoadDataProviderdetails(startRow, maxRows)
      ProviderDetailsSet.ProviderDetails.EndLoadData()
      ProviderDetailsSet.EnforceConstraints = sGX_Save131
    End Sub

    Private Sub LoadByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Same frame, with the caller's row carrying HealthFundGUID for the scan.
      Dim sGX_Save134 As Boolean = ProviderDetailsSet.EnforceConstraints
      ProviderDetailsSet.ProviderDetails.BeginLoadData()
      ScanByHealthFundGUID(startRow, maxRows)
      LoadDataProviderdetails(startRow, maxRows)
      ProviderDetailsSet.ProviderDetails.EndLoadData()
      ProviderDetailsSet.EnforceConstraints = sGX_Save134
    End Sub

    Private Sub LoadByLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Same frame, with the caller's row carrying LocationID for the scan.
      Dim sGX_Save133 As Boolean = ProviderDetailsSet.EnforceConstraints
      ProviderDetailsSet.ProviderDetails.BeginLoadData()
      ScanByLocationID(startRow, maxRows)
      LoadDataProviderdetails(startRow, maxRows)
      ProviderDetailsSet.ProviderDetails.EndLoadData()
      ProviderDetailsSet.EnforceConstraints = sGX_Save133
    End Sub

    Private Sub LoadByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Same frame, with the caller's row carrying UserID for the scan.
      Dim sGX_Save132 As Boolean = ProviderDetailsSet.EnforceConstraints
      ProviderDetailsSet.ProviderDetails.BeginLoadData()
      ScanByUserID(startRow, maxRows)
      LoadDataProviderdetails(startRow, maxRows)
      ProviderDetailsSet.ProviderDetails.EndLoadData()
      ProviderDetailsSet.EnforceConstraints = sGX_Save132
    End Sub

    Private Sub AddRowProviderdetails()
      ' Adds the current row to the typed table; the row must be a new detached row from
      ' NewProviderDetailsRow.
      ProviderDetailsSet.ProviderDetails.AddProviderDetailsRow( _
        rowProviderDetails)
    End Sub

#End Region

#Region "Events: Provider Properties"
    ''' <summary>
    ''' Occurs after updating the dataset.
    ''' </summary>
    ''' <remarks>It is raised once for each row that has been updated.</remarks>
    Public Event ProviderDetailsUpdated As ProviderDetailsUpdateEventHandler
    ''' <summary>
    ''' Raises Updated for subscribers, once per inserted, updated or deleted row after its SQL has
    ''' succeeded.
    ''' </summary>
    Private Sub OnProviderDetailsUpdated(ByVal e As ProviderDetailsEventArgs)
      If Not ProviderDetailsUpdatedEvent Is Nothing Then
        RaiseEvent ProviderDetailsUpdated(Me, e)
      End If
    End Sub
    ''' <summary>
    ''' Occurs before updating the dataset.
    ''' </summary>
    ''' <remarks>It is raised once for each row that will be updated.</remarks>
    Public Event ProviderDetailsUpdating As ProviderDetailsUpdateEventHandler
    ''' <summary>
    ''' Raises Updating, reached through AfterConfirmProviderdetails before each insert, update or
    ''' delete statement.
    ''' </summary>
    Private Sub OnProviderDetailsUpdating(ByVal e As ProviderDetailsEventArgs)
      If Not ProviderDetailsUpdatingEvent Is Nothing Then
        RaiseEvent ProviderDetailsUpdating(Me, e)
      End If
    End Sub
#End Region


#Region "Command cleanup"
    Protected Sub Cleanup()
      ' Disposes the data store created by InitializeMembers; public operations call this in
      ' Finally, and the next operation builds a new store.
      dsDefault.Dispose()
    End Sub
#End Region

#Region "Initialization Tasks"
    Private Sub Initialize()
      ' Resets scan and update state for a new operation; RcdFound130 starts at 0, so a load that
      ' finds nothing reports not found.
      resourceManager = Deklarit.Utils.ResourceManager.Instance
      resourceManagerTables = New Resources.ResourceManager("Tables", _
        Assembly.GetExecutingAssembly)
      RcdFound130 = 0
      scmdbuf = ""
      recordCount = 0
      _Gxremove = False
      m__ProviderNumberOriginal = New Object()
      m__UserIDOriginal = New Object()
      m__LocationIDOriginal = New Object()
      m__HealthFundGUIDOriginal = New Object()
      IsModified = 0
      m_WhereString = ""
      ' An explicitly set Transaction wins. Otherwise the transaction stored in the thread's named
      ' slot is used, which is Nothing when none was stored; DirectCast throws if the slot holds
      ' something that is not an IDbTransaction.
      If Me.Transaction Is Nothing Then
        Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
      End If
    End Sub


#End Region
#End Region
#Region "Custom class: provider event"

    ''' <summary>
    ''' Data about changes occurred in the dataset.
    ''' </summary>
    Public Class ProviderDetailsEventArgs
      Inherits EventArgs
      Private m_statementType As System.Data.StatementType
      Private m_dataRow As ProviderDetailsDataSet.ProviderDetailsRow

      ''' <summary>
      ''' Carries the row and statement kind for the Updating and Updated events.
      ''' </summary>
      Public Sub New(ByVal row As ProviderDetailsDataSet.ProviderDetailsRow, ByVal statementType As System.Data.StatementType)
        MyBase.New()
        m_dataRow = row
        m_statementType = statementType
      End Sub
      ''' <summary>
      ''' Indicates if the changes were due to an Insert, Update or Delete.
      ''' </summary>
      Public ReadOnly Property StatementType() As System.Data.StatementType
        Get
          Return m_statementType
        End Get
      End Property
      ''' <summary>
      ''' Dataset row that was changed.
      ''' </summary>
      Public Property Row() As ProviderDetailsDataSet.ProviderDetailsRow
        Get
          Return m_dataRow
        End Get
        Set(ByVal Value As ProviderDetailsDataSet.ProviderDetailsRow)
          ' Replaces only the row held by this event object; the adapter does not read it back.
          m_dataRow = Value
        End Set
      End Property
    End Class
#End Region
#Region "Custom class: ProviderDetailsNotFoundException"
    ''' <summary>
    ''' Exception thrown when a master record is not found.
    ''' </summary>
    <Serializable()> _
    Public Class ProviderDetailsNotFoundException
      Inherits Deklarit.DataNotFoundException

      ''' <summary>
      ''' Thrown by Fill(ProviderDetailsDataSet, Guid) when no row has the requested key.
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
      ''' Serialization constructor, needed so this Serializable exception can be rebuilt when it is
      ''' deserialized.
      ''' </summary>
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class
#End Region

#Region "Custom class: UsersForeignKeyNotFoundException"
    ''' <summary>
    ''' Exception thrown when a foreign key record is not found.
    ''' </summary>
    <Serializable()> _
    Public Class UsersForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

      ''' <summary>
      ''' Thrown by CheckIntegrityErrorsProviderdetails when the row's UserID has no match in Users.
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

      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Serialization constructor, as for ProviderDetailsNotFoundException.
        MyBase.New(info, context)
      End Sub
    End Class
#End Region
#Region "Custom class: LocationsForeignKeyNotFoundException"
    ''' <summary>
    ''' Exception thrown when a foreign key record is not found.
    ''' </summary>
    <Serializable()> _
    Public Class LocationsForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

      ''' <summary>
      ''' Thrown when the row's LocationID has no match in Locations, checked after Users.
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

      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Serialization constructor, as above.
        MyBase.New(info, context)
      End Sub
    End Class
#End Region
#Region "Custom class: HealthFundForeignKeyNotFoundException"
    ''' <summary>
    ''' Exception thrown when a foreign key record is not found.
    ''' </summary>
    <Serializable()> _
    Public Class HealthFundForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

      ''' <summary>
      ''' Thrown when the row's HealthFundGUID has no match in HealthFund, checked last.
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

      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Serialization constructor, as above.
        MyBase.New(info, context)
      End Sub
    End Class
#End Region
#Region "Custom class: ForeignKeyNotFoundException"
    ''' <summary>
    ''' Exception thrown when a foreign key record is not found.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

      ''' <summary>
      ''' Thrown when the database reports a foreign key error but all three referenced rows are
      ''' found.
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

      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Serialization constructor, as above.
        MyBase.New(info, context)
      End Sub
    End Class
#End Region

#Region "Custom class: ProviderDetailsDuplicateKeyException"
    ''' <summary>
    ''' Exception thrown when a duplicate key is found on ProviderDetails.
    ''' </summary>
    <Serializable()> _
    Public Class ProviderDetailsDuplicateKeyException
      Inherits Deklarit.DuplicateKeyException

      ''' <summary>
      ''' Thrown by InsertProviderdetails when the command reports a duplicate ProviderDetailsGUID.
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

      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Serialization constructor, as above.
        MyBase.New(info, context)
      End Sub
    End Class
#End Region

    ''' <summary>
    ''' Signature shared by both the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub ProviderDetailsUpdateEventHandler(ByVal sender As Object, _
      ByVal e As ProviderDetailsEventArgs)

  End Class

End Namespace
