' Loads and saves rows of the ProviderDetails table between SQL Server and a typed
' ProviderDetailsDataSet, using Deklarit's DataStore and ReadWriteConnection. Each public fill or
' count call rebuilds the working fields and a fresh store through InitializeMembers, opens a
' connection on the current transaction, and disposes the store in Cleanup. Fills put the filter
' value in a detached row and run a Scan* query with optional paging. They then walk its reader
' through ScanLoad and ScanNext, adding each row to the set. Update writes the changed rows in one
' transaction, checking concurrency, required GUIDs and foreign keys, and raises
' ProviderDetailsUpdating before and ProviderDetailsUpdated after each statement.
Option Strict On
Option Explicit On 
Option Infer Off
Imports System
Imports System.Runtime.Serialization
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Configuration
Imports System.Reflection
Imports Deklarit
Imports Deklarit.Utils.ResourceManager
Imports Deklarit.Utils.Mode
Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Security

Namespace MPBF.SQL
    ''' <summary>
    ''' Serves both the untyped IDataAdapter contract and IProviderDetailsDataAdapter; the untyped
    ''' members either forward to the typed ones or return fixed values. All working state (cursor
    ''' row, readers, commands, original values, mode) lives in instance fields that each public
    ''' call resets, so concurrent calls on one instance would share those fields.
    ''' </summary>
    Public Class ProviderDetailsDataAdapter
        Implements IDataAdapter, IProviderDetailsDataAdapter

        ''' <summary>
        ''' Set the methods fill or update. Each fill reassigns it to the caller's set after
        ''' InitializeMembers has replaced it with an empty one.
        ''' </summary>
        Private ProviderDetailsSet As ProviderDetailsDataSet
        ''' <summary>
        ''' Passed to GetReadWriteConnection. When it is Nothing at Initialize, it is taken from the
        ''' thread's named data slot and then kept for later calls on this instance.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Cursor row shared by the scan, load and write steps. Before a scan it is a detached row
        ''' holding the filter value, while reading it is the row being filled, and afterwards it is
        ''' the last row of the table. During Update it is the row being written.
        ''' </summary>
        Private rowProviderDetails As ProviderDetailsDataSet.ProviderDetailsRow
        ''' <summary>
        ''' Created lazily by GetFillParameters; while element 0 has a Value, the parameterless
        ''' typed Fill loads only that GUID.
        ''' </summary>
        Private fillDataParameters() As DbParameter
        ''' <summary>
        ''' The set and resource managers are reset first, then a new DataStore is built for
        ''' SqlClient with the configured connection string and the transaction slot name. Cleanup
        ''' disposes that store, so every entry point that opens a connection calls this again.
        ''' </summary>
        Private Sub InitializeMembers()
            ProviderDetailsSet = New ProviderDetailsDataSet
            Initialize()
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub 'InitializeMembers

        ''' <summary>
        ''' Setting it before a call overrides the thread-slot transaction that Initialize would
        ''' otherwise pick up.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal value As IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property 'Transaction

        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                ' Always Passthrough; the setter discards its value, so the mapping action cannot
                ' be configured.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction) 'do nothing

            End Set
        End Property 'MissingMappingAction

        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                ' Always Ignore, whatever was assigned.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction) 'do nothing

            End Set
        End Property 'MissingSchemaAction

        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                ' A new empty collection on every call, so mappings added to it are lost and never
                ' consulted by Fill.
                Dim tableMap As System.Data.Common.DataTableMappingCollection
                tableMap = New System.Data.Common.DataTableMappingCollection
                Return tableMap
            End Get
        End Property 'TableMappings

        ''' <summary>
        ''' Reads no database schema and ignores schemaType: it returns the tables the set already
        ''' holds, in collection order. For a set with no tables, ReDim to -1 gives an empty array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim dt As DataTable()
            ReDim dt(dataSet.Tables.Count - 1)
            dataSet.Tables.CopyTo(dt, 0)
            Return dt
        End Function 'FillSchema

        ''' <summary>
        ''' The key comes from the record's ProviderDetailsGUID column; CType throws if that value
        ''' is DBNull or not a Guid.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ProviderDetailsDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord("ProviderDetailsGUID"), Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, reading the key from the row's current version.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ProviderDetailsDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("ProviderDetailsGUID"), Guid))
        End Function

        ''' <summary>
        ''' Strict single-row load. A missing key raises ProviderDetailsNotFoundException instead of
        ''' returning False, and the result is always 0, not a row count. The message is the "inex"
        ''' resource formatted with the table's display name from the Tables resource.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ProviderDetailsDataSet, ByVal providerDetailsGUID As Guid) As Integer Implements IProviderDetailsDataAdapter.Fill
            If (Not FillByProviderDetailsGUID(dataSet, providerDetailsGUID)) Then
                Throw New ProviderDetailsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ProviderDetails")))
            End If

            Return 0
        End Function 'Fill

        Public Overridable Function Fill(ByVal dataSet As ProviderDetailsDataSet) As Integer Implements IProviderDetailsDataAdapter.Fill
            ' Once GetFillParameters has been called and its Value set, this overload loads only
            ' the record whose GUID is in parameter 0. The Value must hold a GUID or its string
            ' form. Otherwise the whole table is loaded.
            If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' Goes through the keyed Fill, so a GUID with no row raises
                ' ProviderDetailsNotFoundException here too. Rows already in the set are not
                ' cleared first.
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    'END ASSIGN 'DEFAULT_CONNECTION'

                    ProviderDetailsSet = dataSet
                    ' startRow 0 with maxRows -1 selects the unpaged query, so every row of the
                    ' table is read in ProviderDetailsGUID order.
                    LoadChildProviderdetails(0, -1)
                    ' Loaded rows enter the table as Added. AcceptChanges marks them Unchanged so
                    ' a later Update does not insert them again. It also accepts any pending
                    ' changes the caller already had in the set.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            Return 0
        End Function 'Fill

        ''' <summary>
        ''' Returns whether any row matched, using RcdFound130 as left by LoadDataProviderdetails.
        ''' Unlike the keyed Fill, it does not throw for a missing key.
        ''' </summary>
        Public Overridable Function FillByProviderDetailsGUID(ByVal dataSet As ProviderDetailsDataSet, ByVal providerDetailsGUID As Guid) As Boolean Implements IProviderDetailsDataAdapter.FillByProviderDetailsGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'END ASSIGN 'DEFAULT_CONNECTION'

                ProviderDetailsSet = dataSet
                ' This row is not added to the table here; it only carries the filter value into
                ' the scan. When a match is found it becomes the first loaded row, with its fields
                ' overwritten from the reader.
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow


                'BEGIN ASSIGN 'FILTER_EXPRESSION'

                'SPECIFIED VALUE
                rowProviderDetails.ProviderDetailsGUID = providerDetailsGUID
                'END ASSIGN 'FILTER_EXPRESSION'


                LoadByProviderDetailsGUID(0, -1)
                ' Accepting changes turns the loaded row from Added into Unchanged.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try


            'BEGIN FILL_RETURNS
            If (RcdFound130 = 0) Then
                Return False
            End If

            Return True
            'END FILL_RETURNS
        End Function 'FillByProviderDetailsGUID

        ''' <summary>
        ''' Loads every row for the user ID into the set. It returns 0 rather than a count, so
        ''' callers use GetRecordCountByUserID or the table's row count.
        ''' </summary>
        Public Overridable Function FillByUserID(ByVal dataSet As ProviderDetailsDataSet, ByVal userID As Int32) As Integer Implements IProviderDetailsDataAdapter.FillByUserID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'END ASSIGN 'DEFAULT_CONNECTION'

                ProviderDetailsSet = dataSet
                ' Detached filter row, as in FillByProviderDetailsGUID.
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow


                'BEGIN ASSIGN 'FILTER_EXPRESSION'

                'SPECIFIED VALUE
                rowProviderDetails.UserID = userID
                'END ASSIGN 'FILTER_EXPRESSION'


                LoadByUserID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function 'FillByUserID

        ''' <summary>
        ''' Paged variant. startRow is the number of matching rows to skip and maxRows is the page
        ''' size, both counted in ProviderDetailsGUID order. A negative maxRows loads all matches
        ''' and ignores startRow.
        ''' </summary>
        Public Overridable Function FillPageByUserID(ByVal dataSet As ProviderDetailsDataSet, ByVal userID As Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IProviderDetailsDataAdapter.FillPageByUserID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'END ASSIGN 'DEFAULT_CONNECTION'

                ProviderDetailsSet = dataSet
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow


                'BEGIN ASSIGN 'FILTER_EXPRESSION'

                'SPECIFIED VALUE
                rowProviderDetails.UserID = userID
                'END ASSIGN 'FILTER_EXPRESSION'


                LoadByUserID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function 'FillPageByUserID

        ''' <summary>
        ''' Count queries use their own command fields and never touch a data set. InitializeMembers
        ''' still runs to build the store that Cleanup disposes.
        ''' </summary>
        Public Overridable Function GetRecordCountByUserID(ByVal userID As Int32) As Integer Implements IProviderDetailsDataAdapter.GetRecordCountByUserID
            Try
                InitializeMembers()
                Return GetInternalRecordCountByUserID(userID)
            Finally
                Cleanup()
            End Try
        End Function 'GetRecordCountByUserID

        ''' <summary>
        ''' Last value returned by a count query; reset to 0 by Initialize.
        ''' </summary>
        Private recordCount As Integer
        ''' <summary>
        ''' SQL text built by the Scan* methods for the current query.
        ''' </summary>
        Private scmdbuf As String
        ''' <summary>
        ''' The count is read with NOLOCK, so it can include uncommitted rows and may differ from
        ''' what a following paged fill returns.
        ''' </summary>
        Private Function GetInternalRecordCountByUserID(ByVal userID As Int32) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'END ASSIGN 'DEFAULT_CONNECTION'

            cmProviderDetailsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ProviderDetails] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)
            ' The parameter is added only when the command has none, so a command object that
            ' comes back with its parameter already in place is reused with just a new value.
            If cmProviderDetailsSelect1.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            End If
            ' Parameter 0 is the only one, matching @UserID in the SQL.
            CType(cmProviderDetailsSelect1, Command).SetParameter(0, userID)
            ProviderDetailsSelect1 = cmProviderDetailsSelect1.FetchData()


            'BEGIN GET_RECORDCOUNT
            If ProviderDetailsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ProviderDetailsSelect1.GetInt32(0)
            End If

            ' Closed here because the caller's Finally only disposes the store.
            ProviderDetailsSelect1.Close()
            Return recordCount
            'END GET_RECORDCOUNT
        End Function 'GetInternalRecordCountByUserID

        ''' <summary>
        ''' Same flow as FillByUserID, with LocationID as the filter column.
        ''' </summary>
        Public Overridable Function FillByLocationID(ByVal dataSet As ProviderDetailsDataSet, ByVal locationID As Int32) As Integer Implements IProviderDetailsDataAdapter.FillByLocationID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'END ASSIGN 'DEFAULT_CONNECTION'

                ProviderDetailsSet = dataSet
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow


                'BEGIN ASSIGN 'FILTER_EXPRESSION'

                'SPECIFIED VALUE
                rowProviderDetails.LocationID = locationID
                'END ASSIGN 'FILTER_EXPRESSION'


                LoadByLocationID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function 'FillByLocationID

        ''' <summary>
        ''' Paged by the same rules as FillPageByUserID.
        ''' </summary>
        Public Overridable Function FillPageByLocationID(ByVal dataSet As ProviderDetailsDataSet, ByVal locationID As Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IProviderDetailsDataAdapter.FillPageByLocationID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'END ASSIGN 'DEFAULT_CONNECTION'

                ProviderDetailsSet = dataSet
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow


                'BEGIN ASSIGN 'FILTER_EXPRESSION'

                'SPECIFIED VALUE
                rowProviderDetails.LocationID = locationID
                'END ASSIGN 'FILTER_EXPRESSION'


                LoadByLocationID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function 'FillPageByLocationID

        ''' <summary>
        ''' Same as GetRecordCountByUserID for LocationID.
        ''' </summary>
        Public Overridable Function GetRecordCountByLocationID(ByVal locationID As Int32) As Integer Implements IProviderDetailsDataAdapter.GetRecordCountByLocationID
            Try
                InitializeMembers()
                Return GetInternalRecordCountByLocationID(locationID)
            Finally
                Cleanup()
            End Try
        End Function 'GetRecordCountByLocationID

        ''' <summary>
        ''' Same shape as GetInternalRecordCountByUserID, filtering on LocationID with its own
        ''' command and reader fields.
        ''' </summary>
        Private Function GetInternalRecordCountByLocationID(ByVal locationID As Int32) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'END ASSIGN 'DEFAULT_CONNECTION'

            cmProviderDetailsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [ProviderDetails] WITH (NOLOCK) WHERE [LocationID] = @LocationID ", False)
            If cmProviderDetailsSelect2.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
            End If
            CType(cmProviderDetailsSelect2, Command).SetParameter(0, locationID)
            ProviderDetailsSelect2 = cmProviderDetailsSelect2.FetchData()


            'BEGIN GET_RECORDCOUNT
            If ProviderDetailsSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ProviderDetailsSelect2.GetInt32(0)
            End If

            ProviderDetailsSelect2.Close()
            Return recordCount
            'END GET_RECORDCOUNT
        End Function 'GetInternalRecordCountByLocationID

        ''' <summary>
        ''' Same flow as FillByUserID, with HealthFundGUID as the filter column.
        ''' </summary>
        Public Overridable Function FillByHealthFundGUID(ByVal dataSet As ProviderDetailsDataSet, ByVal healthFundGUID As Guid) As Integer Implements IProviderDetailsDataAdapter.FillByHealthFundGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'END ASSIGN 'DEFAULT_CONNECTION'

                ProviderDetailsSet = dataSet
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow


                'BEGIN ASSIGN 'FILTER_EXPRESSION'

                'SPECIFIED VALUE
                rowProviderDetails.HealthFundGUID = healthFundGUID
                'END ASSIGN 'FILTER_EXPRESSION'


                LoadByHealthFundGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function 'FillByHealthFundGUID

        ''' <summary>
        ''' Paged by the same rules as FillPageByUserID.
        ''' </summary>
        Public Overridable Function FillPageByHealthFundGUID(ByVal dataSet As ProviderDetailsDataSet, ByVal healthFundGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IProviderDetailsDataAdapter.FillPageByHealthFundGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'END ASSIGN 'DEFAULT_CONNECTION'

                ProviderDetailsSet = dataSet
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow


                'BEGIN ASSIGN 'FILTER_EXPRESSION'

                'SPECIFIED VALUE
                rowProviderDetails.HealthFundGUID = healthFundGUID
                'END ASSIGN 'FILTER_EXPRESSION'


                LoadByHealthFundGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function 'FillPageByHealthFundGUID

        ''' <summary>
        ''' Same as GetRecordCountByUserID for HealthFundGUID.
        ''' </summary>
        Public Overridable Function GetRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer Implements IProviderDetailsDataAdapter.GetRecordCountByHealthFundGUID
            Try
                InitializeMembers()
                Return GetInternalRecordCountByHealthFundGUID(healthFundGUID)
            Finally
                Cleanup()
            End Try
        End Function 'GetRecordCountByHealthFundGUID

        Private Function GetInternalRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'END ASSIGN 'DEFAULT_CONNECTION'

            cmProviderDetailsSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [ProviderDetails] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
            If cmProviderDetailsSelect3.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            ' GUID values are bound through SetParameterGuid, integer values through SetParameter.
            CType(cmProviderDetailsSelect3, Command).SetParameterGuid(0, healthFundGUID)
            ProviderDetailsSelect3 = cmProviderDetailsSelect3.FetchData()


            'BEGIN GET_RECORDCOUNT
            If ProviderDetailsSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ProviderDetailsSelect3.GetInt32(0)
            End If

            ProviderDetailsSelect3.Close()
            Return recordCount
            'END GET_RECORDCOUNT
        End Function 'GetInternalRecordCountByHealthFundGUID

        ''' <summary>
        ''' Untyped entry point. A ProviderDetailsDataSet is filled in place. Any other DataSet
        ''' receives the rows through a temporary typed set that is then merged into it, and that
        ''' path returns 0.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IProviderDetailsDataAdapter.Fill
            ProviderDetailsSet = (TryCast(dataSet, ProviderDetailsDataSet))
            If ProviderDetailsSet IsNot Nothing Then
                Return Fill(ProviderDetailsSet)
            Else
                ProviderDetailsSet = New ProviderDetailsDataSet
                ' By the time this returns, each fill path has reassigned ProviderDetailsSet to
                ' the set passed in, so the Merge below copies this temporary set.
                Fill(ProviderDetailsSet)

                ' Merge(DataSet) adds the ProviderDetails table to dataSet when it is missing,
                ' since its default MissingSchemaAction is Add.
                dataSet.Merge(ProviderDetailsSet)
                Return 0
            End If
        End Function 'Fill

        ''' <summary>
        ''' Unfiltered paged load. With startRow 20 and maxRows 10, the query numbers rows by
        ''' ProviderDetailsGUID and keeps rows 21 through 30.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As ProviderDetailsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IProviderDetailsDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'END ASSIGN 'DEFAULT_CONNECTION'

                ProviderDetailsSet = dataSet
                LoadChildProviderdetails(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function 'FillPage

        ''' <summary>
        ''' Counts every row of the table, with the same store set-up and Cleanup as the filtered
        ''' counts.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IProviderDetailsDataAdapter.GetRecordCount
            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function 'GetRecordCount

        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'END ASSIGN 'DEFAULT_CONNECTION'

            cmProviderDetailsSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [ProviderDetails] WITH (NOLOCK) ", False)
            ProviderDetailsSelect4 = cmProviderDetailsSelect4.FetchData()


            'BEGIN GET_RECORDCOUNT
            If ProviderDetailsSelect4.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ProviderDetailsSelect4.GetInt32(0)
            End If

            ProviderDetailsSelect4.Close()
            Return recordCount
            'END GET_RECORDCOUNT
        End Function 'GetInternalRecordCount

        ''' <summary>
        ''' Returns the same one-element array on every call. Setting Value on element 0 switches
        ''' the parameterless Fill to a single-GUID load, and setting it back to Nothing restores
        ''' the full-table load. The parameter is created by the SqlClient provider factory and
        ''' typed as Guid.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IProviderDetailsDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                fillDataParameters = New System.Data.Common.DbParameter() _
                    {DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter}
                fillDataParameters(0).ParameterName = "ProviderDetailsGUID"
                fillDataParameters(0).DbType = DbType.Guid
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Writes every changed row of the typed set in one transaction. A DataSet of another type
        ''' makes DirectCast throw InvalidCastException. Nothing reaches the Else branch, which
        ''' disposes the store and throws ArgumentException with the "nulldset" message. Returns 0
        ''' in every path that does not throw.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IProviderDetailsDataAdapter.Update
            Dim typedSet As ProviderDetailsDataSet = DirectCast(dataSet, ProviderDetailsDataSet)
            InitializeMembers()

            ProviderDetailsSet = typedSet

            'BEGIN ASSIGN 'DEFAULT_CONNECTION'
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'END ASSIGN 'DEFAULT_CONNECTION'

            If ProviderDetailsSet IsNot Nothing Then
                Try


                    ' Every insert, update and delete below runs in this transaction. It is ended
                    ' by Complete only after the whole loop finishes, or by Rollback in the
                    ' catches.
                    connDefault.BeginTransaction()

                    ' The loop variable is the shared field rowProviderDetails, so the write
                    ' helpers act on it. ReadRowProviderdetails may replace it with a clone, but
                    ' the enumeration still walks the table's own rows.
                    For Each rowProviderDetails In ProviderDetailsSet.ProviderDetails
                        ' Rows that IsRowChanged reports as unchanged are skipped without any
                        ' database access.
                        If Deklarit.Data.Helpers.IsRowChanged(rowProviderDetails) Then
                            ReadRowProviderdetails()

                            ' Added rows are inserted, Deleted rows (flagged in _Gxremove) are
                            ' deleted, and any other changed row is updated.
                            If rowProviderDetails.RowState = DataRowState.Added Then
                                InsertProviderdetails()
                            ElseIf _Gxremove Then
                                Delete()
                            Else
                                UpdateProviderdetails()
                            End If
                        End If
                    Next 'rowProviderDetails

                    connDefault.Complete()
                    ' AcceptChanges runs only after Complete, so when an exception escapes the
                    ' loop the caller's set keeps its row states and can be submitted again.
                    dataSet.AcceptChanges()

                Catch e As Deklarit.UserRollbackException
                    connDefault.Rollback()

                Catch e As Deklarit.DeklaritException
                    ' Other Deklarit exceptions roll back and are rethrown. Exceptions outside
                    ' that hierarchy are not caught here and only run Finally's Cleanup.
                    connDefault.Rollback()
                    Throw e
                Finally
                    Cleanup()
                End Try
            Else
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0
        End Function 'Update

        Private Sub LoadRowProviderdetails()
            ' Adding the filled cursor row to the table is the load step for one scanned record.
            AddRowProviderdetails()
        End Sub 'LoadRowProviderdetails

        ''' <summary>
        ''' Prepares the cursor row for writing: it sets Gx_mode from the row state and captures the
        ''' values that CheckOptimisticConcurrencyProviderdetails compares with the database. For a
        ''' modified row these are the Original versions, so ProviderNumber "A1" edited to "B2"
        ''' captures "A1". An added row has no Original version, so its current values are taken.
        ''' </summary>
        Private Sub ReadRowProviderdetails()
            Gx_mode = FromRowState(rowProviderDetails.RowState)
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

            ' A deleted row's current values cannot be read in ADO.NET. The row is therefore
            ' replaced by a clone made from its original version before Delete reads the key.
            _Gxremove = (rowProviderDetails.RowState = DataRowState.Deleted)
            If _Gxremove Then
                rowProviderDetails = DirectCast(DataSetUtil.CloneOriginalDataRow(rowProviderDetails), ProviderDetailsDataSet.ProviderDetailsRow)
            End If
        End Sub 'ReadRowProviderdetails

        ''' <summary>
        ''' Rejects Guid.Empty for the primary key and for HealthFundGUID before any write, using
        ''' fixed field captions with the "notnullempty" resource. Insert and update call it after
        ''' the concurrency check; delete does not call it.
        ''' </summary>
        Private Sub CheckExtendedTableProviderdetails()

            'BEGIN CHECKEXTENDEDTABLE 0

            If (Guid.Empty.Equals(rowProviderDetails.ProviderDetailsGUID)) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Practitioner Provider GUID"))
            End If

            If (Guid.Empty.Equals(rowProviderDetails.HealthFundGUID)) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Health Fund GUID"))
            End If
            'END CHECKEXTENDEDTABLE 0

        End Sub 'CheckExtendedTableProviderdetails

        ''' <summary>
        ''' Only reached after the database reported a foreign key error. It looks up UserID,
        ''' LocationID and HealthFundGUID in their parent tables, in that order, and throws the
        ''' exception for the first one that is missing. If all three exist, it throws the nested
        ''' generic ForeignKeyNotFoundException, so this method never returns normally.
        ''' </summary>
        Private Sub CheckIntegrityErrorsProviderdetails()
            'BEGIN CHECKINTEGRITYERRORS
            'CHECK IF ATTRIBUTE UserID EXISTS IN THE TABLE Users
            Dim cmUsers As ReadWriteCommand = connDefault.GetCommand("SELECT [UserID] FROM [Users] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)
            If cmUsers.IDbCommand.Parameters.Count = 0 Then
                cmUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            End If
            CType(cmUsers, Command).SetParameter(0, rowProviderDetails("UserID"))
            Dim dr0 As IDataReader = cmUsers.FetchData()
            ' HasMoreRows false after the fetch means no parent row matched; the reader is closed
            ' before throwing.
            If Not CType(cmUsers, Command).HasMoreRows Then
                dr0.Close()
                Throw New UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
            End If
            dr0.Close()


            'CHECK IF ATTRIBUTE LocationID EXISTS IN THE TABLE Locations
            Dim cmLocation As ReadWriteCommand = connDefault.GetCommand("SELECT [LocationID] FROM [Locations] WITH (NOLOCK) WHERE [LocationID] = @LocationID ", False)
            If cmLocation.IDbCommand.Parameters.Count = 0 Then
                cmLocation.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
            End If
            CType(cmLocation, Command).SetParameter(0, rowProviderDetails("LocationID"))
            Dim dr1 As IDataReader = cmLocation.FetchData()
            ' Same test for the Locations table.
            If Not CType(cmLocation, Command).HasMoreRows Then
                dr1.Close()
                Throw New LocationsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Location")))
            End If
            dr1.Close()


            'CHECK IF ATTRIBUTE HealthFundGUID EXISTS IN THE TABLE HealthFund
            Dim cmHealthFund As ReadWriteCommand = connDefault.GetCommand("SELECT [HealthFundGUID] FROM [HealthFund] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
            If cmHealthFund.IDbCommand.Parameters.Count = 0 Then
                cmHealthFund.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            CType(cmHealthFund, Command).SetParameterGuid(0, rowProviderDetails("HealthFundGUID"))
            Dim dr2 As IDataReader = cmHealthFund.FetchData()
            ' Same test for the HealthFund table.
            If Not CType(cmHealthFund, Command).HasMoreRows Then
                dr2.Close()
                Throw New HealthFundForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Health Fund")))
            End If
            dr2.Close()

            'THROW GENERIC BECAUSE INTEGRITY RULE DID NOT REPLY
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
            'END CHECKINTEGRITYERRORS 
        End Sub 'CheckIntegrityErrorsProviderdetails

        ''' <summary>
        ''' 1 when the last key lookup or scan found a row, 0 otherwise; FillByProviderDetailsGUID
        ''' turns it into its Boolean result.
        ''' </summary>
        Private RcdFound130 As Short
        ''' <summary>
        ''' Reads the row whose key is in the cursor row and overwrites the cursor row's five
        ''' columns from it, setting RcdFound130 to 1. With no match it leaves the row as it is and
        ''' sets 0.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmProviderDetailsSelect5 As ReadWriteCommand = connDefault.GetCommand("SELECT [ProviderDetailsGUID], [ProviderNumber], [UserID], [LocationID], [HealthFundGUID] FROM [ProviderDetails] WITH (NOLOCK) WHERE [ProviderDetailsGUID] = @ProviderDetailsGUID ", False)
            If cmProviderDetailsSelect5.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderDetailsGUID", DbType.Guid))
            End If
            CType(cmProviderDetailsSelect5, Command).SetParameterGuid(0, rowProviderDetails("ProviderDetailsGUID"))
            Dim ProviderDetailsSelect5 As IDataReader = cmProviderDetailsSelect5.FetchData()
            If CType(cmProviderDetailsSelect5, Command).HasMoreRows Then
                RcdFound130 = 1
                rowProviderDetails("ProviderDetailsGUID") = dsDefault.Db.GetGuidNE(ProviderDetailsSelect5, 0)
                rowProviderDetails("ProviderNumber") = dsDefault.Db.GetString(ProviderDetailsSelect5, 1)
                rowProviderDetails("UserID") = dsDefault.Db.GetInt32(ProviderDetailsSelect5, 2)
                rowProviderDetails("LocationID") = dsDefault.Db.GetInt32(ProviderDetailsSelect5, 3)
                rowProviderDetails("HealthFundGUID") = dsDefault.Db.GetGuidNE(ProviderDetailsSelect5, 4)
                ' Gx_mode is saved, set to Select and restored, so it is unchanged when this
                ' returns.
                sMode130 = Gx_mode
                Gx_mode = StatementType.Select 'Fake mode for after and before
                Gx_mode = sMode130
            Else
                RcdFound130 = 0
            End If
            ProviderDetailsSelect5.Close()
        End Sub 'GetByPrimaryKey

        ''' <summary>
        ''' Skipped when Gx_mode is Insert. Otherwise it reads the stored row WITH (UPDLOCK), which
        ''' holds the row for the rest of the transaction. It throws
        ''' ProviderDetailsDataLockedException if the command reports a lock, or
        ''' ProviderDetailsDataChangedException if the row is gone or any non-key column differs
        ''' from the captured originals.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyProviderdetails()
            If Gx_mode <> StatementType.Insert Then
                Dim cmProviderDetailsSelect6 As ReadWriteCommand = connDefault.GetCommand("SELECT [ProviderDetailsGUID], [ProviderNumber], [UserID], [LocationID], [HealthFundGUID] FROM [ProviderDetails] WITH (UPDLOCK) WHERE [ProviderDetailsGUID] = @ProviderDetailsGUID ", False)
                If cmProviderDetailsSelect6.IDbCommand.Parameters.Count = 0 Then
                    cmProviderDetailsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderDetailsGUID", DbType.Guid))
                End If
                CType(cmProviderDetailsSelect6, Command).SetParameterGuid(0, rowProviderDetails("ProviderDetailsGUID"))
                Dim ProviderDetailsSelect6 As IDataReader = cmProviderDetailsSelect6.FetchData()
                If CType(cmProviderDetailsSelect6, Command).Locked Then
                    ProviderDetailsSelect6.Close()
                    Throw New ProviderDetailsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("ProviderDetails")))
                End If
                ' If the original UserID is 7 and the stored row now holds 8, the boxed Int32
                ' Equals fails and DataChanged is thrown. ProviderNumber is compared as strings
                ' through StringUtil.ObjectStringEquals. The missing-row test comes first, so
                ' OrElse skips the Get* reads on an empty reader.
                If (Not CType(cmProviderDetailsSelect6, Command).HasMoreRows OrElse Not StringUtil.ObjectStringEquals(Me.m__ProviderNumberOriginal, dsDefault.Db.GetString(ProviderDetailsSelect6, 1)) OrElse Not m__UserIDOriginal.Equals(dsDefault.Db.GetInt32(ProviderDetailsSelect6, 2)) OrElse Not m__LocationIDOriginal.Equals(dsDefault.Db.GetInt32(ProviderDetailsSelect6, 3)) OrElse Not m__HealthFundGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(ProviderDetailsSelect6, 4))) Then
                    ProviderDetailsSelect6.Close()
                    Throw New ProviderDetailsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("ProviderDetails")))
                End If
                ProviderDetailsSelect6.Close()
            End If
        End Sub 'CheckOptimisticConcurrencyProviderdetails

        ''' <summary>
        ''' Order: concurrency check (a no-op for inserts), required-GUID check, Updating event,
        ''' INSERT, then the duplicate-key and foreign-key checks, the Updated event and EndLevel.
        ''' Parameters are read from the row after Updating is raised, so values a handler sets on
        ''' the row are the ones inserted.
        ''' </summary>
        Private Sub InsertProviderdetails()
            Dim cmProviderDetailsInsert As ReadWriteCommand
            CheckOptimisticConcurrencyProviderdetails()
            CheckExtendedTableProviderdetails()
            AfterConfirmProviderdetails()
            cmProviderDetailsInsert = connDefault.GetCommand("INSERT INTO [ProviderDetails] ([ProviderDetailsGUID], [ProviderNumber], [UserID], [LocationID], [HealthFundGUID]) VALUES (@ProviderDetailsGUID, @ProviderNumber, @UserID, @LocationID, @HealthFundGUID)", False)
            If cmProviderDetailsInsert.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderDetailsGUID", DbType.Guid))
                cmProviderDetailsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderNumber", DbType.AnsiString, 50))
                cmProviderDetailsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
                cmProviderDetailsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
                cmProviderDetailsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            ' Both error bits are set on the command before it runs, and the DupKey and
            ' ForeignKeyError flags are read after ExecuteStmt.
            CType(cmProviderDetailsInsert, Command).ErrorMask = (CType(cmProviderDetailsInsert, Command).ErrorMask Or ErrorMask.cmErrorForeignKey)
            CType(cmProviderDetailsInsert, Command).ErrorMask = (CType(cmProviderDetailsInsert, Command).ErrorMask Or ErrorMask.cmErrorDuplicateKey)
            ' Parameter indexes follow the order in which the parameters were added, which matches
            ' the INSERT column list.
            CType(cmProviderDetailsInsert, Command).SetParameterGuid(0, rowProviderDetails("ProviderDetailsGUID"))
            CType(cmProviderDetailsInsert, Command).SetParameter(1, rowProviderDetails("ProviderNumber"))
            CType(cmProviderDetailsInsert, Command).SetParameter(2, rowProviderDetails("UserID"))
            CType(cmProviderDetailsInsert, Command).SetParameter(3, rowProviderDetails("LocationID"))
            CType(cmProviderDetailsInsert, Command).SetParameterGuid(4, rowProviderDetails("HealthFundGUID"))
            cmProviderDetailsInsert.ExecuteStmt()

            ' A duplicate key is reported with the "noupdate" resource message. A foreign key
            ' error goes to CheckIntegrityErrorsProviderdetails, which always throws.
            If cmProviderDetailsInsert.DupKey Then
                Throw New ProviderDetailsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            If cmProviderDetailsInsert.ForeignKeyError Then
                CheckIntegrityErrorsProviderdetails()
            End If
            OnProviderDetailsUpdated(New ProviderDetailsEventArgs(rowProviderDetails, StatementType.Insert))
            EndLevelProviderdetails()
        End Sub 'InsertProviderdetails

        ''' <summary>
        ''' Same sequence as insert but without the duplicate-key check, since the key appears only
        ''' in the WHERE clause and this statement never changes it.
        ''' </summary>
        Private Sub UpdateProviderdetails()
            Dim cmProviderDetailsUpdate As ReadWriteCommand
            CheckOptimisticConcurrencyProviderdetails()
            CheckExtendedTableProviderdetails()
            AfterConfirmProviderdetails()
            cmProviderDetailsUpdate = connDefault.GetCommand("UPDATE [ProviderDetails] SET [ProviderNumber]=@ProviderNumber, [UserID]=@UserID, [LocationID]=@LocationID, [HealthFundGUID]=@HealthFundGUID  WHERE [ProviderDetailsGUID] = @ProviderDetailsGUID", False)
            If cmProviderDetailsUpdate.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderNumber", DbType.AnsiString, 50))
                cmProviderDetailsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
                cmProviderDetailsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
                cmProviderDetailsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
                cmProviderDetailsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderDetailsGUID", DbType.Guid))
            End If
            CType(cmProviderDetailsUpdate, Command).ErrorMask = (CType(cmProviderDetailsUpdate, Command).ErrorMask Or ErrorMask.cmErrorForeignKey)
            CType(cmProviderDetailsUpdate, Command).SetParameter(0, rowProviderDetails("ProviderNumber"))
            CType(cmProviderDetailsUpdate, Command).SetParameter(1, rowProviderDetails("UserID"))
            CType(cmProviderDetailsUpdate, Command).SetParameter(2, rowProviderDetails("LocationID"))
            CType(cmProviderDetailsUpdate, Command).SetParameterGuid(3, rowProviderDetails("HealthFundGUID"))
            ' The key is parameter 4 because @ProviderDetailsGUID was added last, matching its
            ' place in the WHERE clause.
            CType(cmProviderDetailsUpdate, Command).SetParameterGuid(4, rowProviderDetails("ProviderDetailsGUID"))
            cmProviderDetailsUpdate.ExecuteStmt()

            If cmProviderDetailsUpdate.ForeignKeyError Then
                CheckIntegrityErrorsProviderdetails()
            End If
            OnProviderDetailsUpdated(New ProviderDetailsEventArgs(rowProviderDetails, StatementType.Update))
            EndLevelProviderdetails()
        End Sub 'UpdateProviderdetails

        ''' <summary>
        ''' Forces Gx_mode to Delete so that the concurrency check runs and the Updating event
        ''' reports Delete. It then deletes by key, raises Updated and marks the cursor row (the
        ''' clone of the original) as deleted.
        ''' </summary>
        Private Sub Delete()
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyProviderdetails()
            'END CHECK
            AfterConfirmProviderdetails()
            Dim cmProviderDetailsDelete As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [ProviderDetails]  WHERE [ProviderDetailsGUID] = @ProviderDetailsGUID", False)
            If cmProviderDetailsDelete.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderDetailsGUID", DbType.Guid))
            End If
            CType(cmProviderDetailsDelete, Command).ErrorMask = (CType(cmProviderDetailsDelete, Command).ErrorMask Or ErrorMask.cmErrorForeignKey)
            CType(cmProviderDetailsDelete, Command).SetParameterGuid(0, rowProviderDetails("ProviderDetailsGUID"))
            cmProviderDetailsDelete.ExecuteStmt()

            OnProviderDetailsUpdated(New ProviderDetailsEventArgs(rowProviderDetails, StatementType.Delete))
            rowProviderDetails.Delete()
            ' Gx_mode is saved, set to Delete for EndLevel and restored, so it stays Delete here.
            sMode130 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelProviderdetails()
            Gx_mode = sMode130
        End Sub 'Delete

        ''' <summary>
        ''' Resets IsModified after each written row.
        ''' </summary>
        Private Sub EndLevelProviderdetails()
            IsModified = 0
        End Sub 'EndLevelProviderdetails

        Private sMode130 As StatementType
        Private cmProviderDetailsSelect7 As ReadWriteCommand
        Private ProviderDetailsSelect7 As IDataReader
        ''' <summary>
        ''' Column list shared by all Scan* queries. Its order fixes the reader ordinals 0 to 4 used
        ''' by ScanLoadProviderdetails.
        ''' </summary>
        Private ReadOnly m_SelectString130 As String = "TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID]"

        ''' <summary>
        ''' Set back to 0 after each written row and by Initialize.
        ''' </summary>
        Private IsModified As Short
        ''' <summary>
        ''' WHERE clause of the current scan; empty for the unfiltered scan.
        ''' </summary>
        Private m_WhereString As String
        ''' <summary>
        ''' Builds one of three queries. A negative maxRows gives all matches ordered by
        ''' ProviderDetailsGUID. startRow 0 gives TOP maxRows. Otherwise a ROW_NUMBER subquery keeps
        ''' numbers startRow+1 to startRow+maxRows, so startRow 10 and maxRows 5 keep rows 11 to 15.
        ''' The key value comes from the cursor row.
        ''' </summary>
        Private Sub ScanByProviderDetailsGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ProviderDetailsGUID] = @ProviderDetailsGUID"


            'BEGIN OPEN_PAGING_CURSOR
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString130 + "  FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString130 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ProviderDetailsGUID] ) AS DK_PAGENUM   FROM [ProviderDetails] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString130 + " FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID] "
            End If


            cmProviderDetailsSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmProviderDetailsSelect7.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderDetailsGUID", DbType.Guid))
            End If
            ' The filter value is read from the detached cursor row the caller filled before the
            ' scan.
            CType(cmProviderDetailsSelect7, Command).SetParameterGuid(0, rowProviderDetails("ProviderDetailsGUID"))
            ProviderDetailsSelect7 = cmProviderDetailsSelect7.FetchData()
            RcdFound130 = 0
            ' The first row is read into the cursor row here and read again by
            ' LoadDataProviderdetails before it is added.
            ScanLoadProviderdetails()
            LoadDataProviderdetails(maxRows)
        End Sub 'ScanByProviderDetailsGUID

        ''' <summary>
        ''' Same query rules as ScanByProviderDetailsGUID, filtering on UserID.
        ''' </summary>
        Private Sub ScanByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[UserID] = @UserID"


            'BEGIN OPEN_PAGING_CURSOR
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString130 + "  FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString130 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ProviderDetailsGUID] ) AS DK_PAGENUM   FROM [ProviderDetails] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString130 + " FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID] "
            End If


            cmProviderDetailsSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmProviderDetailsSelect7.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            End If
            CType(cmProviderDetailsSelect7, Command).SetParameter(0, rowProviderDetails("UserID"))
            ProviderDetailsSelect7 = cmProviderDetailsSelect7.FetchData()
            RcdFound130 = 0
            ScanLoadProviderdetails()
            LoadDataProviderdetails(maxRows)
        End Sub 'ScanByUserID

        ''' <summary>
        ''' Same query rules as ScanByProviderDetailsGUID, filtering on LocationID.
        ''' </summary>
        Private Sub ScanByLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[LocationID] = @LocationID"


            'BEGIN OPEN_PAGING_CURSOR
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString130 + "  FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString130 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ProviderDetailsGUID] ) AS DK_PAGENUM   FROM [ProviderDetails] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString130 + " FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID] "
            End If


            cmProviderDetailsSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmProviderDetailsSelect7.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
            End If
            CType(cmProviderDetailsSelect7, Command).SetParameter(0, rowProviderDetails("LocationID"))
            ProviderDetailsSelect7 = cmProviderDetailsSelect7.FetchData()
            RcdFound130 = 0
            ScanLoadProviderdetails()
            LoadDataProviderdetails(maxRows)
        End Sub 'ScanByLocationID

        ''' <summary>
        ''' Same query rules as ScanByProviderDetailsGUID, filtering on HealthFundGUID.
        ''' </summary>
        Private Sub ScanByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[HealthFundGUID] = @HealthFundGUID"


            'BEGIN OPEN_PAGING_CURSOR
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString130 + "  FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString130 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ProviderDetailsGUID] ) AS DK_PAGENUM   FROM [ProviderDetails] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString130 + " FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID] "
            End If


            cmProviderDetailsSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmProviderDetailsSelect7.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            CType(cmProviderDetailsSelect7, Command).SetParameterGuid(0, rowProviderDetails("HealthFundGUID"))
            ProviderDetailsSelect7 = cmProviderDetailsSelect7.FetchData()
            RcdFound130 = 0
            ScanLoadProviderdetails()
            LoadDataProviderdetails(maxRows)
        End Sub 'ScanByHealthFundGUID

        ''' <summary>
        ''' Unfiltered version with no WHERE clause and no parameter, so the command runs as built.
        ''' </summary>
        Private Sub ScanStartProviderdetails(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""


            'BEGIN OPEN_PAGING_CURSOR
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString130 + "  FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString130 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ProviderDetailsGUID] ) AS DK_PAGENUM   FROM [ProviderDetails] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString130 + " FROM [ProviderDetails] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ProviderDetailsGUID] "
            End If


            cmProviderDetailsSelect7 = connDefault.GetCommand(scmdbuf, False)
            ProviderDetailsSelect7 = cmProviderDetailsSelect7.FetchData()
            RcdFound130 = 0
            ScanLoadProviderdetails()
            LoadDataProviderdetails(maxRows)
        End Sub 'ScanStartProviderdetails

        ''' <summary>
        ''' Moves the reader on one row, records in HasMoreRows whether a row was read, and loads
        ''' that row into the cursor row when there is one.
        ''' </summary>
        Private Sub ScanNextProviderdetails()
            CType(cmProviderDetailsSelect7, Command).HasMoreRows = ProviderDetailsSelect7.Read()
            RcdFound130 = 0
            ScanLoadProviderdetails()
        End Sub 'ScanNextProviderdetails

        ''' <summary>
        ''' Copies the current reader row into the cursor row and sets RcdFound130 when HasMoreRows
        ''' is set. With no row it leaves both untouched. Gx_mode is Select afterwards in either
        ''' case.
        ''' </summary>
        Private Sub ScanLoadProviderdetails()
            Gx_mode = StatementType.Select
            If CType(cmProviderDetailsSelect7, Command).HasMoreRows Then
                RcdFound130 = 1
                rowProviderDetails("ProviderDetailsGUID") = dsDefault.Db.GetGuidNE(ProviderDetailsSelect7, 0)
                rowProviderDetails("ProviderNumber") = dsDefault.Db.GetString(ProviderDetailsSelect7, 1)
                rowProviderDetails("UserID") = dsDefault.Db.GetInt32(ProviderDetailsSelect7, 2)
                rowProviderDetails("LocationID") = dsDefault.Db.GetInt32(ProviderDetailsSelect7, 3)
                rowProviderDetails("HealthFundGUID") = dsDefault.Db.GetGuidNE(ProviderDetailsSelect7, 4)
            End If
        End Sub 'ScanLoadProviderdetails

        ''' <summary>
        ''' Closes the scan reader; LoadDataProviderdetails calls it once its loop ends, whether or
        ''' not rows were read.
        ''' </summary>
        Private Sub ScanEndProviderdetails()
            ProviderDetailsSelect7.Close()
        End Sub 'ScanEndProviderdetails

        ''' <summary>
        ''' Raises ProviderDetailsUpdating with the cursor row and the current Gx_mode before the
        ''' write statement runs.
        ''' </summary>
        Private Sub AfterConfirmProviderdetails()
            OnProviderDetailsUpdating(New ProviderDetailsEventArgs(rowProviderDetails, Gx_mode))
        End Sub 'AfterConfirmProviderdetails

        ''' <summary>
        ''' A new row from the typed table, detached until AddRowProviderdetails adds it.
        ''' </summary>
        Private Sub CreateNewRowProviderdetails()
            rowProviderDetails = ProviderDetailsSet.ProviderDetails.NewProviderDetailsRow
        End Sub 'CreateNewRowProviderdetails

        ''' <summary>
        ''' Captured per row by ReadRowProviderdetails; these boxed values are compared with the
        ''' database in the concurrency check.
        ''' </summary>
        Private m__ProviderNumberOriginal As Object
        Private m__UserIDOriginal As Object
        Private m__LocationIDOriginal As Object
        Private m__HealthFundGUIDOriginal As Object
        ''' <summary>
        ''' True while the row being written was Deleted.
        ''' </summary>
        Private _Gxremove As Boolean
        Private ProviderDetailsSelect4 As IDataReader
        Private cmProviderDetailsSelect4 As ReadWriteCommand
        Private ProviderDetailsSelect3 As IDataReader
        Private cmProviderDetailsSelect3 As ReadWriteCommand
        Private ProviderDetailsSelect2 As IDataReader
        Private cmProviderDetailsSelect2 As ReadWriteCommand
        Private ProviderDetailsSelect1 As IDataReader
        Private cmProviderDetailsSelect1 As ReadWriteCommand
        ''' <summary>
        ''' Statement kind of the current step: Select while scanning, otherwise taken from the row
        ''' state or forced to Delete. It is passed to the Updating event.
        ''' </summary>
        Private Gx_mode As StatementType


        ''' <summary>
        ''' Unfiltered load. It creates the first cursor row and suspends the table's constraint and
        ''' index maintenance with BeginLoadData for the duration of the scan.
        ''' </summary>
        Private Sub LoadChildProviderdetails(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim ec As Boolean
            CreateNewRowProviderdetails()
            ' EnforceConstraints is saved and put back so the caller's setting survives the load.
            ec = ProviderDetailsSet.EnforceConstraints
            ProviderDetailsSet.ProviderDetails.BeginLoadData()
            ScanStartProviderdetails(startRow, maxRows)
            ProviderDetailsSet.ProviderDetails.EndLoadData()
            ProviderDetailsSet.EnforceConstraints = ec
        End Sub 'LoadChildProviderdetails

        ''' <summary>
        ''' Adds scanned rows to the table until the reader runs out or maxRows rows have been
        ''' added. A negative maxRows never equals the counter, so it sets no limit. For example,
        ''' maxRows 3 with 5 matches adds 3. After each add, a new detached row becomes the cursor
        ''' row for the next read.
        ''' </summary>
        Private Sub LoadDataProviderdetails(ByVal maxRows As Integer)
            Dim nRcdExists130 As Integer = 0
            If RcdFound130 <> 0 Then
                ScanLoadProviderdetails()
                While (RcdFound130 <> 0 AndAlso nRcdExists130 <> maxRows)
                    nRcdExists130 = nRcdExists130 + 1
                    LoadRowProviderdetails()
                    CreateNewRowProviderdetails()
                    ScanNextProviderdetails()
                End While
            End If
            ' The loop leaves RcdFound130 at 0 when the reader runs out, so it is set back to 1
            ' whenever any row was added.
            If nRcdExists130 > 0 Then
                RcdFound130 = 1
            End If
            ScanEndProviderdetails()
            ' Afterwards the cursor row points at the last row of the table, which can be a row
            ' the caller already had when nothing new was loaded.
            If ProviderDetailsSet.ProviderDetails.Count > 0 Then
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.Item(ProviderDetailsSet.ProviderDetails.Count - 1)
            End If
        End Sub 'LoadDataProviderdetails


        ''' <summary>
        ''' Keyed load with the same BeginLoadData and EnforceConstraints handling as
        ''' LoadChildProviderdetails, using the filter row the caller already created.
        ''' </summary>
        Private Sub LoadByProviderDetailsGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim ec As Boolean
            ec = ProviderDetailsSet.EnforceConstraints
            ProviderDetailsSet.ProviderDetails.BeginLoadData()
            ScanByProviderDetailsGUID(startRow, maxRows)
            ProviderDetailsSet.ProviderDetails.EndLoadData()
            ProviderDetailsSet.EnforceConstraints = ec
            If ProviderDetailsSet.ProviderDetails.Count > 0 Then
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.Item(ProviderDetailsSet.ProviderDetails.Count - 1)
            End If
        End Sub 'LoadByProviderDetailsGUID

        ''' <summary>
        ''' Same as LoadByProviderDetailsGUID for the HealthFundGUID scan.
        ''' </summary>
        Private Sub LoadByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim ec As Boolean
            ec = ProviderDetailsSet.EnforceConstraints
            ProviderDetailsSet.ProviderDetails.BeginLoadData()
            ScanByHealthFundGUID(startRow, maxRows)
            ProviderDetailsSet.ProviderDetails.EndLoadData()
            ProviderDetailsSet.EnforceConstraints = ec
            If ProviderDetailsSet.ProviderDetails.Count > 0 Then
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.Item(ProviderDetailsSet.ProviderDetails.Count - 1)
            End If
        End Sub 'LoadByHealthFundGUID

        ''' <summary>
        ''' Same as LoadByProviderDetailsGUID for the LocationID scan.
        ''' </summary>
        Private Sub LoadByLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim ec As Boolean
            ec = ProviderDetailsSet.EnforceConstraints
            ProviderDetailsSet.ProviderDetails.BeginLoadData()
            ScanByLocationID(startRow, maxRows)
            ProviderDetailsSet.ProviderDetails.EndLoadData()
            ProviderDetailsSet.EnforceConstraints = ec
            If ProviderDetailsSet.ProviderDetails.Count > 0 Then
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.Item(ProviderDetailsSet.ProviderDetails.Count - 1)
            End If
        End Sub 'LoadByLocationID

        ''' <summary>
        ''' Same as LoadByProviderDetailsGUID for the UserID scan.
        ''' </summary>
        Private Sub LoadByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim ec As Boolean
            ec = ProviderDetailsSet.EnforceConstraints
            ProviderDetailsSet.ProviderDetails.BeginLoadData()
            ScanByUserID(startRow, maxRows)
            ProviderDetailsSet.ProviderDetails.EndLoadData()
            ProviderDetailsSet.EnforceConstraints = ec
            If ProviderDetailsSet.ProviderDetails.Count > 0 Then
                rowProviderDetails = ProviderDetailsSet.ProviderDetails.Item(ProviderDetailsSet.ProviderDetails.Count - 1)
            End If
        End Sub 'LoadByUserID

        ''' <summary>
        ''' Adds the cursor row to the typed table. Each add is followed by
        ''' CreateNewRowProviderdetails, so the next read fills a fresh detached row.
        ''' </summary>
        Private Sub AddRowProviderdetails()
            ProviderDetailsSet.ProviderDetails.AddProviderDetailsRow(rowProviderDetails)
        End Sub 'AddRowProviderdetails

        ''' <summary>
        ''' Raised after each INSERT, UPDATE or DELETE statement, while the transaction is still
        ''' open, with the written row and its statement type.
        ''' </summary>
        Public Event ProviderDetailsUpdated As ProviderDetailsUpdateEventHandler
        Private Sub OnProviderDetailsUpdated(ByVal e As ProviderDetailsEventArgs)
            ' Nothing means no handler is attached, so no event arguments reach anyone.
            If Not ProviderDetailsUpdatedEvent Is Nothing Then
                RaiseEvent ProviderDetailsUpdated(Me, e)
            End If
        End Sub 'OnProviderDetailsUpdated

        ''' <summary>
        ''' Raised before each write statement with the row and Gx_mode. For insert and update, the
        ''' parameters are read from the row afterwards, so handler changes to it are written.
        ''' </summary>
        Public Event ProviderDetailsUpdating As ProviderDetailsUpdateEventHandler
        Private Sub OnProviderDetailsUpdating(ByVal e As ProviderDetailsEventArgs)
            If Not ProviderDetailsUpdatingEvent Is Nothing Then
                RaiseEvent ProviderDetailsUpdating(Me, e)
            End If
        End Sub 'OnProviderDetailsUpdating

        ''' <summary>
        ''' Disposes the store built by InitializeMembers. Each public call that opens a connection
        ''' builds a new store first, so a disposed store is not used again.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub 'Cleanup

        Private resourceManagerTables As System.Resources.ResourceManager
        ''' <summary>
        ''' Resets the per-call fields and resource managers; the Tables resource supplies table
        ''' display names for exception messages. The original-value fields start as fresh Objects,
        ''' which equal no other value. Last, when Transaction is Nothing, the transaction stored in
        ''' the thread's Deklarit slot is adopted.
        ''' </summary>
        Private Overloads Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
            RcdFound130 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__ProviderNumberOriginal = New Object
            m__UserIDOriginal = New Object
            m__LocationIDOriginal = New Object
            m__HealthFundGUIDOriginal = New Object
            IsModified = 0
            m_WhereString = ""
            'END ASSIGN 'OLDMODE_DEFAULTS'

            If Transaction Is Nothing Then Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End Sub

        ''' <summary>
        ''' Carries the row and statement type to ProviderDetailsUpdating and ProviderDetailsUpdated
        ''' handlers. The row is the same object the adapter writes from.
        ''' </summary>
        Public Class ProviderDetailsEventArgs : Inherits System.EventArgs
            Private m_statementType As StatementType
            Private m_dataRow As ProviderDetailsDataSet.ProviderDetailsRow

            Public Sub New(ByVal row As ProviderDetailsDataSet.ProviderDetailsRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub 'New

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property 'StatementType

            ''' <summary>
            ''' Settable, but the adapter keeps its own reference, so assigning a different row here
            ''' does not change what is written.
            ''' </summary>
            Public Property Row() As ProviderDetailsDataSet.ProviderDetailsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ProviderDetailsDataSet.ProviderDetailsRow)
                    Me.m_dataRow = Value
                End Set
            End Property 'Row

        End Class 'ProviderDetailsEventArgs


        ''' <summary>
        ''' Thrown by the keyed Fill when no row has the requested GUID.
        ''' </summary>
        <Serializable()> _
        Public Class ProviderDetailsNotFoundException : Inherits DataNotFoundException
            Public Sub New()
                MyBase.New()
            End Sub 'New

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New

            ''' <summary>
            ''' Special constructor. This is used when deserialising exception.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'ProviderDetailsNotFoundException


        ''' <summary>
        ''' Thrown after a foreign key error when UserID has no row in Users.
        ''' </summary>
        <Serializable()> _
        Public Class UsersForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
                MyBase.New()
            End Sub 'New

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New

            ''' <summary>
            ''' Special constructor. This is used when deserialising exception.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'UsersForeignKeyNotFoundException


        ''' <summary>
        ''' Thrown after a foreign key error when LocationID has no row in Locations.
        ''' </summary>
        <Serializable()> _
        Public Class LocationsForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
                MyBase.New()
            End Sub 'New

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New

            ''' <summary>
            ''' Special constructor. This is used when deserialising exception.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'LocationsForeignKeyNotFoundException


        ''' <summary>
        ''' Thrown after a foreign key error when HealthFundGUID has no row in HealthFund.
        ''' </summary>
        <Serializable()> _
        Public Class HealthFundForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
                MyBase.New()
            End Sub 'New

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New

            ''' <summary>
            ''' Special constructor. This is used when deserialising exception.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'HealthFundForeignKeyNotFoundException


        ''' <summary>
        ''' Thrown when a foreign key error was reported but all three parent rows exist. Inside
        ''' this class its name hides its base, Deklarit.ForeignKeyNotFoundException.
        ''' </summary>
        <Serializable()> _
        Public Class ForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
                MyBase.New()
            End Sub 'New

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New

            ''' <summary>
            ''' Special constructor. This is used when deserialising exception.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'ForeignKeyNotFoundException


        ''' <summary>
        ''' Thrown by the concurrency check when the command reports the row locked.
        ''' </summary>
        <Serializable()> _
        Public Class ProviderDetailsDataLockedException : Inherits Deklarit.DataLockedException
            Public Sub New()
                MyBase.New()
            End Sub 'New

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New

            ''' <summary>
            ''' Special constructor. This is used when deserialising exception.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'ProviderDetailsDataLockedException


        ''' <summary>
        ''' Thrown by the concurrency check when the stored row is gone or differs from the captured
        ''' original values.
        ''' </summary>
        <Serializable()> _
        Public Class ProviderDetailsDataChangedException : Inherits Deklarit.DataChangedException
            Public Sub New()
                MyBase.New()
            End Sub 'New

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New

            ''' <summary>
            ''' Special constructor. This is used when deserialising exception.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'ProviderDetailsDataChangedException


        ''' <summary>
        ''' Thrown when the INSERT hits a duplicate key.
        ''' </summary>
        <Serializable()> _
        Public Class ProviderDetailsDuplicateKeyException : Inherits Deklarit.DuplicateKeyException
            Public Sub New()
                MyBase.New()
            End Sub 'New

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New

            ''' <summary>
            ''' Special constructor. This is used when deserialising exception.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'ProviderDetailsDuplicateKeyException

        ''' <summary>
        ''' Signature shared by the ProviderDetailsUpdating and ProviderDetailsUpdated handlers.
        ''' </summary>
        Public Delegate Sub ProviderDetailsUpdateEventHandler(ByVal sender As Object, ByVal e As ProviderDetailsEventArgs)

        ''' <summary>
        ''' Deklarit message resources, set in Initialize.
        ''' </summary>
        Private resourceManager As System.Resources.ResourceManager
        ''' <summary>
        ''' Built in InitializeMembers and disposed in Cleanup; all parameters come from it, and all
        ''' commands come from connDefault.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
        ''' <summary>
        ''' Connection taken from dsDefault on the current transaction at the start of each public
        ''' call.
        ''' </summary>
        Private connDefault As Deklarit.Data.ReadWriteConnection
    End Class
End Namespace
