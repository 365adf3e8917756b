Imports System.Data.Common
Imports Deklarit.Data
Imports System.Resources
Imports Deklarit.Utils
Imports System.Threading
Imports System.Runtime.Serialization
Imports System.Reflection

#Const CONSTRAIN_UPDATE_ON_PRIMARY_KEY=True
Namespace MPBF.SQL


''' <summary>
''' Each public operation creates a new DataStore in InitializeMembers and disposes it in Cleanup.
''' The current row, readers and mode are kept in instance fields, so one instance must not run two
''' operations at the same time.
''' </summary>
Public Class CountriesDataAdapter
    Implements System.Data.IDataAdapter, ICountriesDataAdapter

    '*******************************************************************************
    'Purpose : The main data container for the Countries table.
    'This DataSet will get filled by the fill methods.
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Private CountriesSet As CountriesDataSet

    '*******************************************************************************
    'Purpose : An explicit transaction object for the data adapter
    'Notes   : If this property is Nothing, the data adapter will participate
    '           in the ambient transaction (DeklaritTransaction).
    'Status  : OK
    '*******************************************************************************
    Private daCurrentTransaction As IDbTransaction

    '*******************************************************************************
    'Purpose : The current data row for the Countries table
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private rowCountries As CountriesDataSet.CountriesRow

    '*******************************************************************************
    'Purpose : The parameters for the Fill method. This is a single value:
    '             (a) For Fill by primary key: the value of the primary key
    '          If fillDataParameters is Nothing, the data adapter will perform Fill All
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private fillDataParameters As DbParameter()

    'System Constants
    Private ReadOnly m_SelectString28 As String = "TM1.[CountryID], TM1.[Country], TM1.[CountryCode]"

    '*******************************************************************************
    'Purpose : Delegate for the CountriesUpdated and CountriesUpdating events.
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Public Delegate Sub CountriesUpdateEventHandler(ByVal sender As Object, ByVal e As CountriesEventArgs)

    '*******************************************************************************
    'Purpose : Raised when a data row has been updated. 
    'Event Arguments: CountriesEventArgs
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Public Event CountriesUpdated As CountriesUpdateEventHandler
    '*******************************************************************************
    'Purpose : Raised just before the data row is updated. 
    'Event Arguments: CountriesEventArgs
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Public Event CountriesUpdating As CountriesUpdateEventHandler

    '*******************************************************************************
    'Purpose : Eventargs data class that contains the data row being updated.
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Public Class CountriesEventArgs
        Inherits System.EventArgs

        Private m_statementType As StatementType
        Private m_dataRow As CountriesDataSet.CountriesRow

        Public Sub New(ByVal row As CountriesDataSet.CountriesRow, _
                            ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property
        ''' <summary>
        ''' The adapter never reads Row back after raising an event, so giving it another row does
        ''' not change what is written.
        ''' </summary>
        Public Property Row() As CountriesDataSet.CountriesRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As CountriesDataSet.CountriesRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    '*******************************************************************************
    'Purpose : 
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    <Serializable()> _
    Public Class CountriesNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ''' <summary>
        ''' Serializable exceptions need this constructor to be rebuilt after serialization.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    '*******************************************************************************
    'Purpose : 
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    <Serializable()> _
  Public Class CountriesDataLockedException
        Inherits Deklarit.DataLockedException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    '*******************************************************************************
    'Purpose : 
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    <Serializable()> _
     Public Class CountriesDataChangedException
        Inherits Deklarit.DataChangedException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


#Region "Helper methods"

    '*******************************************************************************
    'Purpose : Returns the current transaction from the ambient (thread) context
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Public Property Transaction() As IDbTransaction Implements ICountriesDataAdapter.Transaction
        Get
            ' Initialize copies the thread's DeklaritTransaction slot into this field only while
            ' it is Nothing. After that, the adapter keeps the same transaction even if the thread
            ' slot changes.
            Return daCurrentTransaction
        End Get
        Set(ByVal tx As IDbTransaction)
            daCurrentTransaction = tx
        End Set
    End Property

    '*******************************************************************************
    'Purpose :
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' The value is fixed, and anything assigned is discarded.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    '*******************************************************************************
    'Purpose :
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' The value is fixed, and anything assigned is discarded.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    '*******************************************************************************
    'Purpose :
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is built on every call, so mappings added through this
            ' property are lost.
            Return New DataTableMappingCollection()
        End Get
    End Property

    '*******************************************************************************
    'Purpose :
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' This returns the tables already in the set. schemaType is ignored and no schema is read
        ' from the database. An empty set gives a zero-length array.
        Dim dtArray(dataSet.Tables.Count - 1) As DataTable
        Dim tableArray = dataSet.Tables
        tableArray.CopyTo(dtArray, 0)
        Return dtArray
    End Function

    '*******************************************************************************
    'Purpose :
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function Fill(ByVal dataSet As CountriesDataSet, ByVal dataRecord As IDataRecord) As Integer
        'Fill by primary key
        Dim countryID As Integer = CType(dataRecord.Item("CountryID"), Integer)
        ' A DBNull CountryID makes CType throw. A key with no row throws
        ' CountriesNotFoundException.
        Return Fill(dataSet, countryID)
    End Function

    '*******************************************************************************
    'Purpose :
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function Fill(ByVal dataSet As CountriesDataSet, ByVal dataRecord As DataRow) As Integer
        'Fill by primary key
        Dim countryID As Integer = CType(dataRecord.Item("CountryID"), Integer)
        ' This follows the same rules as the IDataRecord overload.
        Return Fill(dataSet, countryID)
    End Function

#End Region

#Region "Fill"

    '*******************************************************************************
    'Purpose : Fill by primary key data method.
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function Fill(ByVal dataSet As CountriesDataSet, ByVal countryID As Integer) As Integer Implements ICountriesDataAdapter.Fill
        If Not FillByCountryID(dataSet, countryID) Then
            Throw New CountriesNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, m_ResourceManager.GetString("inex"), resourceManagerTables.GetString("Countries")))
        End If
        ' This always returns 0, not the number of rows.
        Return 0
    End Function

    '*******************************************************************************
    'Purpose : Fill all data method.
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function Fill(ByVal dataSet As CountriesDataSet) As Integer Implements ICountriesDataAdapter.Fill
        'Check to see if we are doing a "Fill by primary key"
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' A Value the caller set is turned into text and parsed back, so a Value of 7
            ' becomes "7" and then 7. An unset Value loads every row.
            Fill(dataSet, System.Int32.Parse(fillDataParameters(0).Value.ToString()))
            Return 0
        End If
        Try
            InitializeMembers()
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            CountriesSet = dataSet ' this set (input param) will be filled
            ' Start row 0 with maxRows -1 turns off TOP and paging, so all rows are loaded in
            ' CountryID order.
            LoadChildCountries(0, -1) ' load all data not using page info
            'Clear pending values
            CType(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    '*******************************************************************************
    'Purpose : Overloaded Fill by primary key data method.
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function FillByCountryID(ByVal dataSet As CountriesDataSet, ByVal countryID As Integer) As Boolean Implements ICountriesDataAdapter.FillByCountryID
        'Add new row
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            CountriesSet = dataSet
            rowCountries = CountriesSet.Countries.NewCountriesRow
            ' The key must be set before LoadByCountryID runs, because ScanByCountryID reads
            ' @CountryID from this row.
            rowCountries.CountryID = countryID

            LoadByCountryID(0, -1)
            ' Clear pending values
            CType(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound28 is not reset by Cleanup. LoadDataCountries sets it to 1 when at least one row
        ' was added, which makes the result true.
        If RcdFound28 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    '*******************************************************************************
    'Purpose : Compatibility method for the Visual Component Library
    'Notes   : Deklarit (will) supports the MS EntLib Data Access Application Block 
    '           where the Fill method takes a Dataset and (optionally) returns a result value.
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ICountriesDataAdapter.Fill
        CountriesSet = TryCast(dataSet, CountriesDataSet)
        If (Not CountriesSet Is Nothing) Then 'Typed datasets row
            Return Fill(CountriesSet)
        Else ' Standard Dataset row
            ' An untyped set is filled through a temporary typed set, whose rows are then merged
            ' into the caller's set.
            CountriesSet = New CountriesDataSet
            Fill(CountriesSet)
            dataSet.Merge(CountriesSet)
            Return 0 ' the number of rows affected is not known
        End If
    End Function

    '*******************************************************************************
    'Purpose : Fill page data method.
    'Notes   : StartRow is zero based and will retrieve the startRow item (0 is the first row)
    '          MaxRows is the number of rows to be filled. If the number of rows available is less 
    '          than MaxRows, the DataSet will contain only the available data (its size can be
    '          obtained by the .Count property). When maxRows is -1, this method has the same
    '          effect as Fill.
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function FillPage(ByVal dataSet As CountriesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICountriesDataAdapter.FillPage
        ' With startRow 20 and maxRows 10, this loads the 21st to 30th rows by CountryID. A
        ' maxRows of 0 loads nothing.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            CountriesSet = dataSet ' this set (input param) will be filled
            LoadChildCountries(startRow, maxRows) ' Load current page
            'Clear pending values
            CType(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    '*******************************************************************************
    'Purpose : Returns the number of records for the default ResultSet.
    'Notes   : When fetching for a master table, the number of records equals the 
    '           number of rows of the main result set.
    'Status  : OK
    '*******************************************************************************
    Public Overridable Function GetRecordCount() As Integer Implements ICountriesDataAdapter.GetRecordCount
        Dim iCount As Integer
        Try
            InitializeMembers()
            iCount = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
        Return iCount
    End Function

    '*******************************************************************************
    'Purpose : Forready-only's internal record count
    'Notes   : returns the recordcount for the first dataset for the readonly
    'Status  : OK
    '*******************************************************************************
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' NOLOCK reads without waiting for locks, so the count can include rows from transactions
        ' that have not committed.
        cmCountriesSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Countries] WITH (NOLOCK) ", False)
        CountriesSelect1 = cmCountriesSelect1.FetchData()
        If CountriesSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CountriesSelect1.GetInt32(0)
        End If
        ' The reader is closed here because Cleanup only disposes the DataStore.
        CountriesSelect1.Close()
        Return recordCount
    End Function

#End Region

#Region "GetFillParameters"

    '*******************************************************************************
    'Purpose : Returns a list of parameters for the Select Command
    'Notes   : Changes to these parameters will affect the Select Command
    '           for the life of the object.
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function GetFillParameters() As System.Data.IDataParameter() Implements ICountriesDataAdapter.GetFillParameters
        ' The array is created once and then kept. From then on, every call to
        ' Fill(CountriesDataSet) fills by this key instead of loading all rows, even if the caller
        ' only wanted to look at the parameters.
        If fillDataParameters Is Nothing Then
            Dim provider As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim parameter As DbParameter = provider.CreateParameter
            parameter.ParameterName = "CountryID"
            parameter.DbType = System.Data.DbType.Int32
            fillDataParameters = New DbParameter() {parameter}
        End If
        Return fillDataParameters
    End Function
#End Region

#Region "Update"

    '*******************************************************************************
    'Purpose : Compatibility method for the Visual Component Library
    'Notes   : Deklarit (will) supports the MS EntLib Data Access Application Block 
    '           where the Update method takes a Dataset, and returns the number of
    '           updated rows.
    'Status  : OK
    '*******************************************************************************
    Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, ICountriesDataAdapter.Update
        InitializeMembers()
        ' A DataSet that is not a CountriesDataSet gives Nothing here and, like Nothing, reaches
        ' the ArgumentException below.
        CountriesSet = TryCast(dataSet, CountriesDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If (Not CountriesSet Is Nothing) Then
            Try
                ' All rows in the batch share one transaction.
                connDefault.BeginTransaction()
                For Each row As CountriesDataSet.CountriesRow In CountriesSet.Countries
                    rowCountries = row
                    ' Unchanged rows are skipped, and no events are raised for them.
                    If Helpers.IsRowChanged(rowCountries) Then
                        ' This must run before the branch below. It sets Gx_mode and _Gxremove,
                        ' and it captures the original Country and CountryCode values that the
                        ' concurrency check compares with the database.
                        ReadRowCountries() ' Save the current data row for comparisons, etc
                        ' Added is tested first. _Gxremove is only true for rows whose state is
                        ' Deleted.
                        If rowCountries.RowState = DataRowState.Added Then
                            InsertCountries() ' This does an Insert, and also Loads the Identity value (and any filled default values)
                        ElseIf _Gxremove Then
                            Delete() ' This deletes the row
                        Else
                            UpdateCountries() ' This does an Update
                        End If
                    End If
                Next
                ' AcceptChanges runs only after every row has been written. It removes deleted
                ' rows and marks the rest unchanged. If any row fails, this line is not reached
                ' and the changes stay pending.
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch ex As Exception
                ' An exception occurred - rollback all the changes
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(m_ResourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    '*******************************************************************************
    'Purpose : Adds the loaded data row to the Countries table.
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub LoadRowCountries() ' This calls the Add Method on the DataSet rather than the End-User "wrapper"
        AddRowCountries()
    End Sub

    '*******************************************************************************
    'Purpose : Stores the current data row so that comparisons can be done with the 
    '           original values for optimistic concurrency control.
    'Notes   : The private members are used instead of the protected ones, so that
    '           a Cleanup method will not reset the members before they can be used
    '           in the currently scoped method.
    'Status  : OK
    '*******************************************************************************
    Private Sub ReadRowCountries()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowCountries.RowState)
        ' An added row has no Original version, and asking for one would throw, so its current
        ' values are used instead.
        If rowCountries.RowState <> DataRowState.Added Then
            m__CountryOriginal = rowCountries("Country", DataRowVersion.Original)
            m__CountryCodeOriginal = rowCountries("CountryCode", DataRowVersion.Original)
        Else
            m__CountryOriginal = rowCountries("Country")
            m__CountryCodeOriginal = rowCountries("CountryCode")
        End If
        _Gxremove = (rowCountries.RowState = DataRowState.Deleted)
        If _Gxremove Then
            ' The current values of a deleted DataRow cannot be read, so the rest of the save
            ' works on a copy built from its original values.
            rowCountries = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowCountries), CountriesDataSet.CountriesRow)
        End If
    End Sub
#End Region

#Region "LoadMethods"
    Private Sub GetByPrimaryKey()

        ' Verify that the row does exist
        Dim cmCountriesSelect2 As ReadWriteCommand = connDefault.GetCommand("SELECT [CountryID], [Country], [CountryCode] FROM [Countries] WITH (NOLOCK) WHERE [CountryID] = @CountryID ", False)
        ' Parameters are added only when the command has none, so a command that already has its
        ' parameters does not get a second set.
        If cmCountriesSelect2.IDbCommand.Parameters.Count = 0 Then
            cmCountriesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CountryID", DbType.Int32))
        End If
        cmCountriesSelect2.SetParameter(0, rowCountries("CountryID"))
        Dim countriesSelect2 As IDataReader = cmCountriesSelect2.FetchData()
        'Load rows
        If cmCountriesSelect2.HasMoreRows Then
            RcdFound28 = 1
            rowCountries("CountryID") = dsDefault.Db.GetInt32(countriesSelect2, 0)
            rowCountries("Country") = dsDefault.Db.GetString(countriesSelect2, 1)
            rowCountries("CountryCode") = dsDefault.Db.GetInt32(countriesSelect2, 2)
            sMode28 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode28
        Else
            RcdFound28 = 0
        End If
        countriesSelect2.Close()
    End Sub
#End Region

#Region "CheckOptimisticConcurrency"

    '*******************************************************************************
    'Purpose : Compares the row under update to the current on database.
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub CheckOptimisticConcurrencyCountries()

        If Gx_mode = System.Data.StatementType.Insert Then Return
        ' UPDLOCK keeps an update lock on the row until the surrounding transaction ends. Another
        ' writer therefore cannot change the row between this check and the write that follows.
        Dim cmCountriesSelect2 As ReadWriteCommand = connDefault.GetCommand("SELECT [CountryID], [Country], [CountryCode] FROM [Countries] WITH (UPDLOCK) WHERE [CountryID] = @CountryID ", False)
        If cmCountriesSelect2.IDbCommand.Parameters.Count = 0 Then
            cmCountriesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CountryID", DbType.Int32))
        End If
        cmCountriesSelect2.SetParameter(0, rowCountries("CountryID"))
        Dim countriesSelect2 As IDataReader = cmCountriesSelect2.FetchData()
        ' The reader is closed before throwing so it is not left open on the connection.
        If cmCountriesSelect2.Locked Then
            countriesSelect2.Close()
            Throw New CountriesDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, m_ResourceManager.GetString("lock"), resourceManagerTables.GetString("Countries")))
        End If
        ' OrElse stops at the first test that holds. A row that no longer exists counts as
        ' changed, and its columns are never read. CountryID is not compared because it is the
        ' lookup key.
        If Not (cmCountriesSelect2.HasMoreRows) OrElse _
            Not (Deklarit.Utils.StringUtil.ObjectStringEquals(m__CountryOriginal, dsDefault.Db.GetString(countriesSelect2, 1))) OrElse _
            Not (m__CountryCodeOriginal.Equals(dsDefault.Db.GetInt32(countriesSelect2, 2))) Then
            countriesSelect2.Close()
            Throw New CountriesDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, m_ResourceManager.GetString("waschg"), resourceManagerTables.GetString("Countries")))
        End If
        countriesSelect2.Close()

    End Sub
#End Region

#Region "InsertUpdateDeleteCheck"

    '*******************************************************************************
    'Purpose : Insert Row in Countries 
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub InsertCountries()
        ' For an Insert the check returns at once. The call keeps the same order for every
        ' statement type: check, CountriesUpdating, write, CountriesUpdated.
        CheckOptimisticConcurrencyCountries()
        AfterConfirmCountries()
        ' SCOPE_IDENTITY returns the identity created by this INSERT, not one created by a trigger
        ' in another scope.
        Dim cmCountriesInsert As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Countries] ([Country], [CountryCode]) VALUES (@Country, @CountryCode); SELECT SCOPE_IDENTITY()", False)
        If cmCountriesInsert.IDbCommand.Parameters.Count = 0 Then
            ' Country is sent as a fixed-length ANSI parameter of size 20.
            cmCountriesInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Country", DbType.AnsiStringFixedLength, 20))
            cmCountriesInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CountryCode", DbType.Int32))
        End If
        cmCountriesInsert.ErrorMask = cmCountriesInsert.ErrorMask Or ErrorMask.PrimaryKeyDuplicate
        cmCountriesInsert.SetParameter(0, rowCountries("Country"))
        cmCountriesInsert.SetParameter(1, rowCountries("CountryCode"))
        Dim countriesInsert As IDataReader = cmCountriesInsert.FetchData()

        ' SCOPE_IDENTITY returns numeric(38,0), so the value is read as Decimal and then
        ' converted. The key is set on the row before CountriesUpdated, so handlers see the new
        ' CountryID.
        rowCountries.CountryID = Convert.ToInt32(countriesInsert.GetDecimal(0)) ' load the value that the identity column returned in the current row
        countriesInsert.Close()
        OnCountriesUpdated(New CountriesEventArgs(rowCountries, StatementType.Insert)) ' now let the client get the current REAL values (identity, default values, computed columns, etc)
        EndLevelCountries()
    End Sub

    '*******************************************************************************
    'Purpose : Update Row in Countries
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub UpdateCountries()
#If CONSTRAIN_UPDATE_ON_PRIMARY_KEY Then
        ' This is compiled only when CONSTRAIN_UPDATE_ON_PRIMARY_KEY is True, as it is set at the
        ' top of this file.
        CheckOptimisticConcurrencyCountries()
#End If
        AfterConfirmCountries()

        Dim cmCountriesUpdate As ReadWriteCommand = connDefault.GetCommand("UPDATE [Countries] SET [Country]=@Country, [CountryCode]=@CountryCode  WHERE [CountryID] = @CountryID", False)
        If cmCountriesUpdate.IDbCommand.Parameters.Count = 0 Then
            cmCountriesUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Country", DbType.AnsiStringFixedLength, 20))
            cmCountriesUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CountryCode", DbType.Int32))
            cmCountriesUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CountryID", DbType.Int32))
        End If
        cmCountriesUpdate.SetParameter(0, rowCountries("Country"))
        cmCountriesUpdate.SetParameter(1, rowCountries("CountryCode"))
        ' The WHERE clause uses CountryID, so this statement never changes the key itself.
        cmCountriesUpdate.SetParameter(2, rowCountries("CountryID"))
        cmCountriesUpdate.ExecuteStmt()
        OnCountriesUpdated(New CountriesEventArgs(rowCountries, StatementType.Update)) ' now let the client get the current REAL values (identity, default values, computed columns, etc)
        EndLevelCountries()
    End Sub

    '*******************************************************************************
    'Purpose : Delete Row in Countries
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub Delete()
        ' Gx_mode is set to Delete before the check, so the check does not return early and
        ' CountriesUpdating reports Delete.
        Gx_mode = StatementType.Delete
#If CONSTRAIN_UPDATE_ON_PRIMARY_KEY Then
        CheckOptimisticConcurrencyCountries()
#End If
        AfterConfirmCountries()

        Dim cmCountriesDelete As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Countries]  WHERE [CountryID] = @CountryID", False)
        If cmCountriesDelete.IDbCommand.Parameters.Count = 0 Then
            cmCountriesDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CountryID", DbType.Int32))
        End If
        cmCountriesDelete.ErrorMask = cmCountriesDelete.ErrorMask Or ErrorMask.NotFound
        cmCountriesDelete.SetParameter(0, rowCountries("CountryID"))
        cmCountriesDelete.ExecuteStmt()
        ' CountriesUpdated is raised after the DELETE runs but before the row is marked deleted,
        ' so handlers can still read its values.
        OnCountriesUpdated(New CountriesEventArgs(rowCountries, StatementType.Delete))

        ' Mark the row for deletion
        rowCountries.Delete()
        sMode28 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelCountries()
        Gx_mode = sMode28
    End Sub

    '*******************************************************************************
    'Purpose : EndLevelCountries
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Private Sub EndLevelCountries()

        IsModified = 0
    End Sub
#End Region

#Region "ScanCursorSQL"

    '*******************************************************************************
    'Purpose :
    'Status  : OK
    '*******************************************************************************
    Private Sub ScanByCountryID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Using a regular Fetch cursor
        m_WhereString = " WHERE TM1.[CountryID] = @CountryID"
        ' With maxRows of 0 or more, a TOP query is used for the first page and ROW_NUMBER for
        ' later pages. With -1, every row is selected.
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString28 & "  FROM [Countries] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[CountryID]"
            Else
                ' ROW_NUMBER starts at 1 and startRow starts at 0. With startRow 5 and maxRows 3,
                ' the query returns row numbers 6 to 8.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString28 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[CountryID] ) AS DK_PAGENUM  " & " FROM [Countries] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString28 & " FROM [Countries] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[CountryID] "
        End If
        ' ScanLoadCountries reads the columns by position 0, 1 and 2, so m_SelectString28 must
        ' keep CountryID, Country, CountryCode in that order.
        cmCountriesSelect4 = connDefault.GetCommand(scmdbuf, False)
        If cmCountriesSelect4.IDbCommand.Parameters.Count = 0 Then
            cmCountriesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CountryID", DbType.Int32))
        End If
        ' The key comes from the row prepared by FillByCountryID.
        cmCountriesSelect4.SetParameter(0, rowCountries("CountryID"))
        CountriesSelect4 = cmCountriesSelect4.FetchData()
        RcdFound28 = 0

        ScanLoadCountries()
        LoadDataCountries(maxRows)

    End Sub

    '*******************************************************************************
    'Purpose :
    'Status  : OK
    '*******************************************************************************
    Private Sub ScanStartCountries(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Using a regular Fetch cursor
        m_WhereString = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString28 & "  FROM [Countries] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[CountryID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString28 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[CountryID] ) AS DK_PAGENUM  " & " FROM [Countries] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString28 & " FROM [Countries] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[CountryID] "
        End If
        cmCountriesSelect4 = connDefault.GetCommand(scmdbuf, False)
        CountriesSelect4 = cmCountriesSelect4.FetchData()
        RcdFound28 = 0

        ScanLoadCountries()
        LoadDataCountries(maxRows)

    End Sub

    '*******************************************************************************
    'Purpose :
    'Status  : OK
    '*******************************************************************************
    Private Sub ScanNextCountries()
        ' Read moves to the next record. When it returns False, ScanLoadCountries leaves
        ' RcdFound28 at 0 and the loop ends.
        cmCountriesSelect4.HasMoreRows = CountriesSelect4.Read()
        RcdFound28 = 0
        ScanLoadCountries()
    End Sub

    '*******************************************************************************
    'Purpose : Scan Load
    'Status  : OK
    '*******************************************************************************
    Private Sub ScanLoadCountries()
        Gx_mode = System.Data.StatementType.Select
        ' With no row left, rowCountries is not changed and RcdFound28 stays 0.
        If cmCountriesSelect4.HasMoreRows Then
            RcdFound28 = 1
            rowCountries("CountryID") = dsDefault.Db.GetInt32(CountriesSelect4, 0)
            rowCountries("Country") = dsDefault.Db.GetString(CountriesSelect4, 1)
            rowCountries("CountryCode") = dsDefault.Db.GetInt32(CountriesSelect4, 2)
        End If
    End Sub

    '*******************************************************************************
    'Purpose : Closes the scan cursor for the current level
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub ScanEndCountries()
        ' This is the only place the scan reader is closed.
        CountriesSelect4.Close()
    End Sub

    '*******************************************************************************
    'Purpose : Raises the CountriesUpdating event before the row is written
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub AfterConfirmCountries()
        ' The event is raised before the statement runs. A handler that throws stops the write.
        OnCountriesUpdating(New CountriesEventArgs(rowCountries, Gx_mode))
    End Sub

#End Region

#Region "LoadData"

    '*******************************************************************************
    'Purpose : Add new row for current level
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub CreateNewRowCountries()
        ' The new row stays detached until AddRowCountries adds it to the table.
        rowCountries = CountriesSet.Countries.NewCountriesRow
    End Sub

    '*******************************************************************************
    'Purpose :
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Private Sub LoadChildCountries(ByVal startRow As Integer, ByVal maxRows As Integer)
        'LoadChildCountries uses the Datatable.LoadData method to disregard all constraints
        'This makes loading the Data much faster on large batches of data.
        CreateNewRowCountries()
        ' EnforceConstraints is saved here and put back after loading.
        Dim ec As Boolean = CountriesSet.EnforceConstraints
        ' BeginLoadData turns off constraint checks and index upkeep while rows are added.
        ' EndLoadData turns them back on and throws ConstraintException if the loaded rows break a
        ' constraint.
        CountriesSet.Countries.BeginLoadData()
        ScanStartCountries(startRow, maxRows)
        CountriesSet.Countries.EndLoadData()
        CountriesSet.EnforceConstraints = ec
    End Sub

    '*******************************************************************************
    'Purpose :
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Private Sub LoadDataCountries(ByVal maxRows As Integer)
        Dim recordsLoaded As Integer = 0
        ' Start loop for the Next method
        If RcdFound28 <> 0 Then
            ' First row is already loaded, so load it.
            ScanLoadCountries()
            ' With maxRows at -1 the counter never equals it, so every row is read.
            While RcdFound28 <> 0 AndAlso recordsLoaded <> maxRows
                recordsLoaded += 1

                ' The row is added before a new one is created, because the next read writes into
                ' rowCountries.
                LoadRowCountries()
                CreateNewRowCountries()

                ScanNextCountries()
            End While
        End If
        ' The loop always ends with RcdFound28 at 0. It is set back to 1 so callers can tell that
        ' rows were loaded.
        If recordsLoaded > 0 Then
            RcdFound28 = 1
        End If
        ScanEndCountries()
        ' After the loop, rowCountries is the spare detached row made for the next read. It is
        ' pointed at the last row actually added.
        If CountriesSet.Countries.Count > 0 Then rowCountries = CountriesSet.Countries(CountriesSet.Countries.Count - 1)
    End Sub

    '*******************************************************************************
    'Purpose : Overloaded Fill by primary key data method for the ByCountryID method.
    'Notes   :
    'Status  : OK
    '*******************************************************************************
    Private Sub LoadByCountryID(ByVal startRow As Integer, ByVal maxRows As Integer)
        'LoadByCountryID uses the Datatable.LoadData method to disregard all constraints
        'This makes loading the Data much faster on large batches of data.
        Dim ec As Boolean = CountriesSet.EnforceConstraints
        CountriesSet.Countries.BeginLoadData()
        ScanByCountryID(startRow, maxRows)
        CountriesSet.Countries.EndLoadData()
        CountriesSet.EnforceConstraints = ec
        If CountriesSet.Countries.Count > 0 Then rowCountries = CountriesSet.Countries(CountriesSet.Countries.Count - 1)
    End Sub

    '*******************************************************************************
    'Purpose : Adds the current row to the result
    'Notes   : This method is called by LoadRowCountries
    'Status  : OK
    '*******************************************************************************
    Private Sub AddRowCountries() ' This calls the Add Method on the DataSet rather than the End-User "wrapper"
        ' AddCountriesRow attaches the detached row that ScanLoadCountries has just filled.
        CountriesSet.Countries.AddCountriesRow(rowCountries)
    End Sub
#End Region

#Region "Events"

    '*******************************************************************************
    'Purpose : Raises the CountriesUpdated event
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub OnCountriesUpdated(ByVal e As CountriesEventArgs)
        RaiseEvent CountriesUpdated(Me, e)
    End Sub

    '*******************************************************************************
    'Purpose : Raises the CountriesUpdating event
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private Sub OnCountriesUpdating(ByVal e As CountriesEventArgs)
        RaiseEvent CountriesUpdating(Me, e)
    End Sub

#End Region

#Region "Cleanup"
    '*******************************************************************************
    'Purpose : Cleans up the data adapter after a call to Destroy
    'Notes   : No code may follow this (because of how the end-user may use it)
    'Status  : OK
    '*******************************************************************************
    Protected Sub Cleanup()
        ' The connection comes from this store, so it must not be used after this line.
        dsDefault.Dispose()
    End Sub

#End Region

#Region "InitializeMembers"
    '*******************************************************************************
    'Purpose : Initializes the CountriesSet to a new instance of the CountriesDataSet class
    '*******************************************************************************
    Private Sub InitializeMembers()
        CountriesSet = New CountriesDataSet
        Initialize()
        ' A new DataStore is built on every call. It shares the DeklaritTransaction slot name, so
        ' it can join a transaction that was started on the thread.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub
#End Region

#Region "Initialization"

    '*******************************************************************************
    'Purpose : Initializes members data
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private m_ResourceManager As System.Resources.ResourceManager
    Private Sub Initialize()
        m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
        ' Table names for messages come from the "Tables" resource in this assembly.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        'Initialize Mode values
        RcdFound28 = 0 '(Record found)
        scmdbuf = "" 'SQL SELECT command buffer
        recordCount = 0
        _Gxremove = False
        m__CountryOriginal = New Object 'column Country original value
        m__CountryCodeOriginal = New Object 'column CountryCode original value
        'Initialize Non-KeyAttri values
        IsModified = 0
        m_WhereString = "" 'For threadsafe where string
        ' Once a transaction has been set, explicitly or from the slot, it is not read again.
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

#End Region


#Region "property declarations"

    '*******************************************************************************
    'Purpose : Property declaration for the _Gxremove member.
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private _Gxremove As Boolean

    '*******************************************************************************
    'Purpose : The Deklarit DataStore object (default, or global per assembly).
    'Notes   : 
    'Status  : OK
    '*******************************************************************************
    Private dsDefault As DataStore

    '*******************************************************************************
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmCountriesSelect1 As ReadWriteCommand
    Private CountriesSelect1 As System.Data.IDataReader
    Private cmCountriesSelect4 As ReadWriteCommand
    Private CountriesSelect4 As System.Data.IDataReader
    Private Gx_mode As System.Data.StatementType
    Private sMode28 As System.Data.StatementType
    Private m__CountryOriginal As Object
    Private m__CountryCodeOriginal As Object

#End Region

#Region "Members"
    Private RcdFound28 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String

#End Region

End Class

End Namespace
